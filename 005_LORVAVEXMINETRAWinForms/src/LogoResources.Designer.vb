'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
Friend Module LogoResources

    Private resourceMan As Global.System.Resources.ResourceManager

    Private resourceCulture As Global.System.Globalization.CultureInfo

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(y.a(183354918), GetType(LogoResources).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property

    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    Friend Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            resourceCulture = value
        End Set
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logotipo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354925), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property minetra() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354885), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property minetra_cti() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354893), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property cti() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354906), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logotipo_salida() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354978), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena traducida.
    '''</summary>
    Friend ReadOnly Property lblElectronica() As String
        Get
            Return ResourceManager.GetString(y.a(183354994), resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property sap_1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354945), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property sap_2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354967), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property sap_3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355049), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property sap_4() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355065), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property sap_5() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355020), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property sap_6() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355039), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo_minetra_s4() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183248952), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logotipo_power() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355126), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property mi_factura_electronica() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355073), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355088), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property inventario() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355168), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Busca un recurso adaptado de tipo System.Byte[].
    '''</summary>
    Friend ReadOnly Property s1() As Byte()
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355192), resourceCulture)
            Return CType(obj, Byte())
        End Get
    End Property

    '''<summary>
    '''  Busca un recurso adaptado de tipo System.Byte[].
    '''</summary>
    Friend ReadOnly Property s2() As Byte()
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355161), resourceCulture)
            Return CType(obj, Byte())
        End Get
    End Property

    '''<summary>
    '''  Busca un recurso adaptado de tipo System.Byte[].
    '''</summary>
    Friend ReadOnly Property s3() As Byte()
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355257), resourceCulture)
            Return CType(obj, Byte())
        End Get
    End Property

    '''<summary>
    '''  Busca un recurso adaptado de tipo System.Byte[].
    '''</summary>
    Friend ReadOnly Property s4() As Byte()
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355230), resourceCulture)
            Return CType(obj, Byte())
        End Get
    End Property

    '''<summary>
    '''  Busca un recurso adaptado de tipo System.Byte[].
    '''</summary>
    Friend ReadOnly Property st() As Byte()
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355319), resourceCulture)
            Return CType(obj, Byte())
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property corte_energia() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355286), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property reconexion_servicio() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355373), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property conectividad_linea() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355329), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property datacredito() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355354), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property redeban() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354414), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property punto24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354424), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property consultar() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354384), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo_master() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354469), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property sap() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354487), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Busca una cadena traducida.
    '''</summary>
    Friend ReadOnly Property lblFactuel() As String
        Get
            Return ResourceManager.GetString(y.a(183354437), resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property lanvidor() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354456), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property importacion_pedidos() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354536), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property manifiestos() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354545), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property asistente_compras() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354558), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property conversion_pedidos() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354503), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property integracion_archivos() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354508), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property estados() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354517), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property capacitacion() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354594), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property pedidos() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354603), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property comunicacion_bodegas() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354608), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property lunch() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354569), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property activos_fijos() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354661), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property vehiculos() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354680), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rendimiento_combustible() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354631), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property transito() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354642), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property report_consultor() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354724), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property facturacion_consultor() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354749), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property configuraciones_consultor() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354709), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property generadores_bodegas() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354790), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property reporteria_bodegas() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183368772), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property configuraciones_bodegas() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354800), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property inventario_bodegas() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354759), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property facturacion_bodegas() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354779), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property menu_navegacion() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354853), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property preguntas_frecuentes() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354864), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property notificaciones() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354820), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property notificaciones_responsive() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354847), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property util_minetra() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384616), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property util_minetra_cti() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384634), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo_util() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384590), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property util_universe() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384674), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo_universe() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384699), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property util_quatezo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384662), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo_quatezo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384743), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property util_minetra_quatezo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384763), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo_universe_quatezo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384709), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo_minetra_caracol() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384730), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property quatezo_dataico() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384807), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo_dataico() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384820), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo_electro() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384769), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo_electropdf() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384786), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property analitica() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384871), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo_quatezo_app() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384890), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo_gtq() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384847), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property minetra_gtq() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384933), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property quatezo_motors() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384896), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo_motors() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384916), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property logo_selletec() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183385014), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property proveedor_minetra_trade() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384979), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property vendedores_minetra_trade() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183385058), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property distribucion() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183385072), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property inventario_minetra() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183385030), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property facturacion_minetra() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183385040), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property minetra_sf() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384097), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property cti_sf() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183384117), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property
End Module
