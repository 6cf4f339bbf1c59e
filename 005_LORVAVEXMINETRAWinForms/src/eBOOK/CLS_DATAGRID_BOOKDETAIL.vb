' CLS_DATAGRID_BOOKDETAIL: the grid of book detail rows that xEBC140015's designer places (in no part).
' Its callers set the DataGrid's own properties and AllowUserToOrderColumns, and handle the column drag
' events, so it is the column-ordering DataGrid (ECsoft's DataGridEx) under this name.
Namespace eBook
    Public Class CLS_DATAGRID_BOOKDETAIL
        Inherits ECsoft.Windows.Forms.DataGridEx
    End Class
End Namespace
