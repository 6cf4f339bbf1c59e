Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL

Namespace Common.BusinessLayer

    ''' <summary>
    ''' These are shared wrappers over the data access helpers. None of them keep state.
    ''' </summary>
    Public Class CLS_SQL

#Region "SQLDisconectedSchema"

        ''' <summary>
        ''' Determina si una tabla existe en la base de datos.
        ''' </summary>
        ''' <param name="TableName"></param>
        ''' <param name="ConnectionString"></param>
        ''' <returns></returns>
        ''' <remarks>
        ''' No se pueden utilizar tildes en los nombres de las tablas, vistas y otros objetos de SQLServer2012.
        ''' </remarks>
        Public Shared Function TableExists(TableName As String, ConnectionString As String) As Boolean
            Return SQLDisconectedSchema.TableExists(TableName, ConnectionString)
        End Function

#End Region

        ''' <summary>
        ''' Crea la base de datos
        ''' </summary>
        ''' <param name="Server">Nombre del servidor de datos.</param>
        ''' <param name="UserName">Usuario de creación.</param>
        ''' <param name="Password">Contraseña de creación.</param>
        ''' <param name="Database">Nombre de la base de datos.</param>
        ''' <returns>Retorna true si se creó la base de datos.</returns>
        ''' <remarks>Debe tener acceso al servidor para crear la base de datos.</remarks>
        Public Shared Function CreateDatabase(Server As String, UserName As String, Password As String, Database As String) As Boolean
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.CreateDatabase(Server, UserName, Password, Database)
        End Function

        ''' <summary>
        ''' Determina si la máquina es servidor de datos
        ''' </summary>
        ''' <param name="Server">Nombre del servidor</param>
        ''' <param name="UserName">Usuario de conexión</param>
        ''' <param name="Password">Contraseña asociada al usuario de conexión</param>
        ''' <param name="Database">Nombre de la base de datos</param>
        ''' <returns></returns>
        ''' <remarks>Este método se usa principalmente para desarrollo en ambiente LOCAL</remarks>
        Public Shared Function MachineIsDatabaseServer(Server As String, UserName As String, Password As String, Database As String) As Boolean
            ' The machine name is compared with the start of the server name SQL reports. For
            ' example, host "PC01" and server "PC01\SQLEXPRESS" match, so the result is True.
            Dim Host As String = System.Environment.MachineName
            Dim DataServer As String = SQLFunctions.GetSQLServerName(Server, UserName, Password, Database)
            ' A reported name that is not the host name alone or followed by "\" and an instance
            ' name can never match, so it returns False without comparing.
            If DataServer.Length = Host.Length OrElse (DataServer.Length > Host.Length AndAlso DataServer.Chars(Host.Length) = "\"c) Then
                DataServer = DataServer.Substring(0, Host.Length)
            Else
                Return False
            End If

            ' The comparison ignores case.
            If String.Compare(Host, DataServer, True) <> 0 Then
                Return False
            Else
                Return True
            End If
        End Function

    End Class

End Namespace
