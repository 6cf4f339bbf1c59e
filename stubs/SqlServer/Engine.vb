' Part of the SQL Server stand-in (see Program.vb): runs T-SQL batches and procedures of one session on the SQLite
' file of its current database. Handles control flow (IF/ELSE, WHILE, BEGIN..END, BEGIN TRY/CATCH, RETURN),
' DECLARE/SET/SELECT @var, EXEC of procedures, CREATE/ALTER/DROP PROCEDURE (kept as T-SQL in __procs), CREATE/ALTER
' TRIGGER (made SQLite triggers, one per action, the rows of inserted/deleted read from NEW/OLD),
' CREATE/DROP DATABASE, USE, BEGIN/COMMIT/ROLLBACK TRAN, SET NOCOUNT/FMTONLY/DATEFORMAT/LANGUAGE, RAISERROR;
' every other statement is rewritten (TSql.vb) and run by SQLite.

Public Class SqlError
    Inherits Exception
    Public Number As Integer
    Public Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

Public Class Scope
    Public Vals As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Public Types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public ReturnValue As Integer
    Public Returning As Boolean
    Public Breaking As Boolean
    Public ProcName As String = ""
End Class

Public Class Engine

    Private Shared _spids As Integer = 50
    Private Shared ReadOnly _init As New Object()
    Private Shared _registered As Boolean

    Public _w As TokenWriter
    Private _cn As SqliteConnection
    Public Database As String
    Public HadError As Boolean
    Public RowCount As Long
    Public TranCount As Integer
    Public ReadOnly Spid As Integer
    Private _nocount As Boolean
    Private _fmtonly As Boolean
    Private _browse As Boolean
    Private _textColumns As Dictionary(Of String, Boolean)
    Private _scope As New Scope()
    Private _inProc As Boolean

    Public Sub New(w As TokenWriter)
        _w = w
        Spid = Interlocked.Increment(_spids)
        SyncLock _init
            If Not _registered Then
                For Each t In GetType(Engine).Assembly.GetTypes().Where(Function(x) x.IsSubclassOf(GetType(SqliteFunction)))
                    SqliteFunction.RegisterFunction(t)
                Next
                _registered = True
            End If
        End SyncLock
    End Sub

    ' ---- databases ----

    Public Shared Function FileOf(name As String) As String
        Return Path.Combine(Program.DataFolder, name.ToLowerInvariant() & ".db")
    End Function

    Public Function UseDatabase(name As String) As String
        Dim f = FileOf(name)
        If Not File.Exists(f) AndAlso Not name.Equals("master", StringComparison.OrdinalIgnoreCase) Then
            Return "Database '" & name & "' does not exist. Make sure that the name is entered correctly."
        End If
        Dim cn = OpenFile(f)
        If _cn IsNot Nothing Then _cn.Close()
        _cn = cn
        Database = name
        _textColumns = Nothing
        TranCount = 0
        Return Nothing
    End Function

    Private Shared Function OpenFile(f As String) As SqliteConnection
        Dim cn As New SqliteConnection("Data Source=" & f & ";Version=3")
        cn.Open()
        Using cmd = cn.CreateCommand()
            cmd.CommandText = "PRAGMA busy_timeout = 20000;" & SystemObjects
            cmd.ExecuteNonQuery()
        End Using
        Return cn
    End Function

    ' What the programs look up about a database's objects, as views over SQLite's own catalogue.
    Private Const Hidden = "name NOT LIKE 'sqlite%' AND name NOT LIKE '\_\_%' ESCAPE '\' AND name NOT IN ('sysobjects','sys_objects','sys_tables','sys_procedures','sys_views','sys_triggers','INFORMATION_SCHEMA_TABLES','INFORMATION_SCHEMA_COLUMNS','INFORMATION_SCHEMA_ROUTINES','INFORMATION_SCHEMA_VIEWS')"
    Private Shared ReadOnly SystemObjects As String = "
CREATE TABLE IF NOT EXISTS __procs (name TEXT PRIMARY KEY COLLATE NOCASE, params TEXT, body TEXT);
CREATE VIEW IF NOT EXISTS sysobjects AS
  SELECT rowid AS id, name COLLATE NOCASE AS name, CASE type WHEN 'table' THEN 'U' WHEN 'view' THEN 'V' WHEN 'index' THEN 'K' ELSE 'TR' END AS xtype,
         CASE type WHEN 'table' THEN 'U' WHEN 'view' THEN 'V' WHEN 'index' THEN 'K' ELSE 'TR' END AS type, 0 AS uid, 0 AS parent_obj, '' AS crdate
  FROM sqlite_master WHERE " & Hidden & "
  UNION ALL SELECT 1000000 + rowid, name, 'P', 'P', 0, 0, '' FROM __procs;
CREATE VIEW IF NOT EXISTS sys_objects AS SELECT id AS object_id, name, xtype AS type, 1 AS schema_id FROM sysobjects;
CREATE VIEW IF NOT EXISTS sys_tables AS SELECT id AS object_id, name, 1 AS schema_id FROM sysobjects WHERE xtype = 'U';
CREATE VIEW IF NOT EXISTS sys_views AS SELECT id AS object_id, name, 1 AS schema_id FROM sysobjects WHERE xtype = 'V';
CREATE VIEW IF NOT EXISTS sys_procedures AS SELECT id AS object_id, name, 1 AS schema_id FROM sysobjects WHERE xtype = 'P';
CREATE VIEW IF NOT EXISTS sys_triggers AS
  SELECT t.rowid AS object_id, t.name COLLATE NOCASE AS name, p.rowid AS parent_id, 1 AS parent_class, 0 AS is_disabled,
         NULL AS create_date, NULL AS modify_date
  FROM sqlite_master t LEFT JOIN sqlite_master p ON p.name = t.tbl_name AND p.type IN ('table','view')
  WHERE t.type = 'trigger' AND t.name NOT LIKE '%\_\_%' ESCAPE '\';
