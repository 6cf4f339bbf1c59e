Namespace DataAccess
    Partial Public Class SqlHelper
        ''' <summary>
        ''' Appended after an INSERT run through ExecuteScalar, so that the new identity comes back.
        ''' </summary>
        Public Const LAST_INSERT_ID_V10 As String = "SELECT CAST(SCOPE_IDENTITY() AS INT);"
    End Class
End Namespace
