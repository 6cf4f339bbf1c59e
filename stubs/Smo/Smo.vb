' Stand-in for SQL Server Management Objects (Microsoft.SqlServer.Management.Smo): the package doesn't restore here.
' It holds only what the suite calls: a server, its databases by name, and Transfer, which copies a database's tables
' into an existing database through System.Data.SqlClient. Each base table (INFORMATION_SCHEMA.TABLES) is created
' from its columns (INFORMATION_SCHEMA.COLUMNS: types, nullability, defaults; identity, key columns and decimal
' precision as the source reports them for the table's rows) and its rows are copied with parameterised inserts.
' Views, procedures, other indexes and constraints, users and schemas are not copied.
Namespace Microsoft.SqlServer.Management.Smo

    Public Class Server
        Public Sub New(serverConnection As ServerConnection)
            ConnectionContext = serverConnection
            Databases = New DatabaseCollection(Me)
        End Sub

        Public ReadOnly Property ConnectionContext As ServerConnection
        Public ReadOnly Property Databases As DatabaseCollection
    End Class

    Public Class DatabaseCollection
        Private ReadOnly _server As Server

        Friend Sub New(server As Server)
            _server = server
        End Sub

        ''' <summary>The database of that name on the server (it is reached when it is used).</summary>
        Default Public ReadOnly Property Item(name As String) As Database
            Get
                Return New Database(_server, name)
            End Get
        End Property
    End Class

    Public Class Database
        Friend Sub New(parent As Server, name As String)
            Me.Parent = parent
            Me.Name = name
        End Sub

        Public ReadOnly Property Parent As Server
        Public ReadOnly Property Name As String
    End Class

    Public Class ScriptingOptions
        ''' <summary>Kept as set: the tables are copied without foreign keys, so their order doesn't matter.</summary>
        Public Property WithDependencies As Boolean
        ''' <summary>When True, a table that can't be created is left out and the transfer goes on.</summary>
        Public Property ContinueScriptingOnError As Boolean
    End Class

    Public Class Transfer
        Private ReadOnly _database As Database

        Public Sub New(database As Database)
            If database Is Nothing Then Throw New ArgumentNullException(NameOf(database))
            _database = database
        End Sub

        Public ReadOnly Property Options As New ScriptingOptions
        Public Property CopyAllObjects As Boolean
        Public Property CopyAllSchemas As Boolean
        Public Property CopySchema As Boolean
        Public Property CopyData As Boolean
        Public Property DestinationServer As String
        Public Property DestinationDatabase As String
        Public Property DestinationLogin As String
        Public Property DestinationPassword As String

        ''' <summary>Creates the source's tables in the destination database (CopySchema) and copies their rows (CopyData).</summary>
        Public Sub TransferData()
            Dim source = _database.Parent.ConnectionContext
            Using src As New SqlConnection(ServerConnection.ConnectionStringFor(source.ServerInstance, source.Login, source.Password, _database.Name)),
                  dst As New SqlConnection(ServerConnection.ConnectionStringFor(DestinationServer, DestinationLogin, DestinationPassword, DestinationDatabase))
                src.Open()
                dst.Open()
                Dim tables As New DataTable
                Using da As New SqlDataAdapter("SELECT TABLE_SCHEMA, TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = 'BASE TABLE' ORDER BY TABLE_NAME", src)
                    da.Fill(tables)
                End Using
                For Each t As DataRow In tables.Rows
                    CopyTable(src, dst, CStr(t("TABLE_SCHEMA")), CStr(t("TABLE_NAME")))
                Next
            End Using
        End Sub

        Private Sub CopyTable(src As SqlConnection, dst As SqlConnection, schema As String, table As String)
            Dim name = Quote(schema) & "." & Quote(table)
            Dim columns As New DataTable
            Using da As New SqlDataAdapter("SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_SCHEMA = @schema AND TABLE_NAME = @table ORDER BY ORDINAL_POSITION", src)
                da.SelectCommand.Parameters.AddWithValue("@schema", schema)
                da.SelectCommand.Parameters.AddWithValue("@table", table)
                da.Fill(columns)
            End Using
            Using cmd As New SqlCommand("SELECT * FROM " & name, src), r = cmd.ExecuteReader(CommandBehavior.KeyInfo)
                Dim rowInfo = r.GetSchemaTable().Rows.Cast(Of DataRow)().Take(r.VisibleFieldCount).ToList()
                Dim hasIdentity = rowInfo.Any(Function(x) Flag(x, "IsAutoIncrement"))
                If CopySchema Then
                    Try
                        Execute(dst, CreateTableSql(name, columns, rowInfo))
                    Catch ex As SqlException When Options.ContinueScriptingOnError
                        Return
                    End Try
                End If
                If Not CopyData Then Return
                Dim insert = String.Format("INSERT INTO {0} ({1}) VALUES ({2})", name,
                    String.Join(", ", rowInfo.Select(Function(x) Quote(CStr(x("ColumnName"))))),
                    String.Join(", ", rowInfo.Select(Function(x, i) "@p" & i)))
                If hasIdentity Then Execute(dst, "SET IDENTITY_INSERT " & name & " ON")
                While r.Read()
                    Using ins As New SqlCommand(insert, dst)
                        For i = 0 To rowInfo.Count - 1
                            ins.Parameters.Add(New SqlParameter("@p" & i, CType(CInt(rowInfo(i)("ProviderType")), SqlDbType)) With {.Value = r.GetValue(i)})
                        Next
                        ins.ExecuteNonQuery()
                    End Using
                End While
                If hasIdentity Then Execute(dst, "SET IDENTITY_INSERT " & name & " OFF")
            End Using
        End Sub

        ''' <summary>columns: the table's rows of INFORMATION_SCHEMA.COLUMNS; rowInfo: the schema of its rows as read (identity, key, precision).</summary>
        Private Shared Function CreateTableSql(name As String, columns As DataTable, rowInfo As List(Of DataRow)) As String
            Dim defs As New List(Of String)
            For Each c As DataRow In columns.Rows
                Dim column = CStr(c("COLUMN_NAME"))
                Dim info = rowInfo.FirstOrDefault(Function(x) String.Equals(CStr(x("ColumnName")), column, StringComparison.OrdinalIgnoreCase))
                Dim isIdentity = info IsNot Nothing AndAlso Flag(info, "IsAutoIncrement")
                defs.Add(String.Format("{0} {1}{2} {3}{4}", Quote(column), ColumnType(c, info), If(isIdentity, " IDENTITY(1,1)", ""),
                    If(isIdentity OrElse CStr(c("IS_NULLABLE")) = "NO", "NOT NULL", "NULL"), If(IsDBNull(c("COLUMN_DEFAULT")), "", " DEFAULT " & CStr(c("COLUMN_DEFAULT")))))
            Next
            Dim keys = rowInfo.Where(Function(x) Flag(x, "IsKey")).Select(Function(x) Quote(CStr(x("ColumnName")))).ToList()
            If keys.Count > 0 Then defs.Add("PRIMARY KEY (" & String.Join(", ", keys) & ")")
            Return String.Format("CREATE TABLE {0} ({1})", name, String.Join(", ", defs))
        End Function

        ''' <summary>The column's type as T-SQL writes it: lengths of character and binary types, precision and scale of decimals (as read).</summary>
        Private Shared Function ColumnType(c As DataRow, info As DataRow) As String
            Dim type = CStr(c("DATA_TYPE"))
            Select Case type.ToLowerInvariant()
                Case "char", "varchar", "nchar", "nvarchar", "binary", "varbinary"
                    Dim length = c("CHARACTER_MAXIMUM_LENGTH")
                    Return String.Format("{0}({1})", type, If(IsDBNull(length) OrElse CInt(length) <= 0, "max", CStr(length)))
                Case "decimal", "numeric"
                    If info IsNot Nothing Then Return String.Format("{0}({1},{2})", type, info("NumericPrecision"), info("NumericScale"))
            End Select
            Return type
        End Function

        Private Shared Function Flag(row As DataRow, column As String) As Boolean
            Return row.Table.Columns.Contains(column) AndAlso Not IsDBNull(row(column)) AndAlso CBool(row(column))
        End Function

        Private Shared Function Quote(name As String) As String
            Return "[" & name.Replace("]", "]]") & "]"
        End Function

        Private Shared Sub Execute(cn As SqlConnection, sql As String)
            Using cmd As New SqlCommand(sql, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class

End Namespace