CREATE VIEW IF NOT EXISTS INFORMATION_SCHEMA_TABLES AS
  SELECT 'dbo' AS TABLE_SCHEMA, name COLLATE NOCASE AS TABLE_NAME, CASE type WHEN 'table' THEN 'BASE TABLE' ELSE 'VIEW' END AS TABLE_TYPE
  FROM sqlite_master WHERE type IN ('table','view') AND " & Hidden & ";
CREATE VIEW IF NOT EXISTS INFORMATION_SCHEMA_VIEWS AS SELECT TABLE_SCHEMA, TABLE_NAME FROM INFORMATION_SCHEMA_TABLES WHERE TABLE_TYPE = 'VIEW';
CREATE VIEW IF NOT EXISTS INFORMATION_SCHEMA_COLUMNS AS
  SELECT 'dbo' AS TABLE_SCHEMA, m.name COLLATE NOCASE AS TABLE_NAME, p.name COLLATE NOCASE AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION,
         p.dflt_value AS COLUMN_DEFAULT, CASE p.""notnull"" WHEN 1 THEN 'NO' ELSE 'YES' END AS IS_NULLABLE,
         lower(CASE WHEN instr(p.type, '(') > 0 THEN substr(p.type, 1, instr(p.type, '(') - 1) ELSE p.type END) AS DATA_TYPE,
         CASE WHEN instr(p.type, '(') > 0 THEN CAST(substr(p.type, instr(p.type, '(') + 1) AS INTEGER) END AS CHARACTER_MAXIMUM_LENGTH
  FROM sqlite_master m, pragma_table_info(m.name) p WHERE m.type IN ('table','view') AND m." & Hidden.Replace(" AND name", " AND m.name") & ";
