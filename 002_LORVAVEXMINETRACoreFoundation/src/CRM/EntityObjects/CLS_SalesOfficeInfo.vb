' Holds a sales office's id, name and description; Name and Description have no default, so they
' start as Nothing.
Namespace CRM.EntityObjects
Public Class CLS_SalesOfficeInfo

    Public Property Id As Long
    Public Property Name As String
    Public Property Description As String

    Public Class FieldName
        Public Const Id As String = "num_doc"
        Public Const Name As String = "Name"
        Public Const Description As String = "Description"
    End Class

End Class
End Namespace
