' Routes a named validation request to one handler in the partial class xBook and returns that
' handler's Boolean verdict. A caller passes the book object, the control or row that raised the
' check (sender) and a validation key, and the key alone picks the handler. Every handler that is
' reached decides the result. A key that matches no case leaves the default True, so the check
' passes. With Option Strict Off, Book and sender stay Object and are handed on as they are.
Option Strict Off
Option Explicit On

Partial Public Class xBook
#Region "FACTURACION"
#Region "[MODULO: FACTURACION]"
    ''' <summary>
    ''' Returns True unless the chosen handler says otherwise. A missing or misspelled key never
    ''' raises an error; it silently passes, so add a Case here whenever a new key is used
    ''' elsewhere.
    ''' </summary>
    Public Shared Function Validacion_Avanzada_(ByVal Book As Object, ByVal sender As Object, ByVal Validacion As String) As Boolean
        ' This default is what an unmatched key returns. A Nothing key compares equal to an empty
        ' string in VB, matches no case, and also yields True.
        Validacion_Avanzada_ = True
        ' Keys are matched as whole strings. A key's wording only selects a handler and says
        ' nothing about what that handler checks; for example, "eFact.Monedas.PesoMexicano" goes
        ' to ValidateRowQuantity.
        Select Case Validacion
            ' The first four keys pass Book to no handler. ShowInfoMessage takes no arguments at
            ' all, so only its own return value decides this key.
            Case "DGI_Cedulas"
                Validacion_Avanzada_ = ShowInfoMessage()
            Case "DGI_Compras"
                Validacion_Avanzada_ = ValidateNestedCount(sender)
            Case "DGI_Ventas"
                Validacion_Avanzada_ = ValidateMatchesPattern(sender)
            Case "DGI_Existencia"
                Validacion_Avanzada_ = ValidateRfc(sender)

            ' The two table keys differ in what they pass: the physical-person key passes both
            ' Book and sender, while the company key passes only sender.
            Case "TAB_PERSONAFISICA"
                Validacion_Avanzada_ = PersonaFisica_RFC(Book, sender)
            Case "TAB_EMPRESAS"
                Validacion_Avanzada_ = ValidateRfcPersonaFisicaHyphenated(sender)

            ' From here on, every handler receives both Book and sender.
            Case "eFact_ServiceVidaSMS"
                Validacion_Avanzada_ = SaveFormRecords(Book, sender)
            Case "eFact_ServiceVigencia"
                Validacion_Avanzada_ = CheckDuplicateCode(Book, sender)
            Case "eFact_ServiceHora"
                Validacion_Avanzada_ = ValidateBookRow(Book, sender)

            ' Each currency key maps to its own handler. Changing one mapping affects only that
            ' key.
            Case "eFact.Monedas.PesoMexicano"
                Validacion_Avanzada_ = ValidateRowQuantity(Book, sender)
            Case "eFact.Monedas.DolarUS"
                Validacion_Avanzada_ = ProcessOutflowRow(Book, sender)
            Case "eFact.Monedas.Euro"
                Validacion_Avanzada_ = CalculateLineTotals(Book, sender)
            Case "eFact.Monedas.DolarCan"
                Validacion_Avanzada_ = SaveDocumentHeader(Book, sender)
            Case "eFact.Monedas.Libra"
                Validacion_Avanzada_ = ValidateBookDocument(Book, sender)
            Case "eFact.Monedas.Yen"
                Validacion_Avanzada_ = ValidateItemCode(Book, sender)
            Case "eFact.Monedas.Yuan"
                Validacion_Avanzada_ = AcceptAll(Book, sender)
            Case "eFact.Monedas.FrancoSuizo"
                Validacion_Avanzada_ = ValidateAndFillPrice(Book, sender)
            Case "eFact.Monedas.Rublo"
                Validacion_Avanzada_ = ValidateQuantityLimit(Book, sender)
            Case "eFact.Monedas.Real"
                Validacion_Avanzada_ = ProcessDocumentRow(Book, sender)
            Case "eFact.Monedas.DolarHKON"
                Validacion_Avanzada_ = ValidateEncodingCounts(Book, sender)
            Case "eFact.Monedas.Won"
                Validacion_Avanzada_ = CheckDocumentCode(Book, sender)
            Case "eFact.Monedas.Bolivar"
                Validacion_Avanzada_ = ApplyRowLookup(Book, sender)
            Case "eFact.Monedas.PesoArgentino"
                Validacion_Avanzada_ = ValidateAccountEntry(Book, sender)
            ' Generic keys such as "Validacion_23" are matched literally, like every other key.
            Case "Validacion_23"
                Validacion_Avanzada_ = ValidateDepartmentBook(Book, sender)
            Case "Validacion_24"
                Validacion_Avanzada_ = ValidateUniqueRecord(Book, sender)

            ' These two keys call handlers whose names carry the eFact_ prefix rather than the key
            ' text itself.
            Case "ValidaSerieFacturas"
                Validacion_Avanzada_ = eFact_ValidaSerieFacturas(Book, sender)
            Case "ValidaIDAlmacen"
                Validacion_Avanzada_ = eFact_ValidaIDAlmacen(Book, sender)

            ' The plate key and "Validacion_28" both run ValidateEntryCount, so a change to that
            ' handler affects both keys.
            Case "eFact.Vehiculos.PlacaMatricula"
                Validacion_Avanzada_ = ValidateEntryCount(Book, sender)
            Case "Validacion_28"
                Validacion_Avanzada_ = ValidateEntryCount(Book, sender)

            ' The key and the handler share the same name here.
            Case "PRUEBA_ObtenerFecha"
                Validacion_Avanzada_ = PRUEBA_ObtenerFecha(Book, sender)

            ' Each fiscal-rule key has its own handler.
            Case "eFact.Fiscal.ReglasRetencionIVA"
                Validacion_Avanzada_ = SaveDocumentRow(Book, sender)
            Case "eFact.Fiscal.ReglasImportacion"
                Validacion_Avanzada_ = ValidateGridRow(Book, sender)

            Case "eFact.MetodoPago.FormaPago"
                Validacion_Avanzada_ = ComputeBookTotals(Book, sender)

            Case "eFact.CBB.ReglasTimbre"
                Validacion_Avanzada_ = RecalculateRow(Book, sender)

            ' These three DGI keys pass Book and sender, unlike the DGI keys at the top of the
            ' Select.
            Case "DGI_Liverpool"
                Validacion_Avanzada_ = Validate(Book, sender)
            Case "DGI_Suburbia"
                Validacion_Avanzada_ = SaveDocumentEntry(Book, sender)
            Case "DGI_Monex"
                Validacion_Avanzada_ = ValidateCellAmount(Book, sender)

            ' There are fifteen Conekta customer keys, and each one maps to a different handler.
            ' Keep one Case per key so that no key falls through to the default True.
            Case "Conekta_Clientes_InsertExisting"
                Validacion_Avanzada_ = ValidateInvoiceSeries(Book, sender)
            Case "Conekta_Clientes_NoCliente"
                Validacion_Avanzada_ = ValidateGridRowNumber(Book, sender)
            Case "Conekta_Clientes_Nombre"
                Validacion_Avanzada_ = LookupCellValues(Book, sender)
            Case "Conekta_Clientes_Paterno"
                Validacion_Avanzada_ = AddRoundedAmount(Book, sender)
            Case "Conekta_Clientes_Materno"
                Validacion_Avanzada_ = ValidateDocumentRow2(Book, sender)
            Case "Conekta_Clientes_Mail"
                Validacion_Avanzada_ = CheckRowBalance(Book, sender)
            Case "Conekta_Clientes_NoTelefono"
                Validacion_Avanzada_ = ValidateDocumentRow(Book, sender)
            Case "Conekta_Clientes_Calle"
                Validacion_Avanzada_ = RefreshRowValue(Book, sender)
            Case "Conekta_Clientes_NoExt"
                Validacion_Avanzada_ = ValidateDocument(Book, sender)
            Case "Conekta_Clientes_NoInt"
                Validacion_Avanzada_ = ValidateBookRecord(Book, sender)
            Case "Conekta_Clientes_CP"
                Validacion_Avanzada_ = ValidateTenDigitRecord(Book, sender)
            Case "Conekta_Clientes_Colonia"
                Validacion_Avanzada_ = ValidateOptionalRecord(Book, sender)
            Case "Conekta_Clientes_Municipio"
                Validacion_Avanzada_ = ValidateBookRecord2(Book, sender)
            Case "Conekta_Clientes_Estado"
                Validacion_Avanzada_ = ValidateUniqueEntry(Book, sender)
            Case "Conekta_Clientes_Referencia"
                Validacion_Avanzada_ = IsValidTableCode(Book, sender)

            ' This is the last mapping before the Select closes. After End Select, any key not
            ' listed above returns the initial True.
            Case "Clinica_RegistroCivil_ValidaCedula"
                Validacion_Avanzada_ = Clinica_RegistroCivil_ValidaCedula(Book, sender)
            Case "Validacion_53"
                Validacion_Avanzada_ = ValidateRecordChange(Book, sender)
        End Select
    End Function

#End Region
#End Region
End Class
