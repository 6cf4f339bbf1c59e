Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace DORVOVIK.Forms
Public Class xPWC260010

    Public Property MessageInfo As CLS_MessageInfo

    Private Sub FrmPDCP_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The load work runs once per form instance, because the flag is cleared before anything
        ' else.
        If bStart.Equals(True) Then
            bStart = False
            If bEnableEvents.Equals(True) Then
                Try
                    Try
                        ' Each image is written once, to a path under the drive root: image 0 goes
                        ' to \Image\bmp140.bmp and small image 0 to \Image\bmp160.bmp. A file that
                        ' already exists is left as is.
                        For i As Integer = 0 To ImageCollection.Images.Count - 1
                            Dim sPath As String = String.Format("\Image\bmp{0}.bmp", i + 140)
                            If Not IO.File.Exists(sPath) Then ImageCollection.Images(i).Save(sPath)
                        Next
                        For i As Integer = 0 To GeneralSmallImageCollection.Images.Count - 1
                            Dim sPath As String = String.Format("\Image\bmp{0}.bmp", i + 160)
                            If Not IO.File.Exists(sPath) Then GeneralSmallImageCollection.Images(i).Save(sPath)
                        Next
                    Catch exImg As Exception
                        ' The image files are optional; the message is shown without them.
                    End Try
                    ' Events stay off while the message loads. The Finally block turns them back
                    ' on, even when loading throws.
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    FormNameBarStaticItem.Caption = Me.Name
                    SetProgramMessage(String.Format("Bienvenido al sistema {0}", gUsuario.Nombre.ToLower))
                    ' Loading comes before marking, so a form with no message is closed before any
                    ' status change.
                    CargaReporte()
                    MarkMessageAsRead()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "C O N S O F T", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                    SetProgramMessage(String.Empty)
                End Try
            End If
        End If
    End Sub


    Private Sub CargaReporte()
        If MessageInfo IsNot Nothing Then
            LblCreationDate.Text = MessageInfo.CreationDate
            LblAsunto.Text = MessageInfo.Asunto
            LblUser.Text = MessageInfo.SenderName
            Me.NewMsgWebBrowser.DocumentText = MessageInfo.HTMLField
        Else
            ' With no message, the user is told and the form closes, and MarkMessageAsRead still
            ' runs afterwards.
            MessageBox.Show("No hay Información que Mostrar")
            Me.Close()
        End If
    End Sub

    Private Sub MarkMessageAsRead()

        Try
            Dim oMessageInfo = Me.MessageInfo
            ' A missing message makes the null-propagated test Nothing, which If treats as false.
            ' The Unknow check means a message already set to Unknow is not saved again.
            If oMessageInfo?.Id > 0 AndAlso oMessageInfo.Status <> CLS_MessageInfo.eStatus.Unknow Then
                Dim oMessage As New CLS_Message
                ' The status changes on the shared MessageInfo object itself, so the caller's
                ' instance sees the change too.
                oMessageInfo.Status = CLS_MessageInfo.eStatus.Unknow
                oMessage.Save(oMessageInfo)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
End Namespace
