' Data holder for a status's id, code, name and description; strings default to empty, and the
' nested constants give field names.
Namespace CRM.EntityObjects
Public Class CLS_StatusInfo

    Public Property Id As Long
    Public Property Code As String = String.Empty
    Public Property Name As String = String.Empty
    Public Property Description As String = String.Empty

    Public Class FieldName
        ''' <summary>
        ''' Id's field name is "num_doc", matching the other entity classes.
        ''' </summary>
        Public Const Id As String = "num_doc"
        Public Const Code As String = "Code"
        Public Const Name As String = "Name"
        Public Const Description As String = "Description"
    End Class
End Class
End Namespace
