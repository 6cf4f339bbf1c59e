Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects

Namespace CRM.BusinessLayer

    ''' <summary>
    ''' La configuración general del CRM (libro iCRM_GeneralConfig); pasa a CLS_GeneralConfigDAL.
    ''' Used by the CRM forms xCRC150011, xCRC150410 and xCRC150510.
    ''' </summary>
    Partial Public Class CLS_GeneralConfigBAL

        Public Shared Function GetEntityObject() As CLS_GeneralConfigInfo
            Return CLS_GeneralConfigDAL.GetEntityObject()
        End Function

        ''' <summary>
        ''' Id = 0 inserts the configuration row; any other Id updates it.
        ''' </summary>
        Public Shared Function Save(ByVal GeneralCfg As CLS_GeneralConfigInfo) As Integer
            If GeneralCfg.Id = 0 Then
                Return CLS_GeneralConfigDAL.Insert(GeneralCfg)
            Else
                Return CLS_GeneralConfigDAL.Update(GeneralCfg)
            End If
        End Function

    End Class

End Namespace
