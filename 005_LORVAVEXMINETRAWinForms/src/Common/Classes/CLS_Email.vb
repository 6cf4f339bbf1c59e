' CLS_Email (Common.Classes): e-mail helpers used by 005 xEBC850010 (the integrator capture
' screen's e-mail button), xEBD460010 and xEBC720012 (reports sent by mail). GetSelectedEmailFields names the header fields marked as
' e-mail fields; ShowAndEditEmailTemplateConfig shows a template in the e-mail template editor (xFrmMailTemplate)
' and gives it back as edited, or Nothing when the user cancels.
Namespace Common.Classes
    Public Class CLS_Email

        Public Shared Function GetSelectedEmailFields(ByVal fields As CoreFoundation.eBook.BusinessLayer.CLS_Template_Field_Collection) As List(Of String)
            Dim emailFields As New List(Of String)
            If fields Is Nothing Then Return emailFields
            For Each field As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In fields
                If field.IsEmail Then emailFields.Add(field.FieldName)
            Next
            Return emailFields
        End Function

        Public Shared Function ShowAndEditEmailTemplateConfig(ByVal template As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_EmailTemplateInfo) As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_EmailTemplateInfo
            Using editor As New eBook.Forms.xFrmMailTemplate
                editor.IdMailTemplate = template.Id
                editor.SenderEmailAddress = template.EmailSender
                editor.DisplayName = template.DisplayName
                editor.Subject = template.Subject
                editor.EmailBody = template.Body
                If template.FilesPath IsNot Nothing Then editor.FilesPath.AddRange(template.FilesPath)
                If editor.ShowDialog() <> DialogResult.OK Then Return Nothing
                template.EmailSender = editor.SenderEmailAddress
                template.DisplayName = editor.DisplayName
                template.Subject = editor.Subject
                template.Body = editor.EmailBody
                template.FilesPath = editor.FilesPath
                Return template
            End Using
        End Function

        ''' <summary>
        ''' Sends one file from the suite's own mailbox (LorvavexSmtp*) to the signed-in user's
        ''' address. False, and nothing sent, when the user has no valid address.
        ''' </summary>
        Public Shared Function SendSimpleMailWithAttachment(FileName As String) As Boolean
            If LORVAVEX.EVRERA.GLOBAL.gUsuario Is Nothing OrElse Not LORVAVEX.EVRERA.BusinessLayer.CLS_Email.IsValidEmailAddress(LORVAVEX.EVRERA.GLOBAL.gUsuario.Correo) Then Return False
            Dim subject As String = IO.Path.GetFileNameWithoutExtension(FileName)
            LORVAVEX.EVRERA.BusinessLayer.CLS_Email.SendEmailMessage(LORVAVEX.EVRERA.BusinessLayer.CLS_Email.LorvavexSmtpServer, LORVAVEX.EVRERA.BusinessLayer.CLS_Email.LorvavexSmtpPort, LORVAVEX.EVRERA.BusinessLayer.CLS_Email.LorvavexSmtpLogin, LORVAVEX.EVRERA.BusinessLayer.CLS_Email.LorvavexSmtpPass, LORVAVEX.EVRERA.BusinessLayer.CLS_Email.LorvavexSmtpLogin, subject,
                             New List(Of String) From {LORVAVEX.EVRERA.GLOBAL.gUsuario.Correo}, subject, IO.Path.GetFileName(FileName), False, True,
                             New List(Of String) From {FileName}, True)
            Return True
        End Function
        ''' <summary>
        ''' Writes the pivot grid to an Excel book named after Title in the program's Temp folder and
        ''' sends it as SendSimpleMailWithAttachment does. The report and the last argument that the
        ''' one caller (xEBC720012) passes are taken and not read.
        ''' </summary>
        Public Shared Function ExportToExcelAndSendByMail(PivotGrid As DevExpress.XtraPivotGrid.PivotGridControl, Title As String, Report As Object, Mode As Integer) As Boolean
            Dim folder As String = IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "Temp")
            IO.Directory.CreateDirectory(folder)
            Dim fileName As String = IO.Path.Combine(folder, String.Concat(Title.Split(IO.Path.GetInvalidFileNameChars())) & ".xlsx")
            PivotGrid.ExportToXlsx(fileName)
            Return SendSimpleMailWithAttachment(fileName)
        End Function
    End Class
End Namespace
