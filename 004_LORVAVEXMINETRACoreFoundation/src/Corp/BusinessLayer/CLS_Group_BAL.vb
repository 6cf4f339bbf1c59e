' Passes a group code straight to the data layer and returns the group it finds.
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.Corp.DataLayer

Namespace Corp.BusinessLayer
    Public Class CLS_Group_BAL

        Public Shared Function GetGroupByCode(ByVal Code As String) As CLS_GROUP
            Return CLS_Group_DAL.GetGroupByCode(Code)
        End Function

    End Class
End Namespace
