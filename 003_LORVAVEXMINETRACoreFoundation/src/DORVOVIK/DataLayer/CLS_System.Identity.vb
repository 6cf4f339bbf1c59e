Namespace DORVOVIK.DataLayer
    Partial Public Class CLS_System
        ''' <summary>Appended to an insert or update script so that the scalar read back is the new row's id.</summary>
        Private Const GetSelectLastID As String = "; SELECT SCOPE_IDENTITY();"
    End Class
End Namespace

Namespace DORVOVIK
    ''' <summary>Messages of the DORVOVIK data layer.</summary>
    Public NotInheritable Class CLS_MsgManager
        Public Const ObjectNullMessage As String = "Los datos de parametros de informacion son nulos."
    End Class
End Namespace
