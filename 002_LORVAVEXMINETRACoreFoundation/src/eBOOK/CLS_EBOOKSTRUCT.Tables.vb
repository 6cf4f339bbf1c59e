
Namespace eBook

    ''' <summary>
    ''' The table builders that getTableStruct reads besides Tbl_EBOOK_FILE, laid out
    ''' like Tbl_EBOOK_FILE: one row per field, every field nullable, no identity, no
    ''' default and no initial query. The _STG (staging) and _ARC (archive) tables repeat the fields of
    ''' the table they copy.
    ''' </summary>
    Partial Public Class CLS_EBOOKSTRUCT

        ''' <summary>Builds a table named tableName from "FIELD sqltype" pairs, in the order given.</summary>
        Private Shared Function SchemaTable(ByVal tableName As String, ByVal ParamArray fields() As String) As DatabaseSchemaDataTable
            Dim table As New DatabaseSchemaDataTable() With {.TableName = tableName}
            For Each field As String In fields
                Dim parts() As String = field.Split(" "c)
                Dim row As DatabaseSchemaRow = table.NewRow
                row.FieldName = parts(0)
                row.SQLTypeName = parts(1)
                row.DefaultValue = String.Empty
                row.AllowNull = True
                row.IsIdentity = False
                row.InitializeQuery = String.Empty
                table.Rows.Add(row)
            Next
            Return table
        End Function

        ''' <summary>The same fields as source under another table name.</summary>
        Private Shared Function CopyOf(ByVal source As DatabaseSchemaDataTable, ByVal tableName As String) As DatabaseSchemaDataTable
            source.TableName = tableName
            Return source
        End Function

        Private Function Tbl_EBOOK_READ_LOG() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_READ_LOG", "ERL_ID int", "EFI_ID int", "ERL_USER nvarchar", "ERL_READ_DATE datetime", "ERL_LAST_PAGE int")
        End Function

        Private Function Tbl_EBOOK_READ_LOG_STG() As DatabaseSchemaDataTable
            Return CopyOf(Tbl_EBOOK_READ_LOG(), "EBOOK_READ_LOG_STG")
        End Function

        Private Function Tbl_EBOOK_READ_LOG_ARC() As DatabaseSchemaDataTable
            Return CopyOf(Tbl_EBOOK_READ_LOG(), "EBOOK_READ_LOG_ARC")
        End Function

        Private Function Tbl_EBOOK_BOOKMARK() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_BOOKMARK", "EBM_ID int", "EFI_ID int", "EBM_USER nvarchar", "EBM_PAGE_NO int", "EBM_NAME nvarchar", "EBM_DATE datetime")
        End Function

        Private Function Tbl_EBOOK_BOOKMARK_TAG() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_BOOKMARK_TAG", "EBT_ID int", "EBM_ID int", "EBT_TAG nvarchar")
        End Function

        Private Function Tbl_EBOOK_FILE_STG() As DatabaseSchemaDataTable
            Return CopyOf(Tbl_EBOOK_FILE(), "EBOOK_FILE_STG")
        End Function

        Private Function Tbl_EBOOK_FILE_ARC() As DatabaseSchemaDataTable
            Return CopyOf(Tbl_EBOOK_FILE(), "EBOOK_FILE_ARC")
        End Function

        Private Function Tbl_EBOOK_COUNTER() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_COUNTER", "ECN_ID int", "EFI_ID int", "ECN_READS int", "ECN_DOWNLOADS int", "ECN_LOANS int")
        End Function

        Private Function Tbl_EBOOK_BOOK_LOAN() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_BOOK_LOAN", "EBL_ID int", "EFI_ID int", "EBL_USER nvarchar", "EBL_LOAN_DATE datetime", "EBL_DUE_DATE datetime", "EBL_RETURN_DATE datetime", "EBL_STATUS int")
        End Function

        Private Function Tbl_EBOOK_BOOK_LOAN_ARC() As DatabaseSchemaDataTable
            Return CopyOf(Tbl_EBOOK_BOOK_LOAN(), "EBOOK_BOOK_LOAN_ARC")
        End Function

        Private Function Tbl_EBOOK_LANGUAGE() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_LANGUAGE", "ELG_CODE nvarchar", "ELG_NAME nvarchar", "ELG_CULTURE nvarchar")
        End Function

        Private Function Tbl_EBOOK_PUBLISH_FORMAT() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_PUBLISH_FORMAT", "EPF_CODE int", "EPF_NAME nvarchar", "EPF_EXTENSION nvarchar", "EPF_MIME_TYPE nvarchar")
        End Function

        Private Function Tbl_EBOOK_FILE_REF() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_FILE_REF", "EFR_ID int", "EFI_ID int", "EFR_REF_EFI_ID int", "EFR_REF_TYPE nvarchar", "EFR_REMARK nvarchar")
        End Function

        Private Function Tbl_EBOOK_FILE_REF_STG() As DatabaseSchemaDataTable
            Return CopyOf(Tbl_EBOOK_FILE_REF(), "EBOOK_FILE_REF_STG")
        End Function

        Private Function Tbl_EBOOK_FILE_REF_ARC() As DatabaseSchemaDataTable
            Return CopyOf(Tbl_EBOOK_FILE_REF(), "EBOOK_FILE_REF_ARC")
        End Function

        Private Function Tbl_EBOOK_READ_EDITION() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_READ_EDITION", "ERE_ID int", "EFI_ID int", "ERE_EDITION_NO int", "ERE_PUBLISH_DATE datetime", "EPF_CODE int", "ELG_CODE nvarchar")
        End Function

        Private Function Tbl_EBOOK_READ_EDITION_AUTHOR() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_READ_EDITION_AUTHOR", "ERA_ID int", "ERE_ID int", "ERA_AUTHOR nvarchar", "ERA_ROLE nvarchar")
        End Function

        Private Function Tbl_EBOOK_READ_EDITION_ATTACHMENT_CONTENT() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_READ_EDITION_ATTACHMENT_CONTENT", "ERC_ID int", "ERE_ID int", "ERC_FILE_NAME nvarchar", "ERC_CONTENT image")
        End Function

        Private Function Tbl_EBOOK_READ_EDITION_ATTACHMENT_CONTENT_STG() As DatabaseSchemaDataTable
            Return CopyOf(Tbl_EBOOK_READ_EDITION_ATTACHMENT_CONTENT(), "EBOOK_READ_EDITION_ATTACHMENT_CONTENT_STG")
        End Function

        Private Function Tbl_EBOOK_READ_EDITION_ATTACHMENT_CONTENT_ARC() As DatabaseSchemaDataTable
            Return CopyOf(Tbl_EBOOK_READ_EDITION_ATTACHMENT_CONTENT(), "EBOOK_READ_EDITION_ATTACHMENT_CONTENT_ARC")
        End Function

        ' Tables 21 to 26 carry only their number in their name: a key and a description each.
        Private Function Tbl_EBOOK_TABLE_21() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_TABLE_21", "ET21_ID int", "ET21_DESCRIPTION nvarchar")
        End Function

        Private Function Tbl_EBOOK_TABLE_22() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_TABLE_22", "ET22_ID int", "ET22_DESCRIPTION nvarchar")
        End Function

        Private Function Tbl_EBOOK_TABLE_23() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_TABLE_23", "ET23_ID int", "ET23_DESCRIPTION nvarchar")
        End Function

        Private Function Tbl_EBOOK_TABLE_24() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_TABLE_24", "ET24_ID int", "ET24_DESCRIPTION nvarchar")
        End Function

        Private Function Tbl_EBOOK_TABLE_25() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_TABLE_25", "ET25_ID int", "ET25_DESCRIPTION nvarchar")
        End Function

        Private Function Tbl_EBOOK_TABLE_26() As DatabaseSchemaDataTable
            Return SchemaTable("EBOOK_TABLE_26", "ET26_ID int", "ET26_DESCRIPTION nvarchar")
        End Function
    End Class
End Namespace
