' Links one campaign id to one company id under its own Id, and its constants give the stored
' names.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.Controllers

Namespace CRM.EntityObjects
    Public Class CLS_CampainDetailInfo
        Public Class FieldName
            Public Const IdField As String = "num_doc"
            Public Const Campain As String = "CampainId"
            Public Const Company As String = "CompanyId"

        End Class

        Public Property Id As Integer
        ''' <summary>
        ''' The property is named CampainIdId, but its constant is named Campain with the value
        ''' CampainId, so the three names do not line up.
        ''' </summary>
        Public Property CampainIdId As Integer
        Public Property CompanyId As Integer
    End Class

End Namespace
