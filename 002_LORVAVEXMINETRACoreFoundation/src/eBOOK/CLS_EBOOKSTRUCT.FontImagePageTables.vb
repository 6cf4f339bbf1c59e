' Builds column-by-column schema descriptions for three tables, FONTDEFINITION, IMAGERESOURCE and
' CONTENTPAGE, each returned as a DatabaseSchemaDataTable in which every row describes one column.
' Each private function follows the same path: it creates an empty schema table and sets its
' TableName. It then repeatedly calls NewRow, fills FieldName, SQLTypeName, DefaultValue,
' AllowNull, IsIdentity and InitializeQuery, and appends the row with Rows.Add. The functions
' share no state and can be called in any order, and each call builds a fresh table. A failure
' inside any of them is reported in a message box, and the function then returns Nothing rather
' than a partly filled table.
Imports LORVAVEX.EVRERA
Imports System.Windows.Forms

Namespace eBook
Partial Public Class CLS_EBOOKSTRUCT

#Region "Schema definition"

    ''' <summary>
    ''' Describes the FONTDEFINITION table as 42 schema rows: the ID identity column, 22 named FONT
    ''' columns, and FIELD24 through FIELD42. The numeric suffix of each generic field matches its
    ''' position in the row sequence, so FIELD24 is the 24th row added. The table is built in a
    ''' local variable and becomes the return value only after the last Rows.Add has succeeded.
    ''' </summary>
    Private Function DatabaseFONTDEFINITION() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        Try
            ' A new schema table starts with no rows, and the name set here is the only part of
            ' the result that says which database table these column rows belong to.
            Dim LTABLE As New LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
            LTABLE.TableName = "FONTDEFINITION"
            With LTABLE
                ' NewRow creates a row shaped like the schema table's columns but not yet part of
                ' it. The row joins the table only at Rows.Add, so every field must be set before
                ' that call. The same variable is reused for every column; this works because each
                ' Rows.Add has already taken the previous row into the table.
                Dim NEWDBROW As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaRow = .NewRow()
                With NEWDBROW
                    ' ID is the only row in this table with AllowNull False and IsIdentity True.
                    ' Every row below is nullable and non-identity, so the identity key is the
                    ' single required column.
                    .FieldName = "ID"
                    .SQLTypeName = "INTEGER"
                    ' In this table, DefaultValue stays String.Empty everywhere except FIELD32 to
                    ' FIELD34 and FIELD36 to FIELD38, which are the only rows given a default: the
                    ' text 0.
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                ' Rows.Add appends, so rows stay in the order written here, and anything reading
                ' the schema table row by row sees ID first and FIELD42 last.
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTFAMILY"
                    ' SQLTypeName holds a bare type name as a string, such as INTEGER, NVARCHAR,
                    ' BOOLEAN, DECIMAL, DATETIME or NTEXT in this table, and nothing here maps it
                    ' to a .NET type.
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTSIZE"
                    .SQLTypeName = "NVARCHAR"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTALIGN"
                    .SQLTypeName = "BOOLEAN"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTPAGEBREAK"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTORDER"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTWEIGTH"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTBGCOLOR"
                    .SQLTypeName = "BOOLEAN"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTCOLOR"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTITALIC"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    ' FONTITALIC is the first row in this table with a non-empty InitializeQuery,
                    ' since every row above leaves it as String.Empty. The text is stored exactly
                    ' as written, and nothing in this function inspects or uses it.
                    .InitializeQuery = "BLACK"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTSTRIKEOUT"
                    .SQLTypeName = "NVARCHAR"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTEMPHASIS"
                    .SQLTypeName = "NVARCHAR"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTQUOTEINDENT"
                    .SQLTypeName = "NVARCHAR"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTHEADERLEVEL"
                    .SQLTypeName = "NVARCHAR"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTHEADERRESET"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTLINEBB"
                    .SQLTypeName = "NVARCHAR"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTLINEBC"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTLINEBO"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTLINELR"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTLINETB"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTLINETR"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTLINETYPE"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FONTLINEWIDTH"
                    .SQLTypeName = "BOOLEAN"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    ' Each of the six fields is a plain assignment. This function does not
                    ' validate any value against the others, so whatever text is given passes
                    ' unchanged into the schema table.
                    .InitializeQuery = "Thin"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD24"
                    .SQLTypeName = "BOOLEAN"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD25"
                    .SQLTypeName = "BOOLEAN"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    ' From FIELD25 onward, every row carries an InitializeQuery string named after
                    ' its field. FIELD28 is the only later row that leaves it empty.
                    .InitializeQuery = "INITVALUE25"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD26"
                    .SQLTypeName = "BOOLEAN"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE26"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD27"
                    .SQLTypeName = "NVARCHAR"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE27"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD28"
                    ' FIELD28 and FIELD35 are the two DATETIME columns in this table, and neither
                    ' is given a DefaultValue.
                    .SQLTypeName = "DATETIME"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD29"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE29"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD30"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE30"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD31"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE31"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD32"
                    .SQLTypeName = "INTEGER"
                    ' DefaultValue is text even for numeric columns, so the zero is stored as the
                    ' one-character string "0" rather than as a number. FIELD33 and FIELD36 use
                    ' the same text for their DECIMAL columns.
                    .DefaultValue = "0"
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE32"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD33"
                    ' SQLTypeName carries only the type name, with no precision or scale, just as
                    ' the NVARCHAR rows carry no length.
                    .SQLTypeName = "DECIMAL"
                    .DefaultValue = "0"
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE33"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD34"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = "0"
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE34"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD35"
                    .SQLTypeName = "DATETIME"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE35"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD36"
                    .SQLTypeName = "DECIMAL"
                    .DefaultValue = "0"
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE36"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD37"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = "0"
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE37"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD38"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = "0"
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE38"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD39"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE39"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD40"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE40"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD41"
                    ' FIELD41 and FIELD42 are the only NTEXT columns in this table, and they are
                    ' its last two rows.
                    .SQLTypeName = "NTEXT"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE41"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD42"
                    .SQLTypeName = "NTEXT"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = "INITVALUE42"
                End With
                .Rows.Add(NEWDBROW)
            End With

            ' Assigning to the function name sets the return value without leaving the function.
            ' Because this comes after the last Rows.Add, an exception anywhere above skips it,
            ' and the function returns Nothing, the default for a reference type.
            DatabaseFONTDEFINITION = LTABLE
        Catch ex As System.Exception
            ' MessageBox.Show is modal, so the calling thread waits until the user dismisses the
            ' dialog. Execution then leaves the Try block and the function returns Nothing.
            ' String.Format puts the exception's Message after the fixed prefix "Database schema
            ' define error, ".
            System.Windows.Forms.MessageBox.Show(String.Format("Database schema define error, {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Describes IMAGERESOURCE in five rows: the ID identity column, DESCRIPCION, and FIELD3 to
    ''' FIELD5. It uses the same NewRow, fill and Rows.Add sequence and the same error path as the
    ''' font table.
    ''' </summary>
    Private Function DatabaseIMAGERESOURCE() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        Try
            Dim LTABLE As New LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
            LTABLE.TableName = "IMAGERESOURCE"
            With LTABLE
                Dim NEWDBROW As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaRow = .NewRow()
                With NEWDBROW
                    .FieldName = "ID"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "DESCRIPCION"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    ' DESCRIPCION is the only row in this table with a non-empty InitializeQuery,
                    ' and its text is stored as given.
                    .InitializeQuery = "INITVALUE2"
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD3"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD4"
                    .SQLTypeName = "NVARCHAR"
                    ' Unlike the String.Empty used elsewhere, this DefaultValue is two
                    ' single-quote characters, which in SQL text is an empty string literal.
                    ' FIELD4 in CONTENTPAGE uses the same value.
                    .DefaultValue = "''"
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD5"
                    .SQLTypeName = "NVARCHAR"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
            End With

            ' As in the font table, the return value is set only once all five rows are in place,
            ' so a caller never receives a table with some columns missing.
            DatabaseIMAGERESOURCE = LTABLE
        Catch ex As System.Exception
            ' Builds the same message text as the font function, using plain concatenation instead
            ' of String.Format. The modal dialog and the Nothing return that follows are the same.
            System.Windows.Forms.MessageBox.Show("Database schema define error, " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Describes CONTENTPAGE in four rows: ID, NAME, TITLE and FIELD4. It is the only table here
    ''' with a TEXT column, and none of its rows sets an InitializeQuery. FIELD4 repeats the
    ''' two-quote DefaultValue used in IMAGERESOURCE.
    ''' </summary>
    Private Function DatabaseCONTENTPAGE() As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
        Try
            Dim LTABLE As New LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable
            LTABLE.TableName = "CONTENTPAGE"
            With LTABLE
                Dim NEWDBROW As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaRow = .NewRow()
                With NEWDBROW
                    ' As in the other two tables, ID is the single non-null identity row, and all
                    ' later rows allow nulls.
                    .FieldName = "ID"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = False
                    .IsIdentity = True
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    ' NAME is the only NVARCHAR column in this table and has no default value.
                    .FieldName = "NAME"
                    .SQLTypeName = "NVARCHAR"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "TITLE"
                    .SQLTypeName = "INTEGER"
                    .DefaultValue = String.Empty
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
                NEWDBROW = .NewRow()
                With NEWDBROW
                    .FieldName = "FIELD4"
                    .SQLTypeName = "TEXT"
                    .DefaultValue = "''"
                    .AllowNull = True
                    .IsIdentity = False
                    .InitializeQuery = String.Empty
                End With
                .Rows.Add(NEWDBROW)
            End With
            ' The return value is assigned after the fourth row is added, so an exception during
            ' any earlier step leaves the result as Nothing.
            DatabaseCONTENTPAGE = LTABLE
        Catch ex As System.Exception
            ' Shows the same modal report as the other two functions. Once it is closed, the
            ' function returns Nothing, so callers of any of the three need to handle a missing
            ' table.
            System.Windows.Forms.MessageBox.Show("Database schema define error, " & ex.Message)
        End Try
    End Function

#End Region

End Class
End Namespace
