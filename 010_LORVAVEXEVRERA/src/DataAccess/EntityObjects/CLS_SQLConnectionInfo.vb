' Carries server, user name, password and database as settable strings, filled either by the
' four-argument constructor or one property at a time.
Namespace DataAccess.EntityObjects
Public Class CLS_SQLConnectionInfo
    Public Property Server As String
    Public Property UserName As String
    Public Property Password As String
    Public Property Database As String

    ''' <summary>For callers that fill the four properties themselves.</summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' Copies each argument into its property as given, with no checks.
    ''' </summary>
    Sub New(ByVal pServer As String, ByVal pUserName As String,
            ByVal pPassword As String, ByVal pDatabase As String)
        Server = pServer
        UserName = pUserName
        Password = pPassword
        Database = pDatabase

    End Sub

End Class
End Namespace
