'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
Friend Module Resources
    
    Private resourceMan As Global.System.Resources.ResourceManager
    
    Private resourceCulture As Global.System.Globalization.CultureInfo
    
    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(y.a(183383254), GetType(Resources).Assembly)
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
        Set
            resourceCulture = value
        End Set
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property accept() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183359217), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Activity() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183359195), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property addCompany() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183359238), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property AddNoClient() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183359333), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Agenda() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183383261), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Analysis() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183359309), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property AppointmentBookmark() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183359414), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Appointments() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183359388), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property AreaReservada() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183359424), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Calendar() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183358505), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Cancel() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183358476), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property cancel24x24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183358580), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property categories() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183358552), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Clients() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183358593), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property CO_DATE() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183358696), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property CO_GROUP() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183358676), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property CO_NAME() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183358779), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property CO_NOTE() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183358819), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property CO_TYPE() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183358790), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property company() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183358894), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property MinetraShortcutWizard() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183358861), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Control() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183358965), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property copy() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183358936), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Current() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355904), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property data_analysis() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356007), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property DELETE_24x24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355983), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property delete2_24x24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356082), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Documents() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183383299), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property EDIT_RECURRING() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183383399), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property edit24x24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356058), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Edit2_24x24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356098), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Email() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356207), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property equipment() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356169), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Events() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356268), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property event_2_24x24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356242), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property EVENT_24x24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356337), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property events1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356312), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property eventsTypical() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356356), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Exchange() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355430), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Expedients() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355397), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Export() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355502), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property File2_24x24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355476), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property file3_24x24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355521), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Finance() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355628), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property fit() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355611), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Folders1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355648), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Home() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355753), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property hour() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355743), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property ICON_SEARCH() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355785), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property important2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183355902), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Info() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356967), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Info_20x20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356937), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Input() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183357043), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Input1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183357013), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Interventions() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183357119), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Inventory() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183357160), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property jornaL() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183357137), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Load() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183357247), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property ManualMinetra() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183357290), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property MapSearch() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183357257), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property mark() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183357361), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Material() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183357333), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Mobile_User_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183357378), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property month() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356451), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property new1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356418), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Newsletters() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356519), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Only() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356493), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Open() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356593), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Order() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356565), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property OrdersRequisitions() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356610), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Organice() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356636), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property ORGANICE1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356675), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property packages() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356770), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Paste() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356742), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property PERMISSION_DELETE16X16() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356839), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property permission_delete16x161() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356809), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property permission_delete1611() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356911), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property permission_delete1612() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183356886), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property person() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353915), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Planning() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353953), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Posible() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353926), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property PRINT2_24x24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354024), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property PRINTER_24x24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353993), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property PRintExcel() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354099), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property PRINTPREVIEW_24x24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354064), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property priority() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354170), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property proyects() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354139), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Provider() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354237), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Public_Folder() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354274), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property [ReadOnly]() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183383372), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property records() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183383474), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Redo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354244), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Refresh() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354351), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Reject() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183354331), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property remember() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353405), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Reports() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353448), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Requirements() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353426), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property REQUISIO() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353529), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Reserved_area() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353571), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property resources() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353550), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property resume2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353645), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Resume2_24x24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353621), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property save() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353719), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Suc_Ella() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353687), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property suc_o_4() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353784), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Support2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353759), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property support3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(y.a(183353852), resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property Export_report_SinglePDF() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("Export_report_SinglePDF", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property YouMustSelectADirectory() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("YouMustSelectADirectory", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property Checklist_List_Document() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("Checklist_List_Document", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property DateWithHour() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("DateWithHour", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property Successfully_Exported_Document() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("Successfully_Exported_Document", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property Error_Export_Document() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("Error_Export_Document", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property Technological_Availability_Matrix() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("Technological_Availability_Matrix", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property Loading_Report() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("Loading_Report", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property Loading_Data() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("Loading_Data", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property SetConnection() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("SetConnection", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property Show_Report() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("Show_Report", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property FailedLoadingDataTemplate() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("FailedLoadingDataTemplate", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property FailLoadingTemplate() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("FailLoadingTemplate", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property Fail_LoadRPT_Exporting_Data() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("Fail_LoadRPT_Exporting_Data", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property ExportPDF_Error() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("ExportPDF_Error", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  The text of the Crystal export screen (xEBR170010), kept in My/Resources/Resources.resx.
    '''</summary>
    Friend ReadOnly Property Fail_SetConnection_RPew() As String
        Get
            Return Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ResManager.GetString("Fail_SetConnection_RPew", resourceCulture)
        End Get
    End Property
End Module
