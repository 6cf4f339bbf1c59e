' Plain record for one permission entry, with a FieldName class naming its fields.
Namespace DORVOVIK.EntityObjects
    Public Class CLS_PermissionInfo

        Sub New()

        End Sub

        Public Class FieldName
            Public Const Id As String = "ID"
            Public Const Index As String = "PERMISO"
            Public Const Description As String = "DESPERMIT"
            Public Const SystemId As String = "CVESIST"
        End Class
        Public Property Id As Integer
        Public Property Index As Integer
        ''' <summary>
        ''' Description alone starts as String.Empty rather than Nothing; the integer properties
        ''' start at 0.
        ''' </summary>
        Public Property Description As String = String.Empty
        Public Property SystemId As Integer
    End Class
End Namespace
