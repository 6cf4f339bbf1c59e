' ReportGetListXtraUserControl: the questions list of the report wizard xEBR120011.
' It holds the report's questions and hands them back for the answers dialog.
Namespace eBook.Controls
    Public Class ReportGetListXtraUserControl
        Inherits DevExpress.XtraEditors.XtraUserControl

        Public Property ReportQuestions As List(Of CLS_ReportQuestionInfo)

        Public Function GetReportQuestions() As List(Of CLS_ReportQuestionInfo)
            Return If(ReportQuestions, New List(Of CLS_ReportQuestionInfo))
        End Function
    End Class
End Namespace
