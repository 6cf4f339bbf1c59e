' CLS_GRIDCLAVE: the grid column of a book's key field, beside CLS_GRIDTEXTO and CLS_GRIDNUMERO (in no part).
' Its callers (xEBC140015) only tell it apart by type and read Field and Editable, which the base holds.
Namespace eBook
    Public Class CLS_GRIDCLAVE
        Inherits CLS_GRIDFieldBaseColumn

        Public Sub New(ByVal nCol As Integer, ByVal objClave As CLS_Template_Fields)
            MyBase.New(nCol, objClave)
        End Sub
    End Class
End Namespace