CREATE VIEW IF NOT EXISTS INFORMATION_SCHEMA_ROUTINES AS
  SELECT 'dbo' AS SPECIFIC_SCHEMA, name AS SPECIFIC_NAME, 'dbo' AS ROUTINE_SCHEMA, name AS ROUTINE_NAME, 'PROCEDURE' AS ROUTINE_TYPE, body AS ROUTINE_DEFINITION FROM __procs;"

    Public Sub Close()
        Try
            If _cn IsNot Nothing Then _cn.Close()
        Catch
        End Try
    End Sub

    Public Sub ResetSession()
        _nocount = False : _fmtonly = False : _browse = False
        Conv.DateFormat = Nothing
    End Sub

    Public Sub RollbackAll()
        If TranCount > 0 Then Exec("ROLLBACK")
    End Sub

    ' Runs plain SQLite text; returns the error message or Nothing.
    Public Function Exec(sql As String) As String
        Try
            Using cmd = _cn.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
            Dim u = sql.ToUpperInvariant()
            If u = "BEGIN" Then TranCount = 1
            If u = "COMMIT" OrElse u = "ROLLBACK" Then TranCount = 0
            Return Nothing
        Catch ex As SqliteException
            Return Message(ex)
        End Try
    End Function

    Private Shared Function Message(ex As Exception) As String
        Dim m = ex.Message.Trim()
        Dim nl = m.LastIndexOf(vbLf)
        If nl >= 0 Then m = m.Substring(nl + 1).Trim()
        Return m
    End Function

    ' SQLite's message in SQL Server's words, where the suite may look at them.
    Private Shared Function Translate(ex As SqliteException) As SqlError
        Dim m = Message(ex)
        Dim g As Text.RegularExpressions.Match
        g = Text.RegularExpressions.Regex.Match(m, "no such table: (?:\w+\.)?(.+)$")
        If g.Success Then Return New SqlError(208, "Invalid object name '" & g.Groups(1).Value & "'.")
        g = Text.RegularExpressions.Regex.Match(m, "no such column: (.+)$")
        If g.Success Then Return New SqlError(207, "Invalid column name '" & g.Groups(1).Value & "'.")
        g = Text.RegularExpressions.Regex.Match(m, "(?:table|view|index) ""?(\S+?)""? already exists")
        If g.Success Then Return New SqlError(2714, "There is already an object named '" & g.Groups(1).Value & "' in the database.")
        g = Text.RegularExpressions.Regex.Match(m, "UNIQUE constraint failed: (\w+)\.")
        If g.Success Then Return New SqlError(2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object 'dbo." & g.Groups(1).Value & "'. (" & m & ")")
        g = Text.RegularExpressions.Regex.Match(m, "NOT NULL constraint failed: (\w+)\.(\w+)")
        If g.Success Then Return New SqlError(515, "Cannot insert the value NULL into column '" & g.Groups(2).Value & "', table '" & g.Groups(1).Value & "'; column does not allow nulls. INSERT fails.")
        g = Text.RegularExpressions.Regex.Match(m, "near ""(.*?)"": syntax error")
        If g.Success Then Return New SqlError(102, "Incorrect syntax near '" & g.Groups(1).Value & "'.")
        Return New SqlError(50000, m)
    End Function

    ' ---- what the rewriter asks ----

    Public Function IsTextColumn(name As String) As Boolean
        If _textColumns Is Nothing Then
            _textColumns = New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)
            Using cmd = _cn.CreateCommand()
                cmd.CommandText = "SELECT p.name, upper(p.type) FROM sqlite_master m, pragma_table_info(m.name) p WHERE m.type = 'table'"
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Dim t = r.GetString(1)
                        Dim isText = t.Contains("CHAR") OrElse t.Contains("TEXT") OrElse t.Contains("CLOB") OrElse t = "SYSNAME" OrElse t = "XML"
                        Dim was As Boolean
                        If _textColumns.TryGetValue(r.GetString(0), was) Then isText = isText AndAlso was
                        _textColumns(r.GetString(0)) = isText
                    End While
                End Using
            End Using
        End If
        Dim v As Boolean
        Return _textColumns.TryGetValue(name, v) AndAlso v
    End Function

    Public Function IsStringVariable(name As String) As Boolean
        Dim t As String = Nothing
        If _scope.Types.TryGetValue(name, t) AndAlso t IsNot Nothing Then Return CharTypeName(t)
        Dim v As Object = Nothing
        Return _scope.Vals.TryGetValue(name, v) AndAlso TypeOf v Is String
    End Function

    Private Shared Function CharTypeName(t As String) As Boolean
        t = t.ToLowerInvariant()
        Return t.Contains("char") OrElse t.Contains("text") OrElse t = "sysname" OrElse t = "xml"
    End Function

    ' ---- entry points ----

    Public Sub ExecuteBatch(sql As String, vars As Dictionary(Of String, Object), inProc As Boolean)
        HadError = False
        Dim saved = _scope
        _scope = New Scope()
        For Each kv In vars : _scope.Vals(kv.Key) = kv.Value : Next
        _inProc = inProc
        Try
            Dim nodes = TSql.Parse(sql)
            Dim stmts = TSql.SplitStatements(nodes)
            If stmts.Count > 0 AndAlso stmts(0).Count > 0 AndAlso stmts(0)(0).IsName AndAlso IsBareProcedureCall(stmts(0)) Then
                stmts(0).Insert(0, Node.W("EXEC"))
            End If
            RunList(Block(stmts, sql))
        Catch ex As SqlError
            Fail(ex)
        End Try
        For Each k In vars.Keys.ToList()
            If _scope.Vals.ContainsKey(k) Then vars(k) = _scope.Vals(k)
        Next
        _scope = saved
    End Sub

    Public Function ExecuteRpc(name As String, pars As List(Of RpcParam)) As Integer
        HadError = False
        If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Dim vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For Each p In pars.Skip(2) : vars(p.Name) = p.Value : Next
            ExecuteBatch(Conv.ToStr(pars(0).Value), vars, True)
            For Each p In pars.Skip(2) : p.Value = vars(p.Name) : Next
            Return 0
        End If
        _inProc = True
        Dim args As New List(Of ProcArg)
        For Each p In pars
            args.Add(New ProcArg With {.Name = p.Name, .Value = p.Value, .IsOutput = (p.Status And 1) = 1})
        Next
        Dim ret = 0
        Try
            ret = CallProcedure(name, args)
        Catch ex As SqlError
            Fail(ex)
        End Try
        For i = 0 To pars.Count - 1 : pars(i).Value = args(i).Value : Next
        Return ret
    End Function

    Private Sub Fail(ex As SqlError)
        HadError = True
        _w.ErrorToken(ex.Number, 16, ex.Message, _scope.ProcName)
        _w.Done(If(_inProc, &HFF, &HFD), &H3, 0)
    End Sub

    Private Function IsBareProcedureCall(s As List(Of Node)) As Boolean
        If s(0).Kind = "w"c AndAlso (s(0).IsWord("SELECT", "INSERT", "UPDATE", "DELETE", "WITH") OrElse
            Text.RegularExpressions.Regex.IsMatch(s(0).Value, "^(CREATE|DROP|ALTER|DECLARE|SET|IF|WHILE|BEGIN|EXEC|EXECUTE|PRINT|USE|TRUNCATE|COMMIT|ROLLBACK|RAISERROR|GO|SAVE|RETURN|MERGE|BACKUP|RESTORE|DBCC|GRANT|DENY|REVOKE)$", Text.RegularExpressions.RegexOptions.IgnoreCase)) Then Return False
        Return True
    End Function

    ' ---- statements as a tree ----

    Private Class Stmt
        Public Nodes As List(Of Node)
        Public Kind As String ' "", "block", "if", "while", "try"
        Public Body As List(Of Stmt)
        Public Other As List(Of Stmt)
        Public Source As String
    End Class

    Private Function Block(stmts As List(Of List(Of Node)), source As String) As List(Of Stmt)
        Dim i = 0
        Dim r As New List(Of Stmt)
        While i < stmts.Count
            r.Add(ParseStmt(stmts, i, source))
        End While
        Return r
    End Function

    Private Function ParseStmt(stmts As List(Of List(Of Node)), ByRef i As Integer, source As String) As Stmt
        Dim s = stmts(i)
        i += 1
        Dim st As New Stmt With {.Nodes = s, .Kind = "", .Source = source}
        If s(0).IsWord("BEGIN") AndAlso (s.Count = 1 OrElse s(1).IsWord("TRY")) Then
            st.Kind = If(s.Count = 1, "block", "try")
            st.Body = New List(Of Stmt)
            While i < stmts.Count AndAlso Not stmts(i)(0).IsWord("END")
                st.Body.Add(ParseStmt(stmts, i, source))
            End While
            i += 1
            If st.Kind = "try" AndAlso i < stmts.Count AndAlso stmts(i)(0).IsWord("BEGIN") AndAlso stmts(i).Count = 2 AndAlso stmts(i)(1).IsWord("CATCH") Then
                Dim c = ParseStmt(stmts, i, source)
                st.Other = c.Body
            End If
        ElseIf s(0).IsWord("IF", "WHILE") Then
            st.Kind = s(0).Upper.ToLowerInvariant()
            st.Nodes = s.Skip(1).ToList()
            If i < stmts.Count Then st.Body = New List(Of Stmt) From {ParseStmt(stmts, i, source)} Else st.Body = New List(Of Stmt)
            If st.Kind = "if" AndAlso i < stmts.Count AndAlso stmts(i).Count = 1 AndAlso stmts(i)(0).IsWord("ELSE") Then
                i += 1
                If i < stmts.Count Then st.Other = New List(Of Stmt) From {ParseStmt(stmts, i, source)}
            End If
        ElseIf s(0).IsWord("BEGIN") AndAlso s(1).IsWord("CATCH") Then
            st.Kind = "block" : st.Body = New List(Of Stmt)
            While i < stmts.Count AndAlso Not stmts(i)(0).IsWord("END")
                st.Body.Add(ParseStmt(stmts, i, source))
            End While
            i += 1
            st.Kind = "skip"
        End If
        Return st
    End Function

    Private Sub RunList(list As List(Of Stmt))
        For Each s In list
            If _scope.Returning OrElse _scope.Breaking Then Return
            Run(s)
        Next
    End Sub

    Private Sub Run(s As Stmt)
        Select Case s.Kind
            Case "block" : RunList(s.Body)
            Case "skip"
            Case "try"
                Try
                    RunList(s.Body)
                Catch ex As SqlError
                    If s.Other Is Nothing Then Throw
                    RunList(s.Other)
                End Try
            Case "if"
                If Truth(s.Nodes) Then
                    RunList(s.Body)
                ElseIf s.Other IsNot Nothing Then
                    RunList(s.Other)
                End If
            Case "while"
                While Truth(s.Nodes) AndAlso Not _scope.Returning
                    RunList(s.Body)
                    If _scope.Breaking Then _scope.Breaking = False : Exit While
                End While
            Case Else
                Simple(s.Nodes, s.Source)
        End Select
    End Sub

    Private Function Truth(cond As List(Of Node)) As Boolean
        Dim v = Evaluate(Parse("CASE WHEN 1 THEN 1 ELSE 0 END", cond))
        Return Not TypeOf v Is DBNull AndAlso Conv.ToLong(v) = 1
    End Function

    ' "CASE WHEN 1 ..." with the "1" replaced by the condition
    Private Shared Function Parse(template As String, cond As List(Of Node)) As List(Of Node)
        Dim t = TSql.Parse(template)
        t.RemoveAt(2)
        t.Insert(2, Node.Grp(cond))
        Return t
    End Function

    ' ---- simple statements ----

    Private Sub Simple(s As List(Of Node), source As String)
        Dim u0 = s(0).Upper
        Dim u1 = If(s.Count > 1, s(1).Upper, "")
        Select Case u0
            Case "GO", "PRINT", "END", "ELSE" : Return
            Case "BREAK" : _scope.Breaking = True : Return
            Case "CONTINUE" : Return
            Case "RETURN"
                _scope.ReturnValue = If(s.Count > 1, CInt(Conv.ToLong(Evaluate(s.Skip(1).ToList()))), 0)
                _scope.Returning = True
                Return
            Case "USE"
                Dim old = Database
                Dim err = UseDatabase(s(1).Value)
                If err IsNot Nothing Then Throw New SqlError(911, err)
                _w.EnvChange(1, Database, old)
                Return
            Case "SET"
                If s.Count > 1 AndAlso s(1).Kind = "v"c Then
                    SetVariable(s(1).Value, s.Skip(3).ToList())
                    Return
                End If
                Select Case u1
                    Case "NOCOUNT" : _nocount = s(2).IsWord("ON")
                    Case "FMTONLY" : _fmtonly = s(2).IsWord("ON")
                    Case "NO_BROWSETABLE" : _browse = s(2).IsWord("ON")
                    Case "DATEFORMAT" : Conv.DateFormat = s(2).Value.ToLowerInvariant()
                    Case "LANGUAGE" : Conv.DateFormat = If(s(2).Value.ToLowerInvariant().StartsWith("us") OrElse s(2).Value.ToLowerInvariant().StartsWith("english"), "mdy", "dmy")
                End Select
                Return
            Case "DECLARE" : DeclareVariables(s) : Return
            Case "BEGIN"
                If u1 = "TRAN" OrElse u1 = "TRANSACTION" Then
                    If TranCount = 0 Then Sqlite("BEGIN")
                    TranCount += 1
                End If
                Return
            Case "COMMIT"
                If TranCount = 0 Then Throw New SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
                TranCount -= 1
                If TranCount = 0 Then Sqlite("COMMIT")
                Return
            Case "ROLLBACK"
                If TranCount = 0 Then Throw New SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
                Sqlite("ROLLBACK") : TranCount = 0
                Return
            Case "SAVE" : Return
            Case "RAISERROR"
                Dim args = TSql.SplitArgs(If(s.Count > 1 AndAlso s(1).Kind = "g"c, s(1).Items, s.Skip(1).ToList()))
                Throw New SqlError(50000, Conv.ToStr(Evaluate(args(0))))
            Case "EXEC", "EXECUTE" : ExecStatement(s) : Return
            Case "CREATE", "ALTER"
                If u1 = "PROC" OrElse u1 = "PROCEDURE" Then CreateProcedure(s, source, u0 = "ALTER") : Return
                If u1 = "TRIGGER" Then CreateTrigger(s, u0 = "ALTER") : Return
                If u1 = "DATABASE" Then CreateDatabase(s(2).Value) : Return
                ' ALTER TABLE t ALTER COLUMN: SQLite keeps a column's declared type and nullability, so nothing changes
                If u0 = "ALTER" AndAlso u1 = "TABLE" AndAlso s.Skip(3).Any(Function(x) x.IsWord("ALTER")) Then Return
                _textColumns = Nothing
            Case "DROP"
                _textColumns = Nothing
                If u1 = "PROC" OrElse u1 = "PROCEDURE" Then
                    Dim n = ProcName(s.Skip(2).ToList())
                    If Sqlite("DELETE FROM __procs WHERE name = @n", "@n", n) = 0 Then Throw New SqlError(3701, "Cannot drop the procedure '" & n & "', because it does not exist or you do not have permission.")
                    Return
                End If
                If u1 = "DATABASE" Then
                    Dim f = FileOf(s(2).Value)
                    If Not File.Exists(f) Then Throw New SqlError(3701, "Cannot drop the database '" & s(2).Value & "', because it does not exist or you do not have permission.")
                    File.Delete(f)
                    Return
                End If
            Case "SELECT"
                If s.Count > 2 AndAlso s(1).Kind = "v"c AndAlso s(2).Text = "=" Then SelectIntoVariables(s) : Return
                Dim intoAt = s.FindIndex(Function(x) x.IsWord("INTO"))
                Dim fromAt = s.FindIndex(Function(x) x.IsWord("FROM"))
                If intoAt > 0 AndAlso intoAt + 1 < s.Count AndAlso (fromAt < 0 OrElse intoAt < fromAt) Then
                    ' SELECT ... INTO t FROM ... makes the table t from the result
                    Dim target = s(intoAt + 1)
                    Dim create = New List(Of Node) From {Node.W("CREATE")}
                    If target.Value.StartsWith("#") Then create.Add(Node.W("TEMP"))
                    create.Add(Node.W("TABLE")) : create.Add(target) : create.Add(Node.W("AS"))
                    create.AddRange(s.Take(intoAt)) : create.AddRange(s.Skip(intoAt + 2))
                    _textColumns = Nothing
                    RunSql(TSql.RewriteStatement(create, Me), create)
                    Return
                End If
        End Select
        RunSql(TSql.RewriteStatement(s, Me), s)
    End Sub

    Private Sub DeclareVariables(s As List(Of Node))
        For Each part In TSql.SplitArgs(s.Skip(1).ToList())
            If part.Count < 2 OrElse part(0).Kind <> "v"c Then Continue For
            Dim eq = part.FindIndex(Function(x) x.Kind = "o"c AndAlso x.Text = "=")
            Dim typeNodes = If(eq < 0, part.Skip(1).ToList(), part.Skip(1).Take(eq - 1).ToList())
            If typeNodes.Count > 0 AndAlso typeNodes(0).IsWord("AS") Then typeNodes.RemoveAt(0)
            _scope.Types(part(0).Value) = TSql.Render(typeNodes)
            _scope.Vals(part(0).Value) = DBNull.Value
            If eq > 0 Then SetVariable(part(0).Value, part.Skip(eq + 1).ToList())
        Next
    End Sub

    Private Sub SetVariable(name As String, expr As List(Of Node))
        If Not _scope.Vals.ContainsKey(name) Then Throw New SqlError(137, "Must declare the scalar variable """ & name & """.")
        Assign(name, Evaluate(expr))
    End Sub

    Private Sub Assign(name As String, v As Object)
        Dim t As String = Nothing
        If _scope.Types.TryGetValue(name, t) AndAlso Not String.IsNullOrEmpty(t) AndAlso Not TypeOf v Is DBNull Then
            v = Functions.ConvertTo(t, v, Nothing)
        End If
        _scope.Vals(name) = v
    End Sub

    ' The first column of the first row of SELECT expr.
    Public Function Evaluate(expr As List(Of Node)) As Object
        If expr.Count = 1 Then
            Dim n = expr(0)
            If n.Kind = "s"c Then Return n.Value
            If n.Kind = "v"c Then
                Dim v As Object = Nothing
                If Not _scope.Vals.TryGetValue(n.Value, v) Then Throw New SqlError(137, "Must declare the scalar variable """ & n.Value & """.")
                Return v
            End If
            If n.IsWord("NULL") Then Return DBNull.Value
        End If
        Dim sel = New List(Of Node) From {Node.W("SELECT")}
        sel.AddRange(expr)
        Dim rows = Query(TSql.RewriteStatement(sel, Me), sel)
        If rows.Count = 0 OrElse rows(0).Length = 0 Then Return DBNull.Value
        Return rows(0)(0)
    End Function

    Private Sub SelectIntoVariables(s As List(Of Node))
        ' SELECT @a = expr, @b = expr FROM ... : run without the targets, assign from the last row
        Dim fromAt = s.FindIndex(Function(x) x.IsWord("FROM"))
        Dim listEnd = If(fromAt < 0, s.Count, fromAt)
        Dim items = TSql.SplitArgs(s.Skip(1).Take(listEnd - 1).ToList())
        Dim targets As New List(Of String)
        Dim sel As New List(Of Node) From {Node.W("SELECT")}
        For k = 0 To items.Count - 1
            If k > 0 Then sel.Add(New Node With {.Kind = "o"c, .Text = ",", .Value = ","})
            targets.Add(items(k)(0).Value)
            sel.AddRange(items(k).Skip(2))
        Next
        sel.AddRange(s.Skip(listEnd))
        For Each t In targets
            If Not _scope.Vals.ContainsKey(t) Then Throw New SqlError(137, "Must declare the scalar variable """ & t & """.")
        Next
        Dim rows = Query(TSql.RewriteStatement(sel, Me), sel)
        RowCount = rows.Count
        If rows.Count = 0 Then Return
        For k = 0 To targets.Count - 1 : Assign(targets(k), rows(rows.Count - 1)(k)) : Next
    End Sub

    ' ---- procedures ----

    Public Class ProcArg
        Public Name As String
        Public Value As Object
        Public IsOutput As Boolean
        Public Target As String
    End Class

    Private Shared Function ProcName(nodes As List(Of Node)) As String
        ' [db.][dbo.]name
        Dim names = nodes.TakeWhile(Function(x) x.IsName OrElse x.Text = ".").Where(Function(x) x.IsName).ToList()
        Return If(names.Count = 0, "", names(names.Count - 1).Value)
    End Function

    Private Sub CreateProcedure(s As List(Of Node), source As String, isAlter As Boolean)
        Dim nameEnd = 2
        While nameEnd < s.Count AndAlso (s(nameEnd).IsName OrElse s(nameEnd).Text = ".") AndAlso Not s(nameEnd).IsWord("AS")
            nameEnd += 1
        End While
        Dim name = ProcName(s.Skip(2).Take(nameEnd - 2).ToList())
        Dim asAt = s.FindIndex(nameEnd, Function(x) x.IsWord("AS"))
        If asAt < 0 Then Throw New SqlError(102, "Incorrect syntax near '" & name & "'.")
        Dim pars = s.Skip(nameEnd).Take(asAt - nameEnd).ToList()
        If pars.Count = 1 AndAlso pars(0).Kind = "g"c Then pars = pars(0).Items
        Dim withAt = pars.FindIndex(Function(x) x.IsWord("WITH"))
        If withAt >= 0 Then pars = pars.Take(withAt).ToList()
        Dim body = source.Substring(s(asAt).Pos + 2)
        Dim exists = Query("SELECT 1 FROM __procs WHERE name = '" & name.Replace("'", "''") & "'", Nothing).Count > 0
        If exists AndAlso Not isAlter Then Throw New SqlError(2714, "There is already an object named '" & name & "' in the database.")
        Using cmd = _cn.CreateCommand()
            cmd.CommandText = "INSERT OR REPLACE INTO __procs (name, params, body) VALUES (@n, @p, @b)"
            cmd.Parameters.Add(New SqliteParameter("@n", name))
            cmd.Parameters.Add(New SqliteParameter("@p", TSql.Render(pars)))
            cmd.Parameters.Add(New SqliteParameter("@b", body))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' CREATE/ALTER TRIGGER name ON table {FOR | AFTER | INSTEAD OF} actions AS body: one SQLite trigger per action (the
    ' first under the trigger's name, the others under name__ACTION, which sys.triggers leaves out), each running the
    ' body's statements for each row, inserted and deleted standing for the row's NEW and OLD values.
    Private Sub CreateTrigger(s As List(Of Node), isAlter As Boolean)
        Dim onAt = s.FindIndex(2, Function(x) x.IsWord("ON"))
        Dim asAt = If(onAt < 0, -1, s.FindIndex(onAt, Function(x) x.IsWord("AS")))
        If asAt < 0 Then Throw New SqlError(102, "Incorrect syntax near 'TRIGGER'.")
        Dim name = ProcName(s.Skip(2).Take(onAt - 2).ToList())
        Dim tableEnd = onAt + 2
        While tableEnd + 1 < s.Count AndAlso s(tableEnd).Text = "." AndAlso s(tableEnd + 1).IsName
            tableEnd += 2
        End While
        Dim table = ProcName(s.Skip(onAt + 1).Take(tableEnd - onAt - 1).ToList())
        Dim head = s.Skip(onAt).Take(asAt - onAt).ToList()
        Dim timing = If(head.Any(Function(x) x.IsWord("INSTEAD")), "INSTEAD OF", "AFTER")
        Dim actions = head.Where(Function(x) x.IsWord("INSERT", "UPDATE", "DELETE")).Select(Function(x) x.Upper).ToList()
        Dim quoted = Function(n As String) """" & n.Replace("""", """""") & """"
        Dim literal = Function(v As String) "'" & v.Replace("'", "''") & "'"
        Dim existing = Query("SELECT name FROM sqlite_master WHERE type = 'trigger' AND (name = " & literal(name) & " COLLATE NOCASE OR name LIKE " & literal(name) & " || '\_\_%' ESCAPE '\')", Nothing)
        If existing.Count > 0 AndAlso Not isAlter Then Throw New SqlError(2714, "There is already an object named '" & name & "' in the database.")
        If existing.Count = 0 AndAlso isAlter Then Throw New SqlError(208, "Invalid object name '" & name & "'.")
        Dim columns = Query("SELECT name FROM pragma_table_info(" & literal(table) & ")", Nothing).Select(Function(r) quoted(CStr(r(0)))).ToList()
        If columns.Count = 0 Then Throw New SqlError(8197, "The object '" & table & "' does not exist or is invalid for this operation.")
        Dim rowOf = Function(prefix As String) Node.Grp(TSql.Parse("SELECT " & String.Join(", ", columns.Select(Function(c) prefix & "." & c & " AS " & c))))
        Dim body As New List(Of String)
        For Each st In TSql.SplitStatements(s.Skip(asAt + 1).ToList())
            If st.Count = 1 AndAlso st(0).IsWord("BEGIN", "END") Then Continue For
            body.Add(TSql.RewriteStatement(ReplaceRowTables(st, rowOf("NEW"), rowOf("OLD")), Me))
        Next
        For Each row In existing
            Sqlite("DROP TRIGGER " & quoted(CStr(row(0))))
        Next
        For k = 0 To actions.Count - 1
            Sqlite(String.Format("CREATE TRIGGER {0} {1} {2} ON {3} FOR EACH ROW BEGIN {4}; END", quoted(If(k = 0, name, name & "__" & actions(k))), timing, actions(k), quoted(table), String.Join("; ", body)))
        Next
    End Sub

    Private Shared Function ReplaceRowTables(nodes As List(Of Node), inserted As Node, deleted As Node) As List(Of Node)
        Return nodes.Select(Function(x) If(x.IsName AndAlso x.Upper = "INSERTED", inserted, If(x.IsName AndAlso x.Upper = "DELETED", deleted,
            If(x.Kind = "g"c, Node.Grp(ReplaceRowTables(x.Items, inserted, deleted)), x)))).ToList()
    End Function

    Private Sub ExecStatement(s As List(Of Node))
        Dim i = 1
        Dim retVar As String = Nothing
        If s.Count > 3 AndAlso s(1).Kind = "v"c AndAlso s(2).Text = "=" Then retVar = s(1).Value : i = 3
        If i < s.Count AndAlso s(i).Kind = "g"c Then
            ' EXEC ('dynamic sql')
            Dim sql = Conv.ToStr(Evaluate(s(i).Items))
            Dim nested = TSql.SplitStatements(TSql.Parse(sql))
            RunList(Block(nested, sql))
            Return
        End If
        Dim nameNodes = s.Skip(i).TakeWhile(Function(x) x.IsName OrElse x.Text = ".").ToList()
        Dim name = ProcName(nameNodes)
        Dim args As New List(Of ProcArg)
        For Each a In TSql.SplitArgs(s.Skip(i + nameNodes.Count).ToList())
            If a.Count = 0 Then Continue For
            Dim pa As New ProcArg()
            If a.Count >= 3 AndAlso a(0).Kind = "v"c AndAlso a(1).Text = "=" Then pa.Name = a(0).Value : a = a.Skip(2).ToList()
            If a.Count > 1 AndAlso a(a.Count - 1).IsWord("OUTPUT", "OUT") Then
                pa.IsOutput = True : a = a.Take(a.Count - 1).ToList()
                If a.Count = 1 AndAlso a(0).Kind = "v"c Then pa.Target = a(0).Value
            End If
            If a.Count = 1 AndAlso a(0).IsWord("DEFAULT") Then Continue For
            If a.Count = 1 AndAlso a(0).Kind = "w"c AndAlso Not a(0).IsWord("NULL") Then
                pa.Value = a(0).Value ' bare words pass as strings
            Else
                pa.Value = Evaluate(a)
            End If
            args.Add(pa)
        Next
        Dim ret = CallProcedure(name, args)
        For Each pa In args.Where(Function(x) x.Target IsNot Nothing) : Assign(pa.Target, pa.Value) : Next
        If retVar IsNot Nothing Then Assign(retVar, ret)
    End Sub

    Private Function CallProcedure(name As String, args As List(Of ProcArg)) As Integer
        Dim clean = name.TrimStart("["c).TrimEnd("]"c)
        If clean.Contains(".") Then clean = clean.Substring(clean.LastIndexOf("."c) + 1).Trim("["c, "]"c)
        If clean.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Dim vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For Each a In args.Skip(2) : vars(a.Name) = a.Value : Next
            Dim outer = _scope
            _scope = New Scope With {.Vals = New Dictionary(Of String, Object)(vars, StringComparer.OrdinalIgnoreCase)}
            Try
                Dim sql = Conv.ToStr(args(0).Value)
                RunList(Block(TSql.SplitStatements(TSql.Parse(sql)), sql))
                For Each a In args.Skip(2) : a.Value = _scope.Vals(a.Name) : Next
            Finally
                _scope = outer
            End Try
            Return 0
        End If
        Dim rows = Query("SELECT params, body FROM __procs WHERE name = '" & clean.Replace("'", "''") & "'", Nothing)
        If rows.Count = 0 Then Throw New SqlError(2812, "Could not find stored procedure '" & name & "'.")
        Dim body = CStr(rows(0)(1))
        Dim scope As New Scope With {.ProcName = clean}
        Dim decls = TSql.SplitArgs(TSql.Parse(CStr(rows(0)(0))))
        Dim outputs As New Dictionary(Of String, ProcArg)(StringComparer.OrdinalIgnoreCase)
        Dim saved = _scope
        Dim k = 0
        For Each d In decls
            If d.Count = 0 OrElse d(0).Kind <> "v"c Then Continue For
            Dim pname = d(0).Value
            Dim eq = d.FindIndex(Function(x) x.Kind = "o"c AndAlso x.Text = "=")
            Dim typeNodes = d.Skip(1).TakeWhile(Function(x) Not (x.Kind = "o"c AndAlso x.Text = "=") AndAlso Not x.IsWord("OUTPUT", "OUT", "READONLY")).ToList()
            If typeNodes.Count > 0 AndAlso typeNodes(0).IsWord("AS") Then typeNodes.RemoveAt(0)
            scope.Types(pname) = TSql.Render(typeNodes)
            Dim arg = args.FirstOrDefault(Function(a) a.Name IsNot Nothing AndAlso a.Name.Equals(pname, StringComparison.OrdinalIgnoreCase))
            If arg Is Nothing AndAlso k < args.Count AndAlso args(k).Name Is Nothing Then arg = args(k)
            k += 1
            Dim v As Object
            If arg IsNot Nothing Then
                v = arg.Value
                If arg.IsOutput Then outputs(pname) = arg
            ElseIf eq > 0 Then
                v = Evaluate(d.Skip(eq + 1).TakeWhile(Function(x) Not x.IsWord("OUTPUT", "OUT", "READONLY")).ToList())
            ElseIf d.Any(Function(x) x.IsWord("OUTPUT", "OUT")) Then
                v = DBNull.Value
            Else
                Throw New SqlError(201, "Procedure or function '" & clean & "' expects parameter '" & pname & "', which was not supplied.")
            End If
            _scope = scope
            Try
                Assign(pname, If(v, DBNull.Value))
            Finally
                _scope = saved
            End Try
        Next
        Dim savedInProc = _inProc, savedNocount = _nocount
        _scope = scope
        _inProc = True
        Try
            RunList(Block(TSql.SplitStatements(TSql.Parse(body)), body))
        Finally
            _scope = saved
            _inProc = savedInProc
            _nocount = savedNocount
        End Try
        For Each kv In outputs : kv.Value.Value = scope.Vals(kv.Key) : Next
        Return scope.ReturnValue
    End Function

    Private Sub CreateDatabase(name As String)
        Dim f = FileOf(name)
        If File.Exists(f) Then Throw New SqlError(1801, "Database '" & name & "' already exists. Choose a different database name.")
        Dim cn = OpenFile(f)
        Using cmd = cn.CreateCommand()
            cmd.CommandText = "PRAGMA journal_mode = WAL"
            cmd.ExecuteNonQuery()
        End Using
        cn.Close()
    End Sub

    ' ---- running SQLite ----

    Private Function Sqlite(sql As String, ParamArray nameValues As Object()) As Integer
        Try
            Using cmd = _cn.CreateCommand()
                cmd.CommandText = sql
                For k = 0 To nameValues.Length - 1 Step 2
                    cmd.Parameters.Add(New SqliteParameter(CStr(nameValues(k)), nameValues(k + 1)))
                Next
                Return cmd.ExecuteNonQuery()
            End Using
        Catch ex As SqliteException
            Throw Translate(ex)
        End Try
    End Function

    Private Function Command(sql As String, source As List(Of Node)) As SqliteCommand
        Dim cmd = _cn.CreateCommand()
        cmd.CommandText = sql
        If Environment.GetEnvironmentVariable("TDS_TRACE") IsNot Nothing Then Console.Error.WriteLine("sqlite: " & sql)
        If source IsNot Nothing Then
            Dim names As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            CollectVariables(source, names)
            For Each n In names
                Dim v As Object = Nothing
                If Not _scope.Vals.TryGetValue(n, v) Then
                    cmd.Dispose()
                    Throw New SqlError(137, "Must declare the scalar variable """ & n & """.")
                End If
                cmd.Parameters.Add(New SqliteParameter(n, Conv.ToSqlite(v)))
            Next
        End If
        If sql.IndexOf("sysdatabases", StringComparison.OrdinalIgnoreCase) >= 0 OrElse sql.IndexOf("sys_databases", StringComparison.OrdinalIgnoreCase) >= 0 Then RefreshDatabaseList()
        Return cmd
    End Function

    Private Shared Sub CollectVariables(nodes As List(Of Node), names As HashSet(Of String))
        For Each n In nodes
            If n.Kind = "v"c Then names.Add(n.Value)
            If n.Kind = "g"c Then CollectVariables(n.Items, names)
        Next
    End Sub

    ' master.dbo.sysdatabases and sys.databases: the database files in the data folder
    Private Sub RefreshDatabaseList()
        Using cmd = _cn.CreateCommand()
            cmd.CommandText = "CREATE TEMP TABLE IF NOT EXISTS sysdatabases (name TEXT COLLATE NOCASE, dbid INTEGER, filename TEXT);" &
                "CREATE TEMP VIEW IF NOT EXISTS sys_databases AS SELECT name, dbid AS database_id FROM temp.sysdatabases; DELETE FROM temp.sysdatabases;"
            cmd.ExecuteNonQuery()
            Dim id = 1
            For Each f In Directory.GetFiles(Program.DataFolder, "*.db").OrderBy(Function(x) x)
                cmd.CommandText = "INSERT INTO temp.sysdatabases VALUES (@n, @i, @f)"
                cmd.Parameters.Clear()
                cmd.Parameters.Add(New SqliteParameter("@n", Path.GetFileNameWithoutExtension(f)))
                cmd.Parameters.Add(New SqliteParameter("@i", id))
                cmd.Parameters.Add(New SqliteParameter("@f", f))
                cmd.ExecuteNonQuery()
                id += 1
            Next
        End Using
    End Sub

    Private Function Query(sql As String, source As List(Of Node)) As List(Of Object())
        Dim rows As New List(Of Object())
        Try
            Using cmd = Command(sql, source), r = cmd.ExecuteReader()
                While r.Read()
                    rows.Add(ReadRow(r))
                End While
            End Using
        Catch ex As SqliteException
            Throw Translate(ex)
        End Try
        Return rows
    End Function

    Private Shared Function ReadRow(r As SqliteDataReader) As Object()
        Dim vals(r.FieldCount - 1) As Object
        For k = 0 To r.FieldCount - 1
            Try
                vals(k) = r.GetValue(k)
            Catch
                Try
                    vals(k) = r.GetString(k)
                Catch
                    vals(k) = DBNull.Value
                End Try
            End Try
        Next
        Return vals
    End Function

    ' Column metadata with each column's base table and key (SqlCommandBuilder builds its commands from them).
    Private Sub WriteBrowseMetadata(schema As DataTable, names As List(Of String), types As List(Of TdsType))
        Dim tables As New List(Of String), nums As New List(Of Integer), status As New List(Of Integer)
        Dim bases As New List(Of String), flags As New List(Of Integer)
        For k = 0 To names.Count - 1
            Dim row = schema.Rows(k)
            Dim table = If(schema.Columns.Contains("BaseTableName") AndAlso Not IsDBNull(row("BaseTableName")), CStr(row("BaseTableName")), "")
            Dim baseName = If(schema.Columns.Contains("BaseColumnName") AndAlso Not IsDBNull(row("BaseColumnName")), CStr(row("BaseColumnName")), "")
            Dim isKey = schema.Columns.Contains("IsKey") AndAlso Not IsDBNull(row("IsKey")) AndAlso CBool(row("IsKey"))
            Dim isAuto = schema.Columns.Contains("IsAutoIncrement") AndAlso Not IsDBNull(row("IsAutoIncrement")) AndAlso CBool(row("IsAutoIncrement"))
            Dim st = 0
            If table = "" OrElse baseName = "" Then
                st = 4 : nums.Add(0)
            Else
                If Not tables.Contains(table) Then tables.Add(table)
                nums.Add(tables.IndexOf(table) + 1)
                If isKey Then st = st Or 8
                If Not baseName.Equals(names(k), StringComparison.OrdinalIgnoreCase) Then st = st Or &H20
            End If
            status.Add(st) : bases.Add(baseName)
            flags.Add(If(st = 4, &H1, If(isAuto, &H19, &H9)))
        Next
        _w.ColMetadata(names, types, flags)
        _w.BrowseInfo(tables, nums, status, bases)
    End Sub

    Private Sub RunSql(sql As String, source As List(Of Node))
        Dim doneToken = If(_inProc, &HFF, &HFD)
        Try
            Using cmd = Command(sql, source), r = cmd.ExecuteReader()
                If r.FieldCount = 0 Then
                    RowCount = Math.Max(r.RecordsAffected, 0)
                    Dim isDml = source(0).IsWord("INSERT", "UPDATE", "DELETE", "MERGE")
                    _w.Done(doneToken, If(isDml AndAlso Not _nocount, &H11, &H1), If(isDml, RowCount, 0))
                    Return
                End If
                Dim names As New List(Of String)
                Dim decl As New List(Of String)
                For k = 0 To r.FieldCount - 1
                    Dim n = r.GetName(k)
                    If Not Text.RegularExpressions.Regex.IsMatch(n, "^[\w#@$ ]+$") Then n = ""
                    names.Add(n)
                    Dim d As String = ""
                    Try
                        d = r.GetDataTypeName(k)
                    Catch
                    End Try
                    decl.Add(If(d, ""))
                Next
                Dim browse As DataTable = Nothing
                If _browse Then browse = r.GetSchemaTable()
                Dim rows As New List(Of Object())
                If Not _fmtonly Then
                    While r.Read() : rows.Add(ReadRow(r)) : End While
                End If
                Dim types = ResultTypes.Decide(decl, rows)
                If browse Is Nothing Then
                    _w.ColMetadata(names, types)
                Else
                    WriteBrowseMetadata(browse, names, types)
                End If
                For Each row In rows : _w.Row(types, row) : Next
                RowCount = rows.Count
                _w.Done(doneToken, If(_nocount, &H1, &H11), rows.Count)
            End Using
        Catch ex As SqliteException
            Throw Translate(ex)
        End Try
    End Sub

End Class
