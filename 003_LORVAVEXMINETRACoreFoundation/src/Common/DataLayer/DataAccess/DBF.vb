' Wraps OLE DB access to dBASE files in shared helpers that either open, use and dispose their own
' connection or work on one the caller has already opened. Path-based overloads build a connection
' string with DBFConnectionString and hand the open connection to the matching connection-based
' overload, which runs the command. ExecuteDataTable first runs a COUNT query through
' ExecuteScalar to set a progress maximum, then copies reader rows into a new DataTable while
' raising the progress value. Failures are written to the console and rethrown as a plain
' Exception carrying a prefixed message.
Imports System.Data.OleDb
Imports System.IO

Namespace Common.DataLayer.DataAccess
    Public Class DBF

        ''' <summary>
        ''' Returns True once Open succeeds; any failure is logged and rethrown, so False is never
        ''' returned. MdbFile goes through DBFConnectionString, so it must be a DBF file path.
        ''' </summary>
        Public Shared Function TestConnection(ByVal MdbFile As String) As Boolean
            Try
                Using Connection As New OleDbConnection(DBFConnectionString(MdbFile))
                    Connection.Open()
                    Connection.Close()
                    Return True
                End Using
            Catch Ex As System.Exception
                Dim Message As String = String.Format("There was an error trying to connect to the selected DBF file. {0}", Ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Only places the name into the Data Source slot, with Extended Properties choosing the
        ''' dBASE IV format and a blank password for the Admin user.
        ''' </summary>
        Public Shared Function DBFConnectionString(ByVal DBFFullFileName As String) As String
            Try
                Return String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Extended Properties=DBASE IV;User ID=Admin;Password=;", DBFFullFileName)
            Catch Ex As Exception
                Dim Message As String = String.Format("{0}", Ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' ConnectionString is treated as a DBF file path and wrapped by DBFConnectionString before
        ''' opening. The ByRef progress arguments let the caller's variables receive the counted
        ''' total and the rows read. Errors from the inner overload arrive already prefixed and gain
        ''' the prefix again here.
        ''' </summary>
        Public Shared Function ExecuteDataTable(ByVal ConnectionString As String, ByVal Query As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable
            Try
                Dim ResultData As DataTable = Nothing
                Using Connection As New OleDbConnection(DBFConnectionString((ConnectionString)))
                    Connection.Open()
                    ResultData = ExecuteDataTable(Connection, Query, ProgressMaximum, ProgressValue)
                    Connection.Close()
                End Using
                Return ResultData
            Catch Ex As Exception
                Dim Message As String = String.Format("There was an error trying to ExecuteDataTable. {0}", Ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        Public Shared Function ExecuteDataTable(ByVal Connection As OleDbConnection, ByVal Query As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable
            Try
                ' The count query is built from the text starting at the first word "FROM". For
                ' example, "SELECT a, b FROM T WHERE x=1" becomes "SELECT COUNT(*) FROM T WHERE
                ' x=1". If there is no "FROM", the count query is malformed and the whole call
                ' fails before any row is read.
                Dim CountQuery As String = "SELECT COUNT(*) " & Mid(Query.Trim, System.Text.RegularExpressions.Regex.Match(Query.Trim, "\bFROM\b", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Index + 1)
                ' The count runs on the same open connection before the data reader is created, so
                ' no reader is open while it runs.
                ProgressMaximum = ExecuteScalar(Connection, CountQuery)
                ProgressValue = 0

                Using Command As New OleDbCommand(Query, Connection)
                    Using OleReader As OleDbDataReader = Command.ExecuteReader
                    Dim SchemaTable As DataTable = OleReader.GetSchemaTable

                    ' Each schema row describes one result column; a null or empty schema is
                    ' treated as an error rather than returning an empty table.
                    If SchemaTable IsNot Nothing AndAlso SchemaTable.Rows.Count > 0 Then
                        Dim QueryDataTable As New DataTable
                        'Create if is necesary every temporary field in the data table
                        For Each Row As DataRow In SchemaTable.Rows
                            ' Each column takes its name and .NET type from the schema row, e.g. a
                            ' DataType of System.Int32 gives an Int32 column, in the reader's
                            ' column order.
                            QueryDataTable.Columns.Add(Row("ColumnName").ToString, Type.GetType(Row("DataType").ToString))
                        Next

                        If OleReader.HasRows Then
                            While OleReader.Read
                                Dim Row As DataRow = QueryDataTable.NewRow

                                ' Sizing the buffer to the column count lets GetValues fill every
                                ' field in order, so ItemArray can be assigned in one step.
                                Dim Items(0 To QueryDataTable.Columns.Count - 1) As Object
                                OleReader.GetValues(Items)
                                Row.ItemArray = Items
                                QueryDataTable.Rows.Add(Row)

                                ' The cap keeps ProgressValue at or below the counted maximum;
                                ' with a count of 3 and 4 rows read, the value stops at 3.
                                If ProgressValue < ProgressMaximum Then ProgressValue += 1
                            End While
                        End If
                        OleReader.Close()

                        ' Returning inside the Using blocks still disposes the reader and command;
                        ' the connection stays open for the caller.
                        Return QueryDataTable
                    Else
                        Throw New Exception("There are not schema available for the current query.")
                    End If
                    End Using
                End Using
            Catch Ex As Exception
                Dim Message As String = String.Format("There was an error trying to ExecuteDataTable. {0}", Ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Here the string is opened directly as a connection string, without DBFConnectionString,
        ''' so callers must build it themselves.
        ''' </summary>
        Public Shared Function ExecuteScalar(ByVal ConnectionString As String, ByVal Query As String) As Integer
            Dim Result As Integer = 0
            Try
                Using Connection As New OleDbConnection(ConnectionString)
                    Connection.Open()
                    Result = ExecuteScalar(Connection, Query)
                End Using
            Catch Ex As Exception
                Dim Message As String = String.Format("There was an error trying to exectue an scalar query. {0}", Ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' CInt converts the first column of the first row; a query with no rows yields Nothing,
        ''' which CInt turns into 0.
        ''' </summary>
        Public Shared Function ExecuteScalar(ByVal Connection As OleDbConnection, ByVal Query As String) As Integer
            Dim Result As Integer = 0
            Try
                Using Command As New OleDbCommand(Query, Connection)
                    Result = CInt(Command.ExecuteScalar())
                End Using
            Catch Ex As Exception
                Dim Message As String = String.Format("There was an error trying to exectue an scalar query. {0}", Ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Only the extension is checked, case-insensitively, so "a.dbf" gives True; any other
        ''' extension falls through to the function's default, False.
        ''' </summary>
        Public Shared Function IsValidDBFFile(FileFullName As String) As Boolean
            Try
                If UCase(Path.GetExtension(FileFullName)) = ".DBF" Then Return True
            Catch Ex As Exception
                Dim Message As String = String.Format("There was an error trying to verify if is a valid DBF file. {0}", Ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Executing the query opens a reader whose schema table, one row per result column with
        ''' name and type, is returned; no data rows are read.
        ''' </summary>
        Public Shared Function GetSchemaTable(Connection As OleDbConnection, Query As String) As DataTable
            Dim dtSchemaTable As DataTable = Nothing
            Try
                Using cmdCommand As New OleDbCommand(Query, Connection)
                    Using oleReader As OleDbDataReader = cmdCommand.ExecuteReader
                        dtSchemaTable = oleReader.GetSchemaTable
                    End Using
                End Using
            Catch Ex As Exception
                Dim Message As String = String.Format("There was an error trying to get the Schema Table. {0}", Ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return dtSchemaTable
        End Function

        Public Shared Function GetSchemaTable(DBFPath As String, Query As String) As DataTable
            Dim SchemaTable As DataTable = Nothing
            Try
                Using Connection As New OleDbConnection(DBFConnectionString(DBFPath))
                    Connection.Open()
                    SchemaTable = GetSchemaTable(Connection, Query)
                    Connection.Close()
                End Using
            Catch ex As Exception
                Dim Message As String = String.Format("There was an error trying to get the Schema Table. {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return SchemaTable
        End Function

    End Class
End Namespace
