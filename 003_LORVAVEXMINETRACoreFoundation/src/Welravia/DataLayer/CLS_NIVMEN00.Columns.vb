Namespace Welravia.DataLayer
    Partial Public Class CLS_NIVMEN00
        ''' <summary>
        ''' Columns CLS_MENU filters the permission rows by (Resources GetAll*Permitions): the menu
        ''' option's id (NIVMENI0, also a column of the menu rows) and the permitted menu item.
        ''' </summary>
        Public NotInheritable Class Columns
            Public Const OPC_ID As String = "NIVMENI0"
            Public Const OPC_NIVEL_ACTUALIZA As String = "ID_MENU_ITEM"
            Public Const NIV_ID As String = "ID_MENU_ITEM"
        End Class
    End Class
End Namespace
