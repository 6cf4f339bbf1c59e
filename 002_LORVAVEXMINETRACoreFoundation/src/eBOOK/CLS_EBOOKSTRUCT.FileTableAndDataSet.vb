' Builds in-memory descriptions of database tables. Tbl_EBOOK_FILE fills a DatabaseSchemaDataTable
' named EBOOK_FILE with one DatabaseSchemaRow per column, and each row gives a column name, an SQL
' type name, an empty default, nullable, not an identity, and an empty initialize query.
' getTableStruct creates a CLS_EBOOKSTRUCT instance and calls its table-building members in a
' fixed order. It adds each returned table to one DataSet named "EbookInitData", with EBOOK_FILE
' added last. Both methods show errors in a message box and return Nothing rather than a partial
' result.
Imports System.Data
Imports LORVAVEX.EVRERA.Data.GeneralTables

Namespace eBook

    Partial Public Class CLS_EBOOKSTRUCT

        ''' <summary>
        ''' Builds the EBOOK_FILE description one column at a time, so the order of the Rows.Add
        ''' calls below is the column order a consumer sees. If any step throws, the caller receives
        ''' Nothing rather than a half-filled table.
        ''' </summary>
        Private Function Tbl_EBOOK_FILE() As DatabaseSchemaDataTable

            Dim row As DatabaseSchemaRow
            ' Starts as Nothing and is set only after every row has been added, so the failure
            ' path returns Nothing.
            Dim retTable As DatabaseSchemaDataTable = Nothing

            Try

                ' The object is created as a DatabaseSchemaDataTable but held as a DataTable; the
                ' DirectCast at the end relies on this and needs no conversion.
                Dim schemaTable As DataTable = New DatabaseSchemaDataTable() With {
                    .TableName = "EBOOK_FILE"
                    }
                With schemaTable
                    ' NewRow only makes a row with the table's columns; the row is not part of the
                    ' table until the Rows.Add that ends each block. Every block repeats the same
                    ' six settings, so a new column means copying a whole block and adding it at
                    ' the wanted position.
                    Dim row1 As DatabaseSchemaRow = .NewRow
                    row = row1
                    ' Like every field here, EFI_ID allows null and is not an identity, so this
                    ' schema does not mark any column as generated.
                    row.FieldName = "EFI_ID"
                    row.SQLTypeName = "int"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    Dim row2 As DatabaseSchemaRow = .NewRow
                    row = row2
                    ' EFI_ID and the four code fields from here through EFI_TLIBL_CODE are
                    ' declared int.
                    row.FieldName = "EFI_STC_CODE"
                    row.SQLTypeName = "int"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    Dim row3 As DatabaseSchemaRow = .NewRow
                    row = row3
                    row.FieldName = "EFI_TLS_CODE"
                    row.SQLTypeName = "int"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    Dim row4 As DatabaseSchemaRow = .NewRow
                    row = row4
                    row.FieldName = "EFI_TLF_CODE"
                    row.SQLTypeName = "int"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    Dim row5 As DatabaseSchemaRow = .NewRow
                    row = row5
                    row.FieldName = "EFI_TLIBL_CODE"
                    row.SQLTypeName = "int"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    Dim row6 As DatabaseSchemaRow = .NewRow
                    row = row6
                    row.FieldName = "EFI_TLIBL2_CODE"
                    ' EFI_TLIBL2_CODE is declared nvarchar while EFI_TLIBL_CODE above is int.
                    ' Changing either type changes how the column is described to whatever reads
                    ' this schema.
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    Dim row7 As DatabaseSchemaRow = .NewRow
                    row = row7
                    ' EFI_TLIBT_CODE and EFI_TLIBT2_CODE are both nvarchar, as is every following
                    ' field up to EFI_CLASIFIER.
                    row.FieldName = "EFI_TLIBT_CODE"
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    Dim row8 As DatabaseSchemaRow = .NewRow
                    row = row8
                    row.FieldName = "EFI_TLIBT2_CODE"
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    Dim row9 As DatabaseSchemaRow = .NewRow
                    row = row9
                    row.FieldName = "EFI_FILE_NAME"
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    ' From here the code reuses the single row variable instead of a new local.
                    ' Each earlier row is already in the table, so pointing row at a fresh NewRow
                    ' loses nothing.
                    row = .NewRow
                    row.FieldName = "EFI_URL_FILE_NAME"
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_TITLE"
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_AUTHOR"
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_ALBUM_TITLE"
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_SERIE_TITLE"
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_ISBN"
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    ' The field name is kept in mixed case exactly as written. Any code that looks
                    ' columns up by this name must use the same spelling.
                    row.FieldName = "EFI_RTN_Code"
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    ' EFI_TOTAL_PAGE_NO is declared nvarchar rather than int. A page count is
                    ' therefore described as text to consumers of this schema.
                    row.FieldName = "EFI_TOTAL_PAGE_NO"
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_ACCESS_LVL_CODE"
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_GBL_USG_CODE"
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_CLASIFIER"
                    row.SQLTypeName = "nvarchar"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    ' The three size fields that follow are all declared image, not a numeric
                    ' type.
                    row.FieldName = "EFI_FILE_SIZE"
                    row.SQLTypeName = "image"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_FILE_IMAGE_SIZE"
                    row.SQLTypeName = "image"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_FILE_THUMB_SIZE"
                    row.SQLTypeName = "image"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    ' EFI_CALL_NO starts a run of int fields that lasts through
                    ' EFI_FILE_AUTOGRAPH_PIC.
                    row.FieldName = "EFI_CALL_NO"
                    row.SQLTypeName = "int"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_TLIBL_STATUS"
                    row.SQLTypeName = "int"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_TLIBT_STATUS"
                    row.SQLTypeName = "int"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_FILE_PIC"
                    row.SQLTypeName = "int"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_FILE_AUTOGRAPH_PIC"
                    row.SQLTypeName = "int"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                    row = .NewRow
                    row.FieldName = "EFI_FILE_PIC_TMB"
                    ' This field holds the thumbnail bytes, so it is declared as image, unlike the int picture fields above it.
                    row.SQLTypeName = "image"
                    row.DefaultValue = String.Empty
                    row.AllowNull = True
                    row.IsIdentity = False
                    row.InitializeQuery = String.Empty
                    .Rows.Add(row)
                End With

                ' This cast cannot fail on type, because the object was created as a
                ' DatabaseSchemaDataTable at the top of the Try.
                retTable = DirectCast(schemaTable, DatabaseSchemaDataTable)

            Catch ex As Exception
                ' The message names this function. The return value stays Nothing, which
                ' getTableStruct then passes to DataSet.Tables.Add.
                MessageBox.Show("error function Tbl_EBOOK_FILE:" & ex.Message)
            End Try

            Return retTable
        End Function

        ''' <summary>
        ''' Shared entry point that returns the whole set of table descriptions. The table members
        ''' are instance members, so it creates its own CLS_EBOOKSTRUCT to call them.
        ''' </summary>
        Public Shared Function getTableStruct() As DataSet

            ' Stays Nothing unless every table below has been added, so a caller never gets a
            ' partially filled DataSet.
            Dim retDs As DataSet = Nothing
            Dim curDt As DataTable

            ' A new instance per call gives freshly built tables. DataSet.Tables.Add throws if a
            ' table already belongs to another DataSet, so reusing tables across calls would fail
            ' here.
            Dim ebookStruct As New CLS_EBOOKSTRUCT

            Try

                ' The DataSet name "EbookInitData" travels with the result, for example when the
                ' set is written out as XML.
                Dim ds As New DataSet("EbookInitData")

                ' The adds run in sequence. If any builder returns Nothing, Tables.Add throws
                ' ArgumentNullException and the catch below takes over. The same happens with
                ' DuplicateNameException if two builders return the same table name.
                Dim Tbl_EBOOK_READ_LOG As DatabaseSchemaDataTable = ebookStruct.Tbl_EBOOK_READ_LOG
                curDt = Tbl_EBOOK_READ_LOG
                ds.Tables.Add(curDt)

                Dim Tbl_EBOOK_BOOKMARK As DatabaseSchemaDataTable = ebookStruct.Tbl_EBOOK_BOOKMARK
                curDt = Tbl_EBOOK_BOOKMARK
                ds.Tables.Add(curDt)

                Dim Tbl_EBOOK_BOOKMARK_TAG As DatabaseSchemaDataTable = ebookStruct.Tbl_EBOOK_BOOKMARK_TAG
                curDt = Tbl_EBOOK_BOOKMARK_TAG
                ds.Tables.Add(curDt)

                Dim Tbl_EBOOK_FILE_STG As DatabaseSchemaDataTable = ebookStruct.Tbl_EBOOK_FILE_STG
                curDt = Tbl_EBOOK_FILE_STG
                ds.Tables.Add(curDt)

                ' From here the builder result goes straight into curDt without a typed local. The
                ' effect is the same, since each table is added as soon as it is built.
                curDt = ebookStruct.Tbl_EBOOK_FILE_ARC
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_COUNTER
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_BOOK_LOAN
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_BOOK_LOAN_ARC
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_LANGUAGE
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_PUBLISH_FORMAT
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_FILE_REF
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_FILE_REF_STG
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_FILE_REF_ARC
                ds.Tables.Add(curDt)

                curDt = ebookStruct.tbl_EBOOK_READ_LOG_STG
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_READ_LOG_ARC
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_READ_EDITION
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_READ_EDITION_AUTHOR
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_READ_EDITION_ATTACHMENT_CONTENT
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_READ_EDITION_ATTACHMENT_CONTENT_STG
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_READ_EDITION_ATTACHMENT_CONTENT_ARC
                ds.Tables.Add(curDt)

                ' These tables are added in numeric order; their position in ds.Tables is fixed by
                ' this sequence.
                curDt = ebookStruct.Tbl_EBOOK_TABLE_21
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_TABLE_22
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_TABLE_23
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_TABLE_24
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_TABLE_25
                ds.Tables.Add(curDt)

                curDt = ebookStruct.Tbl_EBOOK_TABLE_26
                ds.Tables.Add(curDt)

                ' EBOOK_FILE is the 27th table added, so on success it sits at ds.Tables(26). Code
                ' that reads tables by index rather than by name depends on this order.
                curDt = ebookStruct.Tbl_EBOOK_FILE
                ds.Tables.Add(curDt)

                ' Reached only after all 27 adds succeed.
                retDs = ds

            Catch ex As Exception
                ' ex.TargetSite names the method where the exception was thrown. That can be a
                ' DataSet method such as Add rather than this function or the builder that
                ' produced a bad table.
                MessageBox.Show(String.Format("error call function {0}: {1}", ex.TargetSite.Name, ex.Message), "EBook Core", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

            ' Returns Nothing after any failure, so callers must check for Nothing before reading
            ' tables.
            Return retDs
        End Function

    End Class
End Namespace
