' Routes a string command name to one handler routine and returns that handler's Boolean result.
' Funcion_Avanzada_ is the single entry point: the caller passes the book object, the object that
' raised the request and the command name, and each case forwards Book and sender as that handler
' needs. Before dispatch the shared gConfig is reset from CONFIG, so handlers work with the
' current configuration.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.GLOBAL

Partial Public Class xBook


    ''' <summary>
    ''' Cases are matched by exact label, and some labels share one handler: "NumPaquetes" and
    ''' "SetValue" both reach SetNamedProperty with sender only, while "EventDurationNoFactConfirm"
    ''' calls ShowNotice with no arguments.
    ''' </summary>
    Public Shared Function Funcion_Avanzada_(ByVal Book As Object, ByVal sender As Object, ByVal Funcion As String) As Boolean
        ' Starts True, so a name that matches no case returns True without running any handler.
        Dim lReturn As Boolean = True
        ' Assigned on every call and before any handler runs, so each handler sees the value
        ' CONFIG holds at this moment.
        gConfig = CONFIG
        Select Case Funcion
            Case "EventDurationNoFactConfirm" : lReturn = ShowNotice()
            Case "SetNumeroEventos" : lReturn = ShowAndSetProperty(sender)
            Case "DuracionDelEvento" : lReturn = DuracionEvento(Book, sender)
            Case "RentaSalon" : lReturn = RentaSalon(Book, sender)
            Case "EventoDuracionPrecio" : lReturn = EventoDuracPrecio(Book, sender)
            Case "TecmEventoDuracPrecio" : lReturn = TecmEventoDuracPrecio(Book, sender)
            Case "CamBanqEventoDuracPrecio" : lReturn = CamBanqEventoDuracPrecio(Book, sender)
            Case "VillBanqEventoDuracPrecio" : lReturn = VillBanqEventoDuracPrecio(Book, sender)
            Case ("NumPaquetes") : lReturn = SetNamedProperty(sender)
            Case "Totales" : lReturn = Totales(Book, sender)
            Case "Coparmex_NoFacturar" : lReturn = Aldevia_NoFacturar(Book, sender)
            Case "ConsultarReservas" : lReturn = LookUpGridCellValue(Book, sender)
            Case "TotalAPagar" : lReturn = TotalAPagarALetra(Book, sender)
            Case "NumeroALetra" : lReturn = NumeroALetra(Book, sender)
            Case "ObtenPaisEstadoDeCliente" : lReturn = ObtenPaisEstadoDePrefactura(Book, sender)
            Case "ObtenerCuentasReferenciadas" : lReturn = ObtenerCuentasReferenciadas(Book, sender)
            Case "GetProjectOrderDescription" : lReturn = GetProjectOrderDescription(Book, sender)
            Case "cxcObtenerFacturasDelCliente" : lReturn = cxcObtenerFacturasDelCliente(Book, sender)
            Case "CuentasDestino" : lReturn = AssignNextDocumentNumber(Book, sender)
            Case "BrindisRawBarEstatico" : lReturn = BuildBookTable(Book, sender)
            Case "BrindisRawBar" : lReturn = SyncDocumentStatus(Book, sender)
            Case "Brindis" : lReturn = ReadSelectedValue(Book, sender)
            Case "BarraLibre" : lReturn = ShowInvoicePayment(Book, sender)
            Case "OpcionEspecialLibre" : lReturn = RefreshGridRowPrice(Book, sender)
            Case "NoIncluido" : lReturn = ApplyProductPrice(Book, sender)
            Case "PaqueteRenta" : lReturn = UpdateRecordFields(Book, sender)
            Case "PaquetesEspeciales" : lReturn = ComputeAgeInYears(Book, sender)
            Case "Renta" : lReturn = ApplyXmlSetting(Book, sender)
            Case "PrimerCercoMaderas" : lReturn = FillCustomerName(Book, sender)
            Case "BarraTequilasMezcales" : lReturn = LaunchViewerWithCredentials(Book, sender)
            Case "MiniBarTragosDelSW" : lReturn = SyncBookValueFromDatabase(Book, sender)
            Case "RentaEstacionesDeTrabajo" : lReturn = LoadBookDetails(Book, sender)
            Case "RentaTomaFotografica" : lReturn = SetControlsForMode(Book, sender)
            Case "RentaPantallaLCD" : lReturn = ComputeDiscountedAmount(Book, sender)
            Case "RentaProyector" : lReturn = LoadSelectedRecord(Book, sender)
            ' The handler's result is not assigned here or for "SetValue", so both of these return
            ' the initial True whatever the handler does.
            Case "LeadTimeMonthsDaysUpdate" : LeadTimeMonthsDaysUpdate(Book, sender)
            Case "SetValue" : SetNamedProperty(sender)
        End Select
        ' For example, "Totales" returns whatever Totales(Book, sender) returned, while an
        ' unlisted name returns True.
        Return lReturn
    End Function

End Class
