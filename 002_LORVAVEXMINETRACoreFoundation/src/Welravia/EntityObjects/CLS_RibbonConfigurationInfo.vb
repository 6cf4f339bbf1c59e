Namespace Welravia.EntityObjects
    Public Class CLS_RibbonConfigurationInfo

        Property Id As Integer
        Property ParentId As Integer

        Property Descripcion As String

        Property MenuOptionId As Integer

        Property Order As Integer

        Property ItemType As Integer
        Property ProgramCode As String

        ''' <summary>
        ''' The property Descripcion maps to the column "Description". "Order" is a reserved word in
        ''' SQL, so queries must quote it.
        ''' </summary>
        Class FieldName : Public Const Id As String = "Id" : Public Const ParentId As String = "ParentId" : Public Const Description As String = "Description" : Public Const MenuOptionId As String = "MenuOptionId" : Public Const Order As String = "Order" : Public Const ItemType As String = "ItemType" : Public Const ProgramCode As String = "ProgramCode" : End Class
    End Class
End Namespace
