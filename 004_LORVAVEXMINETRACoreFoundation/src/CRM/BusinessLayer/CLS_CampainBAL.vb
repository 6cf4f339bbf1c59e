Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects

Namespace CRM.BusinessLayer

    ''' <summary>
    ''' Las campañas del CRM; pasa a CLS_CampainDAL. Used by the campaign list xCRC130010.
    ''' </summary>
    Partial Public Class CLS_CampainBAL

        Public Shared Function FindBy(ByVal Campain As CLS_CampainInfo) As List(Of CLS_CampainInfo)
            Return CLS_CampainDAL.FindBy(Campain)
        End Function

        ''' <summary>
        ''' Id = 0 inserts; any other Id updates, as the other books' Save do.
        ''' </summary>
        Public Shared Function Save(ByVal Campain As CLS_CampainInfo) As Integer
            If Campain.Id = 0 Then
                Return CLS_CampainDAL.Insert(Campain)
            Else
                Return CLS_CampainDAL.Update(Campain)
            End If
        End Function

    End Class

End Namespace
