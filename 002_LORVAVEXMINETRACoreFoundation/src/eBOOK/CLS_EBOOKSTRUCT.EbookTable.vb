' Builds, in memory, the schema description of the ebook table: a DatabaseSchemaDataTable named
' ETC_EBOOK in which each row describes one column of the stored table rather than holding ebook
' data. CREATE_TABLE_MINETRA_EBOOK fills it with a fixed sequence of DatabaseSchemaRow entries and
' returns the finished table to its caller within the partial class. Each entry carries a field
' name, SQL type name, default value, nullability, identity flag and an initialize query. Only the
' first entry is a non-nullable identity key, and every later entry allows nulls. On any exception
' the user sees a message box and the method returns Nothing, so callers must check for it.
Imports LORVAVEX.EVRERA.Data
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA.Data.GeneralTables
Imports LORVAVEX.EVRERA.Data.GeneralTables.ExtendedProperty

Namespace eBook


    Partial Public Class CLS_EBOOKSTRUCT

#Region "Initiate Data Table Definition"

        ''' <summary>
        ''' Creates a new schema table on each call and caches nothing, so two calls give two
        ''' independent tables with equal contents. The result is either the fully built table with
        ''' all 40 column descriptions or Nothing, never a partly filled table, because O_Table is
        ''' returned only after the last Rows.Add has succeeded.
        ''' </summary>
        Private Function CREATE_TABLE_MINETRA_EBOOK() As DatabaseSchemaDataTable
            ' Reused for every column description. Each block first assigns it a fresh row from
            ' NewRow and then sets its fields, so rows already added to the table are not touched
            ' when the variable is pointed at the next one.
            Dim EDR As DatabaseSchemaRow = Nothing
            ' Declared outside the Try so that the Return inside it can see the table. The Catch
            ' path does not use it and returns Nothing instead.
            Dim O_Table As DatabaseSchemaDataTable = Nothing

            Try
                ' The table name set here says which database table the schema rows below
                ' describe. Every entry added afterwards belongs to this one table.
                O_Table = New DatabaseSchemaDataTable With {
                    .TableName = ETC_EBOOK
                }

                ' The same object as O_Table, referenced through the DataTable type so that the
                ' general NewRow and Rows members are used. Rows added through O_DataTable are
                ' therefore part of O_Table, which is the object returned.
                Dim O_DataTable As DataTable = O_Table

                ' ''''''''''''''''''''''''''''''''''''''''''; Building Primary Key Column
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' Primary key entry. The CType on the line above succeeds only if this table's
                ' NewRow produces DatabaseSchemaRow instances. If it does not, an
                ' InvalidCastException jumps straight to the Catch and the method returns Nothing.
                EDR.FieldName = EBOOK_ID
                EDR.SQLTypeName = ORDINAL_KEY_INT_NOT_NULL
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = False
                ' This is the only entry in the method with IsIdentity True and AllowNull False.
                ' The other 39 entries all set IsIdentity False and AllowNull True.
                EDR.IsIdentity = True
                EDR.InitializeQuery = String.Empty
                ' Rows.Add attaches the row to the table. The next block must call NewRow again,
                ' because adding this same row object a second time throws instead of creating a
                ' second column entry.
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' A nullable integer entry using ORDINAL_KEY_INT_NULL, the same type constant as
                ' EBOOK_DOC_ID, EBOOK_DOC_Copies and EBOOK_SOURCE_ID. Its AllowNull True agrees
                ' with the _NULL suffix of that constant, unlike the key above, which pairs
                ' AllowNull False with ORDINAL_KEY_INT_NOT_NULL.
                EDR.FieldName = EBOOK_PARENT_ID
                EDR.SQLTypeName = ORDINAL_KEY_INT_NULL
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' From here on every block follows the same pattern of six assignments, differing
                ' only in FieldName, SQLTypeName and, for some entries, DefaultValue and
                ' InitializeQuery. To add a column, copy a whole block, including its NewRow call
                ' and its Rows.Add, and place it where the entry should appear in the list.
                EDR.FieldName = EBOOK_REF_NO
                EDR.SQLTypeName = NAME_COLUMN_nvarchar_50
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_REV
                EDR.SQLTypeName = TEXT_COLUMN_VARCHAR_500
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_DOC_ID
                EDR.SQLTypeName = ORDINAL_KEY_INT_NULL
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_TYPE
                EDR.SQLTypeName = TEXT_COLUMN_VARCHAR_500
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_VERSION
                EDR.SQLTypeName = NAME_COLUMN_STRING
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_PREPARER
                EDR.SQLTypeName = NAME_COLUMN_STRING
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' The prepared date uses TEXT_COLUMN_VARCHAR_500, and the approved date below uses
                ' NAME_COLUMN_STRING, rather than a DATE_COLUMN_ type. Neither entry gets the date
                ' default value or a date initializer that the later date entries carry.
                EDR.FieldName = EBOOK_PREPARED_DATE
                EDR.SQLTypeName = TEXT_COLUMN_VARCHAR_500
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_APPROVER
                EDR.SQLTypeName = NAME_COLUMN_STRING
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_APPROVED_DATE
                EDR.SQLTypeName = NAME_COLUMN_STRING
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_NAME
                EDR.SQLTypeName = NAME_COLUMN_STRING
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_EMAIL
                EDR.SQLTypeName = NAME_COLUMN_nvarchar_50
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' EBOOK_DOC_SIZE and EBOOK_PAGES both use the text type NAME_COLUMN_nvarchar_50,
                ' whereas EBOOK_DOC_Copies between them uses the integer constant
                ' ORDINAL_KEY_INT_NULL.
                EDR.FieldName = EBOOK_DOC_SIZE
                EDR.SQLTypeName = NAME_COLUMN_nvarchar_50
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_FILE_NAME
                EDR.SQLTypeName = NAME_COLUMN_nvarchar_50
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' EBOOK_DOC_Copies is used as it stands. The stored field name is whatever that
                ' constant holds, so renaming the column means changing the constant, not this
                ' line.
                EDR.FieldName = EBOOK_DOC_Copies
                EDR.SQLTypeName = ORDINAL_KEY_INT_NULL
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_PAGES
                EDR.SQLTypeName = NAME_COLUMN_nvarchar_50
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_DOC_SOURCE_ID
                EDR.SQLTypeName = NAME_COLUMN_nvarchar_500
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_SOURCE_ID
                EDR.SQLTypeName = ORDINAL_KEY_INT_NULL
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' Shares NAME_COLUMN_nvarchar_500 with EBOOK_DOC_SOURCE_ID,
                ' EBOOK_CHARACTER_SET_ID, EBOOK_EXT_FIELD_2 and EBOOK_REMARK.
                EDR.FieldName = EBOOK_CONTENT
                EDR.SQLTypeName = NAME_COLUMN_nvarchar_500
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' The first entry whose DefaultValue and InitializeQuery come from named constants
                ' rather than String.Empty. DATE_COLUMN_DEFAULT_VALUE is paired here with the
                ' DATETIME type and its own DATE_COLUMN_DATETIME_INITIALIZER.
                EDR.FieldName = EBOOK_DATE_CREATED
                EDR.SQLTypeName = DATE_COLUMN_DATETIME
                EDR.DefaultValue = DATE_COLUMN_DEFAULT_VALUE
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = DATE_COLUMN_DATETIME_INITIALIZER
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_HTML_TITLE
                EDR.SQLTypeName = TEXT_COLUMN_VARCHAR_500
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_TITLE
                EDR.SQLTypeName = TEXT_COLUMN_VARCHAR_500
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_CHARACTER_SET_ID
                EDR.SQLTypeName = NAME_COLUMN_nvarchar_500
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' From EBOOK_CREATED_BY onward, every entry except EBOOK_STATUS sets
                ' InitializeQuery to a named initializer constant. Most of these are
                ' entry-specific INIT_EBOOK_ constants, while the two default-status entries use
                ' the INIT_BYTE_BOOLEAN_ pair.
                EDR.FieldName = EBOOK_CREATED_BY
                EDR.SQLTypeName = TEXT_COLUMN_VARCHAR_500
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_EBOOK_CREATED_BY
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_UPLOADED_BY
                EDR.SQLTypeName = TEXT_COLUMN_VARCHAR_500
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_EBOOK_UPLOADED_BY
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' Unlike the created-by and uploaded-by entries above, which use
                ' TEXT_COLUMN_VARCHAR_500, the changed-by entry uses NAME_COLUMN_nvarchar_50.
                EDR.FieldName = EBOOK_CHANGED_BY
                EDR.SQLTypeName = NAME_COLUMN_nvarchar_50
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_EBOOK_CHANGED_BY
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' Uses NAME_COLUMN_INT_NULL, the same type constant as EBOOK_DEFAULT_STATUS, but
                ' with neither a default value nor an initializer.
                EDR.FieldName = EBOOK_STATUS
                EDR.SQLTypeName = NAME_COLUMN_INT_NULL
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = String.Empty
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' Record status uses TEXT_COLUMN_nvarchar_25 and has its own initializer,
                ' INIT_EBOOK_RECORD_STATUS.
                EDR.FieldName = EBOOK_RECORD_STATUS
                EDR.SQLTypeName = TEXT_COLUMN_nvarchar_25
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_EBOOK_RECORD_STATUS
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' The two extension fields differ in type. EBOOK_EXT_FIELD_1 shares
                ' TEXT_COLUMN_nvarchar_25 with EBOOK_RECORD_STATUS, while EBOOK_EXT_FIELD_2 uses
                ' NAME_COLUMN_nvarchar_500. Each has its own initializer.
                EDR.FieldName = EBOOK_EXT_FIELD_1
                EDR.SQLTypeName = TEXT_COLUMN_nvarchar_25
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_EBOOK_EXT_FIELD_1
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_EXT_FIELD_2
                EDR.SQLTypeName = NAME_COLUMN_nvarchar_500
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_EBOOK_EXT_FIELD_2
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' The only entry whose DefaultValue is STR_TRUE. Its initializer
                ' INIT_BYTE_BOOLEAN_DEFAULT_TRUE1 is one of a pair. The other half,
                ' INIT_BYTE_BOOLEAN_DEFAULT_TRUE2, goes to EBOOK_DEFAULT_STATUS_TEXT further down,
                ' which keeps an empty DefaultValue.
                EDR.FieldName = EBOOK_DEFAULT_STATUS
                EDR.SQLTypeName = NAME_COLUMN_INT_NULL
                EDR.DefaultValue = STR_TRUE
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_BYTE_BOOLEAN_DEFAULT_TRUE1
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' Uses DATE_COLUMN_DATETIME like EBOOK_DATE_CREATED. The changed date and the two
                ' extension dates below use DATE_COLUMN_DATE instead. All five date entries share
                ' DATE_COLUMN_DEFAULT_VALUE, but each has its own initializer constant.
                EDR.FieldName = EBOOK_DATE_UPLOADED
                EDR.SQLTypeName = DATE_COLUMN_DATETIME
                EDR.DefaultValue = DATE_COLUMN_DEFAULT_VALUE
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_EBOOK_DATE_UPLOADED
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_DATE_CHANGED
                EDR.SQLTypeName = DATE_COLUMN_DATE
                EDR.DefaultValue = DATE_COLUMN_DEFAULT_VALUE
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_EBOOK_DATE_CHANGED
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' The two extension dates mirror EBOOK_DATE_CHANGED in type and default, differing
                ' only in field name and initializer.
                EDR.FieldName = EBOOK_EXT_DATE_1
                EDR.SQLTypeName = DATE_COLUMN_DATE
                EDR.DefaultValue = DATE_COLUMN_DEFAULT_VALUE
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_EBOOK_EXT_DATE_1
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_EXT_DATE_2
                EDR.SQLTypeName = DATE_COLUMN_DATE
                EDR.DefaultValue = DATE_COLUMN_DEFAULT_VALUE
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_EBOOK_EXT_DATE_2
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' Text companion of EBOOK_DEFAULT_STATUS, using TEXT_COLUMN_nvarchar_25 with the
                ' second constant of the INIT_BYTE_BOOLEAN_DEFAULT_TRUE pair.
                EDR.FieldName = EBOOK_DEFAULT_STATUS_TEXT
                EDR.SQLTypeName = TEXT_COLUMN_nvarchar_25
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_BYTE_BOOLEAN_DEFAULT_TRUE2
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' EBOOK_REMARK uses NAME_COLUMN_nvarchar_500, while the two remark entries after
                ' it use NAME_COLUMN_nvarchar_MAX.
                EDR.FieldName = EBOOK_REMARK
                EDR.SQLTypeName = NAME_COLUMN_nvarchar_500
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_EBOOK_REMARK
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                ' EBOOK_EDEL_REMARK and EBOOK_ARCHIVE_REMARK are the only entries typed
                ' NAME_COLUMN_nvarchar_MAX, and each has its own initializer.
                EDR.FieldName = EBOOK_EDEL_REMARK
                EDR.SQLTypeName = NAME_COLUMN_nvarchar_MAX
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_EBOOK_EDEL_REMARK
                O_DataTable.Rows.Add(EDR)

                ' ''''''''''''''''''''''''''''''''''''''''''
                EDR = CType(O_DataTable.NewRow(), DatabaseSchemaRow)
                EDR.FieldName = EBOOK_ARCHIVE_REMARK
                EDR.SQLTypeName = NAME_COLUMN_nvarchar_MAX
                EDR.DefaultValue = String.Empty
                EDR.AllowNull = True
                EDR.IsIdentity = False
                EDR.InitializeQuery = INIT_EBOOK_ARCHIVE_REMARK
                O_DataTable.Rows.Add(EDR)

                ' Reached only after all 40 Rows.Add calls have succeeded. The returned table
                ' therefore always lists EBOOK_ID first and EBOOK_ARCHIVE_REMARK last, in the
                ' order written above.
                Return O_Table

            Catch ex As Exception
                ' Any exception raised while building the entries ends up here, including a failed
                ' cast or a rejected Rows.Add. The user gets a modal message with the exception
                ' text, and the exception is not rethrown, so the caller learns of the failure
                ' only through the Nothing returned below.
                MessageBox.Show("CREATE Table -> EBOOK Failed : " & ex.Message)
            End Try

            ' Reachable only through the Catch, because the Try block ends in Return O_Table. Any
            ' partly built table is dropped here instead of being returned.
            Return Nothing
        End Function

#End Region

    End Class

End Namespace
