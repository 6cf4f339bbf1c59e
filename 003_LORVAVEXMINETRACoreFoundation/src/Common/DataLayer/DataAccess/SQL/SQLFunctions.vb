Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.DataAccess


Namespace Common.DataLayer.DataAccess.SQL

    ''' <summary>
    ''' Shared helpers that compose T-SQL text and run it through SQLDisconectedSchema, SqlHelper or
    ''' a CLS_SqlCommandWithTransaction. Restoring takes two calls in order: InfoBackUpToRestore
    ''' reads a backup's file list through master, and RestoreDatabase takes that DataTable to build
    ''' the MOVE clauses. The wrapped methods catch every exception, write a Spanish message with
    ''' the original text appended to the console, and throw a new Exception carrying it.
    ''' </summary>
    Public Class SQLFunctions
#Region "LastAssignedKey"

        ''' <summary>
        ''' Retorna el ultimo código asignado en una tabla que tenga un campo tipo tinyint,smallint o int
        ''' </summary>
        ''' <param name="Tablename">nombre de la tabla</param>
        ''' <param name="FieldName">nombre del campo</param>
        ''' <param name="SQLFilter">filtro sql </param>
        ''' <param name="Connectionstring">cadena de conexion</param>
        ''' <returns> Valor maximo del campo</returns>
        Public Shared Function GetLastAssignedKey(ByVal TableName As String, ByVal FieldName As String, _
                                                  ByVal SQLFilter As String, ByVal ConnectionString As String) As Object

            Dim SQL As String

            Try

                ' Table, field and connection string must all be non-empty, while the filter is
                ' optional; the throw below is caught by this method's own Catch, so callers see
                ' the "Error inesperado" prefix followed by "Parametros de entrada invalidos".
                If Not String.IsNullOrEmpty(TableName) AndAlso Not String.IsNullOrEmpty(FieldName) AndAlso
                    Not String.IsNullOrEmpty(ConnectionString) Then

                    If Not String.IsNullOrEmpty(SQLFilter) Then

                        ' The filter is inserted as raw SQL after WHERE, e.g. FieldName "Id",
                        ' TableName "Orders", SQLFilter "Tipo=1" gives "SELECT MAX(Id) FROM Orders
                        ' WHERE Tipo=1".
                        SQL = String.Format("SELECT MAX({0}) FROM {1} WHERE {2}", FieldName, TableName, SQLFilter)

                    Else

                        SQL = String.Format("SELECT MAX({0}) FROM {1}", FieldName, TableName)

                    End If

                    ' MAX over no matching rows is SQL NULL, so the returned object is not
                    ' necessarily a number.
                    Return SQLDisconectedSchema.ExecuteScalar(SQL, ConnectionString)
                Else
                    Throw New Exception("Parametros de entrada invalidos")
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("Error inesperado al obtener el último código asignado en la Base de datos. {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

#End Region

#Region "Backcups and Restore Databases"

        ''' <summary>
        ''' Realiza el backup a la base de Datos. 
        ''' </summary>
        Public Shared Function BackupDatabase(ByVal BackupFileFullName As String, ByVal Server As String, ByVal User As String, ByVal Password As String, ByVal Database As String) As Boolean

            Try

                Dim SBConStr As String = SqlHelper.BuildSQLConnectionString(Server, User, Password, Database)

                ' The database name is bracket-quoted and single quotes in the path are doubled,
                ' so a path like C:\b\o'k.bak becomes the literal 'C:\b\o''k.bak'.
                SQLDisconectedSchema.ExecuteNonQuery(String.Format("BACKUP DATABASE {0} TO DISK='{1}'", QuoteIdentifier(Database), Replace(BackupFileFullName, "'", "''")), SBConStr, 0)

                ' On failure the method throws rather than returning False.
                Return True

            Catch ex As Exception
                Dim Message As String = String.Format("Error al realizar el backup de la base de datos. {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

        ''' <summary>
        ''' Trae la informacion del FileBackup.
        ''' </summary>
        Public Shared Function InfoBackUpToRestore(archivoBAK As String) As DataTable

            Try
                Dim SBConStr As String

                ' Server and credentials come from LORVAVEX.EVRERA.GLOBAL.CONFIG, not from
                ' parameters, and the connection targets master.
                SBConStr = SqlHelper.BuildSQLConnectionString(LORVAVEX.EVRERA.GLOBAL.CONFIG.Server, LORVAVEX.EVRERA.GLOBAL.CONFIG.Username, LORVAVEX.EVRERA.GLOBAL.CONFIG.Password, "master")

                ' RESTORE FILELISTONLY yields one row per file held in the backup, including a
                ' PhysicalName column that RestoreDatabase reads.
                Return SQLDisconectedSchema.ExecuteDatatable("RESTORE FILELISTONLY FROM DISK ='" & Replace(archivoBAK, "'", "''") & "'", SBConStr)

            Catch ex As Exception
                Dim Message As String = String.Format("Error al Obtener la información del backup. {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

        ''' <summary>
        ''' Realiza el Restore a la base de datos.
        ''' </summary>
        Public Shared Function RestoreDatabase(nombreBase As String, archivoBAK As String, directRestauro As String,
                                               dtInfoBackUp As DataTable) As Boolean

            Try
                Dim SBConStr As String = SqlHelper.BuildSQLConnectionString(LORVAVEX.EVRERA.GLOBAL.CONFIG.Server,
                                                                            LORVAVEX.EVRERA.GLOBAL.CONFIG.Username,
                                                                            LORVAVEX.EVRERA.GLOBAL.CONFIG.Password, "master")
                ' Row 0 is taken as the data file and row 1 as the log file, so the table needs at
                ' least two rows; with fewer, the index error is wrapped by the Catch.
                Dim movdb = dtInfoBackUp.Rows(0)("PhysicalName").ToString().Trim()
                Dim movlog = dtInfoBackUp.Rows(1)("PhysicalName").ToString().Trim()

                ' WITH REPLACE overwrites an existing database of that name; directRestauro is
                ' prefixed directly to the name, so "D:\Data\" with "Ventas" moves files to
                ' D:\Data\Ventas_dat.mdf and D:\Data\Ventas_log.ldf.
                SQLDisconectedSchema.ExecuteNonQuery("RESTORE DATABASE " & QuoteIdentifier(nombreBase) &
                                                    " FROM disk = N'" & Replace(archivoBAK, "'", "''") &
                                                    "' WITH REPLACE,MOVE '" & Replace(movdb, "'", "''") &
                                                    "' to '" & Replace(directRestauro, "'", "''") & Replace(nombreBase, "'", "''") & "_dat.mdf'," &
                                                    "MOVE '" & Replace(movlog, "'", "''") & "' to '" & Replace(directRestauro, "'", "''") & Replace(nombreBase, "'", "''") & "_log.ldf'", SBConStr)

                Return True
            Catch ex As Exception
                Dim Message As String = String.Format("Error al rrealizar el resstore del backup de la base de datos. {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

        ''' <summary>
        ''' Wraps a name in brackets and doubles any closing bracket, so "My]Db" becomes "[My]]Db]".
        ''' </summary>
        Private Shared Function QuoteIdentifier(Name As String) As String
            Return "[" & Replace(Name, "]", "]]") & "]"
        End Function

#End Region

#Region "SQL server"

        ''' <summary>
        ''' Obtiene la instancia del Motor de Base de datos SQL Server.
        ''' </summary>
        ''' <param name="Server">Servidor al cual se conectó.</param>
        ''' <param name="User">Usuario con el cual se Autenticó.</param>
        ''' <param name="Password">Password con el cual se Autenticó.</param>
        ''' <param name="Database">Base de datos en la cual se Autenticó.</param>
        Public Shared Function GetSQLServerName(Server As String, User As String, Password As String, Database As String) As String
            Dim SBConStr As String
            Dim Result As Object
            Dim NomSQLInstancia As String = Nothing

            Try

                SBConStr = SqlHelper.BuildSQLConnectionString(Server, User, Password, Database)

                ' @@SERVERNAME returns the server and instance name of the SQL Server that the
                ' connection reached.
                Result = SQLDisconectedSchema.ExecuteScalar("SELECT @@SERVERNAME", SBConStr)

                ' A Nothing result leaves the method returning Nothing; otherwise the value is
                ' trimmed.
                If Not Result Is Nothing Then

                    NomSQLInstancia = Result.ToString().Trim()
                End If


            Catch ex As Exception
                Dim Message As String = String.Format("Error al Obtener el nombre de la Instancia Sql Server. {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return NomSQLInstancia

        End Function

        ''' <summary>
        ''' Retorna la estructura de una tabla como un DataTable. Los registros son vacios
        ''' </summary>
        Public Shared Function GetSchemaColumnTable(TableName As String, ConnectionString As String) As DataTable

            ' WHERE 1=0 returns no rows but still carries column metadata, so the DataTable has
            ' the table's columns; with no Try block here, errors reach the caller unwrapped.
            Dim DataT As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT TOP 1 * FROM {0} WHERE 1=0", TableName), ConnectionString)
            ' The DataTable is named after the table so callers can tell which table the empty
            ' schema came from.
            DataT.TableName = TableName
            Return DataT

        End Function

        ''' <summary>
        ''' Retorna la estructura de una tabla como un DataTable. Los registros son vacios
        ''' </summary>
        Public Shared Function GetSchemaColumnTable(TableName As String, Transaction As CLS_SqlCommandWithTransaction) As DataTable

            ' Same empty-schema query, run through the given transaction object instead of a
            ' connection string.
            Dim DataT As DataTable = Transaction.ExecuteDatable(String.Format("SELECT TOP 1 * FROM {0} WHERE 1=0", TableName))
            DataT.TableName = TableName
            Return DataT

        End Function

#End Region

    End Class

End Namespace
