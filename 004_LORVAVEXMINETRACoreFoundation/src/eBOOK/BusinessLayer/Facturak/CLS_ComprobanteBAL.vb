
Namespace eBook.BusinessLayer.Facturak
    ''' <summary>
    ''' Business layer of the receipts (CON1.c_Comprobante, the table CLS_ComprobanteDAL reads), used
    ''' by 005 xEBD220010: before a period is closed, the
    ''' receipts of that month not yet posted to a journal entry (no IdPoliza), with the columns the
    ''' caller shows (Libro, FechaDePoliza, Concepto) and filters on (FECHA_CONTABLE).
    ''' </summary>
    Public Class CLS_ComprobanteBAL
        Public Function GetFacturasXContabilizar(ByVal Anio As Integer, ByVal Mes As Integer) As DataTable
            Dim Periodo As New Hashtable From {{"@Desde", New Date(Anio, Mes, 1)}, {"@Hasta", New Date(Anio, Mes, 1).AddMonths(1)}}
            Return SqlHelper.ExecuteDatatable("SELECT * FROM CON1.c_Comprobante WHERE FECHA_CONTABLE >= @Desde AND FECHA_CONTABLE < @Hasta AND IdPoliza IS NULL", Periodo, New eBook.DataLayer.Facturak.CLS_ComprobanteDAL().ConnectionString, 0)
        End Function
    End Class
End Namespace
