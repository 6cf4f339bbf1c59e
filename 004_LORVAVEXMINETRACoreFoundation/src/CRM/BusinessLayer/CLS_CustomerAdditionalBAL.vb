Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects

Namespace CRM.BusinessLayer

    ''' <summary>
    ''' Las páginas adicionales de los clientes; pasa a CLS_CustomerAdditionalDAL. Used by the
    ''' CRM forms xCRC150011 and xCRC150410.
    ''' </summary>
    Partial Public Class CLS_CustomerAdditionalBAL

        Public Shared Function FindBy(ByVal Additional As CLS_CustomerAdditionalInfo) As List(Of CLS_CustomerAdditionalInfo)
            Return CLS_CustomerAdditionalDAL.FindBy(Additional)
        End Function

    End Class

End Namespace
