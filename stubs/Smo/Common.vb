' Stand-in for SQL Server Management Objects' connection type (Microsoft.SqlServer.Management.Common.ServerConnection):
' the package doesn't restore here. It holds what is needed to reach the server through System.Data.SqlClient.
Namespace Microsoft.SqlServer.Management.Common

    Public Class ServerConnection

        ''' <summary>A connection with SQL Server authentication (Windows authentication when login is empty).</summary>
        Public Sub New(serverInstance As String, login As String, password As String)
            Me.ServerInstance = serverInstance
            Me.Login = login
            Me.Password = password
        End Sub

        Public ReadOnly Property ServerInstance As String
        Public ReadOnly Property Login As String
        Public ReadOnly Property Password As String

        ''' <summary>The System.Data.SqlClient connection string to the given database on this server.</summary>
        Friend Shared Function ConnectionStringFor(server As String, login As String, password As String, database As String) As String
            Dim b As New SqlConnectionStringBuilder With {.DataSource = server, .InitialCatalog = database}
            If String.IsNullOrEmpty(login) Then
                b.IntegratedSecurity = True
            Else
                b.UserID = login
                b.Password = If(password, String.Empty)
            End If
            Return b.ConnectionString
        End Function
    End Class

End Namespace
