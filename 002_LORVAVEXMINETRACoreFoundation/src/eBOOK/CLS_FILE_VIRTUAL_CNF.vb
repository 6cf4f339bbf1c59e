Imports System.Windows.Forms
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBook

    ''' <summary>
    ''' Holds one virtual-book configuration as parallel arrays, where index k of IncludeColumn,
    ''' ColumnName, ColumnType and KeyColumn all describe the same stored row. ColumnCode lists the
    ''' indexes whose IncludeColumn is "1".
    ''' </summary>
    Public Class CLS_FILE_VIRTUAL_CNF
        Property lastImportDate As DateTime
        Property lastFileImported As String
        Property bookCode As Integer
        Property templateCode As Integer
        Property WorkSheetName As String
        Property BookName As String
        Property IncludeColumn As String()
        Property KeyColumn As String()
        Property ColumnName As String()
        Property OriginalName As String()
        Property ColumnType As String()
        Property ColumnCode As Integer()
        Dim i As Integer

        ''' <summary>
        ''' Builds an empty configuration. Each array holds one element with no value, and bookCode
        ''' and templateCode are -1. ColumnCode, OriginalName and lastImportDate stay at their
        ''' defaults.
        ''' </summary>
        Public Sub New()
            Me.WorkSheetName = String.Empty
            Me.BookName = String.Empty
            ReDim Me.IncludeColumn(0)
            ReDim Me.ColumnName(0)
            ReDim Me.ColumnType(0)
            ReDim Me.KeyColumn(0)
            Me.bookCode = -1
            Me.templateCode = -1
            Me.i = 1
        End Sub

        'get CongText
        Public Sub New(ByVal bookCode As Integer, ByVal templatecode As Integer, ByVal bookname As String)

            Dim i As Integer
            Dim clsdat As New CLS_DATA(CONFIG.CONN_STRING_BOOK)
            Dim dataset As New DataSet("virtualbook")
            Dim n As Integer = 0
            Me.WorkSheetName = String.Empty
            Me.BookName = String.Empty
            ReDim Me.IncludeColumn(0)
            ReDim Me.ColumnName(0)
            ReDim Me.ColumnType(0)
            ReDim Me.KeyColumn(0)
            Me.bookCode = -1
            Me.templateCode = -1
            Me.i = 1

            Try

                ' Single quotes in bookname are doubled so they stay inside the SQL literal.
                ' Ordering by cnf_id fixes which row lands at which array index, and saveConf
                ' writes them back in that same order.
                Dim strSql As String = "select book_id,template_id,worksheetname,bookname,lastfileimported,lastimportdate,IncludeColumns,ColumnNames,ColumnTypes,Primarykey from Fact_virtualcnf where book_id=" & bookCode & " and template_id=" & templatecode & " and bookname='" & Replace(bookname, "'", "''") & "' order by cnf_id asc"

                clsdat.SetDataAdapter_(strSql)
                clsdat.DataAdapter.Fill(dataset, "vconf")
                Dim rec As Integer = dataset.Tables("vconf").Rows.Count
                If rec > 0 Then
                    ' Worksheet, book name, last file and import date are taken from the first row
                    ' only. The code treats them as the same on every row of one configuration.
                    Me.WorkSheetName = dataset.Tables("vconf").Rows(0).Item("worksheetname").ToString.Trim
                    Me.BookName = dataset.Tables("vconf").Rows(0).Item("bookname").ToString.Trim
                    Me.bookCode = bookCode
                    Me.templateCode = templatecode
                    ' When the stored date is null, lastImportDate keeps its previous value, which
                    ' is DateTime.MinValue on a new object.
                    If Not IsDBNull(dataset.Tables("vconf").Rows(0).Item("lastimportdate")) Then Me.lastImportDate = dataset.Tables("vconf").Rows(0).Item("lastimportdate")
                    Me.lastFileImported = dataset.Tables("vconf").Rows(0).Item("lastfileimported").ToString
                    ' The arrays are resized to exactly one slot per row, replacing the single
                    ' placeholder element.
                    ReDim Me.IncludeColumn(rec - 1)
                    ReDim Me.ColumnName(rec - 1)
                    ReDim Me.ColumnType(rec - 1)
                    ReDim Me.KeyColumn(rec - 1)
                    For i = 1 To rec
                        Me.IncludeColumn(i - 1) = dataset.Tables("vconf").Rows(i - 1).Item("IncludeColumns")
                        Me.ColumnName(i - 1) = dataset.Tables("vconf").Rows(i - 1).Item("ColumnNames")
                        Me.ColumnType(i - 1) = dataset.Tables("vconf").Rows(i - 1).Item("ColumnTypes")
                        ' Primarykey goes through ToString, so a null key becomes an empty string,
                        ' unlike the three columns above.
                        Me.KeyColumn(i - 1) = dataset.Tables("vconf").Rows(i - 1).Item("Primarykey").ToString
                    Next
                    ' ColumnCode is grown one slot at a time and only for rows whose flag is
                    ' exactly "1". For example, flags "1","0","1" give ColumnCode = {0, 2}. If no
                    ' flag is "1", ColumnCode is never allocated and stays Nothing.
                    n = 0
                    For i = 1 To rec
                        If Me.IncludeColumn(i - 1) = "1" Then
                            ReDim Preserve Me.ColumnCode(n)
                            Me.ColumnCode(n) = i - 1
                            n = n + 1
                        End If

                    Next


                End If
            Catch ex As Exception
                ' The error is shown to the user and then rethrown, so the caller still receives
                ' the exception and the object is not handed back.
                MessageBox.Show("Co loi khi setConf: " & ex.Message)
                Throw
            End Try

        End Sub

        'get CongText
        Public Sub New(ByVal templatecode As Integer)

            Dim i As Integer
            Dim clsdat As New CLS_DATA(CONFIG.CONN_STRING_BOOK)
            Dim dataset As New DataSet("virtualbook")
            Dim n As Integer = 0
            Dim rec As Integer
            Me.WorkSheetName = String.Empty
            Me.BookName = String.Empty
            ReDim Me.IncludeColumn(0)
            ReDim Me.ColumnName(0)
            ReDim Me.ColumnType(0)
            ReDim Me.KeyColumn(0)
            Me.bookCode = -1
            Me.templateCode = -1
            Me.i = 1

            Try
                ' Only the first matching repository row is used if several exist.
                Dim sql As String = "select book_id from fact_boook where template_id=" & templatecode & " and type='repository'"


                clsdat.SetDataAdapter_(sql)
                clsdat.DataAdapter.Fill(dataset, "b")

                Dim book_id As Integer


                If dataset.Tables("b").Rows.Count > 0 Then
                    ' The trimmed text is converted implicitly to Integer.
                    book_id = dataset.Tables("b").Rows(0).Item("book_id").ToString.Trim

                Else
                    ' With no repository book, the method returns early and the object keeps its
                    ' empty defaults, including bookCode = -1.
                    rec = 0
                    Exit Sub
                End If


                ' book_id comes from the database as an Integer, so only the fixed book name is
                ' written as a quoted literal here.
                Dim strSql As String = "select book_id,template_id,worksheetname,bookname,lastfileimported,lastimportdate,IncludeColumns,ColumnNames,ColumnTypes,Primarykey from Fact_virtualcnf where book_id=" & book_id & " and template_id=" & templatecode & " and bookname='virtual_config' order by cnf_id asc"

                clsdat.SetDataAdapter_(strSql)
                clsdat.DataAdapter.Fill(dataset, "vconf")
                rec = dataset.Tables("vconf").Rows.Count
                If rec > 0 Then
                    Me.WorkSheetName = dataset.Tables("vconf").Rows(0).Item("worksheetname").ToString.Trim
                    Me.BookName = dataset.Tables("vconf").Rows(0).Item("bookname").ToString.Trim
                    Me.bookCode = book_id
                    Me.templateCode = templatecode
                    If Not IsDBNull(dataset.Tables("vconf").Rows(0).Item("lastimportdate")) Then Me.lastImportDate = dataset.Tables("vconf").Rows(0).Item("lastimportdate")
                    Me.lastFileImported = dataset.Tables("vconf").Rows(0).Item("lastfileimported").ToString
                    ReDim Me.IncludeColumn(rec - 1)
                    ReDim Me.ColumnName(rec - 1)
                    ReDim Me.ColumnType(rec - 1)
                    ReDim Me.KeyColumn(rec - 1)
                    For i = 1 To rec
                        Me.IncludeColumn(i - 1) = dataset.Tables("vconf").Rows(i - 1).Item("IncludeColumns")
                        Me.ColumnName(i - 1) = dataset.Tables("vconf").Rows(i - 1).Item("ColumnNames")
                        Me.ColumnType(i - 1) = dataset.Tables("vconf").Rows(i - 1).Item("ColumnTypes")
                        Me.KeyColumn(i - 1) = dataset.Tables("vconf").Rows(i - 1).Item("Primarykey").ToString
                    Next
                    n = 0
                    For i = 1 To rec
                        If Me.IncludeColumn(i - 1) = "1" Then
                            ReDim Preserve Me.ColumnCode(n)
                            Me.ColumnCode(n) = i - 1
                            n = n + 1
                        End If

                    Next


                End If
            Catch ex As Exception
                MessageBox.Show("Co loi khi setConf: " & ex.Message)
                Throw
            End Try

        End Sub
        'save conf

        Public Sub saveConf()
            Try

                Dim i As Integer
                ' The delete matches on the same three keys the loading constructor uses, so the
                ' rows it loaded are exactly the rows replaced.
                Dim strSql As String = "delete from fact_virtualcnf where book_id=" & Me.bookCode & " and template_id=" & Me.templateCode & " and bookname='" & Replace(Me.BookName, "'", "''") & "'"

                Dim strSql_insert As String = "insert into fact_virtualcnf(book_id,template_id,worksheetname,bookname,lastfileimported,lastimportdate,IncludeColumns,ColumnNames,ColumnTypes,Primarykey,OriginalName) values("


                ' The loop length comes from IncludeColumn, so ColumnName, ColumnType and
                ' KeyColumn must be at least as long. OriginalName, when set, must be as well.
                For i = 1 To Me.IncludeColumn.Length
                    strSql = strSql & strSql_insert _
                    & Me.bookCode & "," _
                    & Me.templateCode & ",'" _
                    & Replace(Me.WorkSheetName, "'", "''") & "','" _
                    & Replace(Me.BookName, "'", "''") & "','" _
                    & Replace(Me.lastFileImported, "'", "''") & "','" _
                    & Me.lastImportDate.ToString("s") & "','" _
                    & Replace(Me.IncludeColumn(i - 1), "'", "''") & "','" _
                    & Replace(Me.ColumnName(i - 1), "'", "''") & "','" _
                    & Replace(Me.ColumnType(i - 1), "'", "''") & "','" _
                    & Replace(Me.KeyColumn(i - 1), "'", "''") & "','" _
                    & Replace(If(Me.OriginalName Is Nothing, "", Me.OriginalName(i - 1)), "'", "''") & "')"
                Next


                ' If the batch fails, the error is shown and then rethrown to the caller.
                SqlHelper.ExecuteNonQuery(strSql, CONFIG.CONN_STRING_BOOK)




            Catch ex As Exception
                MessageBox.Show("Co loi khi delete conf: " & ex.Message)
                Throw
            End Try
        End Sub
        ''' <summary>
        ''' Returns every stored row for the template across all books, ordered by cnf_id. On
        ''' failure it shows a message and returns Nothing instead of throwing.
        ''' </summary>
        Public Shared Function getConfigInfo(ByVal templateId As Integer) As DataTable
            Try
                Dim dt As DataTable
                dt = SqlHelper.ExecuteDatatable("select *from fact_virtualcnf where template_id=" & templateId & " order by cnf_id asc", CONFIG.CONN_STRING_BOOK)
                Return dt
            Catch ex As Exception
                MessageBox.Show("Thao tac tai cấu hinh bi hong" & vbNewLine & ex.Message, "LORVAVEX eBook")
                Return Nothing
            End Try
        End Function
        ''' <summary>
        ''' Rewrites all configuration rows of a template from a table, such as one returned by
        ''' getConfigInfo. It returns 0 on success and -1 when the table is Nothing or the database
        ''' call fails.
        ''' </summary>
        Public Shared Function replaceConfigInfo(ByVal templateId As Integer, ByVal dt As DataTable) As Integer
            Try
                If IsNothing(dt) Then
                    Return -1
                End If
                Dim i As Integer
                ' The delete removes the template's rows for every book, not just one. An empty
                ' table therefore leaves the template with no configuration at all.
                Dim strSQL As String = "delete from fact_virtualcnf where template_id =" & templateId & ";"
                ' book_id, lastimportdate and OriginalName are not written, so the inserted rows
                ' get whatever the table supplies for those columns.
                Dim strSQL_insert As String = "insert into fact_virtualcnf(template_id,worksheetname,bookname,lastfileimported,IncludeColumns,columnnames,columntypes,primarykey) values"
                For i = 1 To dt.Rows.Count
                    ' Each value is trimmed and has its quotes doubled before it is placed in the
                    ' statement, and each row becomes its own insert statement in the batch.
                    strSQL = strSQL & strSQL_insert & "(" & templateId & ",'" & Replace(dt.Rows(i - 1).Item("worksheetname").ToString.Trim, "'", "''") & "','" & Replace(dt.Rows(i - 1).Item("bookname").ToString.Trim, "'", "''") & "','" & Replace(dt.Rows(i - 1).Item("lastfileimported").ToString.Trim, "'", "''") & "','" & Replace(dt.Rows(i - 1).Item("IncludeColumns").ToString.Trim, "'", "''") & "','" & Replace(dt.Rows(i - 1).Item("ColumnNames").ToString.Trim, "'", "''") & "','" & Replace(dt.Rows(i - 1).Item("ColumnTypes").ToString.Trim, "'", "''") & "','" & Replace(dt.Rows(i - 1).Item("primarykey").ToString.Trim, "'", "''") & "')"
                Next
                SqlHelper.ExecuteNonQuery(strSQL, CONFIG.CONN_STRING_BOOK)

                Return 0
            Catch ex As Exception
                MessageBox.Show("Co loi khi replace conf: " & ex.Message)

                ' Errors are shown to the user but not rethrown, so callers must check for -1.
                Return -1
            End Try
        End Function
    End Class


End Namespace
