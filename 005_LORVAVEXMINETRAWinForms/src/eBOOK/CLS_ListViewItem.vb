' Holds one field's configuration as a ListViewItem so the field can be listed in a ListView and
' its settings carried with the row. An item starts with the constructor defaults, can be
' overwritten from a CLS_Controles or a CLS_TextBoxColumn, and is then placed in a list by
' addItem. Each copy method replaces TipoSec with a fixed constant instead of copying it,
' recording whether the item was filled from a control or from a column. Set properties before
' calling addItem, because addItem reads Descripcion, TipoCampo and TipoSec only once, and later
' changes do not update the row.
Imports LORVAVEX.MINETRA.WinForms.eBook
Namespace eBOOK
    ''' <summary>
    ''' The fields and properties only store values; addItem and the two copy methods are the only
    ''' members with logic.
    ''' </summary>
    Public Class CLS_ListViewItem
        Inherits ListViewItem
        ''' <summary>
        ''' Set only by addItem, so it stays Nothing until the item has been added to a list, and
        ''' then refers to the list given in that call.
        ''' </summary>
        Dim mvarlstView As ListView
        ''' <summary>
        ''' These integers start at 0. Only Longitud gets a non-zero default, 50, from the
        ''' constructor.
        ''' </summary>
        Dim mvarID, mvarConfiguracion, mvarTabla_BNG, mvarID_Plantilla, mvarLongitud, mvarTablaPassword, mvarTabIndex, mvarID_Datos As Integer
        ''' <summary>
        ''' Initialising strings to String.Empty means Trim in addItem does not fail on TipoCampo or
        ''' TipoSec unless they are later set to Nothing.
        ''' </summary>
        Dim mvarDescripcion As String = String.Empty
        Dim mvarObligatorio As String = String.Empty
        Dim mvarCampo_Padre As String = String.Empty
        Dim mvarCampo_Filtro As String = String.Empty
        Dim mvarNombre_Campo_BNG As String = String.Empty
        Dim mvarEs_Campo_Llave_BNG As String = String.Empty
        Dim mvarTipoCampo As String = String.Empty
        Dim mvarTipoSec As String = String.Empty
        Dim mvarOculto As String = String.Empty
        Dim mvarMultilinea As Boolean

        Dim mvarPassword As String = String.Empty
        Dim mvarValidacion As String = String.Empty
        Dim mvarNombreColumna As String = String.Empty
        ''' <summary>
        ''' These have no initialiser, but the constructor gives all four a value before the object
        ''' is used.
        ''' </summary>
        Dim mvarWebService, mvarDuplicado, mvarMultiple, mvarFormula As String
        Dim mvarLetra As String = String.Empty
        Dim mvarOrdenCalculo As Integer
        Dim mvarSoloLectura As String = String.Empty
        ''' <summary>
        ''' No initialiser here; the constructor sets it to SI_NO.NO, and only
        ''' setPropertiesAsThisControl overwrites it.
        ''' </summary>
        Dim mvarEsCampoBase As String
        Dim mvarWidth As Integer
        ''' <summary>
        ''' The constructor assigns Relacional and Documentacion but not Nombre, so Nombre stays
        ''' Nothing until a copy method or a caller sets it.
        ''' </summary>
        Dim mvarRelacional, mvarNombre, mvarDocumentacion As String
        Dim mvaridMaximo As Integer
        Dim mvarValidacionEspecial, mvarFuncionEspecial, mvarFuncionAutomatica As String
        ''' <summary>
        ''' The constructor sets it to 0, and both copy methods overwrite it from their source.
        ''' </summary>
        Dim mvarLinkaVista As Integer
        Dim mvarHourType As Boolean = False
        ''' <summary>
        ''' Set to 0 by the constructor; neither copy method copies it, so callers must set it
        ''' directly.
        ''' </summary>
        Private mvarFieldIsEmail As Integer = 0
        ''' <summary>
        ''' Backs LinkToBook. No member here assigns it, so it stays 0 unless a caller sets it.
        ''' </summary>
        Private mvarLinkAlLibro As Integer
        ''' <summary>
        ''' Neither the constructor nor either copy method sets it, so it is False until a caller
        ''' sets it.
        ''' </summary>
        Private mvarUseColor As Boolean
        ''' <summary>
        ''' Gives every flag a known value so that an item built without a copy method still has
        ''' consistent settings. Yes/no flags get SI_NO.NO and true/false flags get
        ''' TRUE_FALSE.FALSO, both stored in string properties.
        ''' </summary>
        Public Sub New(esVista As Boolean)
            MyBase.New()
            Me.Obligatorio = SI_NO.NO
            Me.EsCampoBase = SI_NO.NO
            Me.Oculto = TRUE_FALSE.FALSO
            Me.SoloLectura = TRUE_FALSE.FALSO
            Me.Relacional = SI_NO.NO
            ' Longitud 50 and Width 112 are the defaults kept by any item whose fields are never
            ' copied from a control or column.
            Me.Longitud = 50
            Me.WebService = String.Empty
            Me.Duplicado = SI_NO.NO
            Me.Multiple = SI_NO.NO
            Me.Formula = String.Empty
            Me.Documentacion = String.Empty
            Me.ValidacionEspecial = String.Empty
            Me.FuncionEspecial = String.Empty
            ' FuncionAutomatica uses the TRUE_FALSE constant, while ValidacionEspecial and
            ' FuncionEspecial default to empty strings.
            Me.FuncionAutomatica = TRUE_FALSE.FALSO
            Me.Width = 112
            Me.LinkaVista = 0
            Me.Multilinea = False
            Me.FieldIsEmail = 0
        End Sub

#Region "Propiedades"
        Public Property ID As Integer
            Get
                Return mvarID
            End Get
            Set(value As Integer)
                mvarID = value
            End Set
        End Property

        ''' <summary>
        ''' addItem copies this value to the item's Text, so it becomes the visible label only when
        ''' the item is added.
        ''' </summary>
        Public Property Descripcion As String
            Get
                Return mvarDescripcion
            End Get
            Set(value As String)
                mvarDescripcion = value
            End Set
        End Property

        Public Property Obligatorio As String
            Get
                Return mvarObligatorio
            End Get
            Set(value As String)
                mvarObligatorio = value
            End Set
        End Property

        Public Property Configuracion As Integer
            Get
                Return mvarConfiguracion
            End Get
            Set(value As Integer)
                mvarConfiguracion = value
            End Set
        End Property

        Public Property Campo_Padre As String
            Get
                Return mvarCampo_Padre
            End Get
            Set(value As String)
                mvarCampo_Padre = value
            End Set
        End Property

        Public Property Campo_Filtro As String
            Get
                Return mvarCampo_Filtro
            End Get
            Set(value As String)
                mvarCampo_Filtro = value
            End Set
        End Property

        Public Property Tabla_BNG As Integer
            Get
                Return mvarTabla_BNG
            End Get
            Set(value As Integer)
                mvarTabla_BNG = value
            End Set
        End Property

        Public Property Nombre_Campo_BNG As String
            Get
                Return mvarNombre_Campo_BNG
            End Get
            Set(value As String)
                mvarNombre_Campo_BNG = value
            End Set
        End Property

        Public Property Es_Campo_Llave_BNG As String
            Get
                Return mvarEs_Campo_Llave_BNG
            End Get
            Set(value As String)
                mvarEs_Campo_Llave_BNG = value
            End Set
        End Property

        Public Property ID_Plantilla As Integer
            Get
                Return mvarID_Plantilla
            End Get
            Set(value As Integer)
                mvarID_Plantilla = value
            End Set
        End Property

        ''' <summary>
        ''' addItem trims this value and compares it with the FIELD_TYPE constants to choose the
        ''' icon, so it must not be Nothing when addItem runs.
        ''' </summary>
        Public Property TipoCampo As String
            Get
                Return mvarTipoCampo
            End Get
            Set(value As String)
                mvarTipoCampo = value
            End Set
        End Property

        ''' <summary>
        ''' Shown as the item's first subitem by addItem. The copy methods never copy it from their
        ''' source; they set a TIPO_DOCUMENTACION constant instead.
        ''' </summary>
        Public Property TipoSec As String
            Get
                Return mvarTipoSec
            End Get
            Set(value As String)
                mvarTipoSec = value
            End Set
        End Property

        Public Property Oculto As String
            Get
                Return mvarOculto
            End Get
            Set(value As String)
                mvarOculto = value
            End Set
        End Property

        Public Property Password As String
            Get
                Return mvarPassword
            End Get
            Set(value As String)
                mvarPassword = value
            End Set
        End Property

        Public Property TablaPassword As Integer
            Get
                Return mvarTablaPassword
            End Get
            Set(value As Integer)
                mvarTablaPassword = value
            End Set
        End Property


        ''' <summary>
        ''' Defaults to 50 from the constructor, and both copy methods replace it with their
        ''' source's value.
        ''' </summary>
        Public Property Longitud As Integer
            Get
                Return mvarLongitud
            End Get
            Set(value As Integer)
                mvarLongitud = value
            End Set
        End Property

        Public Property Validacion As String
            Get
                Return mvarValidacion
            End Get
            Set(value As String)
                mvarValidacion = value
            End Set
        End Property

        Public Property TabIndex As Integer
            Get
                Return mvarTabIndex
            End Get
            Set(value As Integer)
                mvarTabIndex = value
            End Set
        End Property

        Public Property ID_Datos As Integer
            Get
                Return mvarID_Datos
            End Get
            Set(value As Integer)
                mvarID_Datos = value
            End Set
        End Property

        Public Property NombreColumna As String
            Get
                Return mvarNombreColumna
            End Get
            Set(value As String)
                mvarNombreColumna = value
            End Set
        End Property

        Public Property WebService As String
            Get
                Return mvarWebService
            End Get
            Set(value As String)
                mvarWebService = value
            End Set
        End Property

        Public Property Duplicado As String
            Get
                Return mvarDuplicado
            End Get
            Set(value As String)
                mvarDuplicado = value
            End Set
        End Property

        Public Property Multiple As String
            Get
                Return mvarMultiple
            End Get
            Set(value As String)
                mvarMultiple = value
            End Set
        End Property

        Public Property Formula As String
            Get
                Return mvarFormula
            End Get
            Set(value As String)
                mvarFormula = value
            End Set
        End Property

        Public Property Letra As String
            Get
                Return mvarLetra
            End Get
            Set(value As String)
                mvarLetra = value
            End Set
        End Property

        Public Property OrdenCalculo As Integer
            Get
                Return mvarOrdenCalculo
            End Get
            Set(value As Integer)
                mvarOrdenCalculo = value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to 112. This is a plain stored value, not a width the ListView applies to the
        ''' item.
        ''' </summary>
        Public Property Width As Integer
            Get
                Return mvarWidth
            End Get
            Set(value As Integer)
                mvarWidth = value
            End Set
        End Property

        Public Property SoloLectura As String
            Get
                Return mvarSoloLectura
            End Get
            Set(value As String)
                mvarSoloLectura = value
            End Set
        End Property

        Public Property EsCampoBase As String
            Get
                Return mvarEsCampoBase
            End Get
            Set(value As String)
                mvarEsCampoBase = value
            End Set
        End Property

        Public Property Relacional As String
            Get
                Return mvarRelacional
            End Get
            Set(value As String)
                mvarRelacional = value
            End Set
        End Property

        Public Property Nombre As String
            Get
                Return mvarNombre
            End Get
            Set(value As String)
                mvarNombre = value
            End Set
        End Property

        Public Property Documentacion As String
            Get
                Return mvarDocumentacion
            End Get
            Set(value As String)
                mvarDocumentacion = value
            End Set
        End Property

        Public Property idMaximo As Integer
            Get
                Return mvaridMaximo
            End Get
            Set(value As Integer)
                mvaridMaximo = value
            End Set
        End Property

        Public Property ValidacionEspecial As String
            Get
                Return mvarValidacionEspecial
            End Get
            Set(value As String)
                mvarValidacionEspecial = value
            End Set
        End Property

        Public Property FuncionEspecial As String
            Get
                Return mvarFuncionEspecial
            End Get
            Set(value As String)
                mvarFuncionEspecial = value
            End Set
        End Property

        Public Property FuncionAutomatica As String
            Get
                Return mvarFuncionAutomatica
            End Get
            Set(value As String)
                mvarFuncionAutomatica = value
            End Set
        End Property

        Public Property LinkaVista As Integer
            Get
                Return mvarLinkaVista
            End Get
            Set(value As Integer)
                mvarLinkaVista = value
            End Set
        End Property

        ''' <summary>
        ''' Copied only by setPropertiesAsThisControl; an item filled from a column keeps the
        ''' constructor's False.
        ''' </summary>
        Public Property Multilinea As Boolean
            Get
                Return mvarMultilinea
            End Get
            Set(value As Boolean)
                mvarMultilinea = value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to False through its field initialiser rather than the constructor, and both
        ''' copy methods copy it.
        ''' </summary>
        Public Property HourType As Boolean
            Get
                Return mvarHourType
            End Get
            Set(value As Boolean)
                mvarHourType = value
            End Set
        End Property

        Public Property FieldIsEmail As Integer
            Get
                Return mvarFieldIsEmail
            End Get
            Set(value As Integer)
                mvarFieldIsEmail = value
            End Set
        End Property

        ''' <summary>
        ''' The only public route to mvarLinkAlLibro, because the property and the field have
        ''' different names.
        ''' </summary>
        Public Property LinkToBook As Integer
            Get
                Return mvarLinkAlLibro
            End Get
            Set(value As Integer)
                mvarLinkAlLibro = value
            End Set
        End Property

        Public Property UseColor As Boolean
            Get
                Return mvarUseColor
            End Get
            Set(value As Boolean)
                mvarUseColor = value
            End Set
        End Property

#End Region

        ''' <summary>
        ''' Places this item in lstView: it sets the label from Descripcion, picks an icon index
        ''' from TipoCampo, adds the item, then appends TipoSec as a subitem. Call it only once per
        ''' item, because ListView.Items.Add throws when the item already belongs to a list view.
        ''' </summary>
        Public Sub addItem(lstView As ListView)
            mvarlstView = lstView
            Me.ImageIndex = 0
            Me.Text = Descripcion

            ' Trimming lets a value with leading or trailing spaces still match. For example, a
            ' TipoCampo equal to FIELD_TYPE.CHECKBOX plus a trailing space gives icon 3, and any
            ' value matching none of the four constants gives 4. The index refers to the
            ' ListView's image list, which needs at least five images for all cases to show an
            ' icon.
            Select Case TipoCampo.Trim
                Case FIELD_TYPE.TEXTBOX
                    Me.ImageIndex = 0
                Case FIELD_TYPE.DROPDOWNLIST
                    Me.ImageIndex = 1
                Case FIELD_TYPE.DATE_TIME
                    Me.ImageIndex = 2
                Case FIELD_TYPE.CHECKBOX
                    Me.ImageIndex = 3
                Case Else
                    Me.ImageIndex = 4
            End Select

            ' The item is added before its subitem. This still works because the list holds this
            ' same object, so the later subitem appears in the row.
            mvarlstView.Items.Add(Me)

            ' Subitem 0 is the item's own Text, so TipoSec becomes subitem 1 and shows in the
            ' list's second column in Details view.
            Me.SubItems.Add(TipoSec.Trim)
        End Sub

        ''' <summary>
        ''' Overwrites this item's settings with those of a form control, then fixes TipoSec to
        ''' DOCUMENTACION. NombreColumna, FieldIsEmail, LinkToBook and UseColor are not copied and
        ''' keep their current values. Calling this after addItem changes the stored values but not
        ''' the visible Text, icon or subitem.
        ''' </summary>
        Public Sub setPropertiesAsThisControl(Ctrl As CLS_Controles)
            Me.Campo_Filtro = Ctrl.Campo_Filtro
            Me.Campo_Padre = Ctrl.Campo_Padre
            Me.Configuracion = Ctrl.Configuracion
            Me.Descripcion = Ctrl.Descripcion
            Me.Documentacion = Ctrl.Documentacion
            Me.Duplicado = Ctrl.Duplicado
            Me.Es_Campo_Llave_BNG = Ctrl.Es_Campo_Llave_BNG
            ' The source property is read as esCampoBase; VB names are case-insensitive, so this
            ' matches a member spelled EsCampoBase too.
            Me.EsCampoBase = Ctrl.esCampoBase
            Me.Formula = Ctrl.Formula
            Me.FuncionAutomatica = Ctrl.FuncionAutomatica
            Me.FuncionEspecial = Ctrl.FuncionEspecial
            Me.ID = Ctrl.ID
            Me.ID_Datos = Ctrl.ID_Datos
            Me.ID_Plantilla = Ctrl.ID_Plantilla
            Me.idMaximo = Ctrl.idMaximo
            Me.Letra = Ctrl.Letra
            Me.LinkaVista = Ctrl.LinkaVista
            Me.Longitud = Ctrl.Longitud
            Me.Multiple = Ctrl.Multiple
            Me.Nombre = Ctrl.Nombre
            Me.Nombre_Campo_BNG = Ctrl.Nombre_Campo_BNG
            Me.Obligatorio = Ctrl.Obligatorio
            Me.Oculto = Ctrl.Oculto
            Me.OrdenCalculo = Ctrl.OrdenCalculo
            Me.Password = Ctrl.Password
            Me.Relacional = Ctrl.Relacional
            Me.SoloLectura = Ctrl.SoloLectura
            Me.TabIndex = Ctrl.TabIndex
            Me.Tabla_BNG = Ctrl.Tabla_BNG
            Me.TablaPassword = Ctrl.TablaPassword
            Me.TipoCampo = Ctrl.TipoCampo
            ' Not taken from the control; every item filled here gets the DOCUMENTACION constant,
            ' which addItem then shows as the subitem.
            Me.TipoSec = TIPO_DOCUMENTACION.DOCUMENTACION
            Me.Validacion = Ctrl.Validacion
            Me.ValidacionEspecial = Ctrl.ValidacionEspecial
            Me.WebService = Ctrl.WebService
            Me.Width = Ctrl.Width
            ' Multilinea is copied only in this method; the column version leaves it at the
            ' constructor's False.
            Me.Multilinea = Ctrl.Multilinea
            Me.HourType = Ctrl.HourType
        End Sub

        ''' <summary>
        ''' Overwrites this item's settings with those of a text box column and fixes TipoSec to
        ''' DETALLE. Unlike the control version, it copies NombreColumna but not EsCampoBase or
        ''' Multilinea, so those keep SI_NO.NO and False from the constructor unless already
        ''' changed. FieldIsEmail, LinkToBook and UseColor are also left untouched.
        ''' </summary>
        Public Sub setPropertiesAsThisColumn(col As CLS_TextBoxColumn)
            Me.Campo_Filtro = col.Campo_Filtro
            Me.Campo_Padre = col.Campo_Padre
            Me.Configuracion = col.Configuracion
            Me.Descripcion = col.Descripcion
            Me.Documentacion = col.Documentacion
            Me.Duplicado = col.Duplicado
            Me.Es_Campo_Llave_BNG = col.Es_Campo_Llave_BNG
            Me.Formula = col.Formula
            Me.FuncionAutomatica = col.FuncionAutomatica
            Me.FuncionEspecial = col.FuncionEspecial
            Me.ID = col.ID
            Me.ID_Datos = col.ID_Datos
            Me.ID_Plantilla = col.ID_Plantilla
            Me.idMaximo = col.idMaximo
            Me.Letra = col.Letra
            Me.LinkaVista = col.LinkaVista
            Me.Longitud = col.Longitud
            Me.Multiple = col.Multiple
            Me.Nombre = col.Nombre
            Me.Nombre_Campo_BNG = col.Nombre_Campo_BNG
            ' NombreColumna is set only here, so items filled from a control keep whatever value
            ' they already had, empty by default.
            Me.NombreColumna = col.NombreColumna
            Me.Obligatorio = col.Obligatorio
            Me.Oculto = col.Oculto
            Me.OrdenCalculo = col.OrdenCalculo
            Me.Password = col.Password
            Me.Relacional = col.Relacional
            Me.SoloLectura = col.SoloLectura
            Me.TabIndex = col.TabIndex
            Me.Tabla_BNG = col.Tabla_BNG
            Me.TablaPassword = col.TablaPassword
            Me.TipoCampo = col.TipoCampo
            ' Not taken from the column; every item filled here gets the DETALLE constant, which
            ' is how it is told apart from control-based items once shown.
            Me.TipoSec = TIPO_DOCUMENTACION.DETALLE
            Me.Validacion = col.Validacion
            Me.ValidacionEspecial = col.ValidacionEspecial
            Me.WebService = col.WebService
            Me.Width = col.Width
            ' HourType is the last value copied; nothing here refreshes the item's display, so
            ' call this before addItem.
            Me.HourType = col.HourType
        End Sub

    End Class
End Namespace
