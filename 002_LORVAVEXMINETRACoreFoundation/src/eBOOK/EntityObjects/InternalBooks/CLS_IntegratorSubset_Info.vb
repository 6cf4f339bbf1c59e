' Links a subset, by key and display name, to an integrator configuration through
' ConfigurationKey. FieldNames gives the column name for each property, with Id stored under
' "NUM_DOC".
Namespace eBOOK.EntityObjects.InternalBooks

Public Class CLS_IntegratorSubset_Info

    Public Property Id As Integer
    Public Property ConfigurationKey As String
    Public Property SubsetKey As String
    Public Property SubsetName As String

#Region "Nombre de las tablas y mapeo de campos"

    Public Class FieldNames
        Public Const Id As String = "NUM_DOC"
        Public Const ConfigurationKey As String = "ConfigurationKey"
        Public Const SubsetKey As String = "SubsetKey"
        Public Const SubsetName As String = "SubsetName"
    End Class

#End Region

End Class

End Namespace
