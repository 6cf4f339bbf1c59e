' Registers a CRM module with the Book framework by overriding the hooks of CLS_AssemblyStructure.
' The module reports its name, description, icon and portal address, and GetDefaultBookStruct
' returns the ordered list of book structures to install. Every structure in that list is tagged
' with the value of GetAssemblyName. ExecuteAssemblyBookStructure runs the base integration first,
' then checks country, state, schedule and report data, creates a default view and finally builds
' the menu tree. Each method that can fail writes a message to the console and throws a new
' Exception that carries only the original message text.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer


Namespace CRM.BusinessLayer
''' <summary>
''' Clase que contiene las funcionalidades para el control del
''' ensamblado. Esta clase debe contener las definiciones y 
''' comportamiento de los componentes que deberan insertarse en las
''' estructuras de los sistemas BOOKs
''' </summary>
Public Class CLS_CRM
    Inherits CLS_AssemblyStructure

    ''' <summary>
    ''' ReadOnly and initialised to Nothing, so it can only be changed in a constructor of this
    ''' class. Whatever it holds is exactly what GetAssemblyIcon returns.
    ''' </summary>
    Private ReadOnly _LogotipoEmpresa As System.Drawing.Image = Nothing

#Region " Methods "

    ''' <summary>
    ''' Obtiene la descripcion del ensamblado que esta siendo integrado
    ''' al sistema. Es importante que este texto sea suficiente para 
    ''' permitir al usuario identificar el proposito del componente
    ''' instalado
    ''' </summary>
    ''' <returns>String</returns>
    Public Overrides Function GetAssemblyDescription() As String
        ' Shown to the user so they can recognise the installed component. It has no effect on any
        ' lookup.
        Return "CRM - Gestión de Relaciones con Clientes"
    End Function

    ''' <summary>
    ''' Obtiene el nombre del ensamblado siendo integrado. Es importante
    ''' que el nombre este libre de caracteres inválidos
    ''' </summary>
    ''' <returns>String</returns>
    Public Overrides Function GetAssemblyName() As String
        ' This value is the key passed to every GetBookStructure call and the OptionName that
        ' CreateMenuBook searches for at the root. If it changes, an existing installation no
        ' longer matches its root menu, and a second menu tree would be created.
        Return "CRM"
    End Function

    ''' <summary>
    ''' Obtiene el icono identificativo del componente
    ''' </summary>
    ''' <returns>Imagen que representa al componente</returns>
    Public Overrides Function GetAssemblyIcon() As System.Drawing.Image
        ' Returns the field as it is, so callers receive Nothing unless the field was set during
        ' construction.
        Return Me._LogotipoEmpresa
    End Function

    ''' <summary>
    ''' Obtiene la URL de acceso al portal de la COMPAÑIA instaladora del
    ''' ensamblado.
    ''' </summary>
    ''' <returns>String</returns>
    Public Overrides Function GetAssemblyUrl() As String
        ' An empty string is returned, so no portal address is offered for this module.
        Return String.Empty
    End Function

    ''' <summary>
    ''' Obtiene la lista de Books que seran definidos al
    ''' sistema
    ''' </summary>
    ''' <returns>List(of CLS_BookStructure)</returns>
    Public Overrides Function GetDefaultBookStruct() As System.Collections.Generic.List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookStructure)
        ' Twenty structures are appended, one per Add call, and the list keeps that order. Any
        ' failure in a builder ends the whole method through the Catch, so a partial list is never
        ' returned.
        Dim _ListBooks As New List(Of CLS_BookStructure)
        Try
            ' The unqualified name is resolved through the Imports and the enclosing namespace.
            ' The next line names the Front namespace's class of the same name explicitly, so two
            ' separate general-configuration books are added.
            _ListBooks.Add(CLS_GeneralConfigBAL.GetBookStructure(Me.GetAssemblyName))
            _ListBooks.Add(LORVAVEX.MINETRA.CoreFoundation.Front.BusinessLayer.CLS_GeneralConfigBAL.GetBookStructure(Me.GetAssemblyName))
            _ListBooks.Add(CLS_ReplicationReportBAL.GetBookStructure(Me.GetAssemblyName))
            ' These two structures are built locally by the private builders further down; the
            ' other entries come from shared builders that take the assembly name.
            _ListBooks.Add(Me.GetBookStructurePreferencia)
            _ListBooks.Add(Me.GetBookStructurePersona)

            ' CoreBusiness, MarketSegment and Status expose their structures through shared
            ' methods, so no instance is needed.
            _ListBooks.Add(CLS_CoreBusiness_BAL.GetBookStructure(Me.GetAssemblyName))
            ' Se agrega Book: Gestion Comercial / Segmento de mercado
            _ListBooks.Add(CLS_MarketSegmentBAL.GetBookStructure(Me.GetAssemblyName))
            _ListBooks.Add(CLS_StatusBAL.GetBookStructure(Me.GetAssemblyName))

            ' Country and State are instance types, so an object is created only to call
            ' GetBookStructure on it.
            Dim _CountryDef As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.Country
            _ListBooks.Add(_CountryDef.GetBookStructure(Me.GetAssemblyName()))

            Dim _StateDef As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.State
            _ListBooks.Add(_StateDef.GetBookStructure(Me.GetAssemblyName()))

            ' Client uses its own method name, GetClientsBookStructure, rather than the
            ' GetBookStructure used by the others.
            Dim _Client As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.DefaultBooks.Client
            _ListBooks.Add(_Client.GetClientsBookStructure(Me.GetAssemblyName))

            ' The same supplier type is used twice, and each instance contributes a different
            ' book. This one adds the supplier book.
            Dim _Supplier As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_SupplierBAL
            _ListBooks.Add(_Supplier.GetBookStructure(Me.GetAssemblyName))

            ' This second instance adds the separate book for users belonging to suppliers,
            ' through GetBookStructureSupplierUsers.
            Dim _SupplierUser As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_SupplierBAL
            _ListBooks.Add(_SupplierUser.GetBookStructureSupplierUsers(Me.GetAssemblyName))


            ' Se guardan los libros para almacenar usuarios finales necesarios para proceso de upload
            Dim _EndUser As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.EndUser
            _ListBooks.Add(_EndUser.GetEndUserBookStructure(Me.GetAssemblyName))
            ' Se guardan los libros para almacenar usuarios finales necesarios para proceso de upload

            _ListBooks.Add(CLS_SalesOfficeBAL.GetBookStructure(Me.GetAssemblyName()))

            ' The sales office and sales office executive books are appended back to back.
            _ListBooks.Add(CLS_SalesOfficeExecutiveBAL.GetBookStructure(Me.GetAssemblyName()))

            ' The campaign header and campaign detail books are added next to each other. They are
            ' followed by the additional customer data and client subset books.
            _ListBooks.Add(CLS_CampainBAL.GetBookStructure(Me.GetAssemblyName()))
            _ListBooks.Add(CLS_CampainDetailBAL.GetBookStructure(Me.GetAssemblyName()))
            _ListBooks.Add(CLS_CustomerAdditionalBAL.GetBookStructure(Me.GetAssemblyName()))
            _ListBooks.Add(CLS_ClientSubsetBAL.GetBookStructure(Me.GetAssemblyName()))
            Return _ListBooks
        Catch ex As Exception
            ' The new exception is built only from ex.Message, so the original exception object
            ' and its stack are not attached to what callers receive.
            Dim _Err As String = String.Format("Error al intentar obtener las estructuras de los Books para el ensamblado. {0}", ex.Message)
            Console.WriteLine(_Err)
            Throw New Exception(_Err)
        End Try
    End Function

    ''' <summary>
    ''' Ejecuta el proceso de integracion de la estructura de Books
    ''' a los componentes BOOK
    ''' </summary>
    ''' <returns>Integer</returns>
    Public Overrides Function ExecuteAssemblyBookStructure() As Integer
        ' A failure in any step below aborts the remaining steps. The error is reported with the
        ' initialisation message.
        Try
            ' The value returned by this method comes from the base integration alone. The steps
            ' that follow only check or seed data and never change it.
            Dim _Res As Integer = MyBase.ExecuteAssemblyBookStructure()
            '' **** Verificar Data para la Creacion de Paises y estados(modulo country y state)
            LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.Country.VerifyCountryData()
            ' State data is verified right after country data, keeping the same pairing as the
            ' Country and State books in GetDefaultBookStruct.
            LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.State.VerifyStateData()

            ' A scheduler object is created only to run VerifyDefaultSchedule. Base reports and
            ' the client subset default view are then checked in the same pass.
            Dim _NewSchedulerBAL As New CLS_ScheduleBAL
            _NewSchedulerBAL.VerifyDefaultSchedule()
            CLS_BasicReportsBAL.VerifyBaseReports()
            CLS_ClientSubsetBAL.CreateDefaultView()
            ' CreateMenuBook resolves book and report ids by name through GetId. For that reason
            ' it runs last, after the integration and report verification above.
            Call Me.CreateMenuBook()
            Return _Res

        Catch ex As Exception
            Dim _Err As String = String.Format("Error al intentar inicializar los valores del sistema. {0}", ex.Message)
            Console.WriteLine(_Err)
            Throw New Exception(_Err)
        End Try
    End Function


    ''' <summary>
    ''' Builds the CRM menu tree once: a root item named after the assembly, four categories beneath
    ''' it, a two-level nesting under Consultas, and the options in each category. On later runs the
    ''' root is found and the whole method does nothing.
    ''' </summary>
    Private Sub CreateMenuBook()
        Try
            ' The search filter pairs the assembly name with ParentId 0, so only a top-level item
            ' with that name counts as an existing CRM menu.
            Dim _MenuInfo As New Welravia.EntityObjects.CLS_MenuInfo
            _MenuInfo.OptionName = Me.GetAssemblyName
            _MenuInfo.ParentId = 0
            Dim _Menu As New Welravia.BusinessLayer.CLS_MENU
            ' FindBy returns the items matching the filter fields set above.
            Dim _Menus = _Menu.FindBy(_MenuInfo)

            ' Only a null or empty result creates the tree. As a result, options added to this
            ' method later will not appear where the root already exists.
            If (_Menus Is Nothing OrElse _Menus.Count = 0) Then
                Dim _report As New eBook.BusinessLayer.CLS_ReportBAL

                ' Parent 0 places the root at the top level. The id returned here becomes the
                ' parent of every category created below.
                Dim _idCategoriaCRM As Integer = _Menu.CreateMenuItem(0, Me.GetAssemblyName(), String.Empty, Me.GetAssemblyName)
                Dim _Book As New eBOOK.BusinessLayer.CLS_Book


                ' Each CreateMenuItem call returns the new item's id, which is passed as the first
                ' argument of the options that belong to it.
                Dim _CategoriaBitacora As Integer = _Menu.CreateMenuItem(_idCategoriaCRM, Resources.Minetra.BitacoraCRM, String.Empty, Me.GetAssemblyName)

                ' Form options combine URLBaseForms with URIByBook formatted with a book code and
                ' pass an image argument. Report options use URLBaseReport with an id from GetId
                ' and a shorter argument list without an image.
                _Menu.CreateMenuOption(_CategoriaBitacora, Resources.Minetra.crmGestiones, String.Empty, Resources.Minetra.URLBaseForms, String.Format(Resources.Minetra.URIByBook, "CLIENTS008"), Resources.Minetra.imgGestionRapida, Nothing, String.Empty, Me.GetAssemblyName, String.Empty)
                ' Here the target id comes from CLS_Book.GetId, while the Consultas options
                ' further down use CLS_ReportBAL.GetId.
                _Menu.CreateMenuOption(_CategoriaBitacora, Resources.Minetra.AsignarGestiones, String.Empty, Resources.Minetra.URLBaseReport, _Book.GetId(Resources.Minetra.CLIENTS047), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)
                _Menu.CreateMenuOption(_CategoriaBitacora, Resources.Minetra.Etiquetas, String.Empty, Resources.Minetra.URLBaseReport, _Book.GetId(Resources.Minetra.CLIENTS048), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)
                _Menu.CreateMenuOption(_CategoriaBitacora, Resources.Minetra.Visualizar360Cliente, String.Empty, Resources.Minetra.URLBaseForms, String.Format(Resources.Minetra.URIByBook, "CLIENTS046"), ResourceStrings2.Lookup(889376957), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)
                _Menu.CreateMenuOption(_CategoriaBitacora, Resources.Minetra.EstadoClientes, String.Empty, Resources.Minetra.URLBaseReport, _Book.GetId(Resources.Minetra.CLIENTS049), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)
                _Menu.CreateMenuOption(_CategoriaBitacora, Resources.Minetra.ClientesSinRecontacto, String.Empty, Resources.Minetra.URLBaseReport, _Book.GetId(Resources.Minetra.CLIENTS050), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)
                _Menu.CreateMenuOption(_CategoriaBitacora, ResourceStrings2.Lookup(889376782), String.Empty, Resources.Minetra.URLBaseReport, _Book.GetId(ResourceStrings2.Lookup(889376792)), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)

                ' Several options in this category point to the same CLIENTS008 form address and
                ' differ only in caption and image.
                _Menu.CreateMenuOption(_CategoriaBitacora, Resources.Minetra.GestiónRápida, String.Empty, Resources.Minetra.URLBaseForms, String.Format(Resources.Minetra.URIByBook, "CLIENTS008"), Minetra.My.Resources.Minetra.imgGestionRapida, Nothing, String.Empty, Me.GetAssemblyName, String.Empty)

                _Menu.CreateMenuOption(_CategoriaBitacora, Resources.Minetra.Bloqueadas, String.Empty, Resources.Minetra.URLBaseForms, String.Format(Resources.Minetra.URIByBook, "CLIENTS008"), ResourceStrings2.Lookup(889376957), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)
                ' The image is given as a literal file name here instead of a resource value.
                _Menu.CreateMenuOption(_CategoriaBitacora, Resources.Minetra.ActualizarBloqueoPosteriores, String.Empty, Resources.Minetra.URLBaseForms, String.Format(Resources.Minetra.URIByBook, "CLIENTS008"), "Block.bmp", Nothing, String.Empty, Me.GetAssemblyName, String.Empty)
                _Menu.CreateMenuOption(_CategoriaBitacora, ResourceStrings2.Lookup(889377163), String.Empty, Resources.Minetra.URLBaseForms, String.Format(Resources.Minetra.URIByBook, "CLIENTS008"), ResourceStrings2.Lookup(889377186), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)

                ' The Mercadeo category holds a single option, and that option is built the same
                ' way as the Bloqueadas option in the Bitacora category.
                Dim _CategoriaMercadeo As Integer = _Menu.CreateMenuItem(_idCategoriaCRM, Resources.Minetra.Mercadeo, String.Empty, Me.GetAssemblyName)

                _Menu.CreateMenuOption(_CategoriaMercadeo, Resources.Minetra.Bloqueadas, String.Empty, Resources.Minetra.URLBaseForms, String.Format(Resources.Minetra.URIByBook, "CLIENTS008"), ResourceStrings2.Lookup(889376957), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)

                ' Consultas adds a second level. For example, root id, then Consultas id, then the
                ' id of the client-queries sub-category, then the options under it.
                Dim _CategoriaConsultas As Integer = _Menu.CreateMenuItem(_idCategoriaCRM, Resources.Minetra.Consultas, String.Empty, Me.GetAssemblyName)
                Dim _CategoriaConsultasClientes As Integer = _Menu.CreateMenuItem(_CategoriaConsultas, ResourceStrings2.Lookup(889377106), String.Empty, Me.GetAssemblyName)
                ' The report id is looked up by name at the time the menu is built. It is
                ' therefore only found if that report already exists.
                _Menu.CreateMenuOption(_CategoriaConsultasClientes, Resources.Minetra.BusquedadeCliente, String.Empty, Resources.Minetra.URLBaseReport, _report.GetId(Resources.Minetra.CLIENTS024), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)
                _Menu.CreateMenuOption(_CategoriaConsultasClientes, ResourceStrings2.Lookup(889377049), String.Empty, Resources.Minetra.URLBaseReport, _report.GetId(ResourceStrings2.Lookup(889375774)), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)
                _Menu.CreateMenuOption(_CategoriaConsultasClientes, ResourceStrings2.Lookup(889377076), String.Empty, Resources.Minetra.URLBaseReport, _report.GetId(ResourceStrings2.Lookup(889376166)), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)

                ' A second sub-category under Consultas groups four report options, each resolved
                ' through CLS_ReportBAL.GetId.
                Dim _CategoriaConsultasReportes As Integer = _Menu.CreateMenuItem(_CategoriaConsultas, ResourceStrings2.Lookup(889378519), String.Empty, Me.GetAssemblyName)
                _Menu.CreateMenuOption(_CategoriaConsultasReportes, ResourceStrings2.Lookup(889378540), String.Empty, Resources.Minetra.URLBaseReport, _report.GetId(ResourceStrings2.Lookup(889376046)), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)
                _Menu.CreateMenuOption(_CategoriaConsultasReportes, ResourceStrings2.Lookup(889378441), String.Empty, Resources.Minetra.URLBaseReport, _report.GetId(ResourceStrings2.Lookup(889377525)), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)
                _Menu.CreateMenuOption(_CategoriaConsultasReportes, ResourceStrings2.Lookup(889378464), String.Empty, Resources.Minetra.URLBaseReport, _report.GetId(ResourceStrings2.Lookup(889377464)), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)
                _Menu.CreateMenuOption(_CategoriaConsultasReportes, ResourceStrings2.Lookup(889378493), String.Empty, Resources.Minetra.URLBaseReport, _report.GetId(ResourceStrings2.Lookup(889377291)), Nothing, String.Empty, Me.GetAssemblyName, String.Empty)

                ' The Campañas category and its single option share the same caption resource.
                Dim _CategoriaCampanas As Integer = _Menu.CreateMenuItem(_idCategoriaCRM, Resources.Minetra.Campañas, String.Empty, Me.GetAssemblyName)
                _Menu.CreateMenuOption(_CategoriaCampanas, Resources.Minetra.Campañas, String.Empty, Resources.Minetra.URLBaseForms, String.Format(Resources.Minetra.URIByBook, "CLIENTS008"), Minetra.My.Resources.Minetra.imgCampana, Nothing, String.Empty, Me.GetAssemblyName, String.Empty)

            End If

        Catch ex As Exception
            ' Menu errors are reported with their own message and rethrown.
            ' ExecuteAssemblyBookStructure then wraps them again with its initialisation message.
            Dim _Err As String = String.Format("Error al crear opciones de menú del CRM. {0}", ex.Message)
            Console.WriteLine(_Err)
            Throw New Exception(_Err)
        End Try
    End Sub
    ''' <summary>
    ''' Links a help entry to the Gestion header field of the CLIENTS008 book. The field is changed
    ''' only while its HelpId is still 0, so an existing help link is kept and repeated runs change
    ''' nothing.
    ''' </summary>
    Private Sub CreateQuickHelpBook()
        Try
            ' The help id is taken from an existing help entry or a newly created one. It is
            ' obtained before the book lookup, so it is fetched even when no matching field is
            ' found.
            Dim _IdHelps As Integer = eBOOK.BusinessLayer.DefaultBooks.Client.GetOrCreateHelp()

            ' The book is read directly through the data layer. If Nothing comes back, reading
            ' TemplateId fails and the Catch below reports it.
            Dim _BookInfo As eBook.EntityObjects.CLS_BookInfo = New eBOOK.DataLayer.CLS_Conf_Bloq().GetBook(Minetra.My.Resources.Minetra.CLIENTS008)
            ' This object first serves as a search filter: field name, header section "E" and the
            ' book's template id. It is then replaced by the matching stored field.
            Dim _TemplateFieldsInfo As New eBook.BusinessLayer.CLS_Template_Fields
            _TemplateFieldsInfo.FieldName = Minetra.My.Resources.Minetra.GestionName
            _TemplateFieldsInfo.SectionType = "E"
            _TemplateFieldsInfo.TemplateId = _BookInfo.TemplateId
            ' FindBy may return Nothing or an empty collection. Both cases are checked below
            ' before any item is read.
            Dim _ListField As Minetra.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(_TemplateFieldsInfo)
            If (Not _ListField Is Nothing) Then
                If (_ListField.Count) > 0 Then
                    ' Only the first match is updated, even if the filter matches more than one
                    ' field.
                    _TemplateFieldsInfo = _ListField.Item(0)
                    ' A HelpId of 0 is treated as "no help assigned". Any other value is left
                    ' untouched and Save is not called.
                    If (_TemplateFieldsInfo.HelpId = 0) Then
                        _TemplateFieldsInfo.HelpId = _IdHelps
                        _TemplateFieldsInfo.Save()
                    End If
                End If
            End If
        Catch ex As Exception
            ' The message format comes from a resource that takes the original exception message
            ' as its argument.
            Dim _Err As String = String.Format(Minetra.My.Resources.Minetra.msgErrorCreacionBook, ex.Message)
            Console.WriteLine(_Err)
            Throw New Exception(_Err)
        End Try
    End Sub

    ''' <summary>
    ''' Crea la estructura de Preferencias de correo electronico.
    ''' </summary>
    ''' <returns>CLS_BookStructure</returns>
    Private Function GetBookStructurePreferencia() As CLS_BookStructure
        ' Builds the email preferences book: seven header fields placed in one column, wrapped in
        ' a template named after the book. The result is returned as a structure tagged with the
        ' assembly name.
        Try
            Dim _sConfiguracion As String = Minetra.My.Resources.Welravia.Configuration
            Dim _Book As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo
            Dim _SecionesInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            Dim _Template As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template
            Dim _listaSecciones As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection

            ' Folio numbering starts at 1, both as the first folio and as the current one.
            _Book.ActualFolio = 1 'El numero de Folio del Book
            _Book.InitialFolio = 1 'El primer Folio
            ' The global user must already be set when this runs. Otherwise reading Login fails
            ' and the Catch reports a construction error.
            _Book.LastUser = LORVAVEX.EVRERA.GLOBAL.gUsuario.Login
            _Book.Name = Minetra.My.Resources.Welravia.TextPreference '"Preferencias" 
            _Book.Description = Minetra.My.Resources.Welravia.PreferencesDescription '"Descripcion a presentar en Preferencias de correo electronico" 
            _Book.Status = CoreFoundation.eBook.EntityObjects.CLS_BookInfo.eStatus.Active 'Estado Activo o Inactivo

            _listaSecciones = New eBOOK.BusinessLayer.CLS_Template_Field_Collection
            ' Definicion de las Secciones
            '======================================
            _SecionesInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            ' Fields are stacked at X 5 with Y rising by 20, giving 5, 25, 45, 65, 85, 105 and
            ' 125. TabIndex rises by 4, giving 0, 4, 8, 16 and so on up to 24, so tab order
            ' follows the layout from top to bottom.
            _SecionesInfo.Coord_X = 5
            _SecionesInfo.Coord_Y = 5
            _SecionesInfo.Description = Minetra.My.Resources.CRM.Configuration
            _SecionesInfo.Documentation = Minetra.My.Resources.Welravia.TextMailConfiguration
            _SecionesInfo.FieldName = Minetra.My.Resources.CoreFront.Configuration
            _SecionesInfo.FieldType = Minetra.My.Resources.Welravia.DateFormat
            _SecionesInfo.isMandatory = True
            ' Length is the maximum size of the field value. Here it ranges from 1 up to 400 for
            ' the mail server field.
            _SecionesInfo.Length = 50
            _SecionesInfo.Letter = String.Empty ' Letra mayuscula o minuscula
            _SecionesInfo.Read_Only = False
            _SecionesInfo.SectionType = "E" ' Encabezado
            _SecionesInfo.TabIndex = 0
            _listaSecciones.Add(_SecionesInfo)

            '===================================================================================================================================================================
            _SecionesInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            _SecionesInfo.Coord_X = 5
            _SecionesInfo.Coord_Y = 25
            _SecionesInfo.Description = Minetra.My.Resources.Welravia.PreferencesEMail
            _SecionesInfo.Documentation = Minetra.My.Resources.Welravia.PreferencesEMailDocument
            _SecionesInfo.FieldName = Minetra.My.Resources.Welravia.I_E_MAIL
            _SecionesInfo.FieldType = Minetra.My.Resources.Welravia.DateFormat
            _SecionesInfo.isMandatory = True
            _SecionesInfo.Length = 100
            _SecionesInfo.Letter = String.Empty ' Letra mayuscula o minuscula
            _SecionesInfo.Read_Only = False
            _SecionesInfo.SectionType = "E" ' Encabezado
            _SecionesInfo.TabIndex = 4
            ' Width is set only on some fields. The others keep the default width of
            ' CLS_Template_Fields.
            _SecionesInfo.Width = 200
            _listaSecciones.Add(_SecionesInfo)
            '===================================================================================================================================================================
            _SecionesInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            _SecionesInfo.Coord_X = 5
            _SecionesInfo.Coord_Y = 45
            _SecionesInfo.Description = Minetra.My.Resources.Welravia.TextMailServer
            _SecionesInfo.Documentation = Minetra.My.Resources.Welravia.PreferencesNameQueueReference
            ' The field names below are built by appending a suffix to the I_E_MAIL resource, such
            ' as MailMerge, Suffix, Acronym, Format or ManagersGroup. Each name is therefore
            ' unique within the template.
            _SecionesInfo.FieldName = Minetra.My.Resources.Welravia.I_E_MAIL & "MailMerge"
            _SecionesInfo.FieldType = Minetra.My.Resources.Welravia.DateFormat
            _SecionesInfo.isMandatory = True
            _SecionesInfo.Length = 400
            _SecionesInfo.Letter = String.Empty ' Letra mayuscula o minuscula
            _SecionesInfo.Read_Only = False
            _SecionesInfo.SectionType = "E" ' Encabezado
            _SecionesInfo.TabIndex = 8
            _SecionesInfo.Width = 400
            _listaSecciones.Add(_SecionesInfo)
            '===================================================================================================================================================================
            _SecionesInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            _SecionesInfo.Coord_X = 5
            _SecionesInfo.Coord_Y = 65
            _SecionesInfo.Description = Minetra.My.Resources.Welravia.TextTagsMailGroup
            _SecionesInfo.Documentation = Minetra.My.Resources.Welravia.PreferencesSuffixDocument
            _SecionesInfo.FieldName = Minetra.My.Resources.Welravia.I_E_MAIL & "Suffix"
            _SecionesInfo.FieldType = Minetra.My.Resources.Welravia.DateFormat
            _SecionesInfo.isMandatory = True
            _SecionesInfo.Length = 100
            _SecionesInfo.Letter = String.Empty ' Letra mayuscula o minuscula
            _SecionesInfo.Read_Only = False
            _SecionesInfo.SectionType = "E" ' Encabezado
            _SecionesInfo.TabIndex = 12
            _listaSecciones.Add(_SecionesInfo)
            '===================================================================================================================================================================
            _SecionesInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            _SecionesInfo.Coord_X = 5
            _SecionesInfo.Coord_Y = 85
            _SecionesInfo.Description = Minetra.My.Resources.Welravia.PrefixDescription
            _SecionesInfo.Documentation = Minetra.My.Resources.Welravia.PreferencesPrefixDocument
            _SecionesInfo.FieldName = Minetra.My.Resources.Welravia.I_E_MAIL & "Acronym"
            ' This field uses the text form type with uppercase letters, unlike the fields before
            ' it.
            _SecionesInfo.FieldType = Minetra.My.Resources.Welravia.ValueTextForm
            _SecionesInfo.MultiLine = False
            _SecionesInfo.isMandatory = True
            _SecionesInfo.Length = 50
            _SecionesInfo.Letter = Minetra.My.Resources.Welravia.Uppercase ' Letra mayuscula o minuscula
            _SecionesInfo.Read_Only = False
            _SecionesInfo.SectionType = "E" ' Encabezado
            _SecionesInfo.TabIndex = 16
            _listaSecciones.Add(_SecionesInfo)
            '===================================================================================================================================================================
            _SecionesInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            _SecionesInfo.Coord_X = 5
            _SecionesInfo.Coord_Y = 105
            _SecionesInfo.Description = Minetra.My.Resources.Welravia.ValueTypeFormat
            _SecionesInfo.Documentation = Minetra.My.Resources.Welravia.PreferencesTypeFormatDocument
            _SecionesInfo.FieldName = Minetra.My.Resources.Welravia.I_E_MAIL & "Format"
            _SecionesInfo.FieldType = Minetra.My.Resources.Welravia.DateFormat
            _SecionesInfo.MultiLine = False
            _SecionesInfo.isMandatory = True
            ' A Length of 1 limits the format value to a single character.
            _SecionesInfo.Length = 1
            _SecionesInfo.Letter = String.Empty ' Letra mayuscula o minuscula
            _SecionesInfo.Read_Only = False
            _SecionesInfo.SectionType = "E" ' Encabezado
            _SecionesInfo.TabIndex = 20
            _listaSecciones.Add(_SecionesInfo)

            '===================================================================================================================================================================
            _SecionesInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            _SecionesInfo.Coord_X = 5
            _SecionesInfo.Coord_Y = 125
            _SecionesInfo.Description = Minetra.My.Resources.Welravia.ManagerGroupDescription
            _SecionesInfo.Documentation = Minetra.My.Resources.Welravia.ManagerGroupDocument
            _SecionesInfo.FieldName = Minetra.My.Resources.Welravia.I_E_MAIL & "ManagersGroup"
            _SecionesInfo.FieldType = Minetra.My.Resources.Welravia.DateFormat
            _SecionesInfo.MultiLine = False
            ' This is the only field in the template that is not mandatory.
            _SecionesInfo.isMandatory = False
            _SecionesInfo.Length = 300
            _SecionesInfo.Letter = String.Empty ' Letra mayuscula o minuscula
            _SecionesInfo.Read_Only = False
            _SecionesInfo.SectionType = "E" ' Encabezado
            _SecionesInfo.TabIndex = 24
            _listaSecciones.Add(_SecionesInfo)
            '===================================================================================================================================================================
            'Obtiene el Template que contiene el Documento en el cual se van a presentar los datos 
            'de las columnas del Book.
            _Template = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template
            ' The template takes the book's name as its description, linking the two when the
            ' structure is built.
            _Template.Description = _Book.Name
            _Template.Fields = _listaSecciones


            'Obtiene la estructura del Book a utilizar por modulo en el Sistema BOOK
            Return New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookStructure(Me.GetAssemblyName, _Book, _sConfiguracion, _Template)
        Catch ex As Exception
            ' Construction errors from either private builder are reported through the same
            ' resource format and rethrown as a new Exception.
            Dim _msgError As String = String.Format(Minetra.My.Resources.BSYS.ErrorConstructBook, ex.Message)
            Console.WriteLine(_msgError)
            Throw New Exception(_msgError)
        End Try
    End Function

    ''' <summary>
    ''' Builds the Persona book the same way as the preferences book: three header fields in one
    ''' column, at Y 5, 25 and 45 with tab indexes 0, 4 and 8.
    ''' </summary>
    Private Function GetBookStructurePersona() As CLS_BookStructure
        Try
            Dim _sConfiguracion As String = Minetra.My.Resources.Welravia.Configuration
            Dim _Book As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo
            Dim _SecionesInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            Dim _Template As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template
            Dim _listaSecciones As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection

            _Book.ActualFolio = 1 'El numero de Folio del Book
            _Book.InitialFolio = 1 'El primer Folio
            _Book.LastUser = LORVAVEX.EVRERA.GLOBAL.gUsuario.Login
            ' The name and description here are literal strings, while the preferences book takes
            ' its own from resources.
            _Book.Name = "Persona"
            _Book.Description = "Persona contacto"
            _Book.Status = CoreFoundation.eBook.EntityObjects.CLS_BookInfo.eStatus.Active 'Estado Activo o Inactivo

            _listaSecciones = New eBOOK.BusinessLayer.CLS_Template_Field_Collection
            ' Definicion de las Secciones
            '======================================
            _SecionesInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            _SecionesInfo.Coord_X = 5
            _SecionesInfo.Coord_Y = 5
            _SecionesInfo.Description = Minetra.My.Resources.CRM.Person
            _SecionesInfo.Documentation = Minetra.My.Resources.CRM.PersonDocum
            ' The field names in this book are literals: Persona, TypePerson and Accepted.
            _SecionesInfo.FieldName = "Persona"
            _SecionesInfo.FieldType = Minetra.My.Resources.Welravia.ValueTextForm
            _SecionesInfo.isMandatory = True
            _SecionesInfo.Length = 50
            _SecionesInfo.Letter = Minetra.My.Resources.Welravia.Uppercase
            _SecionesInfo.Read_Only = False
            _SecionesInfo.SectionType = "E" ' Encabezado
            _SecionesInfo.TabIndex = 0
            _listaSecciones.Add(_SecionesInfo)

            '===================================================================================================================================================================
            _SecionesInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            _SecionesInfo.Coord_X = 5
            _SecionesInfo.Coord_Y = 25
            _SecionesInfo.Description = Minetra.My.Resources.CRM.TypePerson
            _SecionesInfo.Documentation = Minetra.My.Resources.CRM.TypePersonDocum
            _SecionesInfo.FieldName = "TypePerson"
            ' TypePerson is limited to 10 characters and is the only field in this book given an
            ' explicit width.
            _SecionesInfo.FieldType = Minetra.My.Resources.Welravia.DateFormat
            _SecionesInfo.isMandatory = True
            _SecionesInfo.Length = 10
            _SecionesInfo.Letter = String.Empty ' Letra mayuscula o minuscula
            _SecionesInfo.Read_Only = False
            _SecionesInfo.SectionType = "E" ' Encabezado
            _SecionesInfo.TabIndex = 4
            _SecionesInfo.Width = 200
            _listaSecciones.Add(_SecionesInfo)

            '===================================================================================================================================================================
            _SecionesInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            _SecionesInfo.Coord_X = 5
            _SecionesInfo.Coord_Y = 45
            _SecionesInfo.Description = Minetra.My.Resources.CRM.UsedOfData
            _SecionesInfo.Documentation = Minetra.My.Resources.CRM.UsedOfDataDocument
            _SecionesInfo.FieldName = "Accepted"
            _SecionesInfo.FieldType = Minetra.My.Resources.Welravia.ValueTextForm
            _SecionesInfo.isMandatory = True
            _SecionesInfo.Length = 50
            ' The letter setting for this field comes from a different resource than the Uppercase
            ' value used for the Persona field.
            _SecionesInfo.Letter = Minetra.My.Resources.Welravia.SMSTagUpperKey
            _SecionesInfo.Read_Only = False
            _SecionesInfo.SectionType = "E" ' Encabezado
            _SecionesInfo.TabIndex = 8
            _listaSecciones.Add(_SecionesInfo)


            ' As in the preferences builder, the template is described by the book name and
            ' carries the three fields collected above.
            _Template = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template
            _Template.Description = _Book.Name
            _Template.Fields = _listaSecciones

            'Obtiene la estructura del Book a utilizar por modulo en el Sistema BOOK
            Return New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookStructure(Me.GetAssemblyName, _Book, _sConfiguracion, _Template)
        Catch ex As Exception
            ' Errors are reported through the same construction-error resource as the preferences
            ' builder, so the message alone does not show which book failed.
            Dim _msgError As String = String.Format(Minetra.My.Resources.BSYS.ErrorConstructBook, ex.Message)
            Console.WriteLine(_msgError)
            Throw New Exception(_msgError)
        End Try
    End Function


#End Region

End Class
End Namespace
