Namespace DORVOVIK.EntityObjects
    ''' <summary>
    ''' Kinds of system object a permission guards; each kind is the permission's index (ButtonIndex)
    ''' within its system, as CLS_PermissionBAL creates them. Values inferred from that use.
    ''' </summary>
    Public Class CLS_SystemObjectInfo
        Public Enum OBJECT_TYPE
            FORM = 0
            MENU_ITEM = 1
        End Enum
    End Class
End Namespace
