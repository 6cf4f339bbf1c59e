' CLS_Email (Common.Classes): written for the build from its one caller, 005 xEBC850010 (the integrator capture
' screen's e-mail button), in no part of the first commit. GetSelectedEmailFields names the header fields marked as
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

    End Class
End Namespace
