
Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' Data layer of the suppliers' end users (BusinessLayer.DefaultBooks.EndUserSupplier): the same
    ''' end-user book eEndUser as CLS_EndUserDAL, where a contact's company key (ClaveCliente) holds
    ''' the supplier's key.
    ''' </summary>
    Public Class CLS_EndUserSupplierDAL
        Inherits CLS_EndUserDAL

        Public Function GetContactInfoByClaveSupplier(ByVal ClaveSupplier As Integer) As CLS_ContactUserInfo
            Return GetContactInfoByClaveCliente(ClaveSupplier)
        End Function
    End Class
End Namespace
