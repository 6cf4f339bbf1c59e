
Namespace eBook
''' <summary>
''' Runs a stored report (used by 011's launcher, the capture control, the batch
''' and customer forms, the report viewers xEBR110013 and xEBR110014). PerformReport opens the report
''' in the review screen xEBR110013 with the given answers; LoadReportAnswers pairs answers with the report's questions by position,
''' keyed as the viewer's filter bar keys them (trimmed, upper-case name); LoadRPT loads a .rpt file
''' and sets those answers as its parameters.
''' </summary>
Public Class CLS_Report

    Public Sub PerformReport(ByVal ReportId As Integer, ByVal Params As ArrayList, ByVal IdSession As Integer)
        Dim reportBAL As New CLS_ReportBAL With {.ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString}
        Dim info As CLS_ReportInfo = reportBAL.GetReport(ReportId)
        Using viewer As New Forms.xEBR110013
            viewer.Reportinfo = info
            viewer.ReportAnswers = Params
            viewer.RPTFilePath = reportBAL.GetRPTFilePath(Environment.CurrentDirectory, ReportId)
            viewer.SessionId = IdSession
            viewer.ShowDialog()
        End Using
    End Sub

    ''' <summary>Answers paired with the questions in order; Result is False when a required question has no answer.</summary>
    Public Shared Function LoadReportAnswers(ByVal Owner As Form, ByVal Questions As List(Of CLS_ReportQuestionInfo), ByVal Answers As ArrayList, ByRef Result As Boolean) As Hashtable
        Dim table As New Hashtable
        Result = True
        If Questions Is Nothing Then Return table
        For i As Integer = 0 To Questions.Count - 1
            Dim value As Object = DBNull.Value
            If Answers IsNot Nothing AndAlso i < Answers.Count AndAlso Answers(i) IsNot Nothing Then value = Answers(i)
            If IsDBNull(value) AndAlso Questions(i).Obligatorio Then Result = False
            table(Questions(i).FilterName.Trim().ToUpper()) = value
        Next
        Return table
    End Function

    Public Shared Function LoadRPT(ByVal RPTFilePath As String, ByVal Answers As Hashtable) As ReportDocument
        Dim report As New ReportDocument
        report.Load(RPTFilePath)
        If Answers IsNot Nothing Then
            For Each key As Object In Answers.Keys
                report.SetParameterValue(CStr(key), Answers(key))
            Next
        End If
        Return report
    End Function

End Class
End Namespace
