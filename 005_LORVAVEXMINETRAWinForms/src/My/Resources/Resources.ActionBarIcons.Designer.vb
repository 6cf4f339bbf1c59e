Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  Uma classe de recurso de tipo de alta segurança, para pesquisar cadeias de caracteres localizadas etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Retorna a instância de ResourceManager armazenada em cache utilizada por essa classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(y.a(183384071), GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Substitui a propriedade CurrentUICulture do thread atual para todas as
        '''  pesquisas de recursos que usam essa classe de recurso de tipo de alta segurança.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Book() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183384082), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Book_form_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183384183), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Binocular() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183384231), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Binder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183384202), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Black_Cubes() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183384302), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Bool() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183384275), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BookBag() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183384369), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BookPen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183384419), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BookValue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183384390), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Boxed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183384488), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Branch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183384468), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brands() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183384514), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Bricks() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183384540), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Navigation_prev() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385603), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Navigation_next() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385628), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Navigation_first() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385666), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Navigation_last() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385692), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Navigation_delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385790), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Navigation_edit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385756), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Navigation_add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385792), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Navigation_post() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385899), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Navigation_cancel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385870), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Navigation_refresh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385977), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Navigation_first_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183386021), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Navigation_refresh_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183386001), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Navigation_filter_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183386050), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Actionbar_add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385124), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Actionbar_support() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385107), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Actionbar_add_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385201), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Actionbar_edit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385176), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Actionbar_delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385277), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Actionbar_search() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385323), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Actionbar_print() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385289), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Actionbar_export() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385392), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Actionbar_cancel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385365), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Actionbar_confirm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385411), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Actionbar_send() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385505), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Actionbar_sendmail() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385480), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Actionbar_apply() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385587), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Actionbar_refresh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183385563), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_cad() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382588), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_research() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382630), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_revision() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382597), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_read_plan() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382701), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_risk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382682), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_viewer_pdf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382720), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_viewer_pdf_ge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382834), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_viewer_pdf_al() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382800), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_viewer_pdf_sm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382907), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_viewer_pdf_als() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382874), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_viewer_image() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382974), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_equip_meauring() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382936), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_equip_prepare() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183383039), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_equip_mt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183383007), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_equip_cls() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382077), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_config_frmc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382113), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_config_cls() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382094), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_corrosion_rate() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382193), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_config_corrosion_rate() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382165), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_worksheet() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382268), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_lims() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382313), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_multimedia() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382293), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_pdf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382393), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_sketch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382363), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_form() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382462), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_form_pdf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382504), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_paint() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183382487), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_report() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183383554), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_condition_time() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183383662), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_conditional_plan() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183383631), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_conditional_findings() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183383729), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_conditional_criterion() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183383699), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_peformated() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183383795), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_users() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183383764), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_professionals() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183383867), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Consulta um recurso localizado do tipo System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property actionbar_roles() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(y.a(183383832), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
