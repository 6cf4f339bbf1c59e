Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects

Namespace CRM.BusinessLayer

    ''' <summary>
    ''' Clase de negocio de los subconjuntos de clientes (libro iCRM_ClientSubset); pasa las
    ''' operaciones a CLS_ClientSubsetDAL. Used by the CRM forms xCRC220010 and xCRC220012.
    ''' </summary>
    Partial Public Class CLS_ClientSubsetBAL

        Public Shared Function GetEntityObject(ByVal Id As Integer) As CLS_ClientSubsetInfo
            Return CLS_ClientSubsetDAL.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Id = 0 inserts; any other Id updates, as the other books' Save do.
        ''' </summary>
        Public Shared Function Save(ByVal ViewConfig As CLS_ClientSubsetInfo) As Integer
            If ViewConfig.Id = 0 Then
                Return CLS_ClientSubsetDAL.Insert(ViewConfig)
            Else
                Return CLS_ClientSubsetDAL.Update(ViewConfig)
            End If
        End Function

        Public Shared Function GetSimpleReport() As DataTable
            Return CLS_ClientSubsetDAL.GetSimpleReport()
        End Function

        ''' <summary>
        ''' The rows of the subset's view, which bears the subset's name.
        ''' </summary>
        Public Shared Function GetViewTable(ByVal ViewConfig As CLS_ClientSubsetInfo) As DataTable
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.SelectView(ViewConfig.Nombre)
        End Function

    End Class

End Namespace
