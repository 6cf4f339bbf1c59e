' GetReportString, which GetOrCreateReport calls to rewrite a report's SQL for the target
' project before saving it there. A report's SQL names its books in a /*@Header ... */ block that
' ReplaceSQLBooks resolves to table names through this BAL's connection; here that connection is pointed at the
' target for the call, so the tables are the target's. With ResolveBooks False the SQL is kept as it is.
Namespace eBook.BusinessLayer
Partial Public Class CLS_PrilazaLibrary_BAL

    Private Function GetReportString(ByVal SQL As String, ByVal OldConnectionString As String, ByVal NewConnectionString As String, ByVal ResolveBooks As Boolean) As String
        If Not ResolveBooks OrElse String.IsNullOrEmpty(SQL) Then Return SQL
        Dim OwnConnectionString As String = ConnectionString
        ConnectionString = If(String.IsNullOrEmpty(NewConnectionString), OwnConnectionString, NewConnectionString)
        Try
            Return ReplaceSQLBooks(SQL)
        Finally
            ConnectionString = OwnConnectionString
        End Try
    End Function

End Class
End Namespace
