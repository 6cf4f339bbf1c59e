' Describes one permission row for a project key and the value held in Iniciales, with a Permit
' flag, an integer Nivel, a Replicated flag and a License string. Its FieldName constants give
' each property's stored name in upper case, and Id is stored as NUM_DOC.
Namespace CORP.EntityObjects
    Public Class CLS_ProjectPermission_Info
        Public Class FieldName
            Public Const Id As String = "NUM_DOC"
            Public Const ProjectKey As String = "PROJECTKEY"
            Public Const Iniciales As String = "INICIALES"
            Public Const Permit As String = "PERMIT"
            Public Const License As String = "LICENSE"
            Public Const Nivel As String = "NIVEL"
            Public Const Replicated As String = "REPLICATED"
        End Class

        Public Property Id As Integer
        Public Property ProjectKey As String
        Public Property Iniciales As String
        Public Property Permit As Boolean
        Public Property License As String
        ''' <summary>
        ''' Nivel starts at 0 and Replicated starts False on a new instance.
        ''' </summary>
        Public Property Nivel As Integer
        Public Property Replicated As Boolean
    End Class
End Namespace
