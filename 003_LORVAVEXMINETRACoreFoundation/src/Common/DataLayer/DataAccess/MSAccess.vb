' Provides shared helpers for password-protected .mdb databases over OLE DB: testing a connection,
' listing user tables, reading the first 100 rows of a table, running queries into a DataTable,
' and running scalar queries. Connection strings come from AccessConnectionString, except in the
' string overloads of ExecuteDataTable and ExecuteScalar, which take a finished connection string.
' The data-reading methods report progress through two ByRef integers: a maximum set before
' reading and a value raised once per row up to that maximum. Failures are logged to the console
' and rethrown as a plain Exception with a prefixed message.
Imports System.IO
Imports System.Data.OleDb

Namespace Common.DataLayer.DataAccess
    Public Class MSAccess

        ''' <summary>
        ''' Test DataBase connection
        ''' </summary>
        ''' <param name="MdbFile">Full MDB File name with specified Path, Name and Extension</param>
        ''' <param name="Password">DB Password</param>
        Public Shared Function TestConnection(ByVal MdbFile As String, ByVal Password As String) As Boolean
            Try
                Using Connection As New OleDbConnection(AccessConnectionString(MdbFile, Password))
                    Connection.Open()
                    Connection.Close()
                    Return True
                End Using
            Catch ex As System.Exception
                Dim Message As String = "There was an error trying to connect to the selected DB file. " + ex.Message
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        Public Shared Function AccessConnectionString(ByVal MdbFile As String, ByVal Password As String) As String
            Try
                ' The password is inserted exactly as given as the database password, and the user is always admin.
                Return String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};User Id=admin;Jet OLEDB:Database Password={1};", MdbFile, Password)
            Catch Ex As Exception
                Dim Message As String = String.Format("{0}", Ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        Public Shared Function GetTableCatalog(ByVal MdbFile As String, ByVal Password As String) As List(Of String)
            ' The four restriction slots follow the OLE DB Tables schema order: catalog, schema,
            ' table name, table type. Only slot 3 is set, so every table of type Table is listed
            ' whatever its name.
            Dim Tables(3) As String

            Try
                Dim ConnectionString As String = AccessConnectionString(MdbFile, Password)

                Using Connection As New OleDbConnection(ConnectionString)
                    Dim SchemaTable As DataTable
                    Connection.Open()
                    Tables(3) = "Table"
                    SchemaTable = Connection.GetSchema("Tables", Tables)

                    ' When no table rows come back, the connection is closed and execution reaches
                    ' the end of the function without a Return, so the caller gets Nothing rather
                    ' than an empty list.
                    If SchemaTable IsNot Nothing AndAlso SchemaTable.Rows.Count > 0 Then
                        Dim Result As New List(Of String)

                        For Each TableRow As DataRow In SchemaTable.Rows
                            Result.Add(TableRow("TABLE_NAME").ToString.Trim)
                        Next

                        Return Result
                    Else
                        Connection.Close()
                    End If
                End Using
            Catch ex As Exception
                Dim Message As String = "There was an error trying to get the catalog table. " + ex.Message
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        Public Shared Function GetTop100DataTable(MdbFile As String, Password As String, TableName As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable
            Dim ResultData As DataTable = Nothing
            Try
                Using Connection As New OleDbConnection(AccessConnectionString(MdbFile, Password))
                    Connection.Open()

                    ' The maximum is fixed at 100 to match the TOP 100 limit rather than counted,
                    ' so a 30-row table ends with ProgressValue at 30 of 100.
                    ProgressMaximum = 100 'Fix for MyKit give progress to this given data
                    ProgressValue = 0

                    ' Closing brackets in the name are doubled so the whole name stays one
                    ' bracketed identifier; Sales]2 becomes [Sales]]2].
                    Dim CommandText As String = "SELECT TOP 100 * FROM [" + TableName.Replace("]", "]]") + "]"

                    Using Command As OleDbCommand = New OleDbCommand(CommandText, Connection)
                        ' CloseConnection makes closing the reader also close the connection,
                        ' which the outer Using disposes in any case.
                        Dim OleReader As OleDbDataReader = Command.ExecuteReader(CommandBehavior.CloseConnection)
                        Dim SchemaTable As DataTable = OleReader.GetSchemaTable

                        ' Columns must exist before rows are added, so a missing schema aborts the
                        ' read with an exception instead of returning an empty table.
                        If SchemaTable IsNot Nothing AndAlso SchemaTable.Rows.Count > 0 Then
                            ResultData = New DataTable
                            'Create if is necesary every temporary field in the data table
                            For Each Row As DataRow In SchemaTable.Rows
                                ResultData.Columns.Add(Row("ColumnName").ToString, Type.GetType(Row("DataType").ToString))
                            Next
                        Else
                            Throw New Exception("There are not schema available for the current query.")
                        End If

                        If OleReader.HasRows Then
                            While OleReader.Read
                                Dim Row As DataRow = ResultData.NewRow

                                ' Sizing the array to the column count lets GetValues copy every
                                ' field in schema order, matching the columns built above.
                                Dim Items(0 To ResultData.Columns.Count - 1) As Object
                                OleReader.GetValues(Items)
                                Row.ItemArray = Items
                                ResultData.Rows.Add(Row)

                                If ProgressValue < ProgressMaximum Then ProgressValue += 1
                            End While
                        End If
                        OleReader.Close()
                    End Using
                End Using
            Catch ex As Exception
                Dim Message As String = "There was an error trying to get the data table. " + ex.Message
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return ResultData
        End Function

        ''' <summary>
        ''' The string is opened as is, so it must be a full connection string such as one from
        ''' AccessConnectionString, not a file path.
        ''' </summary>
        Public Shared Function ExecuteDataTable(ConnectionString As String, Query As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable
            Dim ResultData As DataTable = Nothing
            Try
                Using Connection As New OleDbConnection(ConnectionString)
                    Connection.Open()
                    ResultData = ExecuteDataTable(Connection, Query, ProgressMaximum, ProgressValue)
                    Connection.Close()
                End Using
            Catch Ex As Exception
                Dim Message As String = "There was an error trying to ExecuteDataTable. " + Ex.Message
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return ResultData
        End Function

        Public Shared Function ExecuteDataTable(ByVal Connection As OleDbConnection, ByVal Query As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable
            Dim ResultData As DataTable = Nothing
            Try
                'Checking for ProgressMaximum value
                Try
                    ' InStr on the uppercased text gives the one-based position of the first FROM
                    ' letters, even inside a longer word, and Mid keeps the text from there;
                    ' "SELECT a FROM T" gives "SELECT COUNT(*) FROM T". Without FROM, InStr
                    ' returns 0 and Mid throws, which the inner Catch absorbs.
                    Dim CountQuery As String = String.Format("SELECT COUNT(*) {0}", Mid(Query.Trim, InStr(Query.Trim.ToUpper, "FROM")))
                    ProgressMaximum = ExecuteScalar(Connection, CountQuery)
                    ProgressValue = 0
                Catch ex As System.Exception

                End Try

                Using Command As New OleDbCommand(Query, Connection)
                    Dim OleReader As OleDbDataReader = Command.ExecuteReader
                    Dim SchemaTable As DataTable = OleReader.GetSchemaTable

                    If SchemaTable IsNot Nothing AndAlso SchemaTable.Rows.Count > 0 Then
                        ResultData = New DataTable
                        'Create if is necesary every temporary field in the data table
                        For Each Row As DataRow In SchemaTable.Rows
                            ResultData.Columns.Add(Row("ColumnName").ToString, Type.GetType(Row("DataType").ToString))
                        Next
                    Else
                        Throw New Exception("There are not schema available for the current query.")
                    End If

                    If OleReader.HasRows Then
                        While OleReader.Read
                            Dim Row As DataRow = ResultData.NewRow

                            Dim Items(0 To ResultData.Columns.Count - 1) As Object
                            OleReader.GetValues(Items)
                            Row.ItemArray = Items
                            ResultData.Rows.Add(Row)

                            ' The cap keeps the value at or below the maximum; if the count failed
                            ' and the caller passed 0, the value stays 0 throughout.
                            If ProgressValue < ProgressMaximum Then ProgressValue += 1
                        End While
                    End If
                    OleReader.Close()
                End Using
            Catch Ex As Exception
                Dim Message As String = String.Format("There was an error trying to ExecuteDataTable. {0}", Ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return ResultData
        End Function

        Public Shared Function ExecuteScalar(ConnectionString As String, Query As String) As Integer
            Dim Result As Integer = 0
            Try
                Using Connection As New OleDbConnection(ConnectionString)
                    Connection.Open()
                    Result = ExecuteScalar(Connection, Query)
                End Using
            Catch ex As System.Exception
                Dim Message As String = "There was an error trying to exectue an scalar query. " + ex.Message
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' CInt takes the first column of the first row; an empty result comes back as Nothing and
        ''' becomes 0, while DBNull makes the cast fail and be rethrown.
        ''' </summary>
        Public Shared Function ExecuteScalar(ByVal Connection As OleDbConnection, ByVal Query As String) As Integer
            Dim Result As Integer = 0
            Try
                Using Command As New OleDbCommand(Query, Connection)
                    Result = CInt(Command.ExecuteScalar)
                End Using
            Catch ex As System.Exception
                Dim Message As String = "There was an error trying to exectue an scalar query. " + ex.Message
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return Result
        End Function

        Public Shared Function IsValidMSAccessFile(ByVal FileFullName As String) As Boolean
            Try
                ' The check is by extension only and case-insensitive: "db.MDB" and "db.mdb" pass,
                ' "db.accdb" does not.
                If UCase(System.IO.Path.GetExtension(FileFullName)) = ".MDB" Then Return True Else Return False
            Catch ex As System.Exception
                Dim Message As String = "There was an error trying to verify if is a valid MS Access file. " + ex.Message
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

    End Class

End Namespace
