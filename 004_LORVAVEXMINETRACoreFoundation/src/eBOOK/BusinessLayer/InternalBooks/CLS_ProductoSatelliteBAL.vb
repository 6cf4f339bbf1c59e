' Used by 007's MainMenuForm.VerifyProductsVersion: the business class over
' CLS_ProductoSatelliteDAL, with the members the console calls, the connection and the list of the local products.
Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_ProductoSatelliteBAL
    Private m_ProductoDAL As New eBook.DataLayer.InternalBooks.CLS_ProductoSatelliteDAL

    Property ConnectionString() As String
        Get
            Return m_ProductoDAL.ConnectionString
        End Get
        Set(ByVal Value As String)
            m_ProductoDAL.ConnectionString = Value
        End Set
    End Property

    Public Function GetProductos() As List(Of eBook.EntityObjects.InternalBooks.CLS_ProductoSatelliteInfo)
        Return m_ProductoDAL.GetProductos()
    End Function
End Class
End Namespace
