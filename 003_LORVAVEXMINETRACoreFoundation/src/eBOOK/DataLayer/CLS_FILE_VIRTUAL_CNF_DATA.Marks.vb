Namespace eBOOK.DataLayer
    Partial Public Class CLS_FILE_VIRTUAL_CNF_DATA
        ''' <summary>Include value of a column taken into the virtual file (as in CLS_EXCEL_IMPORT_CNF).</summary>
        Private Const ConstColumnaIncluida As String = "S"
    End Class
End Namespace
