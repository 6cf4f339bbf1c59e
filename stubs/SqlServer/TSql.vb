' Part of the SQL Server stand-in (see Program.vb): reads T-SQL into tokens, splits batches into statements and
' rewrites the T-SQL forms the suite sends into SQLite. Handled: TOP n, [bracketed] and dbo./db.dbo. names, N'..',
' ISNULL, LEN, SUBSTRING, LEFT/RIGHT, CHARINDEX, GETDATE, CONVERT/CAST (with date styles), DATEADD/DATEDIFF/DATEPART,
' + between strings, SCOPE_IDENTITY/@@IDENTITY/IDENT_CURRENT, @@ROWCOUNT/@@TRANCOUNT, table hints (NOLOCK ...),
' IDENTITY columns, (max), CLUSTERED, ON [PRIMARY], COLLATE, #temp tables, OBJECT_ID/OBJECT_NAME/OBJECTPROPERTY, DB_NAME,
' sysobjects, sys.objects/tables/procedures/triggers/databases and INFORMATION_SCHEMA views, INSERT without INTO, DELETE without FROM.

Public Class Node
    Public Kind As Char   ' w word, q quoted name, s string, n number, v @var, x @@var, o operator, g (group)
    Public Text As String ' as rendered for SQLite
    Public Value As String ' name without quotes, string without quotes
    Public Items As List(Of Node)
    Public Pos As Integer
    Public Stringy As Boolean

    Public Function IsWord(ParamArray words As String()) As Boolean
        If Kind <> "w"c Then Return False
        For Each word In words
            If String.Equals(Text, word, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function
    Public ReadOnly Property IsName As Boolean
        Get
            Return Kind = "w"c OrElse Kind = "q"c
        End Get
    End Property
    Public ReadOnly Property Upper As String
        Get
            Return If(Kind = "w"c OrElse Kind = "q"c, Value.ToUpperInvariant(), "")
        End Get
    End Property
    Public Shared Function W(t As String) As Node
        Return New Node With {.Kind = "w"c, .Text = t, .Value = t}
    End Function
    Public Shared Function Str(s As String) As Node
        Return New Node With {.Kind = "s"c, .Text = "'" & s.Replace("'", "''") & "'", .Value = s, .Stringy = True}
    End Function
    Public Shared Function Grp(items As List(Of Node)) As Node
        Return New Node With {.Kind = "g"c, .Items = items, .Text = "("}
    End Function
End Class

Public Module TSql

    ' ---- lexer ----

    Public Function Parse(sql As String) As List(Of Node)
        Dim flat = Lex(sql)
        Dim i = 0
        Return Tree(flat, i)
    End Function

    Private Function Tree(flat As List(Of Node), ByRef i As Integer) As List(Of Node)
        Dim r As New List(Of Node)
        While i < flat.Count
            Dim t = flat(i)
            i += 1
            If t.Kind = "o"c AndAlso t.Text = "(" Then
                Dim g = Node.Grp(Tree(flat, i))
                g.Pos = t.Pos
                r.Add(g)
            ElseIf t.Kind = "o"c AndAlso t.Text = ")" Then
                Return r
            Else
                r.Add(t)
            End If
        End While
        Return r
    End Function

    Private Function IsWordChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c OrElse c = "@"c
    End Function

    Public Function Lex(s As String) As List(Of Node)
        Dim r As New List(Of Node)
        Dim i = 0
        While i < s.Length
            Dim c = s(i)
            Dim start = i
            If Char.IsWhiteSpace(c) Then
                i += 1 : Continue While
            ElseIf c = "-"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "-"c Then
                While i < s.Length AndAlso s(i) <> vbLf : i += 1 : End While
                Continue While
            ElseIf c = "/"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "*"c Then
                Dim e = s.IndexOf("*/", i + 2)
                i = If(e < 0, s.Length, e + 2)
                Continue While
            End If
            Dim n As New Node With {.Pos = start}
            If c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < s.Length AndAlso s(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                Dim sb As New StringBuilder()
                i += 1
                While i < s.Length
                    If s(i) = "'"c Then
                        If i + 1 < s.Length AndAlso s(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                i += 1
                n = Node.Str(sb.ToString()) : n.Pos = start
            ElseIf c = "["c OrElse c = """"c Then
                Dim close = If(c = "["c, "]"c, """"c)
                Dim sb As New StringBuilder()
                i += 1
                While i < s.Length
                    If s(i) = close Then
                        If i + 1 < s.Length AndAlso s(i + 1) = close Then sb.Append(close) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                i += 1
                n.Kind = "q"c : n.Value = sb.ToString()
                n.Text = """" & n.Value.Replace("""", """""") & """"
            ElseIf c = "0"c AndAlso i + 1 < s.Length AndAlso (s(i + 1) = "x"c OrElse s(i + 1) = "X"c) Then
                i += 2
                While i < s.Length AndAlso Uri.IsHexDigit(s(i)) : i += 1 : End While
                Dim hexText = s.Substring(start + 2, i - start - 2)
                If hexText.Length Mod 2 = 1 Then hexText = "0" & hexText
                n.Kind = "n"c : n.Text = "X'" & hexText & "'" : n.Value = n.Text
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < s.Length AndAlso Char.IsDigit(s(i + 1))) Then
                While i < s.Length AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c) : i += 1 : End While
                If i < s.Length AndAlso (s(i) = "e"c OrElse s(i) = "E"c) Then
                    i += 1
                    If i < s.Length AndAlso (s(i) = "+"c OrElse s(i) = "-"c) Then i += 1
                    While i < s.Length AndAlso Char.IsDigit(s(i)) : i += 1 : End While
                End If
                n.Kind = "n"c : n.Text = s.Substring(start, i - start) : n.Value = n.Text
            ElseIf c = "@"c Then
                i += 1
                If i < s.Length AndAlso s(i) = "@"c Then i += 1 : n.Kind = "x"c Else n.Kind = "v"c
                While i < s.Length AndAlso IsWordChar(s(i)) : i += 1 : End While
                n.Text = s.Substring(start, i - start) : n.Value = n.Text
            ElseIf IsWordChar(c) Then
                While i < s.Length AndAlso IsWordChar(s(i)) : i += 1 : End While
                n.Kind = "w"c : n.Text = s.Substring(start, i - start) : n.Value = n.Text
                If n.Text.StartsWith("#") Then n.Kind = "q"c : n.Text = """" & n.Value & """"
            Else
                Dim two = If(i + 1 < s.Length, s.Substring(i, 2), "")
                If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" OrElse two = "||" OrElse two = "!<" OrElse two = "!>" Then
                    i += 2
                    n.Text = If(two = "!<", ">=", If(two = "!>", "<=", two))
                Else
                    i += 1 : n.Text = c
                End If
                n.Kind = "o"c : n.Value = n.Text
            End If
            r.Add(n)
        End While
        Return r
    End Function

    Public Function Render(items As List(Of Node)) As String
        Dim sb As New StringBuilder()
        Dim prev As Node = Nothing
        For Each n In items
            If prev IsNot Nothing AndAlso Not (n.Kind = "o"c AndAlso (n.Text = "." OrElse n.Text = ",")) AndAlso
               Not (prev.Kind = "o"c AndAlso prev.Text = ".") AndAlso Not (n.Kind = "g"c AndAlso prev.IsName) Then sb.Append(" "c)
            If n.Kind = "g"c Then sb.Append("(").Append(Render(n.Items)).Append(")") Else sb.Append(n.Text)
            prev = n
        Next
        Return sb.ToString()
    End Function

    ' ---- statements ----

    Private ReadOnly StartWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "DROP", "ALTER", "DECLARE", "SET", "IF", "ELSE", "WHILE", "BEGIN",
        "END", "RETURN", "EXEC", "EXECUTE", "PRINT", "USE", "TRUNCATE", "COMMIT", "ROLLBACK", "RAISERROR", "GO", "WITH",
        "SAVE", "BREAK", "CONTINUE"}

    Public Function SplitStatements(nodes As List(Of Node)) As List(Of List(Of Node))
        Dim r As New List(Of List(Of Node))
        Dim cur As New List(Of Node)
        Dim caseDepth = 0
        Dim force = False
        For i = 0 To nodes.Count - 1
            Dim n = nodes(i)
            Dim prev = If(cur.Count > 0, cur(cur.Count - 1), Nothing)
            If cur.Count >= 2 AndAlso cur(0).IsWord("CREATE", "ALTER") AndAlso cur(1).IsWord("PROC", "PROCEDURE", "VIEW", "FUNCTION", "TRIGGER") Then
                cur.Add(n) : Continue For
            End If
            If n.Kind = "o"c AndAlso n.Text = ";" Then
                If cur.Count > 0 Then r.Add(cur)
                cur = New List(Of Node) : caseDepth = 0 : force = False
                Continue For
            End If
            Dim split = force
            If n.IsWord("CASE") Then caseDepth += 1
            If Not split AndAlso n.Kind = "w"c AndAlso StartWords.Contains(n.Text) AndAlso cur.Count > 0 Then
                split = True
                Dim first = cur(0)
                Dim u = n.Upper
                Dim prevOn = prev IsNot Nothing AndAlso prev.IsWord("ON")
                If u = "SELECT" Then
                    If prev.IsWord("UNION", "ALL", "EXCEPT", "INTERSECT") Then split = False
                    If (first.IsWord("INSERT") OrElse first.IsWord("WITH")) AndAlso Not cur.Any(Function(x) x.IsWord("SELECT", "VALUES")) Then split = False
                ElseIf u = "SET" Then
                    If first.IsWord("UPDATE") AndAlso Not cur.Any(Function(x) x.IsWord("SET")) Then split = False
                    If prev.IsWord("DELETE", "UPDATE") AndAlso cur.Count >= 2 AndAlso cur(cur.Count - 2).IsWord("ON") Then split = False
                ElseIf u = "DELETE" OrElse u = "UPDATE" Then
                    If prevOn Then split = False
                ElseIf u = "END" OrElse u = "ELSE" Then
                    If caseDepth > 0 Then split = False
                ElseIf u = "ALTER" OrElse u = "DROP" Then
                    ' ALTER TABLE t ALTER COLUMN / DROP COLUMN
                    If first.IsWord("ALTER") AndAlso i + 1 < nodes.Count AndAlso nodes(i + 1).IsWord("COLUMN") Then split = False
                ElseIf u = "WITH" Then
                    If i + 1 < nodes.Count AndAlso nodes(i + 1).Kind = "g"c Then split = False
                    If i + 1 < nodes.Count AndAlso nodes(i + 1).IsWord("TIES", "NOCHECK", "CHECK") Then split = False
                End If
            End If
            If n.IsWord("END") AndAlso caseDepth > 0 AndAlso Not split Then caseDepth -= 1
            If split AndAlso cur.Count > 0 Then
                r.Add(cur) : cur = New List(Of Node) : caseDepth = If(n.IsWord("CASE"), 1, 0)
            End If
            force = False
            cur.Add(n)
            ' ELSE, a block's END (with TRY/CATCH) and GO stand alone
            If caseDepth = 0 AndAlso cur.Count = 1 AndAlso n.IsWord("ELSE", "GO") Then force = True
            If caseDepth = 0 AndAlso cur.Count = 1 AndAlso n.IsWord("END") AndAlso Not (i + 1 < nodes.Count AndAlso nodes(i + 1).IsWord("TRY", "CATCH")) Then force = True
            If cur.Count = 2 AndAlso cur(0).IsWord("END") AndAlso n.IsWord("TRY", "CATCH") Then force = True
            If cur.Count = 1 AndAlso n.IsWord("BEGIN") AndAlso Not (i + 1 < nodes.Count AndAlso nodes(i + 1).IsWord("TRAN", "TRANSACTION", "TRY", "CATCH", "DISTRIBUTED")) Then force = True
            If cur.Count = 2 AndAlso cur(0).IsWord("BEGIN") AndAlso n.IsWord("TRY", "CATCH") Then force = True
        Next
        If cur.Count > 0 Then r.Add(cur)
        Return r
    End Function

    Public Function SplitArgs(items As List(Of Node)) As List(Of List(Of Node))
        Dim r As New List(Of List(Of Node))
        Dim cur As New List(Of Node)
        For Each n In items
            If n.Kind = "o"c AndAlso n.Text = "," Then r.Add(cur) : cur = New List(Of Node) Else cur.Add(n)
        Next
        If cur.Count > 0 OrElse r.Count > 0 Then r.Add(cur)
        Return r
    End Function

    Private Function Join(parts As List(Of List(Of Node))) As List(Of Node)
        Dim r As New List(Of Node)
        For i = 0 To parts.Count - 1
            If i > 0 Then r.Add(New Node With {.Kind = "o"c, .Text = ",", .Value = ","})
            r.AddRange(parts(i))
        Next
        Return r
    End Function

    ' ---- rewriting ----

    Private ReadOnly Schemas As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "dbo", "CS", "App", "Sistema", "EB", "Con1", "ePoliza", "Management", "Administracion", "Calidad", "Reference",
        "WorkArea", "LORVAVEX", "TAOIT", "CONSFT_ENGINE", "nadb"}
    Private Sub ReplaceWord(ByVal nodes As List(Of Node), ByVal word As String, ByVal value As Node)
        For k = 0 To nodes.Count - 1
            If nodes(k).IsWord(word) Then nodes(k) = value Else If nodes(k).Kind = "g"c Then ReplaceWord(nodes(k).Items, word, value)
        Next
    End Sub

    Private ReadOnly Hints As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "NOLOCK", "READUNCOMMITTED", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "NOWAIT", "READPAST", "TABLOCK", "TABLOCKX",
        "XLOCK", "PAGLOCK", "INDEX", "READCOMMITTED", "SERIALIZABLE", "REPEATABLEREAD"}
    Private ReadOnly CharTypes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname", "xml"}
    Private ReadOnly StringFunctions As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SUBSTR", "UPPER", "LOWER", "LTRIM", "RTRIM", "TRIM", "REPLACE", "TSQL_LEFT", "TSQL_RIGHT", "CHAR", "NCHAR",
        "SPACE", "REPLICATE", "DB_NAME", "NEWID", "GETDATE", "GETUTCDATE", "DATENAME", "QUOTENAME"}

    ' Turns a whole statement into SQLite text.
    Public Function RewriteStatement(stmt As List(Of Node), ctx As Engine) As String
        Dim s = New List(Of Node)(stmt)
        If s.Count > 1 AndAlso s(0).IsWord("INSERT") AndAlso Not s(1).IsWord("INTO") Then s.Insert(1, Node.W("INTO"))
        If s.Count > 1 AndAlso s(0).IsWord("DELETE") AndAlso Not s(1).IsWord("FROM") Then s.Insert(1, Node.W("FROM"))
        If s.Count > 3 AndAlso s(0).IsWord("CREATE") AndAlso s(1).IsWord("TABLE") Then s = CreateTable(s)
        Return Render(Rewrite(s, ctx))
    End Function

    Private Function CreateTable(s As List(Of Node)) As List(Of Node)
        Dim gi = s.FindIndex(Function(x) x.Kind = "g"c)
        If gi < 0 Then Return s
        Dim r = s.Take(gi).ToList()
        If r(2).Kind = "q"c AndAlso r(2).Value.StartsWith("#") Then r.Insert(1, Node.W("TEMP"))
        Dim defs = SplitArgs(s(gi).Items)
        Dim hasIdentity = defs.Any(Function(d) d.Any(Function(x) x.IsWord("IDENTITY")))
        Dim outDefs As New List(Of List(Of Node))
        For Each d In defs
            If d.Count = 0 Then Continue For
            Dim o As New List(Of Node)
            If d(0).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK") Then
                For j = 0 To d.Count - 1
                    If hasIdentity AndAlso d(j).IsWord("PRIMARY") AndAlso j + 1 < d.Count AndAlso d(j + 1).IsWord("KEY") Then
                        o.Add(Node.W("UNIQUE")) : j += 1
                    Else
                        o.Add(d(j))
                    End If
                Next
                outDefs.Add(o) : Continue For
            End If
            o.Add(d(0))
            Dim j0 = 1
            Dim isIdentity = d.Any(Function(x) x.IsWord("IDENTITY"))
            If isIdentity Then
                o.Add(Node.W("INTEGER")) : o.Add(Node.W("PRIMARY")) : o.Add(Node.W("KEY")) : o.Add(Node.W("AUTOINCREMENT"))
            End If
            If d.Count > 1 AndAlso d(1).IsName Then
                Dim typeName = d(1).Value
                j0 = 2
                If Not isIdentity Then o.Add(Node.W(typeName))
                If d.Count > 2 AndAlso d(2).Kind = "g"c Then
                    If Not isIdentity AndAlso Not d(2).Items.Any(Function(x) x.IsWord("MAX")) Then o.Add(d(2))
                    j0 = 3
                End If
                If CharTypes.Contains(typeName) Then o.Add(Node.W("COLLATE")) : o.Add(Node.W("NOCASE"))
            End If
            For j = j0 To d.Count - 1
                Dim x = d(j)
                If isIdentity AndAlso x.IsWord("IDENTITY") Then
                    If j + 1 < d.Count AndAlso d(j + 1).Kind = "g"c Then j += 1
                ElseIf isIdentity AndAlso x.IsWord("PRIMARY") AndAlso j + 1 < d.Count AndAlso d(j + 1).IsWord("KEY") Then
                    j += 1
                ElseIf x.IsWord("COLLATE") Then
                    j += 1
                Else
                    o.Add(x)
                End If
            Next
            outDefs.Add(o)
        Next
        r.Add(Node.Grp(Join(outDefs)))
        Return r
    End Function

    Private Function IsFunc(items As List(Of Node), i As Integer) As Boolean
        Return items(i).Kind = "w"c AndAlso i + 1 < items.Count AndAlso items(i + 1).Kind = "g"c
    End Function

    Public Function Rewrite(items As List(Of Node), ctx As Engine) As List(Of Node)
        Dim o As New List(Of Node)
        Dim limit As List(Of Node) = Nothing
        Dim i = 0
        While i < items.Count
            Dim n = items(i)
            Dim nxt = If(i + 1 < items.Count, items(i + 1), Nothing)
            ' qualified names: db.dbo.x, db..x, dbo.x, INFORMATION_SCHEMA.x, sys.x
            If n.IsName AndAlso nxt IsNot Nothing AndAlso nxt.Text = "." AndAlso nxt.Kind = "o"c Then
                If i + 4 < items.Count AndAlso items(i + 2).IsName AndAlso items(i + 3).Text = "." AndAlso items(i + 4).IsName Then
                    i += 2 : Continue While
                ElseIf i + 3 < items.Count AndAlso items(i + 2).Text = "." AndAlso items(i + 3).IsName Then
                    i += 2 : Continue While
                ElseIf i + 2 < items.Count AndAlso items(i + 2).IsName AndAlso Schemas.Contains(n.Value) AndAlso
                       Not (i + 3 < items.Count AndAlso items(i + 3).Text = ".") Then
                    i += 2 : Continue While
                ElseIf i + 2 < items.Count AndAlso items(i + 2).IsName AndAlso (n.Upper = "INFORMATION_SCHEMA" OrElse n.Upper = "SYS") Then
                    o.Add(Node.W(n.Value & "_" & items(i + 2).Value)) : i += 3 : Continue While
                End If
            End If
            If n.Kind = "g"c Then
                If n.Items.Count = 1 AndAlso n.Items(0).Kind = "w"c AndAlso Hints.Contains(n.Items(0).Value) Then i += 1 : Continue While
                Dim g = Node.Grp(Rewrite(n.Items, ctx))
                g.Stringy = IsStringOperand(g.Items, ctx) OrElse g.Items.Any(Function(x) x.Text = "||")
                o.Add(g) : i += 1 : Continue While
            End If
            If n.Kind = "x"c Then
                Select Case n.Value.ToUpperInvariant()
                    Case "@@IDENTITY" : o.Add(Node.W("last_insert_rowid")) : o.Add(Node.Grp(New List(Of Node)))
                    Case "@@ROWCOUNT" : o.Add(Node.W(ctx.RowCount.ToString()))
                    Case "@@TRANCOUNT" : o.Add(Node.W(ctx.TranCount.ToString()))
                    Case "@@ERROR" : o.Add(Node.W("0"))
                    Case "@@SPID" : o.Add(Node.W(ctx.Spid.ToString()))
                    Case "@@SERVERNAME" : o.Add(Node.Str("127.0.0.1"))
                    Case "@@VERSION" : o.Add(Node.W("('SQL Server stand-in on SQLite ' || sqlite_version())"))
                    Case Else : o.Add(n)
                End Select
                i += 1 : Continue While
            End If
            If n.Kind <> "w"c Then o.Add(n) : i += 1 : Continue While
            Dim u = n.Upper
            If u = "CLUSTERED" OrElse u = "NONCLUSTERED" Then i += 1 : Continue While
            If u = "TOP" Then
                Dim prev = If(o.Count > 0, o(o.Count - 1), Nothing)
                If prev IsNot Nothing AndAlso prev.IsWord("SELECT", "DISTINCT", "ALL", "UPDATE", "DELETE", "INSERT") AndAlso nxt IsNot Nothing Then
                    Dim lim = If(nxt.Kind = "g"c, Rewrite(nxt.Items, ctx), New List(Of Node) From {nxt})
                    i += 2
                    If i < items.Count AndAlso items(i).IsWord("PERCENT") Then i += 1
                    If i + 1 < items.Count AndAlso items(i).IsWord("WITH") AndAlso items(i + 1).IsWord("TIES") Then i += 2
                    If Not prev.IsWord("UPDATE", "DELETE", "INSERT") Then limit = lim
                    Continue While
                End If
            End If
            If u = "WITH" AndAlso nxt IsNot Nothing AndAlso nxt.Kind = "g"c AndAlso nxt.Items.Count > 0 AndAlso nxt.Items(0).Kind = "w"c AndAlso Hints.Contains(nxt.Items(0).Value) Then
                i += 2 : Continue While
            End If
            ' old-style table hint without WITH: name (NOLOCK)
            If nxt IsNot Nothing AndAlso nxt.Kind = "g"c AndAlso nxt.Items.Count = 1 AndAlso nxt.Items(0).Kind = "w"c AndAlso Hints.Contains(nxt.Items(0).Value) Then o.Add(n) : i += 2 : Continue While
            If IsFunc(items, i) Then
                Dim args = SplitArgs(nxt.Items)
                Select Case u
                    Case "ISNULL" : o.Add(Node.W("IFNULL"))
                    Case "LEN" : o.Add(Node.W("LENGTH")) : o.Add(Node.Grp(New List(Of Node) From {Node.W("RTRIM"), Node.Grp(Rewrite(nxt.Items, ctx))}))
                        i += 2 : Continue While
                    Case "SUBSTRING" : o.Add(Node.W("SUBSTR"))
                    Case "LEFT", "RIGHT" : o.Add(Node.W("TSQL_" & u))
                    Case "COUNT_BIG" : o.Add(Node.W("COUNT"))
                    Case "SCOPE_IDENTITY", "IDENT_CURRENT"
                        o.Add(Node.W("last_insert_rowid")) : o.Add(Node.Grp(New List(Of Node))) : i += 2 : Continue While
                    Case "DB_NAME"
                        o.Add(Node.Str(ctx.Database)) : i += 2 : Continue While
                    Case "SCHEMA_ID" ' names are read without their schema (see above): every schema is there
                        o.Add(Node.W("1")) : i += 2 : Continue While
                    Case "CONVERT", "TRY_CONVERT"
                        If args.Count >= 2 Then
                            Dim a As New List(Of List(Of Node)) From {New List(Of Node) From {Node.Str(Render(args(0)))}}
                            a.AddRange(args.Skip(1))
                            Dim g = Node.Grp(Rewrite(Join(a), ctx))
                            g.Stringy = CharTypes.Contains(args(0)(0).Value)
                            o.Add(Node.W("TSQL_CONVERT")) : o.Add(g) : i += 2 : Continue While
                        End If
                    Case "CAST", "TRY_CAST"
                        Dim asAt = nxt.Items.FindLastIndex(Function(x) x.IsWord("AS"))
                        If asAt > 0 Then
                            Dim typeNodes = nxt.Items.Skip(asAt + 1).ToList()
                            Dim a As New List(Of List(Of Node)) From {New List(Of Node) From {Node.Str(Render(typeNodes))}, nxt.Items.Take(asAt).ToList()}
                            Dim g = Node.Grp(Rewrite(Join(a), ctx))
                            g.Stringy = typeNodes.Count > 0 AndAlso CharTypes.Contains(typeNodes(0).Value)
                            o.Add(Node.W("TSQL_CONVERT")) : o.Add(g) : i += 2 : Continue While
                        End If
                    Case "DATEADD", "DATEDIFF", "DATEPART", "DATENAME"
                        If args.Count >= 2 AndAlso args(0).Count = 1 AndAlso args(0)(0).IsName Then
                            args(0) = New List(Of Node) From {Node.Str(args(0)(0).Value)}
                            o.Add(n) : o.Add(Node.Grp(Rewrite(Join(args), ctx))) : i += 2 : Continue While
                        End If
                    Case "OBJECT_ID"
                        Dim q = Parse("(SELECT id FROM (SELECT id, name FROM sysobjects UNION ALL SELECT rowid + 2000000, name FROM sqlite_temp_master) WHERE name = TSQL_OBJNAME(X))")
                        q(0).Items(q(0).Items.Count - 1).Items = Rewrite(args(0), ctx)
                        o.AddRange(q) : i += 2 : Continue While
                    Case "OBJECT_NAME"
                        Dim q = Parse("(SELECT name FROM sysobjects WHERE id = X)")
                        ReplaceWord(q, "X", Node.Grp(Rewrite(args(0), ctx)))
                        o.AddRange(q) : i += 2 : Continue While
                    Case "COL_LENGTH"
                        ' stands for the column's presence: 1 when the table has it, NULL when not
                        If args.Count = 2 Then
                            Dim q = Parse("(SELECT 1 FROM pragma_table_info(TSQL_OBJNAME(T)) WHERE name = C COLLATE NOCASE)")
                            ReplaceWord(q, "T", Node.Grp(Rewrite(args(0), ctx)))
                            ReplaceWord(q, "C", Node.Grp(Rewrite(args(1), ctx)))
                            o.AddRange(q) : i += 2 : Continue While
                        End If
                    Case "OBJECTPROPERTY"
                        If args.Count = 2 Then
                            Dim q = Parse("(SELECT CASE WHEN upper(P) = 'ISUSERTABLE' AND xtype = 'U' OR upper(P) = 'ISVIEW' AND xtype = 'V' OR upper(P) = 'ISPROCEDURE' AND xtype = 'P' OR upper(P) = 'ISTABLE' AND xtype = 'U' THEN 1 ELSE 0 END FROM sysobjects WHERE id = I)")
                            Dim p1 = Node.Grp(Rewrite(args(1), ctx)), p0 = Node.Grp(Rewrite(args(0), ctx))
                            For k = 0 To q(0).Items.Count - 1
                                If q(0).Items(k).IsWord("P") Then q(0).Items(k) = p1
                                If q(0).Items(k).IsWord("I") Then q(0).Items(k) = p0
                            Next
                            For Each g In q(0).Items.Where(Function(x) x.Kind = "g"c)
                                For k = 0 To g.Items.Count - 1
                                    If g.Items(k).IsWord("P") Then g.Items(k) = p1
                                Next
                            Next
                            o.AddRange(q) : i += 2 : Continue While
                        End If
                    Case Else
                        o.Add(n)
                End Select
                Dim fg = Node.Grp(Rewrite(nxt.Items, ctx))
                fg.Stringy = fg.Items.Any(Function(x) x.Stringy) OrElse IsStringOperand(fg.Items, ctx)
                o.Add(fg)
                i += 2 : Continue While
            End If
            Select Case u
                Case "ON", "TEXTIMAGE_ON"
                    If nxt IsNot Nothing AndAlso nxt.IsName AndAlso nxt.Upper = "PRIMARY" Then i += 2 : Continue While
                Case "COLLATE"
                    If Not (nxt IsNot Nothing AndAlso nxt.IsWord("NOCASE")) Then i += 2 : Continue While
                Case "DEFAULT"
                    If i + 2 < items.Count AndAlso IsFunc(items, i + 1) Then
                        o.Add(n) : o.Add(Node.Grp(Rewrite(items.Skip(i + 1).Take(2).ToList(), ctx))) : i += 3 : Continue While
                    End If
                Case "CURRENT_TIMESTAMP"
                    o.Add(Node.W("GETDATE")) : o.Add(Node.Grp(New List(Of Node))) : i += 1 : Continue While
            End Select
            o.Add(n) : i += 1
        End While
        Concatenation(o, ctx)
        If limit IsNot Nothing Then o.Add(Node.W("LIMIT")) : o.AddRange(limit)
        Return o
    End Function

    Private ReadOnly NotOperand As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "ON", "JOIN", "CASE", "WHEN", "THEN", "ELSE", "END", "IS",
        "LIKE", "IN", "BETWEEN", "SET", "VALUES", "INTO", "ORDER", "BY", "GROUP", "HAVING", "UNION", "ALL", "DISTINCT",
        "INSERT", "UPDATE", "DELETE", "EXISTS", "ASC", "DESC", "LIMIT", "INNER", "OUTER", "LEFT", "RIGHT", "CROSS",
        "RETURN", "IF", "WHILE", "PRINT", "COLLATE", "ESCAPE", "FULL"}

    Private Function IsOperandNode(n As Node) As Boolean
        If n.Kind = "o"c Then Return n.Text = "."
        If n.Kind = "w"c Then Return Not NotOperand.Contains(n.Text)
        Return True
    End Function

    Private Function IsStringOperand(op As List(Of Node), ctx As Engine) As Boolean
        If op.Count = 0 Then Return False
        If op.Count = 1 AndAlso op(0).Kind = "s"c Then Return True
        Dim f = op(0)
        If f.Kind = "w"c AndAlso op.Count >= 2 AndAlso op(1).Kind = "g"c Then
            If StringFunctions.Contains(f.Text) Then Return True
            Return op(1).Stringy AndAlso f.IsWord("IFNULL", "COALESCE", "TSQL_CONVERT", "MAX", "MIN")
        End If
        If op.Count = 1 AndAlso f.Kind = "g"c Then Return f.Stringy
        If op.Count = 1 AndAlso f.Kind = "v"c Then Return ctx.IsStringVariable(f.Value)
        Dim last = op(op.Count - 1)
        If last.IsName AndAlso op.All(Function(x) x.IsName OrElse x.Text = ".") Then Return ctx.IsTextColumn(last.Value)
        Return False
    End Function

    ' T-SQL '+' between strings becomes '||' where one operand of a chain is known to be a string.
    Private Sub Concatenation(o As List(Of Node), ctx As Engine)
        If Not o.Any(Function(x) x.Kind = "o"c AndAlso x.Text = "+") Then Return
        Dim i = 0
        While i < o.Count
            If Not IsOperandNode(o(i)) Then i += 1 : Continue While
            ' a segment: operand (+ operand)*
            Dim plusAt As New List(Of Integer)
            Dim operands As New List(Of List(Of Node))
            Dim cur As New List(Of Node)
            Dim j = i
            While j < o.Count
                If o(j).Kind = "o"c AndAlso o(j).Text = "+" AndAlso cur.Count > 0 Then
                    plusAt.Add(j) : operands.Add(cur) : cur = New List(Of Node)
                ElseIf IsOperandNode(o(j)) Then
                    cur.Add(o(j))
                Else
                    Exit While
                End If
                j += 1
            End While
            operands.Add(cur)
            If plusAt.Count > 0 AndAlso operands.Any(Function(x) IsStringOperand(x, ctx)) Then
                For Each p In plusAt
                    o(p) = New Node With {.Kind = "o"c, .Text = "||", .Value = "||"}
                Next
            End If
            i = Math.Max(j, i + 1)
        End While
    End Sub

End Module
