' Plain record for one system entry, with a FieldName class naming its four fields.
Namespace DORVOVIK.EntityObjects
    Public Class CLS_SystemInfo
        Public Class FieldName
            Public Const Id As String = "ID"
            Public Const Code As String = "CVESIS99"
            Public Const Description As String = "DESSIS99"
            Public Const WorkingPath As String = "DIRTRA99"
        End Class

        ''' <summary>
        ''' Id starts at 1 rather than 0 when not set.
        ''' </summary>
        Public Property Id As Integer = 1
        Public Property Code As String
        Public Property Description As String
        Public Property WorkingPath As String
    End Class
End Namespace
