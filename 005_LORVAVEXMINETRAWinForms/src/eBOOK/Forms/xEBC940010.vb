' Composes and sends a single-recipient email from a form. On load, a recipient passed in through
' Destinatary is copied into the recipient box. The send button validates the address and fields,
' reads SMTP settings from the client configuration, sends the message and closes the form. The
' shared flags bStart and bEnableEvents keep the handlers from re-entering while work is under
' way, and both are restored in Finally blocks.
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports DevExpress.XtraEditors.DXErrorProvider
Namespace eBook.Forms
Public Class xEBC940010

    ''' <summary>
    ''' The caller sets this before the form loads; it is copied into the recipient box only when it
    ''' is non-empty.
    ''' </summary>
    Public Property Destinatary As String

#Region "Eventos Formulario"

    Private Sub xEBC940010_Load(sender As Object, e As EventArgs) Handles Me.Load

        If Not Me.bStart Then
            Exit Sub
        End If

        Me.bStart = False

        If Not bEnableEvents Then
            Exit Sub
        End If

        Try
            ' Events stay disabled during setup, so any handler that checks bEnableEvents returns
            ' early while fields are filled in.
            bEnableEvents = False

            Me.SetProgramMessage(y.a(183136846))
            Me.Cursor = Cursors.WaitCursor

            Me.FormNameBarStaticItem.Caption = Me.Name

            If Not String.IsNullOrEmpty(Me.Destinatary) Then
                Me.TextEdit_Destinatario.Text = Me.Destinatary
            End If

            ' Focus goes to the subject, since the recipient is usually prefilled.
            Me.TextEdit_Asunto.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.Message, y.a(183251084), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.bStart = True
            Me.bEnableEvents = True
            Me.SetProgramMessage(String.Empty)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "BarItems"

    Private Sub OnEventsForm_BarItem(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Btn_Enviar.ItemClick

        If Not bEnableEvents Then
            Exit Sub
        End If

        Try

            bEnableEvents = False

            Me.SetProgramMessage(y.a(183136936))
            Me.Cursor = Cursors.WaitCursor

            ' Validation failures are thrown as exceptions from here and end up in the Catch below
            ' as a message box.
            Me.MailingMethod()

        Catch ex As Exception
            MessageBox.Show(ex.Message, y.a(183251084), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.bEnableEvents = True
            Me.SetProgramMessage(String.Empty)
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region "Metodos Privados"

    Private Sub MailingMethod()
        ' AndAlso short-circuits, so the field checks run only after the address passes. They
        ' throw rather than return False, so the Else branch handles only a rejected address.
        If CLS_Email.IsValidEmailAddress(Me.TextEdit_Destinatario.Text.Trim()) AndAlso CamposValidadosCorreo() Then
            Dim config = New CLS_ClientConfiguration().GetConfig()

            Dim para As New List(Of String)
            para.Add(Me.TextEdit_Destinatario.Text.Trim())
            ' SmtpLogin serves as both the login and the sender address.
            CLS_Email.SendEmailMessage(config.SmtpServer,
                                     config.SmtpPort,
                                     config.SmtpLogin,
                                     config.SmtpPass,
                                     config.SmtpLogin,
                                     y.a(183243925),
                                     para,
                                     Me.TextEdit_Asunto.Text.Trim(),
                                     String.Format(y.a(183136899), Me.MemoEdit_Mensaje.Text.Trim(), y.a(183248870), y.a(183248870)),
                                     True,
                                     False,
                                     Nothing,
                                     config.SmtpSSL)

            MessageBox.Show(y.a(183137005), y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The form closes only if the send returned without throwing.
            Me.Close()
        Else
            MessageBox.Show(y.a(183136977), y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.ErrPrv.SetError(Me.TextEdit_Destinatario, y.a(183136977))
        End If
    End Sub

    Private Function CamposValidadosCorreo() As Boolean

        Try
            If String.IsNullOrWhiteSpace(Me.TextEdit_Destinatario.Text) Then
                Me.ErrPrv.SetError(Me.TextEdit_Destinatario, y.a(183137122))
                Me.TextEdit_Destinatario.Focus()
                Throw New Exception(y.a(183137107))
            End If

            If String.IsNullOrWhiteSpace(Me.MemoEdit_Mensaje.Text) Then
                Me.ErrPrv.SetError(Me.MemoEdit_Mensaje, y.a(183137174))
                Me.MemoEdit_Mensaje.Focus()
                Throw New Exception(y.a(183264778))
            End If

            If String.IsNullOrWhiteSpace(Me.TextEdit_Asunto.Text) Then
                ' A blank subject gets default text written back into the box, which MailingMethod
                ' then reads for the subject.
                Me.TextEdit_Asunto.Text = y.a(183137219)
            End If

            Return True

        Catch ex As Exception
            Throw ex
        End Try

    End Function

#End Region

End Class
End Namespace
