' Builds two in-memory column descriptions as typed DatabaseSchemaDataTable objects, where each
' row describes one column by field name, SQL type name, default value, nullability, identity flag
' and an initialization query. Both private functions follow the same steps: create the table, set
' its name, then for each column call NewRow, fill all six properties and pass the row to
' Rows.Add. Because rows are appended in the order written, that order is the column order a
' reader of the table sees. Every name, type, non-empty default and query is taken from an n.a
' call with an integer key. Neither function reads or writes class fields or calls a database, and
' on any exception each shows a message box and returns Nothing.
Imports LORVAVEX.EVRERA.Data.GeneralTables

Namespace eBook
Partial Public Class CLS_EBOOKSTRUCT
    Private tableData As DataTable

    ''' <summary>
    ''' Produces the seven-column description. Only the first column is an identity and only it
    ''' disallows null. Only the fourth column takes its default from an n.a call; the others use
    ''' String.Empty. No column here has an initialization query, so InitializeQuery is String.Empty
    ''' in every row.
    ''' </summary>
    Private Function CreateFirstTableSchema() As DatabaseSchemaDataTable
        ' One variable is reused for every column. Each block points it at a fresh NewRow before
        ' setting anything, so no value carries over from the previous column, and every block
        ' sets all six properties explicitly.
        Dim dsc As DatabaseSchemaRow
        Try
            Dim dscdt As New DatabaseSchemaDataTable
            With dscdt
                ' The table name is set before any rows are added and comes from its own n.a key,
                ' separate from the column keys.
                .TableName = n.a(-1910994978)
                ' NewRow returns a row that has the table's columns but is still detached; it only
                ' becomes part of the table at the matching Rows.Add call.
                Dim dscr As DatabaseSchemaRow = .NewRow
                dsc = dscr
                dsc.FieldName = n.a(-1910993604)
                dsc.SQLTypeName = n.a(-1910993611)
                dsc.DefaultValue = String.Empty
                ' The identity column is the only one in this table with AllowNull False, so every
                ' later column accepts null.
                dsc.AllowNull = False
                dsc.IsIdentity = True
                dsc.InitializeQuery = String.Empty
                ' The row is added only after all six properties are filled, so a partly filled
                ' row never sits in the table.
                .Rows.Add(dsc)

                Dim dscr1 As DatabaseSchemaRow = .NewRow
                dsc = dscr1
                dsc.FieldName = n.a(-1910995409)
                ' This type key (-1910993611) is shared with the first column and the fifth column
                ' here, and the second table reuses it for several of its columns.
                dsc.SQLTypeName = n.a(-1910993611)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                Dim dscr2 As DatabaseSchemaRow = .NewRow
                dsc = dscr2
                dsc.FieldName = n.a(-1910995394)
                dsc.SQLTypeName = n.a(-1910995407)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                Dim dscr3 As DatabaseSchemaRow = .NewRow
                dsc = dscr3
                dsc.FieldName = n.a(-1910995428)
                dsc.SQLTypeName = n.a(-1910993707)
                ' This is the only column in the first table with a default taken from n.a; the
                ' same default key is reused by one column of the second table.
                dsc.DefaultValue = n.a(-1910995986)
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                Dim dscr4 As DatabaseSchemaRow = .NewRow
                dsc = dscr4
                dsc.FieldName = n.a(-1910995616)
                dsc.SQLTypeName = n.a(-1910993611)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                ' From here the blocks cast NewRow with DirectCast instead of using a named
                ' temporary. If the row were of another type, the resulting InvalidCastException
                ' would be handled by the Catch below like any other error.
                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910995597)
                dsc.SQLTypeName = n.a(-1910994768)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)


                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910995346)
                dsc.SQLTypeName = n.a(-1910994889)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                ' Reached only when all seven Rows.Add calls succeed, so a returned table always
                ' holds exactly seven column rows.
                Return dscdt
            End With
        Catch ex As Exception
            ' The message joins an n.a prefix with the exception text. Execution then falls
            ' through to End Function, so the caller gets Nothing, and any rows added before the
            ' failure are lost with the local table.
            Windows.Forms.MessageBox.Show(n.a(-1910995360) + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Produces the 36-column description with the same row layout. Again only the first column is
    ''' an identity and only it disallows null. Twelve columns carry an InitializeQuery, and nine of
    ''' them use the default key -1910995830.
    ''' </summary>
    Private Function CreateSecondTableSchema() As DatabaseSchemaDataTable
        Dim dsc As DatabaseSchemaRow
        Try
            Dim dscdt As New DatabaseSchemaDataTable
            With dscdt
                .TableName = n.a(-1910973801)
                ' The identity column is filled in exactly as in the first table: AllowNull False,
                ' IsIdentity True, with empty default and query.
                Dim dscr As DatabaseSchemaRow = .NewRow
                dsc = dscr
                dsc.FieldName = n.a(-1910973723)
                dsc.SQLTypeName = n.a(-1910993611)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = False
                dsc.IsIdentity = True
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                Dim dscr1 As DatabaseSchemaRow = .NewRow
                dsc = dscr1
                dsc.FieldName = n.a(-1910973708)
                dsc.SQLTypeName = n.a(-1910994889)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                Dim dscr2 As DatabaseSchemaRow = .NewRow
                dsc = dscr2
                dsc.FieldName = n.a(-1910973753)
                dsc.SQLTypeName = n.a(-1910994889)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                ' This is the first column in this table with an initialization query. Its default
                ' stays String.Empty, so it has a query but no default.
                Dim dscr3 As DatabaseSchemaRow = .NewRow
                dsc = dscr3
                dsc.FieldName = n.a(-1910973739)
                dsc.SQLTypeName = n.a(-1910994036)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = n.a(-1910975195)
                .Rows.Add(dsc)

                Dim dscr4 As DatabaseSchemaRow = .NewRow
                dsc = dscr4
                dsc.FieldName = n.a(-1910975213)
                dsc.SQLTypeName = n.a(-1910993611)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                ' The default key here (-1910995986) is the same one used by the first table's
                ' fourth column.
                Dim dscr5 As DatabaseSchemaRow = .NewRow
                dsc = dscr5
                dsc.FieldName = n.a(-1910975131)
                dsc.SQLTypeName = n.a(-1910994926)
                dsc.DefaultValue = n.a(-1910995986)
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                Dim dscr6 As DatabaseSchemaRow = .NewRow
                dsc = dscr6
                dsc.FieldName = n.a(-1910975116)
                dsc.SQLTypeName = n.a(-1910994926)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                ' Default key -1910989324 appears only on this column.
                Dim dscr7 As DatabaseSchemaRow = .NewRow
                dsc = dscr7
                dsc.FieldName = n.a(-1910975164)
                dsc.SQLTypeName = n.a(-1910993509)
                dsc.DefaultValue = n.a(-1910989324)
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                Dim dscr8 As DatabaseSchemaRow = .NewRow
                dsc = dscr8
                dsc.FieldName = n.a(-1910975145)
                dsc.SQLTypeName = n.a(-1910993509)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                ' This column sets both a default and an initialization query, each with a key
                ' used nowhere else.
                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910975063)
                dsc.SQLTypeName = n.a(-1910993835)
                dsc.DefaultValue = n.a(-1910975045)
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = n.a(-1910975055)
                .Rows.Add(dsc)


                ' Type key -1910993476 first appears here. Every column that uses it has no
                ' default and no query.
                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910975004)
                dsc.SQLTypeName = n.a(-1910993476)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910974985)
                dsc.SQLTypeName = n.a(-1910994926)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910975031)
                dsc.SQLTypeName = n.a(-1910994889)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)


                ' This is the last column in this table that uses type key -1910993611.
                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910995503)
                dsc.SQLTypeName = n.a(-1910993611)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910975013)
                dsc.SQLTypeName = n.a(-1910975443)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910975429)
                dsc.SQLTypeName = n.a(-1910994889)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                ' Starting with this column, five columns alternate between type keys -1910975487
                ' and -1910994152. None of them has a default or a query.
                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910975476)
                dsc.SQLTypeName = n.a(-1910975487)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910975382)
                dsc.SQLTypeName = n.a(-1910994152)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910975361)
                dsc.SQLTypeName = n.a(-1910975487)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910975376)
                dsc.SQLTypeName = n.a(-1910994152)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)


                ' Each of the nine columns with default key -1910995830, starting here, also has
                ' its own InitializeQuery key. No column gets that default without a query.
                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910975419)
                dsc.SQLTypeName = n.a(-1910993509)
                dsc.DefaultValue = n.a(-1910995830)
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = n.a(-1910975405)
                .Rows.Add(dsc)

                ' This and the next two columns share type key -1910993438, default key
                ' -1910995830, and a different query key each.
                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910975356)
                dsc.SQLTypeName = n.a(-1910993438)
                dsc.DefaultValue = n.a(-1910995830)
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = n.a(-1910975342)
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910975289)
                dsc.SQLTypeName = n.a(-1910993438)
                dsc.DefaultValue = n.a(-1910995830)
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = n.a(-1910975271)
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910974706)
                dsc.SQLTypeName = n.a(-1910993438)
                dsc.DefaultValue = n.a(-1910995830)
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = n.a(-1910974718)
                .Rows.Add(dsc)

                ' Five columns in a row, starting here, use type key -1910993476 with empty
                ' default and empty query, exactly like the earlier column with that type.
                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910974595)
                dsc.SQLTypeName = n.a(-1910993476)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910974644)
                dsc.SQLTypeName = n.a(-1910993476)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910974625)
                dsc.SQLTypeName = n.a(-1910993476)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910974546)
                dsc.SQLTypeName = n.a(-1910993476)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910974559)
                dsc.SQLTypeName = n.a(-1910993476)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                ' This and the next column pair default key -1910995830 with their own query keys,
                ' matching the pattern that starts above.
                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910986528)
                dsc.SQLTypeName = n.a(-1910993509)
                dsc.DefaultValue = n.a(-1910995830)
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = n.a(-1910974544)
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910986509)
                dsc.SQLTypeName = n.a(-1910993509)
                dsc.DefaultValue = n.a(-1910995830)
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = n.a(-1910974490)
                .Rows.Add(dsc)

                ' Type key -1910993186 is used only by this column. It has an initialization query
                ' but an empty default, like the earlier column with only a query.
                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910974500)
                dsc.SQLTypeName = n.a(-1910993186)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = n.a(-1910974511)
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910974968)
                dsc.SQLTypeName = n.a(-1910993438)
                dsc.DefaultValue = n.a(-1910995830)
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = n.a(-1910974954)
                .Rows.Add(dsc)

                ' This column uses type key -1910994889 like several plain columns, but unlike
                ' them it carries the shared default and its own query.
                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910974899)
                dsc.SQLTypeName = n.a(-1910994889)
                dsc.DefaultValue = n.a(-1910995830)
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = n.a(-1910974886)
                .Rows.Add(dsc)

                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910974799)
                dsc.SQLTypeName = n.a(-1910993509)
                dsc.DefaultValue = n.a(-1910995830)
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = n.a(-1910974825)
                .Rows.Add(dsc)

                ' The last column is a plain nullable column with no default and no query, so it
                ' adds nothing beyond its name and type.
                dsc = DirectCast(.NewRow, DatabaseSchemaRow)
                dsc.FieldName = n.a(-1910974784)
                dsc.SQLTypeName = n.a(-1910993509)
                dsc.DefaultValue = String.Empty
                dsc.AllowNull = True
                dsc.IsIdentity = False
                dsc.InitializeQuery = String.Empty
                .Rows.Add(dsc)

                ' Reached only when all 36 Rows.Add calls succeed; the rows come back in the order
                ' they were added.
                Return dscdt
            End With
        Catch ex As Exception
            ' Failure handling matches the first function, but the message prefix uses a different
            ' n.a key. The caller again gets Nothing and must check for it before reading rows.
            Windows.Forms.MessageBox.Show(n.a(-1910974768) + ex.Message)
        End Try
    End Function
End Class
End Namespace
