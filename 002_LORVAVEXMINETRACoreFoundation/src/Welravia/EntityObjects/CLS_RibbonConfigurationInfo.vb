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

    ''' <summary>Kind of a ribbon row (CLS_RibbonConfigurationInfo.ItemType). Page = 0 is the value the data layer
    ''' tests for pages; Group and Item follow in the order CLS_RibbonConfiguration builds them (inferred).</summary>
    Public Enum enRibbonConfigurationInfoItemType
        Page = 0
        Group = 1
        Item = 2
    End Enum
End Namespace
