' Holds one set of general configuration settings as plain auto-properties: account keys,
' opening-entry values, flags stored as strings, project identifiers and bank-related values. The
' nested FieldNames class supplies the string key for each setting, and its constants share names
' with the properties. Code that maps between stored fields and this object should go through
' those constants rather than the property names, because several keys differ from their property
' names. The class does no validation, so its initializers decide what a new instance reports
' until something assigns the properties.
Namespace eBook.EntityObjects.Sinf
Public Class CLS_GeneralConfigInfo
    ''' <summary>
    ''' Keys are kept as Const so they are compile-time literals that can appear in Select Case,
    ''' attributes or other constant expressions. Changing a value changes which stored field a
    ''' setting is read from or written to, while the property keeps its name.
    ''' </summary>
    Public Class FieldNames
        ''' <summary>
        ''' The identifier's key is "num_doc", not "Id", so a generic name-based mapping would miss
        ''' this field.
        ''' </summary>
        Public Const Id As String = "num_doc"
        Public Const CveCtaIva16 As String = "CveCtaIva16"
        Public Const CveCtaIva11 As String = "CveCtaIva11"
        Public Const CveCtaIva0 As String = "CveCtaIva0"
        Public Const CveCtaIvaExento As String = "CveCtaIvaExento"
        Public Const CveCtaMayorClientes As String = "CveCtaMayorClientes"
        Public Const CveCtaMayorProveedores As String = "CveCtaMayorProveedores"
        Public Const CveCtaMayorProdcts As String = "CveCtaMayorProdcts"
        Public Const CveCtaDescuento As String = "CveCtaDescuento"
        Public Const CveCtaGastoGeneral As String = "CveCtaGastoGeneral"
        Public Const CveCtaISR As String = "CveCtaISR"
        Public Const CveCtaIvaRetenido As String = "CveCtaIvaRetenido"
        Public Const FolioPolizaApertura As String = "FolioPolizaApertura"
        Public Const CveCtaIngresoPolizaApertura As String = "CveCtaIngresoPolizaApertura"
        Public Const CveCtaPagoPolizaApertura As String = "CveCtaPagoPolizaApertura"
        Public Const AfectaIVAenPagosCxC As String = "AfectaIVAenPagosCxC"
        Public Const CveCtaIvaTrasladado16 As String = "CveCtaIvaTrasladado16"
        Public Const AfectaIVAenChequesCxP As String = "AfectaIVAenChequesCxP"
        Public Const CveCtaIvaXacreeditar As String = "CveCtaIvaXacreeditar"
        ''' <summary>
        ''' The key spells "Xacreeditable" while the constant and property are named
        ''' CveCtaIvaAcreeditable. It also differs from the key on the line above by only its last
        ''' few letters, so the two are easy to swap when edited.
        ''' </summary>
        Public Const CveCtaIvaAcreeditable As String = "CveCtaIvaXacreeditable"
        Public Const FiltraFacturasAPolizas As String = "FiltraFacturasAPolizas"
        Public Const CveFiltroFacturasAPolizas As String = "CveFiltroFacturasAPolizas"
        Public Const CveCtaISH As String = "CveCtaISH"
        Public Const ctaEquivContpaqCLIENTES As String = "ctaEquivContpaqCLIENTES"
        Public Const ctaEquivContpaqPROVEED As String = "ctaEquivContpaqPROVEED"
        Public Const CveCtaPropinaFront As String = "CveCtaPropinaFront"
        Public Const NombreEmpresaSINFrpt As String = "NombreEmpresaSINFrpt"
        Public Const idProyectoGuardata As String = "idProyectoGuardata"
        Public Const idProyectoFacturak As String = "idProyectoFacturak"
        Public Const idProyectoCompras As String = "idProyectoCompras"
        Public Const IsCuentaEquivalencia As String = "IsCuentaEquivalencia"
        Public Const lFuncionamientoPantallaDOS As String = "lFuncionamientoPantallaDOS"
        Public Const lValidarUsuariosConectados As String = "lValidarUsuariosConectados"
        Public Const ResponsableCXC As String = "ResponsableCXC"
        ''' <summary>
        ''' The key is a shortened form of the constant name. For example, a lookup by the property
        ''' name "FacturasAPolizasDolaresAsientoComplementaria" would not find
        ''' "FacturasAPolizasDolares".
        ''' </summary>
        Public Const FacturasAPolizasDolaresAsientoComplementaria As String = "FacturasAPolizasDolares"
        ''' <summary>
        ''' This key is also shorter than its property name: "CveCtaDolaresComplem" backs
        ''' CveCtaDolaresComplementariaClientes.
        ''' </summary>
        Public Const CveCtaDolaresComplementariaClientes As String = "CveCtaDolaresComplem"
        Public Const CveCtaUtilidadPerdidaDolares As String = "CveCtaUtilidadPerdidaDolares"
        Public Const CuentasOmitir As String = "CuentasOmitir"
        ''' <summary>
        ''' The key drops the underscore and the trailing "do" of "Consolidado", so it cannot be
        ''' derived from the property name.
        ''' </summary>
        Public Const lValidaConsolidado_CierreApertura As String = "lValidaConsolidaCierreApertura"
        Public Const CveCtaAjuste As String = "CveCtaAjuste"
        Public Const CveCtaImpDerecho As String = "CveCtaImpDerecho"
        Public Const CveCtaRetencionlocal As String = "CveCtaRetencionlocal"
        Public Const CveCtaUtilidadUSD As String = "CveCtaUtilidadUSD"
        Public Const CveCtaPerdidaUSD As String = "CveCtaPerdidaUSD"
        Public Const CveFlujoPagosClientes As String = "CveFlujoPagosClientes"
        Public Const CveFlujoPagosProv As String = "CveFlujoPagosProv"
        Public Const CMBanco As String = "CMBanco"
        Public Const CMRefBancaria As String = "CMRefBancaria"
        Public Const CMDirectorio As String = "CMDirectorio"
        Public Const CMResponseWaitTime As String = "CMResponseWaitTime"
        Public Const CxCContabilizaCtasOrden As String = "CxCContabilizaCtasOrden"
        Public Const CtaClienteOrden As String = "CtaClienteOrden"
        Public Const CtaDevengarOrden As String = "CtaDevengarOrden"
        Public Const CtaBancoOrden As String = "CtaBancoOrden"
        Public Const CtaChequeraDefault As String = "CtaChequeraDefault"
        Public Const BlockAutomaticPolicies As String = "BlockAutomaticPolicies"
    End Class
    ''' <summary>
    ''' Id has no initializer, so it is 0 until assigned, and a zero can't be told apart from a real
    ''' record numbered 0.
    ''' </summary>
    Public Property Id As Integer
    ''' <summary>
    ''' Properties initialized to String.Empty read as "" on a new instance. Properties with no
    ''' initializer, such as CveCtaDescuento below, read as Nothing, so callers must handle both.
    ''' </summary>
    Public Property CveCtaIva16 As String = String.Empty
    Public Property CveCtaIva11 As String = String.Empty
    Public Property CveCtaIva0 As String = String.Empty
    Public Property CveCtaIvaExento As String = String.Empty
    Public Property CveCtaMayorClientes As String = String.Empty
    Public Property CveCtaMayorProdcts As String = String.Empty
    Public Property CveCtaDescuento As String
    ''' <summary>
    ''' FolioPolizaApertura is an Integer, so an unset value reads as 0 rather than Nothing.
    ''' </summary>
    Public Property FolioPolizaApertura As Integer
    Public Property CveCtaIngresoPolizaApertura As String
    Public Property CveCtaPagoPolizaApertura As String
    ''' <summary>
    ''' Yes/no settings such as AfectaIVAenPagosCxC are typed as String, not Boolean. Their accepted
    ''' values are not constrained here, so each consumer must interpret the text itself.
    ''' </summary>
    Public Property AfectaIVAenPagosCxC As String = String.Empty
    Public Property CveCtaIvaTrasladado16 As String
    Public Property AfectaIVAenChequesCxP As String = String.Empty
    Public Property CveCtaIvaXacreeditar As String
    Public Property CveCtaIvaAcreeditable As String
    Public Property FiltraFacturasAPolizas As String
    Public Property CveFiltroFacturasAPolizas As String
    Public Property CveCtaISH As String
    Public Property CveCtaISR As String = String.Empty
    Public Property CveCtaIvaRetenido As String = String.Empty
    Public Property CveCtaPropinaFront As String
    Public Property CveCtaMayorProveedores As String
    Public Property CveCtaGastoGeneral As String
    Public Property ctaEquivContpaqCLIENTES As String
    Public Property ctaEquivContpaqPROVEED As String
    Public Property NombreEmpresaSINFrpt As String
    Public Property idProyectoGuardata As String = String.Empty
    Public Property idProyectoCompras As String
    Public Property idProyectoFacturak As String = String.Empty
    ''' <summary>
    ''' IsCuentaEquivalencia is one of the few true Booleans here and defaults to False.
    ''' </summary>
    Public Property IsCuentaEquivalencia As Boolean
    Public Property lFuncionamientoPantallaDOS As String = String.Empty
    Public Property lValidarUsuariosConectados As String = String.Empty
    Public Property ResponsableCXC As String = String.Empty
    Public Property FacturasAPolizasDolaresAsientoComplementaria As String
    Public Property CveCtaDolaresComplementariaClientes As String
    Public Property CveCtaUtilidadPerdidaDolares As String
    Public Property CuentasOmitir As String
    Public Property lValidaConsolidado_CierreApertura As String
    Public Property CveCtaAjuste As String = String.Empty
    Public Property CveCtaImpDerecho As String = String.Empty
    Public Property CveCtaRetencionlocal As String = String.Empty
    Public Property CveCtaUtilidadUSD As String = String.Empty
    Public Property CveCtaPerdidaUSD As String = String.Empty
    Public Property CveFlujoPagosClientes As String = String.Empty
    Public Property CveFlujoPagosProv As String = String.Empty
    Public Property CMBanco As String = String.Empty
    Public Property CMRefBancaria As String = String.Empty
    Public Property CMDirectorio As String = String.Empty
    ''' <summary>
    ''' CMResponseWaitTime starts at 1 rather than 0, so an instance that never receives a stored
    ''' value still reports a nonzero wait. Its unit is not stated here.
    ''' </summary>
    Public Property CMResponseWaitTime As Integer = 1
    Public Property CxCContabilizaCtasOrden As String = String.Empty
    Public Property CtaClienteOrden As String = String.Empty
    Public Property CtaDevengarOrden As String = String.Empty
    Public Property CtaBancoOrden As String = String.Empty
    ''' <summary>
    ''' CtaChequeraDefault is an Integer defaulting to 0, unlike the other account settings, which
    ''' are String.
    ''' </summary>
    Public Property CtaChequeraDefault As Integer = 0
    ''' <summary>
    ''' BlockAutomaticPolicies defaults to True. A new instance therefore reports blocking as on
    ''' until the property is explicitly set to False.
    ''' </summary>
    Public Property BlockAutomaticPolicies As Boolean = True

End Class
End Namespace
