Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars

Namespace DORVOVIK.Forms
Partial Class xPWC100012
    Inherits eBookGeneralRibbonForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.

    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As ToolTipTitleItem = New ToolTipTitleItem()
        Dim ToolTipItem1 As ToolTipItem = New ToolTipItem()
        Dim ToolTipTitleItem2 As ToolTipTitleItem = New ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem6 As ToolTipTitleItem = New ToolTipTitleItem()
        Dim ToolTipItem2 As ToolTipItem = New ToolTipItem()
        Dim ToolTipSeparatorItem10 As ToolTipSeparatorItem = New ToolTipSeparatorItem()
        Dim ToolTipTitleItem7 As ToolTipTitleItem = New ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem8 As ToolTipTitleItem = New ToolTipTitleItem()
        Dim ToolTipItem3 As ToolTipItem = New ToolTipItem()
        Dim ToolTipSeparatorItem11 As ToolTipSeparatorItem = New ToolTipSeparatorItem()
        Dim ToolTipTitleItem9 As ToolTipTitleItem = New ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem10 As ToolTipTitleItem = New ToolTipTitleItem()
        Dim ToolTipItem4 As ToolTipItem = New ToolTipItem()
        Dim ToolTipSeparatorItem12 As ToolTipSeparatorItem = New ToolTipSeparatorItem()
        Dim ToolTipTitleItem11 As ToolTipTitleItem = New ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem12 As ToolTipTitleItem = New ToolTipTitleItem()
        Dim ToolTipItem5 As ToolTipItem = New ToolTipItem()
        Dim ToolTipSeparatorItem13 As ToolTipSeparatorItem = New ToolTipSeparatorItem()
        Dim ToolTipTitleItem13 As ToolTipTitleItem = New ToolTipTitleItem()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(xPWC100012))
        Me.TwPanel3 = New Panel()
        Me.GroupBox2 = New GroupBox()
        Me.ButtonProcesar = New Button()
        Me.ButtonNuevoCalculo = New Button()
        Me.ButtonEstadisticas = New Button()
        Me.ButtonGenerarAlertas = New Button()
        Me.ButtonVariableExplicativas = New Button()
        Me.ButtonGenerarEstandar = New Button()
        Me.ButtonCalcularFrEsperadas = New Button()
        Me.ButtonEliminarCalculo = New Button()
        Me.ButtonPropiedadesVariable = New Button()
        Me.ButtonCalcularscore = New Button()
        Me.ButtonEliminarVariables = New Button()
        Me.ButtonCalcularScoreBuro = New Button()
        Me.GroupBox3 = New GroupBox()
        Me.LabelMontoDevuelto = New Label()
        Me.TextEditMontoAplicadoMonto = New ButtonEdit()
        Me.LabelMontoAplicado = New Label()
        Me.TextEditChequesDevueltos = New TextBox()
        Me.LabelChequesDevueltos = New Label()
        Me.TextEditVigentes = New TextEdit()
        Me.LinkLabelRegistrosMonto = New LinkLabel()
        Me.LinkLabelRegistrosCantidad = New LinkLabel()
        Me.ComboBoxTipo = New ComboBox()
        Me.CheckBoxFechaFija = New CheckBox()
        Me.LabelPorcentajeDevueltos = New Label()
        Me.TextEditBuscar = New TextBox()
        Me.TextBoxCantidad = New TextBox()
        Me.LabelCantidad = New Label()
        Me.TextBoxCedula = New TextBox()
        Me.LabelCedula = New Label()
        Me.TextBoxCuentas = New TextBox()
        Me.ComboBoxFormque = New ComboBox()
        Me.LabelTipo = New Label()
        Me.LabelBuscar = New Label()
        Me.LabelFormaLiquidacion = New Label()
        Me.LabelPorcentajeInteres = New Label()
        Me.TextEditFormaLiquidacion = New TextBox()
        Me.TextEditPorcentajeInteres = New TextBox()
        Me.GroupBox4 = New GroupBox()
        Me.CheckBoxIndefinida = New CheckBox()
        Me.LabelFinDesps = New Label()
        Me.LabelFin = New Label()
        Me.LabelInicio = New Label()
        Me.LabelAnos = New Label()
        Me.ComboBoxAnos = New ComboBox()
        Me.CheckBoxCol2 = New CheckBox()
        Me.CheckBoxCol4 = New CheckBox()
        Me.LabelCol3 = New Label()
        Me.ComboBoxTres = New ComboBox()
        Me.CheckBoxCol3 = New CheckBox()
        Me.LabelCol2 = New Label()
        Me.CheckBoxRangoAPP = New CheckBox()
        Me.LabelCol1 = New Label()
        Me.LabelConsultar = New Label()
        Me.ComboBoxDos = New ComboBox()
        Me.CheckBoxCol5 = New CheckBox()
        Me.LabelCol4 = New Label()
        Me.LabelCol5 = New Label()
        Me.LabelCol6 = New Label()
        Me.ComboBoxCuatro = New ComboBox()
        Me.ComboBoxCinco = New ComboBox()
        Me.CheckBoxCol1 = New CheckBox()
        Me.LabelCol7 = New Label()
        Me.LabelCol8 = New Label()
        Me.CheckBoxCol6 = New CheckBox()
        Me.ComboBoxUno = New ComboBox()
        Me.LabelCategoria = New Label()
        Me.RibbonPage1 = New RibbonPage()
        Me.RibbonPageVistas = New RibbonPageGroup()
        Me.BarButtonItemVista = New BarButtonItem()
        Me.BarButtonItemReportes = New BarButtonItem()
        Me.RibbonPageGroup1 = New RibbonPageGroup()
        Me.BarButtonItem9 = New BarButtonItem()
        Me.BarButtonItemGrabar = New BarButtonItem()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.Panel1 = New Panel()
        CType(Me.RibbonControl, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, ComponentModel.ISupportInitialize).BeginInit()
        Me.TwPanel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.TextEditMontoAplicadoMonto.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEditVigentes.Properties, ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ImageCollection1, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.PWC__20____copia
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItemVista, Me.BarButtonItemReportes, Me.BarButtonItem9, Me.BarButtonItemGrabar})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl.Size = New Size(782, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.TwPanel3)
        Me.ClientPanel.Location = New Point(0, 141)
        Me.ClientPanel.Size = New Size(782, 421)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "")
        '
        'TwPanel3
        '
        Me.TwPanel3.Controls.Add(Me.GroupBox2)
        Me.TwPanel3.Controls.Add(Me.GroupBox3)
        Me.TwPanel3.Controls.Add(Me.GroupBox4)
        Me.TwPanel3.Dock = DockStyle.Fill
        Me.TwPanel3.Location = New Point(0, 0)
        Me.TwPanel3.Name = "TwPanel3"
        Me.TwPanel3.Size = New Size(782, 421)
        Me.TwPanel3.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ButtonProcesar)
        Me.GroupBox2.Controls.Add(Me.ButtonNuevoCalculo)
        Me.GroupBox2.Controls.Add(Me.ButtonEstadisticas)
        Me.GroupBox2.Controls.Add(Me.ButtonGenerarAlertas)
        Me.GroupBox2.Controls.Add(Me.ButtonVariableExplicativas)
        Me.GroupBox2.Controls.Add(Me.ButtonGenerarEstandar)
        Me.GroupBox2.Controls.Add(Me.ButtonCalcularFrEsperadas)
        Me.GroupBox2.Controls.Add(Me.ButtonEliminarCalculo)
        Me.GroupBox2.Controls.Add(Me.ButtonPropiedadesVariable)
        Me.GroupBox2.Controls.Add(Me.ButtonCalcularscore)
        Me.GroupBox2.Controls.Add(Me.ButtonEliminarVariables)
        Me.GroupBox2.Controls.Add(Me.ButtonCalcularScoreBuro)
        Me.GroupBox2.Dock = DockStyle.Top
        Me.GroupBox2.Location = New Point(0, 186)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New Size(782, 181)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        '
        'ButtonProcesar
        '
        Me.ButtonProcesar.FlatStyle = FlatStyle.Flat
        Me.ButtonProcesar.Location = New Point(8, 17)
        Me.ButtonProcesar.Name = "ButtonProcesar"
        Me.ButtonProcesar.Size = New Size(136, 48)
        Me.ButtonProcesar.TabIndex = 0
        Me.ButtonProcesar.Text = "&Procesar"
        Me.ButtonProcesar.Visible = False
        '
        'ButtonNuevoCalculo
        '
        Me.ButtonNuevoCalculo.FlatStyle = FlatStyle.Flat
        Me.ButtonNuevoCalculo.Location = New Point(152, 16)
        Me.ButtonNuevoCalculo.Name = "ButtonNuevoCalculo"
        Me.ButtonNuevoCalculo.Size = New Size(136, 48)
        Me.ButtonNuevoCalculo.TabIndex = 1
        Me.ButtonNuevoCalculo.Text = "&Procesar"
        Me.ButtonNuevoCalculo.Visible = False
        '
        'ButtonEstadisticas
        '
        Me.ButtonEstadisticas.FlatStyle = FlatStyle.Flat
        Me.ButtonEstadisticas.Location = New Point(296, 16)
        Me.ButtonEstadisticas.Name = "ButtonEstadisticas"
        Me.ButtonEstadisticas.Size = New Size(136, 48)
        Me.ButtonEstadisticas.TabIndex = 2
        Me.ButtonEstadisticas.Text = "&Procesar"
        Me.ButtonEstadisticas.Visible = False
        '
        'ButtonGenerarAlertas
        '
        Me.ButtonGenerarAlertas.FlatStyle = FlatStyle.Flat
        Me.ButtonGenerarAlertas.Location = New Point(440, 16)
        Me.ButtonGenerarAlertas.Name = "ButtonGenerarAlertas"
        Me.ButtonGenerarAlertas.Size = New Size(136, 48)
        Me.ButtonGenerarAlertas.TabIndex = 3
        Me.ButtonGenerarAlertas.Text = "&Procesar"
        Me.ButtonGenerarAlertas.Visible = False
        '
        'ButtonVariableExplicativas
        '
        Me.ButtonVariableExplicativas.FlatStyle = FlatStyle.Flat
        Me.ButtonVariableExplicativas.Location = New Point(582, 16)
        Me.ButtonVariableExplicativas.Name = "ButtonVariableExplicativas"
        Me.ButtonVariableExplicativas.Size = New Size(136, 48)
        Me.ButtonVariableExplicativas.TabIndex = 4
        Me.ButtonVariableExplicativas.Text = "&Procesar"
        Me.ButtonVariableExplicativas.Visible = False
        '
        'ButtonGenerarEstandar
        '
        Me.ButtonGenerarEstandar.FlatStyle = FlatStyle.Flat
        Me.ButtonGenerarEstandar.Location = New Point(8, 67)
        Me.ButtonGenerarEstandar.Name = "ButtonGenerarEstandar"
        Me.ButtonGenerarEstandar.Size = New Size(136, 48)
        Me.ButtonGenerarEstandar.TabIndex = 5
        Me.ButtonGenerarEstandar.Text = "&Procesar"
        Me.ButtonGenerarEstandar.Visible = False
        '
        'ButtonCalcularFrEsperadas
        '
        Me.ButtonCalcularFrEsperadas.FlatStyle = FlatStyle.Flat
        Me.ButtonCalcularFrEsperadas.Location = New Point(152, 67)
        Me.ButtonCalcularFrEsperadas.Name = "ButtonCalcularFrEsperadas"
        Me.ButtonCalcularFrEsperadas.Size = New Size(136, 48)
        Me.ButtonCalcularFrEsperadas.TabIndex = 6
        Me.ButtonCalcularFrEsperadas.Text = "&Procesar"
        Me.ButtonCalcularFrEsperadas.Visible = False
        '
        'ButtonEliminarCalculo
        '
        Me.ButtonEliminarCalculo.FlatStyle = FlatStyle.Flat
        Me.ButtonEliminarCalculo.Location = New Point(296, 67)
        Me.ButtonEliminarCalculo.Name = "ButtonEliminarCalculo"
        Me.ButtonEliminarCalculo.Size = New Size(136, 48)
        Me.ButtonEliminarCalculo.TabIndex = 7
        Me.ButtonEliminarCalculo.Text = "&Procesar"
        Me.ButtonEliminarCalculo.Visible = False
        '
        'ButtonPropiedadesVariable
        '
        Me.ButtonPropiedadesVariable.FlatStyle = FlatStyle.Flat
        Me.ButtonPropiedadesVariable.Location = New Point(440, 67)
        Me.ButtonPropiedadesVariable.Name = "ButtonPropiedadesVariable"
        Me.ButtonPropiedadesVariable.Size = New Size(136, 48)
        Me.ButtonPropiedadesVariable.TabIndex = 8
        Me.ButtonPropiedadesVariable.Text = "&Procesar"
        Me.ButtonPropiedadesVariable.Visible = False
        '
        'ButtonCalcularscore
        '
        Me.ButtonCalcularscore.FlatStyle = FlatStyle.Flat
        Me.ButtonCalcularscore.Location = New Point(582, 66)
        Me.ButtonCalcularscore.Name = "ButtonCalcularscore"
        Me.ButtonCalcularscore.Size = New Size(136, 48)
        Me.ButtonCalcularscore.TabIndex = 9
        Me.ButtonCalcularscore.Text = "&Procesar"
        Me.ButtonCalcularscore.Visible = False
        '
        'ButtonEliminarVariables
        '
        Me.ButtonEliminarVariables.FlatStyle = FlatStyle.Flat
        Me.ButtonEliminarVariables.Location = New Point(8, 121)
        Me.ButtonEliminarVariables.Name = "ButtonEliminarVariables"
        Me.ButtonEliminarVariables.Size = New Size(136, 48)
        Me.ButtonEliminarVariables.TabIndex = 10
        Me.ButtonEliminarVariables.Text = "&Procesar"
        Me.ButtonEliminarVariables.Visible = False
        '
        'ButtonCalcularScoreBuro
        '
        Me.ButtonCalcularScoreBuro.FlatStyle = FlatStyle.Flat
        Me.ButtonCalcularScoreBuro.Location = New Point(152, 121)
        Me.ButtonCalcularScoreBuro.Name = "ButtonCalcularScoreBuro"
        Me.ButtonCalcularScoreBuro.Size = New Size(136, 48)
        Me.ButtonCalcularScoreBuro.TabIndex = 11
        Me.ButtonCalcularScoreBuro.Text = "&Procesar"
        Me.ButtonCalcularScoreBuro.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.LabelMontoDevuelto)
        Me.GroupBox3.Controls.Add(Me.TextEditChequesDevueltos)
        Me.GroupBox3.Controls.Add(Me.LabelChequesDevueltos)
        Me.GroupBox3.Controls.Add(Me.TextEditMontoAplicadoMonto)
        Me.GroupBox3.Controls.Add(Me.LabelMontoAplicado)
        Me.GroupBox3.Controls.Add(Me.TextEditVigentes)
        Me.GroupBox3.Controls.Add(Me.LinkLabelRegistrosMonto)
        Me.GroupBox3.Controls.Add(Me.LinkLabelRegistrosCantidad)
        Me.GroupBox3.Controls.Add(Me.ComboBoxTipo)
        Me.GroupBox3.Controls.Add(Me.CheckBoxFechaFija)
        Me.GroupBox3.Controls.Add(Me.LabelPorcentajeDevueltos)
        Me.GroupBox3.Controls.Add(Me.TextEditBuscar)
        Me.GroupBox3.Controls.Add(Me.TextBoxCantidad)
        Me.GroupBox3.Controls.Add(Me.LabelCantidad)
        Me.GroupBox3.Controls.Add(Me.TextBoxCedula)
        Me.GroupBox3.Controls.Add(Me.LabelCedula)
        Me.GroupBox3.Controls.Add(Me.TextBoxCuentas)
        Me.GroupBox3.Controls.Add(Me.ComboBoxFormque)
        Me.GroupBox3.Controls.Add(Me.LabelTipo)
        Me.GroupBox3.Controls.Add(Me.LabelBuscar)
        Me.GroupBox3.Controls.Add(Me.LabelFormaLiquidacion)
        Me.GroupBox3.Controls.Add(Me.LabelPorcentajeInteres)
        Me.GroupBox3.Controls.Add(Me.TextEditFormaLiquidacion)
        Me.GroupBox3.Controls.Add(Me.TextEditPorcentajeInteres)
        Me.GroupBox3.Dock = DockStyle.Top
        Me.GroupBox3.Location = New Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New Size(782, 186)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        '
        'LabelMontoDevuelto
        '
        Me.LabelMontoDevuelto.AutoSize = True
        Me.LabelMontoDevuelto.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMontoDevuelto.Location = New Point(529, 46)
        Me.LabelMontoDevuelto.Name = "LabelMontoDevuelto"
        Me.LabelMontoDevuelto.Size = New Size(52, 13)
        Me.LabelMontoDevuelto.TabIndex = 25
        Me.LabelMontoDevuelto.Text = "Comisión"
        Me.LabelMontoDevuelto.Visible = False
        '
        'TextEditMontoAplicadoMonto
        '
        Me.TextEditMontoAplicadoMonto.Location = New Point(81, 159)
        Me.TextEditMontoAplicadoMonto.MenuManager = Me.RibbonControl
        Me.TextEditMontoAplicadoMonto.Name = "TextEditMontoAplicadoMonto"
        Me.TextEditMontoAplicadoMonto.Properties.Appearance.BackColor = SystemColors.Window
        Me.TextEditMontoAplicadoMonto.Properties.Appearance.ForeColor = SystemColors.WindowText
        Me.TextEditMontoAplicadoMonto.Properties.Appearance.Options.UseBackColor = True
        Me.TextEditMontoAplicadoMonto.Properties.Appearance.Options.UseForeColor = True
        Me.TextEditMontoAplicadoMonto.Properties.BorderStyle = BorderStyles.Simple
        Me.TextEditMontoAplicadoMonto.Properties.Buttons.AddRange(New EditorButton() {New EditorButton()})
        Me.TextEditMontoAplicadoMonto.Properties.ReadOnly = True
        Me.TextEditMontoAplicadoMonto.Properties.TextEditStyle = TextEditStyles.DisableTextEditor
        Me.TextEditMontoAplicadoMonto.Size = New Size(256, 20)
        ToolTipTitleItem1.Text = "Información de Aplicado"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Sumatoria del Monto de todas las solicitudes de fondeo incluidas dentro del form" &
    "ulario actual."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "xx"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.TextEditMontoAplicadoMonto.SuperTip = SuperToolTip1
        Me.TextEditMontoAplicadoMonto.TabIndex = 6
        Me.TextEditMontoAplicadoMonto.Visible = False
        '
        'LabelMontoAplicado
        '
        Me.LabelMontoAplicado.AutoSize = True
        Me.LabelMontoAplicado.Location = New Point(11, 159)
        Me.LabelMontoAplicado.Name = "LabelMontoAplicado"
        Me.LabelMontoAplicado.Size = New Size(64, 13)
        Me.LabelMontoAplicado.TabIndex = 20
        Me.LabelMontoAplicado.Text = "No. solicitud:"
        Me.LabelMontoAplicado.Visible = False
        '
        'TextEditChequesDevueltos
        '
        Me.TextEditChequesDevueltos.Location = New Point(82, 109)
        Me.TextEditChequesDevueltos.MaxLength = 20
        Me.TextEditChequesDevueltos.Name = "TextEditChequesDevueltos"
        Me.TextEditChequesDevueltos.Size = New Size(256, 21)
        Me.TextEditChequesDevueltos.TabIndex = 4
        '
        'LabelChequesDevueltos
        '
        Me.LabelChequesDevueltos.AutoSize = True
        Me.LabelChequesDevueltos.Font = New Font("Tahoma", 8.25!)
        Me.LabelChequesDevueltos.ForeColor = Color.Black
        Me.LabelChequesDevueltos.Location = New Point(11, 112)
        Me.LabelChequesDevueltos.Name = "LabelChequesDevueltos"
        Me.LabelChequesDevueltos.Size = New Size(56, 13)
        Me.LabelChequesDevueltos.TabIndex = 22
        Me.LabelChequesDevueltos.Text = "Teléfono1:"
        '
        'TextEditVigentes
        '
        Me.TextEditVigentes.Location = New Point(81, 20)
        Me.TextEditVigentes.MenuManager = Me.RibbonControl
        Me.TextEditVigentes.Name = "TextEditVigentes"
        Me.TextEditVigentes.Properties.CharacterCasing = CharacterCasing.Upper
        Me.TextEditVigentes.Properties.MaxLength = 4
        Me.TextEditVigentes.Size = New Size(53, 20)
        Me.TextEditVigentes.TabIndex = 0
        '
        'LinkLabelRegistrosMonto
        '
        Me.LinkLabelRegistrosMonto.AutoSize = True
        Me.LinkLabelRegistrosMonto.Location = New Point(344, 117)
        Me.LinkLabelRegistrosMonto.Name = "LinkLabelRegistrosMonto"
        Me.LinkLabelRegistrosMonto.Size = New Size(40, 13)
        Me.LinkLabelRegistrosMonto.TabIndex = 11
        Me.LinkLabelRegistrosMonto.TabStop = True
        Me.LinkLabelRegistrosMonto.Text = "Monto:"
        '
        'LinkLabelRegistrosCantidad
        '
        Me.LinkLabelRegistrosCantidad.AutoSize = True
        Me.LinkLabelRegistrosCantidad.Location = New Point(344, 68)
        Me.LinkLabelRegistrosCantidad.Name = "LinkLabelRegistrosCantidad"
        Me.LinkLabelRegistrosCantidad.Size = New Size(44, 13)
        Me.LinkLabelRegistrosCantidad.TabIndex = 8
        Me.LinkLabelRegistrosCantidad.TabStop = True
        Me.LinkLabelRegistrosCantidad.Text = "Cedula:"
        '
        'ComboBoxTipo
        '
        Me.ComboBoxTipo.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBoxTipo.Location = New Point(424, 114)
        Me.ComboBoxTipo.Name = "ComboBoxTipo"
        Me.ComboBoxTipo.Size = New Size(156, 21)
        Me.ComboBoxTipo.TabIndex = 12
        '
        'CheckBoxFechaFija
        '
        Me.CheckBoxFechaFija.Location = New Point(82, 90)
        Me.CheckBoxFechaFija.Name = "CheckBoxFechaFija"
        Me.CheckBoxFechaFija.Size = New Size(258, 18)
        Me.CheckBoxFechaFija.TabIndex = 3
        Me.CheckBoxFechaFija.Text = "Formularios inactivos"
        '
        'LabelPorcentajeDevueltos
        '
        Me.LabelPorcentajeDevueltos.AutoSize = True
        Me.LabelPorcentajeDevueltos.Location = New Point(344, 93)
        Me.LabelPorcentajeDevueltos.Name = "LabelPorcentajeDevueltos"
        Me.LabelPorcentajeDevueltos.Size = New Size(32, 13)
        Me.LabelPorcentajeDevueltos.TabIndex = 15
        Me.LabelPorcentajeDevueltos.Text = "Tipo:"
        '
        'TextEditBuscar
        '
        Me.TextEditBuscar.CharacterCasing = CharacterCasing.Upper
        Me.TextEditBuscar.Location = New Point(424, 91)
        Me.TextEditBuscar.MaxLength = 4
        Me.TextEditBuscar.Name = "TextEditBuscar"
        Me.TextEditBuscar.Size = New Size(88, 21)
        Me.TextEditBuscar.TabIndex = 10
        '
        'TextBoxCantidad
        '
        Me.TextBoxCantidad.Location = New Point(81, 134)
        Me.TextBoxCantidad.MaxLength = 102
        Me.TextBoxCantidad.Name = "TextBoxCantidad"
        Me.TextBoxCantidad.Size = New Size(256, 21)
        Me.TextBoxCantidad.TabIndex = 5
        '
        'LabelCantidad
        '
        Me.LabelCantidad.AutoSize = True
        Me.LabelCantidad.Location = New Point(11, 136)
        Me.LabelCantidad.Name = "LabelCantidad"
        Me.LabelCantidad.Size = New Size(47, 13)
        Me.LabelCantidad.TabIndex = 13
        Me.LabelCantidad.Text = "E-mail 1:"
        '
        'TextBoxCedula
        '
        Me.TextBoxCedula.Location = New Point(81, 68)
        Me.TextBoxCedula.MaxLength = 100
        Me.TextBoxCedula.Name = "TextBoxCedula"
        Me.TextBoxCedula.Size = New Size(256, 21)
        Me.TextBoxCedula.TabIndex = 2
        '
        'LabelCedula
        '
        Me.LabelCedula.AutoSize = True
        Me.LabelCedula.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
        Me.LabelCedula.ForeColor = Color.Red
        Me.LabelCedula.Location = New Point(11, 69)
        Me.LabelCedula.Name = "LabelCedula"
        Me.LabelCedula.Size = New Size(51, 13)
        Me.LabelCedula.TabIndex = 12
        Me.LabelCedula.Text = "Api Paterno:"
        '
        'TextBoxCuentas
        '
        Me.TextBoxCuentas.CharacterCasing = CharacterCasing.Upper
        Me.TextBoxCuentas.Location = New Point(424, 20)
        Me.TextBoxCuentas.MaxLength = 10
        Me.TextBoxCuentas.Name = "TextBoxCuentas"
        Me.TextBoxCuentas.Size = New Size(88, 21)
        Me.TextBoxCuentas.TabIndex = 7
        '
        'ComboBoxFormque
        '
        Me.ComboBoxFormque.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBoxFormque.Location = New Point(424, 66)
        Me.ComboBoxFormque.Name = "ComboBoxFormque"
        Me.ComboBoxFormque.Size = New Size(156, 21)
        Me.ComboBoxFormque.TabIndex = 9
        '
        'LabelTipo
        '
        Me.LabelTipo.AutoSize = True
        Me.LabelTipo.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
        Me.LabelTipo.ForeColor = Color.Red
        Me.LabelTipo.Location = New Point(344, 22)
        Me.LabelTipo.Name = "LabelTipo"
        Me.LabelTipo.Size = New Size(56, 13)
        Me.LabelTipo.TabIndex = 0
        Me.LabelTipo.Text = "Cuentas 1:"
        '
        'LabelBuscar
        '
        Me.LabelBuscar.AutoSize = True
        Me.LabelBuscar.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
        Me.LabelBuscar.ForeColor = Color.Red
        Me.LabelBuscar.Location = New Point(11, 20)
        Me.LabelBuscar.Name = "LabelBuscar"
        Me.LabelBuscar.Size = New Size(60, 13)
        Me.LabelBuscar.TabIndex = 2
        Me.LabelBuscar.Text = "No. Form.:"
        '
        'LabelFormaLiquidacion
        '
        Me.LabelFormaLiquidacion.AutoSize = True
        Me.LabelFormaLiquidacion.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
        Me.LabelFormaLiquidacion.ForeColor = Color.Red
        Me.LabelFormaLiquidacion.Location = New Point(344, 45)
        Me.LabelFormaLiquidacion.Name = "LabelFormaLiquidacion"
        Me.LabelFormaLiquidacion.Size = New Size(75, 13)
        Me.LabelFormaLiquidacion.TabIndex = 4
        Me.LabelFormaLiquidacion.Text = "Sec. Económico:"
        '
        'LabelPorcentajeInteres
        '
        Me.LabelPorcentajeInteres.AutoSize = True
        Me.LabelPorcentajeInteres.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
        Me.LabelPorcentajeInteres.ForeColor = Color.Red
        Me.LabelPorcentajeInteres.Location = New Point(11, 44)
        Me.LabelPorcentajeInteres.Name = "LabelPorcentajeInteres"
        Me.LabelPorcentajeInteres.Size = New Size(57, 13)
        Me.LabelPorcentajeInteres.TabIndex = 1
        Me.LabelPorcentajeInteres.Text = "Nombre(s):"
        '
        'TextEditFormaLiquidacion
        '
        Me.TextEditFormaLiquidacion.Location = New Point(424, 43)
        Me.TextEditFormaLiquidacion.MaxLength = 50
        Me.TextEditFormaLiquidacion.Name = "TextEditFormaLiquidacion"
        Me.TextEditFormaLiquidacion.PasswordChar = "*"c
        Me.TextEditFormaLiquidacion.Size = New Size(88, 21)
        Me.TextEditFormaLiquidacion.TabIndex = 8
        '
        'TextEditPorcentajeInteres
        '
        Me.TextEditPorcentajeInteres.CharacterCasing = CharacterCasing.Upper
        Me.TextEditPorcentajeInteres.Location = New Point(81, 44)
        Me.TextEditPorcentajeInteres.MaxLength = 50
        Me.TextEditPorcentajeInteres.Name = "TextEditPorcentajeInteres"
        Me.TextEditPorcentajeInteres.Size = New Size(256, 21)
        Me.TextEditPorcentajeInteres.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckBoxIndefinida)
        Me.GroupBox4.Controls.Add(Me.LabelFinDesps)
        Me.GroupBox4.Controls.Add(Me.LabelFin)
        Me.GroupBox4.Controls.Add(Me.LabelInicio)
        Me.GroupBox4.Controls.Add(Me.LabelAnos)
        Me.GroupBox4.Controls.Add(Me.ComboBoxAnos)
        Me.GroupBox4.Controls.Add(Me.CheckBoxCol2)
        Me.GroupBox4.Controls.Add(Me.CheckBoxCol4)
        Me.GroupBox4.Controls.Add(Me.LabelCol3)
        Me.GroupBox4.Controls.Add(Me.ComboBoxTres)
        Me.GroupBox4.Controls.Add(Me.CheckBoxCol3)
        Me.GroupBox4.Controls.Add(Me.LabelCol2)
        Me.GroupBox4.Controls.Add(Me.CheckBoxRangoAPP)
        Me.GroupBox4.Controls.Add(Me.LabelCol1)
        Me.GroupBox4.Controls.Add(Me.LabelConsultar)
        Me.GroupBox4.Controls.Add(Me.ComboBoxDos)
        Me.GroupBox4.Controls.Add(Me.CheckBoxCol5)
        Me.GroupBox4.Controls.Add(Me.LabelCol4)
        Me.GroupBox4.Controls.Add(Me.LabelCol5)
        Me.GroupBox4.Controls.Add(Me.LabelCol6)
        Me.GroupBox4.Controls.Add(Me.ComboBoxCuatro)
        Me.GroupBox4.Controls.Add(Me.ComboBoxCinco)
        Me.GroupBox4.Controls.Add(Me.CheckBoxCol1)
        Me.GroupBox4.Controls.Add(Me.LabelCol7)
        Me.GroupBox4.Controls.Add(Me.LabelCol8)
        Me.GroupBox4.Controls.Add(Me.CheckBoxCol6)
        Me.GroupBox4.Controls.Add(Me.ComboBoxUno)
        Me.GroupBox4.Controls.Add(Me.LabelCategoria)
        Me.GroupBox4.Dock = DockStyle.Bottom
        Me.GroupBox4.Location = New Point(0, 367)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New Size(782, 84)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        '
        'CheckBoxIndefinida
        '
        Me.CheckBoxIndefinida.Location = New Point(16, 22)
        Me.CheckBoxIndefinida.Name = "CheckBoxIndefinida"
        Me.CheckBoxIndefinida.Size = New Size(250, 24)
        Me.CheckBoxIndefinida.TabIndex = 28
        Me.CheckBoxIndefinida.Text = "Contactar"
        '
        'LabelFinDesps
        '
        Me.LabelFinDesps.AutoSize = True
        Me.LabelFinDesps.Location = New Point(512, 56)
        Me.LabelFinDesps.Name = "LabelFinDesps"
        Me.LabelFinDesps.Size = New Size(11, 13)
        Me.LabelFinDesps.TabIndex = 27
        Me.LabelFinDesps.Text = "Y"
        '
        'LabelFin
        '
        Me.LabelFin.AutoSize = True
        Me.LabelFin.Location = New Point(384, 56)
        Me.LabelFin.Name = "LabelFin"
        Me.LabelFin.Size = New Size(11, 13)
        Me.LabelFin.TabIndex = 26
        Me.LabelFin.Text = "Y"
        '
        'LabelInicio
        '
        Me.LabelInicio.AutoSize = True
        Me.LabelInicio.Location = New Point(336, 16)
        Me.LabelInicio.Name = "LabelInicio"
        Me.LabelInicio.Size = New Size(18, 13)
        Me.LabelInicio.TabIndex = 15
        Me.LabelInicio.Text = "De:"
        '
        'LabelAnos
        '
        Me.LabelAnos.AutoSize = True
        Me.LabelAnos.Location = New Point(280, 59)
        Me.LabelAnos.Name = "LabelAnos"
        Me.LabelAnos.Size = New Size(42, 13)
        Me.LabelAnos.TabIndex = 7
        Me.LabelAnos.Text = "Año(s)"
        '
        'ComboBoxAnos
        '
        Me.ComboBoxAnos.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBoxAnos.Location = New Point(464, 56)
        Me.ComboBoxAnos.Name = "ComboBoxAnos"
        Me.ComboBoxAnos.Size = New Size(48, 21)
        Me.ComboBoxAnos.TabIndex = 24
        '
        'CheckBoxCol2
        '
        Me.CheckBoxCol2.Checked = True
        Me.CheckBoxCol2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxCol2.Location = New Point(400, 32)
        Me.CheckBoxCol2.Name = "CheckBoxCol2"
        Me.CheckBoxCol2.Size = New Size(16, 16)
        Me.CheckBoxCol2.TabIndex = 17
        '
        'CheckBoxCol4
        '
        Me.CheckBoxCol4.Checked = True
        Me.CheckBoxCol4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxCol4.Location = New Point(491, 31)
        Me.CheckBoxCol4.Name = "CheckBoxCol4"
        Me.CheckBoxCol4.Size = New Size(16, 16)
        Me.CheckBoxCol4.TabIndex = 20
        '
        'LabelCol3
        '
        Me.LabelCol3.AutoSize = True
        Me.LabelCol3.Location = New Point(520, 16)
        Me.LabelCol3.Name = "LabelCol3"
        Me.LabelCol3.Size = New Size(28, 13)
        Me.LabelCol3.TabIndex = 21
        Me.LabelCol3.Text = "Estatus"
        '
        'ComboBoxTres
        '
        Me.ComboBoxTres.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBoxTres.Location = New Point(336, 56)
        Me.ComboBoxTres.Name = "ComboBoxTres"
        Me.ComboBoxTres.Size = New Size(48, 21)
        Me.ComboBoxTres.TabIndex = 22
        '
        'CheckBoxCol3
        '
        Me.CheckBoxCol3.Checked = True
        Me.CheckBoxCol3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxCol3.Location = New Point(368, 32)
        Me.CheckBoxCol3.Name = "CheckBoxCol3"
        Me.CheckBoxCol3.Size = New Size(16, 16)
        Me.CheckBoxCol3.TabIndex = 16
        '
        'LabelCol2
        '
        Me.LabelCol2.AutoSize = True
        Me.LabelCol2.Location = New Point(400, 16)
        Me.LabelCol2.Name = "LabelCol2"
        Me.LabelCol2.Size = New Size(17, 13)
        Me.LabelCol2.TabIndex = 17
        Me.LabelCol2.Text = "U1"
        '
        'CheckBoxRangoAPP
        '
        Me.CheckBoxRangoAPP.Checked = True
        Me.CheckBoxRangoAPP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxRangoAPP.Location = New Point(336, 32)
        Me.CheckBoxRangoAPP.Name = "CheckBoxRangoAPP"
        Me.CheckBoxRangoAPP.Size = New Size(16, 16)
        Me.CheckBoxRangoAPP.TabIndex = 15
        '
        'LabelCol1
        '
        Me.LabelCol1.AutoSize = True
        Me.LabelCol1.Location = New Point(16, 59)
        Me.LabelCol1.Name = "LabelCol1"
        Me.LabelCol1.Size = New Size(61, 13)
        Me.LabelCol1.TabIndex = 1
        Me.LabelCol1.Text = "Fec./Hrs. A:"
        '
        'LabelConsultar
        '
        Me.LabelConsultar.AutoSize = True
        Me.LabelConsultar.Location = New Point(152, 59)
        Me.LabelConsultar.Name = "LabelConsultar"
        Me.LabelConsultar.Size = New Size(15, 13)
        Me.LabelConsultar.TabIndex = 3
        Me.LabelConsultar.Text = "A:"
        '
        'ComboBoxDos
        '
        Me.ComboBoxDos.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBoxDos.Location = New Point(396, 56)
        Me.ComboBoxDos.Name = "ComboBoxDos"
        Me.ComboBoxDos.Size = New Size(48, 21)
        Me.ComboBoxDos.TabIndex = 23
        '
        'CheckBoxCol5
        '
        Me.CheckBoxCol5.Checked = True
        Me.CheckBoxCol5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxCol5.Location = New Point(432, 32)
        Me.CheckBoxCol5.Name = "CheckBoxCol5"
        Me.CheckBoxCol5.Size = New Size(16, 16)
        Me.CheckBoxCol5.TabIndex = 18
        '
        'LabelCol4
        '
        Me.LabelCol4.AutoSize = True
        Me.LabelCol4.Location = New Point(432, 16)
        Me.LabelCol4.Name = "LabelCol4"
        Me.LabelCol4.Size = New Size(18, 13)
        Me.LabelCol4.TabIndex = 18
        Me.LabelCol4.Text = "Ut1"
        '
        'LabelCol5
        '
        Me.LabelCol5.AutoSize = True
        Me.LabelCol5.Location = New Point(448, 59)
        Me.LabelCol5.Name = "LabelCol5"
        Me.LabelCol5.Size = New Size(13, 13)
        Me.LabelCol5.TabIndex = 24
        Me.LabelCol5.Text = "A:"
        '
        'LabelCol6
        '
        Me.LabelCol6.AutoSize = True
        Me.LabelCol6.Location = New Point(464, 16)
        Me.LabelCol6.Name = "LabelCol6"
        Me.LabelCol6.Size = New Size(15, 13)
        Me.LabelCol6.TabIndex = 19
        Me.LabelCol6.Text = "C1"
        '
        'ComboBoxCuatro
        '
        Me.ComboBoxCuatro.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBoxCuatro.Location = New Point(524, 56)
        Me.ComboBoxCuatro.Name = "ComboBoxCuatro"
        Me.ComboBoxCuatro.Size = New Size(48, 21)
        Me.ComboBoxCuatro.TabIndex = 25
        '
        'ComboBoxCinco
        '
        Me.ComboBoxCinco.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBoxCinco.Location = New Point(176, 56)
        Me.ComboBoxCinco.Name = "ComboBoxCinco"
        Me.ComboBoxCinco.Size = New Size(48, 21)
        Me.ComboBoxCinco.TabIndex = 14
        '
        'CheckBoxCol1
        '
        Me.CheckBoxCol1.Checked = True
        Me.CheckBoxCol1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxCol1.Location = New Point(464, 31)
        Me.CheckBoxCol1.Name = "CheckBoxCol1"
        Me.CheckBoxCol1.Size = New Size(16, 16)
        Me.CheckBoxCol1.TabIndex = 19
        '
        'LabelCol7
        '
        Me.LabelCol7.AutoSize = True
        Me.LabelCol7.Location = New Point(488, 16)
        Me.LabelCol7.Name = "LabelCol7"
        Me.LabelCol7.Size = New Size(25, 13)
        Me.LabelCol7.TabIndex = 20
        Me.LabelCol7.Text = ""
        '
        'LabelCol8
        '
        Me.LabelCol8.AutoSize = True
        Me.LabelCol8.Location = New Point(280, 32)
        Me.LabelCol8.Name = "LabelCol8"
        Me.LabelCol8.Size = New Size(34, 13)
        Me.LabelCol8.TabIndex = 6
        Me.LabelCol8.Text = ""
        '
        'CheckBoxCol6
        '
        Me.CheckBoxCol6.Checked = True
        Me.CheckBoxCol6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxCol6.Location = New Point(520, 31)
        Me.CheckBoxCol6.Name = "CheckBoxCol6"
        Me.CheckBoxCol6.Size = New Size(16, 16)
        Me.CheckBoxCol6.TabIndex = 21
        '
        'ComboBoxUno
        '
        Me.ComboBoxUno.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboBoxUno.Location = New Point(96, 56)
        Me.ComboBoxUno.Name = "ComboBoxUno"
        Me.ComboBoxUno.Size = New Size(48, 21)
        Me.ComboBoxUno.TabIndex = 13
        '
        'LabelCategoria
        '
        Me.LabelCategoria.AutoSize = True
        Me.LabelCategoria.Location = New Point(368, 16)
        Me.LabelCategoria.Name = "LabelCategoria"
        Me.LabelCategoria.Size = New Size(21, 13)
        Me.LabelCategoria.TabIndex = 16
        Me.LabelCategoria.Text = "Con"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New RibbonPageGroup() {Me.RibbonPageVistas, Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = ""
        '
        'RibbonPageVistas
        '
        Me.RibbonPageVistas.ItemLinks.Add(Me.BarButtonItemVista)
        Me.RibbonPageVistas.ItemLinks.Add(Me.BarButtonItemReportes)
        Me.RibbonPageVistas.Name = "RibbonPageVistas"
        Me.RibbonPageVistas.Text = ""
        '
        'BarButtonItemVista
        '
        Me.BarButtonItemVista.Caption = ""
        Me.BarButtonItemVista.Description = ""
        Me.BarButtonItemVista.Id = 8
        Me.BarButtonItemVista.ImageOptions.LargeImageIndex = 8
        Me.BarButtonItemVista.Name = "BarButtonItemVista"
        ToolTipTitleItem6.Text = ""
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = ""
        ToolTipTitleItem7.LeftIndent = 6
        ToolTipTitleItem7.Text = "xx"
        SuperToolTip2.Items.Add(ToolTipTitleItem6)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip2.Items.Add(ToolTipTitleItem7)
        Me.BarButtonItemVista.SuperTip = SuperToolTip2
        '
        'BarButtonItemReportes
        '
        Me.BarButtonItemReportes.Caption = ""
        Me.BarButtonItemReportes.Description = ""
        Me.BarButtonItemReportes.Enabled = False
        Me.BarButtonItemReportes.Id = 9
        Me.BarButtonItemReportes.ImageOptions.LargeImageIndex = 0
        Me.BarButtonItemReportes.Name = "BarButtonItemReportes"
        ToolTipTitleItem8.Text = ""
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = ""
        ToolTipTitleItem9.LeftIndent = 6
        ToolTipTitleItem9.Text = "xx"
        SuperToolTip3.Items.Add(ToolTipTitleItem8)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip3.Items.Add(ToolTipTitleItem9)
        Me.BarButtonItemReportes.SuperTip = SuperToolTip3
        Me.BarButtonItemReportes.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem9)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItemGrabar)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = ""
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = ""
        Me.BarButtonItem9.Description = ""
        Me.BarButtonItem9.Id = 10
        Me.BarButtonItem9.ImageOptions.LargeImageIndex = 6
        Me.BarButtonItem9.Name = "BarButtonItem9"
        ToolTipTitleItem10.Text = ""
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = ""
        ToolTipTitleItem11.LeftIndent = 6
        ToolTipTitleItem11.Text = "xx"
        SuperToolTip4.Items.Add(ToolTipTitleItem10)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem12)
        SuperToolTip4.Items.Add(ToolTipTitleItem11)
        Me.BarButtonItem9.SuperTip = SuperToolTip4
        '
        'BarButtonItemGrabar
        '
        Me.BarButtonItemGrabar.Caption = ""
        Me.BarButtonItemGrabar.Description = ""
        Me.BarButtonItemGrabar.Id = 11
        Me.BarButtonItemGrabar.ImageOptions.LargeImageIndex = 7
        Me.BarButtonItemGrabar.Name = "BarButtonItemGrabar"
        ToolTipTitleItem12.Text = ""
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = ""
        ToolTipTitleItem13.LeftIndent = 6
        ToolTipTitleItem13.Text = "xx"
        SuperToolTip5.Items.Add(ToolTipTitleItem12)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem13)
        SuperToolTip5.Items.Add(ToolTipTitleItem13)
        Me.BarButtonItemGrabar.SuperTip = SuperToolTip5
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "service.ico")
        Me.ImageCollection1.Images.SetKeyName(1, "server_add.png")
        Me.ImageCollection1.Images.SetKeyName(2, "server.png")
        Me.ImageCollection1.Images.SetKeyName(3, "database_lightning.png")
        Me.ImageCollection1.Images.SetKeyName(4, "page_excel.png")
        Me.ImageCollection1.Images.SetKeyName(5, "table_refresh.png")
        Me.ImageCollection1.Images.SetKeyName(6, "database_relation.png")
        Me.ImageCollection1.Images.SetKeyName(7, "database_gear.png")
        Me.ImageCollection1.Images.SetKeyName(8, "database_refresh.png")
        '
        'Panel1
        '
        Me.Panel1.Location = New Point(515, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New Size(10, 10)
        Me.Panel1.TabIndex = 26
        '
        'xPWC100012
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.ClientSize = New Size(782, 616)
        Me.DescripcionFormulario = "Formulario para ejecutar los diferentes procesos."
        Me.FechaCreacionFormulario = New Date(2019, 11, 26, 0, 0, 0, 0)
        Me.IconOptions.Icon = CType(resources.GetObject("xPWC100012.IconOptions.Icon"), Icon)
        Me.KeyPreview = True
        Me.Name = "xPWC100012"
        Me.ProgramadorAutor = "Juan Pérez"
        Me.Text = "Ejecutar Simulaciones - Planes de Comportamiento"
        CType(Me.RibbonControl, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, ComponentModel.ISupportInitialize).EndInit()
        Me.TwPanel3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.TextEditMontoAplicadoMonto.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEditVigentes.Properties, ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.ImageCollection1, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TwPanel3 As Panel
    Friend WithEvents ButtonProcesar As Button
    Friend WithEvents ButtonNuevoCalculo As Button
    Friend WithEvents ButtonEstadisticas As Button
    Friend WithEvents ButtonGenerarAlertas As Button
    Friend WithEvents ButtonVariableExplicativas As Button
    Friend WithEvents ButtonGenerarEstandar As Button
    Friend WithEvents ButtonCalcularFrEsperadas As Button
    Friend WithEvents ButtonEliminarCalculo As Button
    Friend WithEvents ButtonPropiedadesVariable As Button
    Friend WithEvents ButtonCalcularscore As Button
    Friend WithEvents ButtonEliminarVariables As Button
    Friend WithEvents ButtonCalcularScoreBuro As Button
    Friend WithEvents LabelMontoDevuelto As Label
    Friend WithEvents TextEditMontoAplicadoMonto As ButtonEdit
    Friend WithEvents LabelMontoAplicado As Label
    Friend WithEvents TextEditChequesDevueltos As TextBox
    Friend WithEvents LabelChequesDevueltos As Label
    Friend WithEvents TextEditVigentes As TextEdit
    Friend WithEvents LinkLabelRegistrosMonto As LinkLabel
    Friend WithEvents LinkLabelRegistrosCantidad As LinkLabel
    Friend WithEvents ComboBoxTipo As ComboBox
    Friend WithEvents CheckBoxFechaFija As CheckBox
    Friend WithEvents LabelPorcentajeDevueltos As Label
    Friend WithEvents TextEditBuscar As TextBox
    Friend WithEvents TextBoxCantidad As TextBox
    Friend WithEvents LabelCantidad As Label
    Friend WithEvents TextBoxCedula As TextBox
    Friend WithEvents LabelCedula As Label
    Friend WithEvents TextBoxCuentas As TextBox
    Friend WithEvents ComboBoxFormque As ComboBox
    Friend WithEvents LabelTipo As Label
    Friend WithEvents LabelBuscar As Label
    Friend WithEvents LabelFormaLiquidacion As Label
    Friend WithEvents LabelPorcentajeInteres As Label
    Friend WithEvents TextEditFormaLiquidacion As TextBox
    Friend WithEvents TextEditPorcentajeInteres As TextBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents CheckBoxIndefinida As CheckBox
    Friend WithEvents LabelFinDesps As Label
    Friend WithEvents LabelFin As Label
    Friend WithEvents LabelInicio As Label
    Friend WithEvents LabelAnos As Label
    Friend WithEvents ComboBoxAnos As ComboBox
    Friend WithEvents CheckBoxCol2 As CheckBox
    Friend WithEvents CheckBoxCol4 As CheckBox
    Friend WithEvents LabelCol3 As Label
    Friend WithEvents ComboBoxTres As ComboBox
    Friend WithEvents CheckBoxCol3 As CheckBox
    Friend WithEvents LabelCol2 As Label
    Friend WithEvents CheckBoxRangoAPP As CheckBox
    Friend WithEvents LabelCol1 As Label
    Friend WithEvents LabelConsultar As Label
    Friend WithEvents ComboBoxDos As ComboBox
    Friend WithEvents CheckBoxCol5 As CheckBox
    Friend WithEvents LabelCol4 As Label
    Friend WithEvents LabelCol5 As Label
    Friend WithEvents LabelCol6 As Label
    Friend WithEvents ComboBoxCuatro As ComboBox
    Friend WithEvents ComboBoxCinco As ComboBox
    Friend WithEvents CheckBoxCol1 As CheckBox
    Friend WithEvents LabelCol7 As Label
    Friend WithEvents LabelCol8 As Label
    Friend WithEvents CheckBoxCol6 As CheckBox
    Friend WithEvents ComboBoxUno As ComboBox
    Friend WithEvents LabelCategoria As Label
    Friend WithEvents RibbonPage1 As RibbonPage
    Friend WithEvents RibbonPageVistas As RibbonPageGroup
    Friend WithEvents BarButtonItemVista As BarButtonItem
    Friend WithEvents BarButtonItemReportes As BarButtonItem
    Friend WithEvents RibbonPageGroup1 As RibbonPageGroup
    Friend WithEvents BarButtonItem9 As BarButtonItem
    Friend WithEvents BarButtonItemGrabar As BarButtonItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents Panel1 As Panel
End Class
End Namespace
