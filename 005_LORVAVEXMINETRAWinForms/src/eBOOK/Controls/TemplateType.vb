' TemplateType: the kinds of template that SelectTemplateXtraUserControl lists and filters by.
' Its caller shows each kind's value as its caption, so each value is its name.
Namespace eBook.Controls
    Public NotInheritable Class TemplateType
        Public Const Table As String = "Table"
        Public Const Graphic As String = "Graphic"
        Public Const Paragraph As String = "Paragraph"
        Public Const Snapshot As String = "Snapshot"
        Public Const RichTextBoxTemplate As String = "RichTextBoxTemplate"
        Public Const RichTextBoxTemplates As String = "RichTextBoxTemplates"
        Public Const eBookText As String = "eBookText"
        Public Const Questionnaire As String = "Questionnaire"
    End Class
End Namespace
