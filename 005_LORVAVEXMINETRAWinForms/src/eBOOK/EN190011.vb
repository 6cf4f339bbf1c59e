' Places a small dialog right beside a control that sits on another form. The constructor stores
' that control. On the first Load, the dialog walks the control's parent chain to find the
' control's offset inside its form. It then adds the form's screen location and moves itself there
' using a manual start position.
Namespace eBook
Public Class EN190011

    ''' <summary>
    ''' This flag is cleared on the first Load, so the placement logic runs only once per dialog
    ''' instance.
    ''' </summary>
    Private bBeforeActivation As Boolean = True
    Private mOwnerControl As System.Windows.Forms.Control

    Public Sub New(ByVal mControl As System.Windows.Forms.Control)
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        Me.mOwnerControl = mControl
        ShowInTaskbar = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mForm As System.Windows.Forms.Form = CType(mOwnerControl.FindForm, System.Windows.Forms.Form)
        Try
            If Me.bBeforeActivation Then
                Me.bBeforeActivation = False

                Dim mLocation As Point = CType(mForm.Location(), Point)
                Dim iWidth As Integer = mLocation.X
                Dim iHeigth As Integer = mLocation.Y
                Dim GetCoordinates As Point = A_CalculateCoordinates(mOwnerControl)

                GetCoordinates.X += iWidth
                ' Centres the dialog vertically on the control's top edge, then shifts it down 5
                ' pixels; for example, control Y 100, form Y 200 and dialog height 80 give 100 +
                ' 200 - 40 + 5 = 265.
                GetCoordinates.Y = CInt(GetCoordinates.Y + (iHeigth - (Me.Height / 2) + (5)))

                Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
                Me.Location = GetCoordinates
            End If

        Catch ex As Exception
            MessageBox.Show("Error While executing the Form_Load() method on NET190011 Form: " &
                          ex.TargetSite.Name & "(): " & ex.Message() &
                          vbCrLf & "Stack Trace: " & ex.StackTrace(),
                          "Exception !", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Recursively adds the Location of the control and of each ancestor, stopping at the control
    ''' whose Parent has the form's name; for example, a button at (10,20) inside a panel at (30,40)
    ''' placed directly on the form yields (40,60).
    ''' </summary>
    Private Function A_CalculateCoordinates(ByVal mControl As System.Windows.Forms.Control) As Point
        Dim answer As Point
        answer = Nothing
        Dim loc As Point

        Try
            If mControl.Parent.Name = mControl.FindForm().Name Then
                loc = mControl.Location
                answer.X = loc.X
                loc = mControl.Location
                answer.Y = loc.Y
                Return answer
            Else
                answer = A_CalculateCoordinates(mControl.Parent)
                answer.X = answer.X + mControl.Location.X
                answer.Y = answer.Y + mControl.Location.Y
                Return answer

            End If

        Catch
        End Try
    End Function

End Class
End Namespace
