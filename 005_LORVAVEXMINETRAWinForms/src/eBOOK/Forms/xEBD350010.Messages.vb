Namespace eBook.Forms
    ''' <summary>
    ''' The texts xEBD350010 (the visual menus list) shows: the load message, the message titles and
    ''' the delete question (its {0} is the menu's Clave) and confirmation.
    ''' </summary>
    Partial Class xEBD350010
        Private Const MinetraGetMessage001 As String = "Loading..."
        Private Const MinetraMessageBoxTitleEN As String = "Minetra"
        Private Const MinetraEliminarEN As String = "Delete the menu {0}?"
        Private Const MinetraEliminarEN2 As String = "Delete"
        Private Const MinetraMsjEliminadoOkEN As String = "The menu was deleted."
        Private Const MinetraEliminarOkEN As String = "Delete"
    End Class
End Namespace
