' Main ribbon window whose three buttons open modal dialogs, and whose busy flag is read and set
' through IsBusy and SetBusy. The load handler and the first button's handler check the shared
' bEnableEvents flag, clear it while working, and restore it in Finally so that nested events
' cannot re-enter. The second button passes the busy flag to its dialog through SetAdvancedMode,
' so SetBusy must be called before that click for the value to reach the dialog.
Partial Public NotInheritable Class MainRibbonForm

    Dim busy As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Function IsBusy() As Boolean
        Return busy
    End Function
    Public Sub SetBusy(ByVal value As Boolean)
        busy = value
    End Sub

    ''' <summary>
    ''' bStart is cleared here along with bEnableEvents, and the Finally block restores both flags,
    ''' the message and the cursor even if a step throws.
    ''' </summary>
    Private Sub CargarCatalogo(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If bStart Then

            bStart = False

            If bEnableEvents Then

                bEnableEvents = False
                SetProgramMessage(StringResources.ICEyHCAdGiJLj)
                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Me.Name

                Try

                Finally
                    bStart = True

                    bEnableEvents = True
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default

                End Try

            End If
        End If

    End Sub
    'Descripción: Solicita acción para cargar las bitácoras.
    Private Sub CargarInformacion(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstItemButton.Click


        If bEnableEvents Then

            bEnableEvents = False
            SetProgramMessage(StringResources.ICEyHCAdGeiKGB)

            Try

                ' This passes 1 where the second button passes 0.
                Dim _fromAsignarSeccion As New BoardListForm(1)

                _fromAsignarSeccion.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is released
                ' here.
                _fromAsignarSeccion.Dispose()


            Catch ex As Exception

                ' Errors are shown to the user instead of being raised, and Finally still
                ' re-enables events.
                MessageBox.Show(ex.Message, StringResources.ICEyHCAdGhCEy, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Finally
                bEnableEvents = True
                SetProgramMessage(String.Empty)
            End Try


        End If

    End Sub
    Private Sub btnAsignarParaImportacionSAI(ByVal sender As Object, ByVal e As EventArgs) Handles SecondItemButton.Click
        Dim oForm As New BoardListForm(0)
        oForm.SetAdvancedMode(busy)
        Dim returnValue = oForm.ShowDialog()
        oForm.Dispose()
    End Sub
    Private Sub btnImportar_Click(sender As System.Object, e As System.EventArgs) Handles ThirdItemButton.Click
        Dim _fromAsignarSeccion As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBR160011
        Try
            ' Passing Me makes this form the dialog's owner.
            _fromAsignarSeccion.ShowDialog(Me)
        Finally
            _fromAsignarSeccion.Dispose()
        End Try
    End Sub

End Class
