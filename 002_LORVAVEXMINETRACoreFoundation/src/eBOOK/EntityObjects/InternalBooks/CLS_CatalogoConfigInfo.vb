' Holds one catalog configuration record: its name, code and description, the ids of the tree
' configuration and catalog it links, and the digit count for accounts. DataBaseFieldName gives
' each property its column key.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_CatalogoConfigInfo
    Public Property Id As Integer
    Public Property Name As String
    Public Property Code As String
    Public Property Description As String
    Public Property IdTreeConfig As Integer
    Public Property IdCatalog As Integer
    Public Property DigitosCta As Integer
    Public Property IsCuentaContable As Double


    Public Class DataBaseFieldName
        ''' <summary>
        ''' Id maps to Num_Doc, not to a column named Id.
        ''' </summary>
        Public Const Id As String = "Num_Doc"
        Public Const Name As String = "Name"
        Public Const Code As String = "Code"
        Public Const Description As String = "Description"
        Public Const IdTreeConfig As String = "IdTreeConfig"
        Public Const IdCatalog As String = "IdCatalog"
        Public Const DigitosCta As String = "DigitosCta"
        Public Const IsCuentaContable As String = "IsCuentaContable"
    End Class


End Class
End Namespace
