' Loads the single general-configuration row for electronic invoicing from the header table of the
' book named eFact_GralConfig and copies its columns onto a CLS_GeneralConfigInfo. The constructor
' takes its connection string from the global configuration, and every query in the class uses
' that connection string. The parameterless GetGeneralConfiguracion seeds a new info object with
' Digifact as PSECFDI and hands it to the overload. The overload resolves the header table through
' CLS_MAESTRA and overwrites only the fields whose columns carry usable values, so preset values
' survive null columns. A missing book raises an exception, and an empty table returns the object
' untouched.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.Facturak
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Datasets
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.DataLayer.Facturak
    Public Class CLS_GeneralConfigDAL
        ''' <summary>
        ''' Logical book name; CLS_MAESTRA maps it to the physical header table name, and
        ''' CLS_Conf_Bloq maps it to the book id.
        ''' </summary>
        Public Const BookName As String = "eFact_GralConfig"
        Public Property ConnectionString As String
        ''' <summary>
        ''' ConnectionString stays Nothing when there is no global config or its connection string
        ''' is empty, so callers must then assign it through the property before querying.
        ''' </summary>
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing Then
                If (Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString)) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub

        Public Overridable Function GetGeneralConfiguracion() As CLS_GeneralConfigInfo


            ' Digifact is only the starting provider: the overload replaces it when the PSECFDI
            ' column holds a value, and keeps it when the column is null or the table has no rows.
            Return GetGeneralConfiguracion(New CLS_GeneralConfigInfo With {.PSECFDI = CLS_GeneralConfigInfo.ePSECFDI.Digifact})

        End Function
        ''' <summary>
        ''' Returns a transaction-capable command helper built on the current connection string,
        ''' typed as Object, so callers must cast it to use it.
        ''' </summary>
        Function getTransaction() As Object
            Return New CLS_SqlCommandWithTransaction(ConnectionString)
        End Function

        ''' <summary>
        ''' Fills and returns the very instance passed in, so the caller's object is mutated. A
        ''' field whose column is null keeps whatever value the caller or the property default gave
        ''' it.
        ''' </summary>
        Public Overridable Function GetGeneralConfiguracion(GeneralConfiguracionInfo As CLS_GeneralConfigInfo) As CLS_GeneralConfigInfo
            Try

                ' The header table name is resolved again on every call; an empty result means the
                ' configuration book has not been created, which aborts the read below.
                Dim HeaderTable As String = (New Datalayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}).GetHeaderTableName(BookName)

                If String.IsNullOrEmpty(HeaderTable) Then
                    Throw New Exception("El libro para configuracion general no está creado")
                End If

                ' Every row of the table is fetched but only the first is read, so the
                ' configuration is treated as a single record.
                Dim t As DataTable = DataAccess.SqlHelper.ExecuteDatatable($"Select * from {HeaderTable}", ConnectionString)
                If t IsNot Nothing And t.Rows.Count > 0 Then
                    Dim r As DataRow = t.Rows.Item(0)

                    With GeneralConfiguracionInfo

                        ' Id, FechaGenerarCFD, ModoAgenciasAuto and the text columns below are
                        ' read without a DBNull check. Text columns go through ToString, which
                        ' turns a DBNull into an empty string before trimming.
                        .Id = r("Id")

                        If Not IsDBNull(r.Item("Version")) Then
                            .CFDVersion = CType(r.Item("Version"), CLS_GeneralConfigInfo.eCFDVersion)

                        End If
                        ' Flag columns are numeric here: 1 gives True and any other value gives
                        ' False, so 2 would also read as False.
                        .MostrarFhaGenerarCFD = IIf(r.Item("FechaGenerarCFD") = 1, True, False)

                        ' ContabilizarAlGenerarCFD is read only when the book id is nonzero and
                        ' the book's header dataset actually contains that column. This lets a
                        ' configuration table without the column load without failing.
                        If New DataLayer.CLS_Conf_Bloq().GetBookId(BookName) <> 0 Then

                            If New CLS_BookDataset(BookName, String.Empty).HeaderTable.Columns.Contains("ContabilizarAlGenerarCFD") Then
                                .FechaContabilizacion = IIf(r.Item("ContabilizarAlGenerarCFD") = 1, True, False)

                            End If
                        End If

                        .ModoAgenciasAuto = IIf(r.Item("ModoAgenciasAuto") = 1, True, False)

                        If Not IsDBNull(r.Item("PSECFDI")) Then
                            ' Casting the stored number to the provider enum carries no range
                            ' check, so a value outside the enum's members is kept as that raw
                            ' number.
                            .PSECFDI = CType(r.Item("PSECFDI"), CLS_GeneralConfigInfo.ePSECFDI)

                        End If

                        ' Flags in this form are only ever raised: a 1 sets True, but a 0 leaves
                        ' the incoming value. For example, a caller-preset True stays True when
                        ' the column holds 0.
                        If Not (IsDBNull(r.Item("CFDIEnProduccion"))) Then
                            If r.Item("CFDIEnProduccion") = 1 Then
                                .CFDIEnProduccion = True
                            End If
                        End If


                        .UserName = r("Usuario").ToString.Trim
                        .Password = r("Password").ToString.Trim


                        .ImportedDirectory = r("DirectorioImportados").ToString.Trim
                        .ImportInputDirectory = r("DirectorioReceptor").ToString.Trim

                        If Not IsDBNull(r.Item("DiasAIgnorarImportacion")) Then
                            ' DiasAIgnorarImportacion becomes the age limit, in days, for imports;
                            ' CInt rounds a fractional stored value to the nearest integer.
                            .OldDaysAllowedForImport = CInt(r.Item("DiasAIgnorarImportacion"))

                        End If

                        If Not IsDBNull(r.Item("AceptarUnauthorized")) Then
                            If r.Item("AceptarUnauthorized") = 1 Then
                                .AllowImportUnauthorized = True
                            End If

                        End If
                        If Not IsDBNull(r.Item("ImportandoCFDIdentity")) Then

                            If r.Item("ImportandoCFDIdentity") = 1 Then
                                .ImportCFDIdentity = True
                            End If
                        End If
                        If Not IsDBNull(r.Item("EnviaXMLAMinetra")) Then
                            .SendCFDIToMinetra = IIf(r.Item("EnviaXMLAMinetra") = 1, True, False)
                        End If
                        If Not IsDBNull(r.Item("ImportPrefacturas")) Then
                            .ImportProcessPrefacturas = CInt(r.Item("ImportPrefacturas"))
                        End If
                        If Not IsDBNull(r.Item("ValidaCFDforWebService")) Then
                            ' These validation flags work the other way round: only a stored 0
                            ' clears them, and any other value keeps the incoming setting.
                            If r.Item("ValidaCFDforWebService") = 0 Then
                                .ValidateforWebService = False
                            End If
                        End If
                        If Not IsDBNull(r.Item("NoDecimalesCFD")) Then
                            ' Columns assigned directly like this rely on late-bound conversion to
                            ' the property's type; a stored value that cannot convert throws and
                            ' propagates out of the method.
                            .NoDecimalesCFD = r.Item("NoDecimalesCFD")
                        End If
                        .RegimenFiscal = r("RegimenFiscal").ToString.Trim

                        If Not IsDBNull(r.Item("ValidaXMLforWebService")) Then

                            If r.Item("ValidaXMLforWebService") = 0 Then
                                .ValidateXMLforWebService = False
                            End If
                        End If
                        If Not IsDBNull(r.Item("CxCContabilizaAutomatica")) Then
                            If r.Item("CxCContabilizaAutomatica") = 1 Then
                                .CxCContabilizaAutomatica = True
                            End If
                        End If
                        If Not IsDBNull(r.Item("HideExchangeRateXML")) Then
                            If r.Item("HideExchangeRateXML") = 1 Then
                                .HideExchangeRateXML = True
                            End If
                        End If
                        ' The integrator id and the Konesh credentials are taken as trimmed text,
                        ' so a null column yields an empty string rather than Nothing.
                        .IdIntegrador = r("IntegradorServicios").ToString.Trim

                        .Konesh_token = r("konesh_token").ToString.Trim
                        .Konesh_cuenta = r("konesh_cuenta").ToString.Trim

                        .Konesh_usuario = r("konesh_Usuario").ToString.Trim
                        .Konesh_password = r("konesh_Password").ToString.Trim

                        If Not IsDBNull(r.Item("IDProjectoFacturasFijas")) Then
                            .IdVistaFacturasFijas = CInt(r.Item("IDProjectoFacturasFijas"))
                        End If

                        If Not IsDBNull(r.Item("IDProjectoGuardaData")) Then
                            .IdGuardataProject = CInt(r.Item("IDProjectoGuardaData"))
                        End If


                        If Not IsDBNull(r.Item("Envio2Guardata")) Then

                            If r.Item("Envio2Guardata") = 1 Then
                                .IsAutomaticSending2Guardata = True
                            End If
                        End If

                        If Not IsDBNull(r.Item("IsDigitalizadorFacturak")) Then

                            If r.Item("IsDigitalizadorFacturak") = 1 Then
                                .IsDigitalizadorFacturak = True
                            End If
                        End If

                        If Not IsDBNull(r.Item("IsDigitalizadorValidaNET")) Then

                            If r.Item("IsDigitalizadorValidaNET") = 1 Then
                                .IsDigitalizadorValidaNET = True
                            End If
                        End If

                        If Not IsDBNull(r.Item("ImportProcessOrderBy")) Then
                            .ImportProcessSortBy = CInt(r.Item("ImportProcessOrderBy"))
                        End If
                        If Not IsDBNull(r.Item("SavePDFinDB")) Then
                            .SavePDFInDB = r.Item("SavePDFinDB")
                        End If
                        If Not IsDBNull(r.Item("FieldsOperation")) Then
                            .FieldsOperation = r.Item("FieldsOperation")
                        End If
                        If Not IsDBNull(r.Item("IsPDFRequired")) Then
                            If r.Item("IsPDFRequired") = 1 Then
                                .IsPDFRequired = True

                            End If
                        End If
                        If Not IsDBNull(r.Item("FormatOutputName")) Then
                            .FormatOutputName = r.Item("FormatOutputName")

                        End If
                        If Not IsDBNull(r.Item("SendCFDIinZipAck")) Then
                            .IsAutoSendAcuse = r.Item("SendCFDIinZipAck")
                        End If

                        If Not IsDBNull(r.Item("Envios")) Then
                            .SeEnviaAlGenerar = r.Item("Envios")
                        End If

                        If Not IsDBNull(r.Item("IsAutoPrintCFD")) Then
                            .SeImprimeAlGenerar = r.Item("IsAutoPrintCFD")
                        End If

                        If Not IsDBNull(r.Item("CierreDiarioActivo")) Then
                            .CierreDiarioActivo = r.Item("CierreDiarioActivo")
                        End If

                        If Not IsDBNull(r.Item("IDProyectoHistorial")) Then
                            .IdProjectHistorial = r.Item("IDProyectoHistorial")
                        End If

                        If Not IsDBNull(r.Item("ConservarNombreOriginal")) Then
                            .ConservaNombreOriginal = r.Item("ConservarNombreOriginal")
                        End If

                        If Not IsDBNull(r.Item("SeEnviaCC")) Then
                            .SeEnviaCC = r.Item("SeEnviaCC")
                        End If

                        If Not IsDBNull(r.Item("ValInterna")) Then
                            .ValInterna = r.Item("ValInterna")
                        End If

                        If Not IsDBNull(r.Item("ValidarSoloEnSAT")) Then
                            .ValidarSoloEnSAT = r.Item("ValidarSoloEnSAT")
                        End If

                        If Not IsDBNull(r.Item("IDProyectoSueldosSalarios")) Then
                            .IdSINFProject = r.Item("IDProyectoSueldosSalarios")
                        End If

                        .CuentaPagoDefault = r("CuentaBancariaPagoDefault").ToString.Trim

                        If Not IsDBNull(r.Item("ValidacionesListas")) Then
                            .ValListas = r.Item("ValidacionesListas")
                        End If
                        If Not IsDBNull(r.Item("Retroalimentacion")) Then
                            ' Feedback mode is stored as a number and cast to
                            ' eFeedBackProcessValNet without range checking.
                            .FeedBackProcess = CType(r.Item("Retroalimentacion"), CLS_GeneralConfigInfo.eFeedBackProcessValNet)
                        End If

                        If Not IsDBNull(r.Item("SerieNCAnticipo")) Then
                            .SerieNCAnticipo = r.Item("SerieNCAnticipo")
                        End If

                        ' Unlike most columns, a null here does not keep the incoming value:
                        ' AppendTaxAlways defaults to True and GenericPDF defaults to False.
                        If Not IsDBNull(r.Item("AppendTaxAlways")) Then

                            .AppendTaxAlways = r.Item("AppendTaxAlways")
                        Else
                            .AppendTaxAlways = True
                        End If

                        If Not IsDBNull(r.Item("GenericPDF")) Then

                            .GenericPDF = r.Item("GenericPDF")
                        Else
                            .GenericPDF = False
                        End If


                        If Not IsDBNull(r.Item("idCxCProcesoDeContabilizacion")) Then
                            .idCxCProcesoDeContabilizacion = r.Item("idCxCProcesoDeContabilizacion")
                        End If


                        If Not IsDBNull(r.Item("SeriePAGDefault")) Then
                            .SeriePAGDefault = r.Item("SeriePAGDefault")
                        End If

                        If Not IsDBNull(r.Item("TipoPagoClientes")) Then
                            ' The payment type for customers is cast to eTipoClientePago; like the
                            ' other enum columns, a null keeps the incoming value.
                            .TipoPagoClientes = CType(r.Item("TipoPagoClientes"), CLS_GeneralConfigInfo.eTipoClientePago)
                        End If


                        If Not IsDBNull(r.Item("CorreosPago")) Then
                            .CorreosPago = r.Item("CorreosPago")
                        End If

                        If Not IsDBNull(r.Item("PSECFDIconsultas")) Then

                            ' Uses the same provider enum as PSECFDI but is stored in a separate
                            ' column, so the two providers can differ.
                            .PSECFDIconsultas = CType(r.Item("PSECFDIconsultas"), CLS_GeneralConfigInfo.ePSECFDI)

                        End If

                        If Not IsDBNull(r.Item("CuentasParaPropinas")) Then

                            .CuentasPropinas = r.Item("CuentasParaPropinas")
                        End If

                        If Not IsDBNull(r.Item("SendingGuardataOC")) Then
                            .SendingGuardataOC = r.Item("SendingGuardataOC")
                        End If

                    End With
                End If

                ' When the table has no rows, this returns the argument exactly as it arrived.
                Return GeneralConfiguracionInfo
            Catch ex As Exception
                ' Any failure, whether the missing book, a query error or a conversion error, is
                ' passed on to the caller.
                Throw ex
            End Try
        End Function

    End Class
End Namespace
