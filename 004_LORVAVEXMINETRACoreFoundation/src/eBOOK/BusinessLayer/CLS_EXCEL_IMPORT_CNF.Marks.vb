Namespace eBook.BusinessLayer
    Partial Public Class CLS_EXCEL_IMPORT_CNF
        ''' <summary>
        ''' IMPORT_COLUMN_NAME value of a column taken into the import. (002's CLS_EXCEL_IMPORT_CNF
        ''' compares the same column with a hidden string, which returns String.Empty.)
        ''' </summary>
        Private Const IMPORT_COLUMN_OWNER_NAME As String = "S"
    End Class
End Namespace
