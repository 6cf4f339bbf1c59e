' Holds one set of general invoicing configuration values as auto-implemented properties with
' defaults, along with the enumerations that give several of those values their meaning. The
' nested FieldName class pairs each property with a string key, so code that reads or writes
' settings by key should use those constants. Some settings are typed as Integer even though a
' matching enum exists, so callers convert between the two. No methods are defined, and every
' default is set when an instance is constructed.
Imports LORVAVEX.EVRERA

Namespace eBOOK.EntityObjects.Facturak
Public Class CLS_GeneralConfigInfo
    'ImportProcessSortBy
    Public Enum eImportProcessSortBy
        RFC = 0
        RazonSocial = 1
        AñoMes = 2
        Año = 3
    End Enum

    'ImportarFacturasJerarquia
    Public Enum eImportProcessPrefacturas
        Ninguno = 0
        Excel = 1
        Hampton_OnQ = 2
        Micros_POS = 3
        Navision_XML = 4
    End Enum

    ''' <summary>
    ''' Both PSECFDI and PSECFDIconsultas use this type. PSECFDIconsultas has no initializer, so it
    ''' starts at 0, which is Edicom, the same as PSECFDI's explicit default.
    ''' </summary>
    Public Enum ePSECFDI
        Edicom = 0
        Konesh = 1
        Ecodex = 2
        SolucionFactible = 3
        ComercioDigital = 4
        FacturaInteligente = 5
        FactureHoy = 6
        InvoiceOne = 7
        Digifact = 8
    End Enum

    ''' <summary>
    ''' Only the first member has an explicit value; the others take 1 and 2 by position. Inserting
    ''' a member before the last would renumber the ones after it. The idCxCProcesoDeContabilizacion
    ''' property is an Integer whose default of 0 equals CxC_FacturakStandard.
    ''' </summary>
    Public Enum eCxC_IdProcesoDeContabilizacion
        CxC_FacturakStandard = 0
        CxC_AsientoCoparmex
        CxC_AsientoSordoMadaleno
    End Enum

    ''' <summary>
    ''' Numeric order does not follow the version number. Version_2_2_CFD_2012 is 2 while
    ''' Version_3_CFDI_PAC is 1, so a test such as value &gt;= Version_3_CFDI_PAC also accepts
    ''' version 2.2. The values do rise with the year in each name.
    ''' </summary>
    Public Enum eCFDVersion
        Version_2_CFD_2010 = 0
        Version_3_CFDI_PAC = 1
        Version_2_2_CFD_2012 = 2
        Version_3_2_CFDI_PAC_2012 = 3
        Version_3_3_CFDI_PAC_2017 = 4
        Version_4_0_CFDI_PAC_2022 = 5
    End Enum
    Public Enum eFeedBackProcessValNet
        None = 0
        ValidaNet_To_MsDynamicsGP = 1
    End Enum
    Public Enum eTipoClientePago
        DefaultC = 0
        OASIS = 1
        HoteleroGenerico = 2
    End Enum
    ''' <summary>
    ''' Its key in FieldName is "num_doc", not "Id".
    ''' </summary>
    Public Property Id As Integer
    ''' <summary>
    ''' Defaults to 0, the lowest member, so an instance that is never loaded reports the 2010
    ''' version.
    ''' </summary>
    Public Property CFDVersion As eCFDVersion = eCFDVersion.Version_2_CFD_2010
    ''' <summary>
    ''' Properties without an initializer take their type's default: False for Boolean, 0 for
    ''' Integer and Nothing for String.
    ''' </summary>
    Public Property FechaContabilizacion As Boolean
    Public Property MostrarFhaGenerarCFD As Boolean = False
    Public Property ModoAgenciasAuto As Boolean = False
    Public Property PSECFDI As ePSECFDI = ePSECFDI.Edicom
    Public Property UserName As String = "YOUR_USERNAME"
    Public Property Password As String = "YOUR_PASSWORD"
    Public Property CFDIEnProduccion As Boolean = False
    'Importar MASIVO de facturas
    Public Property ImportedDirectory As String = System.IO.Path.Combine(System.Environment.CurrentDirectory, "Imported")
    ''' <summary>
    ''' Plain day count with default 30. Zero or negative values are not rejected here.
    ''' </summary>
    Public Property OldDaysAllowedForImport As Integer = 30
    Public Property AllowImportUnauthorized As Boolean = False
    Public Property ImportCFDIdentity As Boolean = False
    Public Property SendCFDIToMinetra As Boolean = True
    Public Property ImportProcessPrefacturas As Integer = 0
    Public Property ImportInputDirectory As String = System.IO.Path.Combine(System.Environment.CurrentDirectory, "Imported")
    'Manejar manualmente los CFDI validados en webservice SAT
    Public Property ValidateforWebService As Boolean = True
    Public Property ValidateXMLforWebService As Boolean = True
    Public Property CxCContabilizaAutomatica As Boolean
    ''' <summary>
    ''' Defaults to 2, and nothing here limits the range.
    ''' </summary>
    Public Property NoDecimalesCFD As Integer = 2
    Public Property HideExchangeRateXML As Boolean
    ''' <summary>
    ''' IdIntegrador and the four Konesh values start as the results of Funciones.Codifica_, not as
    ''' the literal text passed to it.
    ''' </summary>
    Public Property IdIntegrador As String = Funciones.Codifica_("YOUR_INTEGRATOR_ID")
    Public Property RegimenFiscal As String = String.Empty
    Public Property Konesh_cuenta As String = Funciones.Codifica_("YOUR_KONESH_ACCOUNT")
    Public Property Konesh_token As String = Funciones.Codifica_("YOUR_KONESH_TOKEN")
    Public Property Konesh_usuario As String = Funciones.Codifica_("YOUR_KONESH_USER")
    Public Property Konesh_password As String = Funciones.Codifica_("YOUR_KONESH_PASSWORD")
    Public Property IdVistaFacturasFijas As Integer
    Public Property IdGuardataProject As Integer
    Public Property IsDigitalizadorFacturak As Boolean = False
    Public Property IsDigitalizadorValidaNET As Boolean = False
    Public Property IsAutomaticSending2Guardata As Boolean = False
    'MASIVOS  
    Public Property ImportProcessSortBy As Integer
    Public Property SavePDFInDB As Boolean = False
    Public Property FieldsOperation As String = String.Empty
    Public Property IsPDFRequired As Boolean = False
    Public Property FormatOutputName As String = String.Empty
    Public Property IsAutoSendAcuse As Boolean
    Public Property SeEnviaAlGenerar As Boolean = False
    Public Property SeImprimeAlGenerar As Boolean = False 'Requerimiento del cliente.
    Public Property CierreDiarioActivo As Boolean = False
    Public Property IdProjectHistorial As Integer = 0 'Configuración para aplicación asíncrona de contabilizaciones.

    'para conservar el nombre original del archivo CFDi importado.
    Public Property ConservaNombreOriginal As Boolean = False
    'Se agrega campo para saber si se enviará correos de CC en envíos de factura
    Public Property SeEnviaCC As Boolean = False
    'para aplicar la busqueda de información con el valor ingresado en Validanet
    Public Property ValInterna As String = String.Empty
    Public Property ValidarSoloEnSAT As Boolean = True
    Public Property IdSINFProject As Integer
    Public Property CuentaPagoDefault As String = String.Empty
    Public Property ValListas As String = String.Empty
    ''' <summary>
    ''' Unlike the Integer-backed settings, this one is typed with its enum, and it starts at None
    ''' (0).
    ''' </summary>
    Public Property FeedBackProcess As eFeedBackProcessValNet = eFeedBackProcessValNet.None
    Public Property SerieNCAnticipo As String = String.Empty
    Public Property AppendTaxAlways As Boolean = True
    Public Property GenericPDF As Boolean = False
    ''' <summary>
    ''' Integer counterpart of eCxC_IdProcesoDeContabilizacion.
    ''' </summary>
    Public Property idCxCProcesoDeContabilizacion As Integer = 0
    Public Property SeriePAGDefault As String = "PAG"
    Public Property TipoPagoClientes As eTipoClientePago = eTipoClientePago.DefaultC
    Public Property CorreosPago As String = String.Empty
    Public Property PSECFDIconsultas As ePSECFDI
    Public Property CuentasPropinas As String = String.Empty
    Public Property SendingGuardataOC As Boolean = False

    ''' <summary>
    ''' String constants naming each setting's stored key. The values match the property names
    ''' except for Id ("num_doc"), MostrarFhaGenerarCFD ("FhaGenerarCFD") and ModoAgenciasAuto
    ''' ("AgenciasAuto"). Changing a value changes which key is read or written, not the property.
    ''' </summary>
    Public Class FieldName
        Public Const Id = "num_doc"
        Public Const CFDVersion = "CFDVersion"
        Public Const MostrarFhaGenerarCFD = "FhaGenerarCFD"
        Public Const FechaContabilizacion = "FechaContabilizacion"
        Public Const ModoAgenciasAuto = "AgenciasAuto"
        Public Const PSECFDI = "PSECFDI"
        Public Const CFDIEnProduccion = "CFDIEnProduccion"
        Public Const UserName = "UserName"
        Public Const Password = "Password"
        Public Const ImportedDirectory = "ImportedDirectory"
        Public Const OldDaysAllowedForImport = "OldDaysAllowedForImport"
        Public Const AllowImportUnauthorized = "AllowImportUnauthorized"
        Public Const ImportCFDIdentity = "ImportCFDIdentity"
        Public Const SendCFDIToMinetra = "SendCFDIToMinetra"
        Public Const ImportProcessPrefacturas = "ImportProcessPrefacturas"
        Public Const ImportInputDirectory = "ImportInputDirectory"
        Public Const ValidateforWebService = "ValidateforWebService"
        Public Const NoDecimalesCFD = "NoDecimalesCFD"
        Public Const IdIntegrador = "IdIntegrador"
        Public Const ValidateXMLforWebService = "ValidateXMLforWebService"
        Public Const CxCContabilizaAutomatica = "CxCContabilizaAutomatica"
        Public Const HideExchangeRateXML = "HideExchangeRateXML"
        Public Const RegimenFiscal = "RegimenFiscal"
        Public Const Konesh_cuenta = "Konesh_cuenta"
        Public Const Konesh_token = "Konesh_token"
        Public Const Konesh_usuario = "Konesh_usuario"
        Public Const Konesh_password = "Konesh_password"
        ''' <summary>
        ''' ID del Proyecto de facturas Vigentes fijo
        ''' </summary>
        ''' <remarks></remarks>
        Public Const IdVistaFacturasFijas = "IdVistaFacturasFijas"
        Public Const IdGuardataProject = "IdGuardataProject"
        Public Const IsDigitalizadorFacturak = "IsDigitalizadorFacturak"
        Public Const IsDigitalizadorValidaNET = "IsDigitalizadorValidaNET"
        Public Const IsAutomaticSending2Guardata = "IsAutomaticSending2Guardata"
        Public Const ImportProcessSortBy = "ImportProcessSortBy"
        Public Const SavePDFInDB = "SavePDFInDB"
        Public Const FieldsOperation = "FieldsOperation"
        Public Const IsPDFRequired = "IsPDFRequired"
        Public Const FormatOutputName = "FormatOutputName"
        Public Const IsAutoSendAcuse = "IsAutoSendAcuse"
        Public Const SeEnviaAlGenerar = "SeEnviaAlGenerar"
        Public Const SeImprimeAlGenerar = "SeImprimeAlGenerar" 'Requerimiento del cliente
        Public Const IdProjectHistorial = "IdProjectHistorial" 'Configuración para aplicación asíncrona de contabilizaciones.
        Public Const CierreDiarioActivo = "CierreDiarioActivo"
        Public Const ConservaNombreOriginal = "ConservaNombreOriginal"
        Public Const SeEnviaCC = "SeEnviaCC" 'Se agregó campo para saber si se enviará correos a CC.
        Public Const ValInterna = "ValInterna" 'para validación de cli
        Public Const ValidarSoloEnSAT = "ValidarSoloEnSAT"
        Public Const IdSINFProject = "IdSINFProject"
        Public Const CuentaPagoDefault = "CuentaPagoDefault"
        Public Const ValListas = "ValListas"
        ''' <summary>
        ''' The constant's name differs from the property's only in case, which Visual Basic
        ''' ignores, and its value keeps the property's capitalization.
        ''' </summary>
        Public Const feedBackprocess = "FeedBackProcess"
        Public Const SerieNCAnticipo = "SerieNCAnticipo"
        Public Const AppendTaxAlways = "AppendTaxAlways"
        Public Const GenericPDF = "GenericPDF"
        Public Const idCxCProcesoDeContabilizacion = "idCxCProcesoDeContabilizacion"
        Public Const SeriePAGDefault = "SeriePAGDefault"
        Public Const TipoPagoClientes = "TipoPagoClientes"
        Public Const CorreosPago = "CorreosPago"
        Public Const PSECFDIconsultas = "PSECFDIconsultas"
        Public Const CuentasPropinas = "CuentasPropinas"
        Public Const SendingGuardataOC = "SendingGuardataOC"
    End Class
End Class
End Namespace
