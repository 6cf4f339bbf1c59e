' Describes one permission row that ties a project code to a group code, with a Permit flag and a
' License string. The nested FieldName constants give each property's stored name, and Id is
' stored as NUM_DOC.
Namespace CORP.EntityObjects
    Public Class CLS_ProjectGroupPermission_Info
        Public Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const ProjectCode As String = "PROJECT_CODE"
            Public Const GroupCode As String = "GROUP_CODE"
            Public Const Permit As String = "PERMIT"
            Public Const License As String = "LICENSE"
        End Class

        Public Property Id As Integer
        Public Property ProjectCode As String
        Public Property GroupCode As String
        Public Property Permit As Boolean
        Public Property License As String
    End Class
End Namespace
