' Plain bank record with an integer Id and three text fields; FieldName pairs each property with a
' string key, and the key for Id is NUM_DOC rather than Id.
Namespace eBook.EntityObjects.DefaultBooks
    Public Class CLS_BankInfo
        Public Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const Clave As String = "Clave"
            Public Const NombreCorto As String = "NombreCorto"
            Public Const RazonSocial As String = "RazonSocial"

        End Class

        'clase para filtros)

        Public Property Id As Integer

        Public Property Clave As String

        Public Property NombreCorto As String

        Public Property RazonSocial As String


    End Class


End Namespace
