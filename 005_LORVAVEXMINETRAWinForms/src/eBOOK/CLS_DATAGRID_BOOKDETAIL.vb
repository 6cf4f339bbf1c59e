' CLS_DATAGRID_BOOKDETAIL: the grid of book detail rows that xEBC140015's designer places (in no part).
' Its callers set only the DataGrid's own properties, so it is the plain DataGrid under this name.
Namespace eBook
    Public Class CLS_DATAGRID_BOOKDETAIL
        Inherits System.Windows.Forms.DataGrid
    End Class
End Namespace
