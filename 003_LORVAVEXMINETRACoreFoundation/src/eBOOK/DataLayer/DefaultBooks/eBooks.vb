Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' Names of the books that the worker (Trabajador) queries join, as CLS_TrabajadorDAL reads
    ''' them through eBooks, CampainTools.eBooks and MarketingTools.eBooks: the CRM's books under
    ''' the names ModFunciones gives them, the campaigns book and the stock entries book.
    ''' </summary>
    Public Class eBooks
        Public Const eCliente As String = CLS_ClientDAL.BookName
        Public Const eContacto As String = eBook.ModFunciones.comBOOKCONTACTOS
        Public Const eLineaNegocio As String = eBook.ModFunciones.comBOOKCOREBUSINESS
        Public Const eEjecutivoCuentas As String = eBook.ModFunciones.comBOOKEJECUTIVOS
        Public Const eSegmentoMercado As String = eBook.ModFunciones.comBOOKSEGMENTOMERCADO
        Public Const eStatus As String = eBook.ModFunciones.comBOOKTIPOSTAT
        Public Const ePais As String = eBook.ModFunciones.comBOOKPAISES
        Public Const eEstado As String = eBook.ModFunciones.comBOOKESTADOS
        Public Const eCampana As String = CRM.BusinessLayer.CLS_CampainBAL.BookName
        Public Const eEntrada As String = "eEntrada"
    End Class

    Public NotInheritable Class CampainTools
        Public Class eBooks
            Inherits DefaultBooks.eBooks
        End Class
    End Class

    Public NotInheritable Class MarketingTools
        Public Class eBooks
            Inherits DefaultBooks.eBooks
        End Class
    End Class
End Namespace
