Partial Class xfrm_Teclas
    Inherits eBookGeneralRibbonForm

    ' Nothing built the panel nor joined its Load: the constructor does both.
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler Load, AddressOf xfrm_Teclas_Load
    End Sub

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xfrm_Teclas))
        Me.lcg_MainTree = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lci_MainRibbon = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SBCliente = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel26 = New System.Windows.Forms.LinkLabel()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.SB_GenDecretos = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkGenerarDecreto = New System.Windows.Forms.LinkLabel()
        Me.LLGenDec = New DevExpress.XtraEditors.LabelControl()
        Me.SB_GenContCB5 = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LblgenSAT = New DevExpress.XtraEditors.LabelControl()
        Me.SB_DSAT = New DevExpress.XtraEditors.LabelControl()
        Me.SBCorreos = New DevExpress.XtraEditors.SimpleButton()
        Me.lblCorreos = New DevExpress.XtraEditors.LabelControl()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LabelControl2 = New System.Windows.Forms.LinkLabel()
        Me.SBBuscWB = New DevExpress.XtraEditors.LabelControl()
        Me.LinkBuscarWB = New DevExpress.XtraEditors.SimpleButton()
        Me.LB_WBNA = New DevExpress.XtraEditors.LabelControl()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LB_GWQ = New DevExpress.XtraEditors.LabelControl()
        Me.LB_csb = New DevExpress.XtraEditors.SimpleButton()
        Me.SB_FacGRT = New DevExpress.XtraEditors.LabelControl()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LB_provincial = New DevExpress.XtraEditors.LabelControl()
        Me.SB_FacGficos = New DevExpress.XtraEditors.SimpleButton()
        Me.SB_cin = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel18 = New System.Windows.Forms.LinkLabel()
        Me.LB_facgen = New System.Windows.Forms.LinkLabel()
        Me.SB_facgraf = New DevExpress.XtraEditors.SimpleButton()
        Me.SB_FacSOW = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel30 = New System.Windows.Forms.LinkLabel()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.LB_Usuarios = New DevExpress.XtraEditors.LabelControl()
        Me.LB_ManPaisesVer = New DevExpress.XtraEditors.LabelControl()
        Me.LB_ManDivisas = New DevExpress.XtraEditors.LabelControl()
        Me.LB_Paises = New DevExpress.XtraEditors.LabelControl()
        Me.LB_ManChequesClientes = New DevExpress.XtraEditors.LabelControl()
        Me.LB_ManChequesProveedores = New DevExpress.XtraEditors.LabelControl()
        Me.LB_ManEmpresas = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.SB_Usuarios = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel()
        Me.SB_Empresas = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.SB_ManPaisesVer = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel()
        Me.SB_MD = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel12 = New System.Windows.Forms.LinkLabel()
        Me.SB_Paises = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.SB_ManChequesClientes = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.SB_ManChequesProveedores = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel21 = New System.Windows.Forms.LinkLabel()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ImageCollection11 = New DevExpress.Utils.ImageCollection()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.LinkLabel13 = New System.Windows.Forms.LinkLabel()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.SB_provincial = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel16 = New System.Windows.Forms.LinkLabel()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.SB_ListaFact = New DevExpress.XtraEditors.SimpleButton()
        Me.LB_ListaFact = New System.Windows.Forms.LinkLabel()
        Me.LB_lista_fact = New DevExpress.XtraEditors.LabelControl()
        Me.SB_Facturadora = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel25 = New System.Windows.Forms.LinkLabel()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LB_matfin = New DevExpress.XtraEditors.LabelControl()
        Me.LB_facgraf = New DevExpress.XtraEditors.SimpleButton()
        Me.LB_cin = New DevExpress.XtraEditors.LabelControl()
        Me.LinkLabel31 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel17 = New System.Windows.Forms.LinkLabel()
        Me.LB_Facturadora = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.LB_POTUR = New DevExpress.XtraEditors.LabelControl()
        Me.LinkLabel19 = New System.Windows.Forms.LinkLabel()
        Me.LB_fact = New DevExpress.XtraEditors.LabelControl()
        Me.SB_FacMates = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LinkLabel20 = New System.Windows.Forms.LinkLabel()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.SB_POTUR = New DevExpress.XtraEditors.SimpleButton()
        Me.SB_MatFin = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel36 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel37 = New System.Windows.Forms.LinkLabel()
        Me.SB_Fact = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel15 = New System.Windows.Forms.LinkLabel()
        Me.PanelControl24 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.SB_REPIFA = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel34 = New System.Windows.Forms.LinkLabel()
        Me.SBIFA = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel35 = New System.Windows.Forms.LinkLabel()
        Me.SB_PayControl = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel14 = New System.Windows.Forms.LinkLabel()
        Me.SB_FacProvincial = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel27 = New System.Windows.Forms.LinkLabel()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.SB_BUSF = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkBUSFI = New System.Windows.Forms.LinkLabel()
        Me.LB_regFinan = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel32 = New System.Windows.Forms.LinkLabel()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel22 = New System.Windows.Forms.LinkLabel()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl3.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.PanelControl24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl24.SuspendLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(782, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.LayoutControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 499)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Calculator-icon - Copy.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "icono-stock-wallet-money.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "2d1455e72942fd2413da216683a6082efe201f9286d15eb92f179d154c4c8520-5.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "icono-resultados.png")
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Controls.Add(Me.PanelControl1)
        Me.LayoutControl3.Controls.Add(Me.PanelControl2)
        Me.LayoutControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl3.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl3.Root = Me.LayoutControlGroup1
        Me.LayoutControl3.Size = New System.Drawing.Size(774, 489)
        Me.LayoutControl3.TabIndex = 5
        Me.LayoutControl3.Text = "LayoutControl3"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SBCliente)
        Me.PanelControl1.Controls.Add(Me.LinkLabel26)
        Me.PanelControl1.Controls.Add(Me.LabelControl16)
        Me.PanelControl1.Controls.Add(Me.SB_GenDecretos)
        Me.PanelControl1.Controls.Add(Me.LinkGenerarDecreto)
        Me.PanelControl1.Controls.Add(Me.LLGenDec)
        Me.PanelControl1.Controls.Add(Me.SB_GenContCB5)
        Me.PanelControl1.Controls.Add(Me.LinkLabel2)
        Me.PanelControl1.Controls.Add(Me.LblgenSAT)
        Me.PanelControl1.Controls.Add(Me.SB_DSAT)
        Me.PanelControl1.Controls.Add(Me.SBCorreos)
        Me.PanelControl1.Controls.Add(Me.lblCorreos)
        Me.PanelControl1.Controls.Add(Me.LinkLabel1)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.SBBuscWB)
        Me.PanelControl1.Controls.Add(Me.LinkBuscarWB)
        Me.PanelControl1.Controls.Add(Me.LB_WBNA)
        Me.PanelControl1.Controls.Add(Me.LinkLabel3)
        Me.PanelControl1.Controls.Add(Me.LB_GWQ)
        Me.PanelControl1.Controls.Add(Me.LB_csb)
        Me.PanelControl1.Controls.Add(Me.SB_FacGRT)
        Me.PanelControl1.Controls.Add(Me.LinkLabel4)
        Me.PanelControl1.Controls.Add(Me.LB_provincial)
        Me.PanelControl1.Controls.Add(Me.SB_FacGficos)
        Me.PanelControl1.Controls.Add(Me.SB_cin)
        Me.PanelControl1.Controls.Add(Me.LinkLabel18)
        Me.PanelControl1.Controls.Add(Me.LB_facgen)
        Me.PanelControl1.Controls.Add(Me.SB_facgraf)
        Me.PanelControl1.Controls.Add(Me.SB_FacSOW)
        Me.PanelControl1.Controls.Add(Me.LinkLabel30)
        Me.PanelControl1.Location = New System.Drawing.Point(400, 24)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(350, 322)
        Me.PanelControl1.TabIndex = 5
        '
        'SBCliente
        '
        Me.SBCliente.ImageIndex = 26
        Me.SBCliente.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SBCliente.Location = New System.Drawing.Point(111, 66)
        Me.SBCliente.Name = "SBCliente"
        Me.SBCliente.Size = New System.Drawing.Size(42, 23)
        Me.SBCliente.TabIndex = 63
        '
        'LinkLabel26
        '
        Me.LinkLabel26.AutoSize = True
        Me.LinkLabel26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel26.Location = New System.Drawing.Point(16, 66)
        Me.LinkLabel26.Name = "LinkLabel26"
        Me.LinkLabel26.Size = New System.Drawing.Size(38, 14)
        Me.LinkLabel26.TabIndex = 62
        Me.LinkLabel26.TabStop = True
        Me.LinkLabel26.Text = "Buscar"
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Location = New System.Drawing.Point(168, 66)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(164, 14)
        Me.LabelControl16.TabIndex = 64
        Me.LabelControl16.Text = "Buscar Cliente o Contacto en SAT"
        '
        'SB_GenDecretos
        '
        Me.SB_GenDecretos.ImageIndex = 20
        Me.SB_GenDecretos.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_GenDecretos.Location = New System.Drawing.Point(111, 36)
        Me.SB_GenDecretos.Name = "SB_GenDecretos"
        Me.SB_GenDecretos.Size = New System.Drawing.Size(42, 23)
        Me.SB_GenDecretos.TabIndex = 60
        '
        'LinkGenerarDecreto
        '
        Me.LinkGenerarDecreto.AutoSize = True
        Me.LinkGenerarDecreto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkGenerarDecreto.Location = New System.Drawing.Point(16, 36)
        Me.LinkGenerarDecreto.Name = "LinkGenerarDecreto"
        Me.LinkGenerarDecreto.Size = New System.Drawing.Size(94, 14)
        Me.LinkGenerarDecreto.TabIndex = 59
        Me.LinkGenerarDecreto.TabStop = True
        Me.LinkGenerarDecreto.Text = "Generar Decreto"
        '
        'LLGenDec
        '
        Me.LLGenDec.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LLGenDec.Location = New System.Drawing.Point(168, 36)
        Me.LLGenDec.Name = "LLGenDec"
        Me.LLGenDec.Size = New System.Drawing.Size(101, 14)
        Me.LLGenDec.TabIndex = 61
        Me.LLGenDec.Text = "Generar Decreto"
        '
        'SB_GenContCB5
        '
        Me.SB_GenContCB5.ImageIndex = 19
        Me.SB_GenContCB5.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_GenContCB5.Location = New System.Drawing.Point(111, 6)
        Me.SB_GenContCB5.Name = "SB_GenContCB5"
        Me.SB_GenContCB5.Size = New System.Drawing.Size(42, 23)
        Me.SB_GenContCB5.TabIndex = 57
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(16, 6)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(94, 14)
        Me.LinkLabel2.TabIndex = 56
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Clientes Directos"
        '
        'LblgenSAT
        '
        Me.LblgenSAT.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblgenSAT.Location = New System.Drawing.Point(168, 6)
        Me.LblgenSAT.Name = "LblgenSAT"
        Me.LblgenSAT.Size = New System.Drawing.Size(50, 14)
        Me.LblgenSAT.TabIndex = 58
        Me.LblgenSAT.Text = "Contactos"
        '
        'SB_DSAT
        '
        Me.SB_DSAT.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SB_DSAT.Location = New System.Drawing.Point(168, 275)
        Me.SB_DSAT.Name = "SB_DSAT"
        Me.SB_DSAT.Size = New System.Drawing.Size(148, 14)
        Me.SB_DSAT.TabIndex = 55
        Me.SB_DSAT.Text = "Correos a Base de Datos SAT"
        '
        'SBCorreos
        '
        Me.SBCorreos.ImageIndex = 9
        Me.SBCorreos.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SBCorreos.Location = New System.Drawing.Point(111, 95)
        Me.SBCorreos.Name = "SBCorreos"
        Me.SBCorreos.Size = New System.Drawing.Size(42, 23)
        Me.SBCorreos.TabIndex = 33
        '
        'lblCorreos
        '
        Me.lblCorreos.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCorreos.Location = New System.Drawing.Point(168, 244)
        Me.lblCorreos.Name = "lblCorreos"
        Me.lblCorreos.Size = New System.Drawing.Size(56, 14)
        Me.lblCorreos.TabIndex = 54
        Me.lblCorreos.Text = "Campañas"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(16, 95)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(38, 14)
        Me.LinkLabel1.TabIndex = 32
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Correos"
        '
        'LabelControl2
        '
        Me.LabelControl2.AutoSize = True
        Me.LabelControl2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Location = New System.Drawing.Point(16, 124)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl2.TabIndex = 34
        Me.LabelControl2.TabStop = True
        Me.LabelControl2.Text = "Buscar"
        '
        'SBBuscWB
        '
        Me.SBBuscWB.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SBBuscWB.Location = New System.Drawing.Point(168, 215)
        Me.SBBuscWB.Name = "SBBuscWB"
        Me.SBBuscWB.Size = New System.Drawing.Size(123, 14)
        Me.SBBuscWB.TabIndex = 52
        Me.SBBuscWB.Text = "Buscar Web Base"
        '
        'LinkBuscarWB
        '
        Me.LinkBuscarWB.ImageIndex = 7
        Me.LinkBuscarWB.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.LinkBuscarWB.Location = New System.Drawing.Point(111, 124)
        Me.LinkBuscarWB.Name = "LinkBuscarWB"
        Me.LinkBuscarWB.Size = New System.Drawing.Size(42, 23)
        Me.LinkBuscarWB.TabIndex = 35
        '
        'LB_WBNA
        '
        Me.LB_WBNA.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_WBNA.Location = New System.Drawing.Point(168, 186)
        Me.LB_WBNA.Name = "LB_WBNA"
        Me.LB_WBNA.Size = New System.Drawing.Size(142, 14)
        Me.LB_WBNA.TabIndex = 51
        Me.LB_WBNA.Text = "Web Base No Atendida"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(16, 155)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(38, 14)
        Me.LinkLabel3.TabIndex = 36
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Buscar"
        '
        'LB_GWQ
        '
        Me.LB_GWQ.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_GWQ.Location = New System.Drawing.Point(168, 155)
        Me.LB_GWQ.Name = "LB_GWQ"
        Me.LB_GWQ.Size = New System.Drawing.Size(126, 14)
        Me.LB_GWQ.TabIndex = 50
        Me.LB_GWQ.Text = "Generar Web Qualified"
        '
        'LB_csb
        '
        Me.LB_csb.ImageIndex = 8
        Me.LB_csb.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.LB_csb.Location = New System.Drawing.Point(111, 155)
        Me.LB_csb.Name = "LB_csb"
        Me.LB_csb.Size = New System.Drawing.Size(42, 23)
        Me.LB_csb.TabIndex = 37
        '
        'SB_FacGRT
        '
        Me.SB_FacGRT.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SB_FacGRT.Location = New System.Drawing.Point(168, 124)
        Me.SB_FacGRT.Name = "SB_FacGRT"
        Me.SB_FacGRT.Size = New System.Drawing.Size(134, 14)
        Me.SB_FacGRT.TabIndex = 49
        Me.SB_FacGRT.Text = "Facturación Agencias"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.Location = New System.Drawing.Point(16, 186)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(38, 14)
        Me.LinkLabel4.TabIndex = 38
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Buscar"
        '
        'LB_provincial
        '
        Me.LB_provincial.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_provincial.Location = New System.Drawing.Point(168, 95)
        Me.LB_provincial.Name = "LB_provincial"
        Me.LB_provincial.Size = New System.Drawing.Size(162, 14)
        Me.LB_provincial.TabIndex = 48
        Me.LB_provincial.Text = "Provincial Facturación"
        '
        'SB_FacGficos
        '
        Me.SB_FacGficos.ImageIndex = 10
        Me.SB_FacGficos.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_FacGficos.Location = New System.Drawing.Point(111, 186)
        Me.SB_FacGficos.Name = "SB_FacGficos"
        Me.SB_FacGficos.Size = New System.Drawing.Size(42, 23)
        Me.SB_FacGficos.TabIndex = 39
        '
        'SB_cin
        '
        Me.SB_cin.ImageIndex = 15
        Me.SB_cin.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_cin.Location = New System.Drawing.Point(111, 275)
        Me.SB_cin.Name = "SB_cin"
        Me.SB_cin.Size = New System.Drawing.Size(42, 23)
        Me.SB_cin.TabIndex = 47
        '
        'LinkLabel18
        '
        Me.LinkLabel18.AutoSize = True
        Me.LinkLabel18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel18.Location = New System.Drawing.Point(16, 215)
        Me.LinkLabel18.Name = "LinkLabel18"
        Me.LinkLabel18.Size = New System.Drawing.Size(38, 14)
        Me.LinkLabel18.TabIndex = 40
        Me.LinkLabel18.TabStop = True
        Me.LinkLabel18.Text = "Serv. Est"
        '
        'LB_facgen
        '
        Me.LB_facgen.AutoSize = True
        Me.LB_facgen.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_facgen.Location = New System.Drawing.Point(16, 275)
        Me.LB_facgen.Name = "LB_facgen"
        Me.LB_facgen.Size = New System.Drawing.Size(45, 14)
        Me.LB_facgen.TabIndex = 46
        Me.LB_facgen.TabStop = True
        Me.LB_facgen.Text = "PayPal"
        '
        'SB_facgraf
        '
        Me.SB_facgraf.ImageIndex = 16
        Me.SB_facgraf.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_facgraf.Location = New System.Drawing.Point(111, 215)
        Me.SB_facgraf.Name = "SB_facgraf"
        Me.SB_facgraf.Size = New System.Drawing.Size(42, 23)
        Me.SB_facgraf.TabIndex = 41
        '
        'SB_FacSOW
        '
        Me.SB_FacSOW.ImageIndex = 12
        Me.SB_FacSOW.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_FacSOW.Location = New System.Drawing.Point(111, 244)
        Me.SB_FacSOW.Name = "SB_FacSOW"
        Me.SB_FacSOW.Size = New System.Drawing.Size(42, 23)
        Me.SB_FacSOW.TabIndex = 45
        '
        'LinkLabel30
        '
        Me.LinkLabel30.AutoSize = True
        Me.LinkLabel30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel30.Location = New System.Drawing.Point(16, 244)
        Me.LinkLabel30.Name = "LinkLabel30"
        Me.LinkLabel30.Size = New System.Drawing.Size(45, 14)
        Me.LinkLabel30.TabIndex = 44
        Me.LinkLabel30.TabStop = True
        Me.LinkLabel30.Text = "Cl_Ind"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.LB_Usuarios)
        Me.PanelControl2.Controls.Add(Me.LB_ManPaisesVer)
        Me.PanelControl2.Controls.Add(Me.LB_ManDivisas)
        Me.PanelControl2.Controls.Add(Me.LB_Paises)
        Me.PanelControl2.Controls.Add(Me.LB_ManChequesClientes)
        Me.PanelControl2.Controls.Add(Me.LB_ManChequesProveedores)
        Me.PanelControl2.Controls.Add(Me.LB_ManEmpresas)
        Me.PanelControl2.Controls.Add(Me.LabelControl5)
        Me.PanelControl2.Controls.Add(Me.SB_Usuarios)
        Me.PanelControl2.Controls.Add(Me.LinkLabel10)
        Me.PanelControl2.Controls.Add(Me.SB_Empresas)
        Me.PanelControl2.Controls.Add(Me.LinkLabel9)
        Me.PanelControl2.Controls.Add(Me.SB_ManPaisesVer)
        Me.PanelControl2.Controls.Add(Me.LinkLabel11)
        Me.PanelControl2.Controls.Add(Me.SB_MD)
        Me.PanelControl2.Controls.Add(Me.LinkLabel12)
        Me.PanelControl2.Controls.Add(Me.SB_Paises)
        Me.PanelControl2.Controls.Add(Me.LinkLabel5)
        Me.PanelControl2.Controls.Add(Me.SB_ManChequesClientes)
        Me.PanelControl2.Controls.Add(Me.LinkLabel6)
        Me.PanelControl2.Controls.Add(Me.SB_ManChequesProveedores)
        Me.PanelControl2.Controls.Add(Me.LinkLabel21)
        Me.PanelControl2.Controls.Add(Me.SimpleButton3)
        Me.PanelControl2.Controls.Add(Me.LinkLabel7)
        Me.PanelControl2.Location = New System.Drawing.Point(24, 24)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(348, 322)
        Me.PanelControl2.TabIndex = 4
        '
        'LB_Usuarios
        '
        Me.LB_Usuarios.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_Usuarios.Location = New System.Drawing.Point(199, 215)
        Me.LB_Usuarios.Name = "LB_Usuarios"
        Me.LB_Usuarios.Size = New System.Drawing.Size(26, 14)
        Me.LB_Usuarios.TabIndex = 31
        Me.LB_Usuarios.Text = "Loc."
        '
        'LB_ManPaisesVer
        '
        Me.LB_ManPaisesVer.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_ManPaisesVer.Location = New System.Drawing.Point(199, 186)
        Me.LB_ManPaisesVer.Name = "LB_ManPaisesVer"
        Me.LB_ManPaisesVer.Size = New System.Drawing.Size(47, 14)
        Me.LB_ManPaisesVer.TabIndex = 30
        Me.LB_ManPaisesVer.Text = "Clientes"
        '
        'LB_ManDivisas
        '
        Me.LB_ManDivisas.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_ManDivisas.Location = New System.Drawing.Point(199, 157)
        Me.LB_ManDivisas.Name = "LB_ManDivisas"
        Me.LB_ManDivisas.Size = New System.Drawing.Size(136, 14)
        Me.LB_ManDivisas.TabIndex = 29
        Me.LB_ManDivisas.Text = "Catálogo de Facturación"
        '
        'LB_Paises
        '
        Me.LB_Paises.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_Paises.Location = New System.Drawing.Point(199, 126)
        Me.LB_Paises.Name = "LB_Paises"
        Me.LB_Paises.Size = New System.Drawing.Size(133, 14)
        Me.LB_Paises.TabIndex = 28
        Me.LB_Paises.Text = "Asignar Depto. Cuentas"
        '
        'LB_ManChequesClientes
        '
        Me.LB_ManChequesClientes.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_ManChequesClientes.Location = New System.Drawing.Point(199, 95)
        Me.LB_ManChequesClientes.Name = "LB_ManChequesClientes"
        Me.LB_ManChequesClientes.Size = New System.Drawing.Size(64, 14)
        Me.LB_ManChequesClientes.TabIndex = 27
        Me.LB_ManChequesClientes.Text = "Ico Central"
        '
        'LB_ManChequesProveedores
        '
        Me.LB_ManChequesProveedores.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_ManChequesProveedores.Location = New System.Drawing.Point(199, 66)
        Me.LB_ManChequesProveedores.Name = "LB_ManChequesProveedores"
        Me.LB_ManChequesProveedores.Size = New System.Drawing.Size(60, 14)
        Me.LB_ManChequesProveedores.TabIndex = 26
        Me.LB_ManChequesProveedores.Text = "Ico Local"
        '
        'LB_ManEmpresas
        '
        Me.LB_ManEmpresas.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_ManEmpresas.Location = New System.Drawing.Point(199, 36)
        Me.LB_ManEmpresas.Name = "LB_ManEmpresas"
        Me.LB_ManEmpresas.Size = New System.Drawing.Size(62, 14)
        Me.LB_ManEmpresas.TabIndex = 25
        Me.LB_ManEmpresas.Text = "Empresas"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Location = New System.Drawing.Point(199, 6)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl5.TabIndex = 24
        Me.LabelControl5.Text = "PayControl"
        '
        'SB_Usuarios
        '
        Me.SB_Usuarios.ImageIndex = 23
        Me.SB_Usuarios.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_Usuarios.Location = New System.Drawing.Point(121, 215)
        Me.SB_Usuarios.Name = "SB_Usuarios"
        Me.SB_Usuarios.Size = New System.Drawing.Size(42, 23)
        Me.SB_Usuarios.TabIndex = 23
        '
        'LinkLabel10
        '
        Me.LinkLabel10.AutoSize = True
        Me.LinkLabel10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel10.Location = New System.Drawing.Point(6, 215)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Size = New System.Drawing.Size(81, 14)
        Me.LinkLabel10.TabIndex = 21
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Text = "PViernes/Hoja"
        '
        'SB_Empresas
        '
        Me.SB_Empresas.ImageIndex = 14
        Me.SB_Empresas.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_Empresas.Location = New System.Drawing.Point(121, 186)
        Me.SB_Empresas.Name = "SB_Empresas"
        Me.SB_Empresas.Size = New System.Drawing.Size(42, 23)
        Me.SB_Empresas.TabIndex = 20
        '
        'LinkLabel9
        '
        Me.LinkLabel9.AutoSize = True
        Me.LinkLabel9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel9.Location = New System.Drawing.Point(6, 186)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(82, 14)
        Me.LinkLabel9.TabIndex = 18
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "Carga Comisión"
        '
        'SB_ManPaisesVer
        '
        Me.SB_ManPaisesVer.ImageIndex = 24
        Me.SB_ManPaisesVer.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_ManPaisesVer.Location = New System.Drawing.Point(121, 157)
        Me.SB_ManPaisesVer.Name = "SB_ManPaisesVer"
        Me.SB_ManPaisesVer.Size = New System.Drawing.Size(42, 23)
        Me.SB_ManPaisesVer.TabIndex = 17
        '
        'LinkLabel11
        '
        Me.LinkLabel11.AutoSize = True
        Me.LinkLabel11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel11.Location = New System.Drawing.Point(6, 157)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(80, 14)
        Me.LinkLabel11.TabIndex = 15
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "Catalogos Gen"
        '
        'SB_MD
        '
        Me.SB_MD.ImageIndex = 25
        Me.SB_MD.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_MD.Location = New System.Drawing.Point(121, 126)
        Me.SB_MD.Name = "SB_MD"
        Me.SB_MD.Size = New System.Drawing.Size(42, 23)
        Me.SB_MD.TabIndex = 14
        '
        'LinkLabel12
        '
        Me.LinkLabel12.AutoSize = True
        Me.LinkLabel12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel12.Location = New System.Drawing.Point(6, 126)
        Me.LinkLabel12.Name = "LinkLabel12"
        Me.LinkLabel12.Size = New System.Drawing.Size(81, 14)
        Me.LinkLabel12.TabIndex = 12
        Me.LinkLabel12.TabStop = True
        Me.LinkLabel12.Text = "Monedas Div."
        '
        'SB_Paises
        '
        Me.SB_Paises.ImageIndex = 3
        Me.SB_Paises.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_Paises.Location = New System.Drawing.Point(121, 95)
        Me.SB_Paises.Name = "SB_Paises"
        Me.SB_Paises.Size = New System.Drawing.Size(42, 23)
        Me.SB_Paises.TabIndex = 11
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel5.Location = New System.Drawing.Point(6, 95)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(81, 14)
        Me.LinkLabel5.TabIndex = 9
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Países/Ciudad"
        '
        'SB_ManChequesClientes
        '
        Me.SB_ManChequesClientes.ImageIndex = 21
        Me.SB_ManChequesClientes.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_ManChequesClientes.Location = New System.Drawing.Point(121, 66)
        Me.SB_ManChequesClientes.Name = "SB_ManChequesClientes"
        Me.SB_ManChequesClientes.Size = New System.Drawing.Size(42, 23)
        Me.SB_ManChequesClientes.TabIndex = 8
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel6.Location = New System.Drawing.Point(6, 66)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(82, 14)
        Me.LinkLabel6.TabIndex = 6
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "BMV/MarketInf"
        '
        'SB_ManChequesProveedores
        '
        Me.SB_ManChequesProveedores.ImageIndex = 0
        Me.SB_ManChequesProveedores.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_ManChequesProveedores.Location = New System.Drawing.Point(121, 36)
        Me.SB_ManChequesProveedores.Name = "SB_ManChequesProveedores"
        Me.SB_ManChequesProveedores.Size = New System.Drawing.Size(42, 23)
        Me.SB_ManChequesProveedores.TabIndex = 5
        '
        'LinkLabel21
        '
        Me.LinkLabel21.AutoSize = True
        Me.LinkLabel21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel21.Location = New System.Drawing.Point(6, 36)
        Me.LinkLabel21.Name = "LinkLabel21"
        Me.LinkLabel21.Size = New System.Drawing.Size(81, 14)
        Me.LinkLabel21.TabIndex = 3
        Me.LinkLabel21.TabStop = True
        Me.LinkLabel21.Text = "Nueva Facturación"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.ImageIndex = 1
        Me.SimpleButton3.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButton3.Location = New System.Drawing.Point(121, 6)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(42, 23)
        Me.SimpleButton3.TabIndex = 2
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel7.Location = New System.Drawing.Point(6, 6)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(83, 14)
        Me.LinkLabel7.TabIndex = 0
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "Registro Usuario"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4, Me.LayoutControlGroup5, Me.LayoutControlItem2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(774, 489)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(376, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(378, 350)
        Me.LayoutControlGroup4.Text = "LayoutControlGroup4"
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.PanelControl1
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(354, 326)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(376, 350)
        Me.LayoutControlGroup5.Text = "LayoutControlGroup5"
        Me.LayoutControlGroup5.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.PanelControl2
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(352, 326)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 350)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(754, 119)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'ImageCollection11
        '
        Me.ImageCollection11.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageCollection11.ImageStream = CType(resources.GetObject("ImageCollection11.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection11.Images.SetKeyName(0, "70d7da6100932aa1f3cb1cd047bdf3e56b76b9ded0422ec056e1822389f8a5f1.png")
        Me.ImageCollection11.Images.SetKeyName(1, "f12f91d659daa703bb96f6663bfaff8dd5d834f53baea760839d24eb72453dac.png")
        Me.ImageCollection11.Images.SetKeyName(2, "aca7da728b7380ee89d491911679f6b8e308f2b07c03a35b76f4eb9faa6225c4.png")
        Me.ImageCollection11.Images.SetKeyName(3, "Capa 1.png")
        Me.ImageCollection11.Images.SetKeyName(4, "30218627705d8ee71f2f7cfc6884a55cae1c6825e914afd868e3defa8ce4b09d.png")
        Me.ImageCollection11.Images.SetKeyName(5, "00d8877f49e6d64b3102fc016fdd66d9 - copia.png")
        Me.ImageCollection11.Images.SetKeyName(6, "izito_faq.png")
        Me.ImageCollection11.Images.SetKeyName(7, "images.png")
        Me.ImageCollection11.Images.SetKeyName(8, "Capa 2 copia.png")
        Me.ImageCollection11.Images.SetKeyName(9, "Capa 3 copia.png")
        Me.ImageCollection11.Images.SetKeyName(10, "800px-Three_paper_files_grey.svg copia.png")
        Me.ImageCollection11.Images.SetKeyName(11, "icon_shop.png")
        Me.ImageCollection11.Images.SetKeyName(12, "icon_newsletter.png")
        Me.ImageCollection11.Images.SetKeyName(13, "icon_CallHist.png")
        Me.ImageCollection11.Images.SetKeyName(14, "icon_Asigna.png")
        Me.ImageCollection11.Images.SetKeyName(15, "image15.png")
        Me.ImageCollection11.Images.SetKeyName(16, "icono_buscar.png")
        Me.ImageCollection11.Images.SetKeyName(17, "images (3) copia.png")
        Me.ImageCollection11.Images.SetKeyName(18, "7.png")
        Me.ImageCollection11.Images.SetKeyName(19, "image19.png")
        Me.ImageCollection11.Images.SetKeyName(20, "image20.png")
        Me.ImageCollection11.Images.SetKeyName(21, "image21.png")
        Me.ImageCollection11.Images.SetKeyName(22, "icon_Asigna.png")
        Me.ImageCollection11.Images.SetKeyName(23, "image23.png")
        Me.ImageCollection11.Images.SetKeyName(24, "image24.png")
        Me.ImageCollection11.Images.SetKeyName(25, "image25.png")
        Me.ImageCollection11.Images.SetKeyName(26, "image26.png")
        Me.ImageCollection11.Images.SetKeyName(27, "image27.png")
        Me.ImageCollection11.Images.SetKeyName(28, "image28.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.PanelControl5)
        Me.LayoutControl1.Controls.Add(Me.PanelControl3)
        Me.LayoutControl1.Controls.Add(Me.PanelControl24)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup2
        Me.LayoutControl1.Size = New System.Drawing.Size(782, 499)
        Me.LayoutControl1.TabIndex = 6
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.LinkLabel13)
        Me.PanelControl5.Controls.Add(Me.PictureEdit1)
        Me.PanelControl5.Location = New System.Drawing.Point(12, 369)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(758, 118)
        Me.PanelControl5.TabIndex = 6
        '
        'LinkLabel13
        '
        Me.LinkLabel13.AutoSize = True
        Me.LinkLabel13.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel13.Location = New System.Drawing.Point(299, 49)
        Me.LinkLabel13.Name = "LinkLabel13"
        Me.LinkLabel13.Size = New System.Drawing.Size(292, 19)
        Me.LinkLabel13.TabIndex = 1
        Me.LinkLabel13.TabStop = True
        Me.LinkLabel13.Text = "Folio Sin Resultados"
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = CType(resources.GetObject("PictureEdit1.EditValue"), Object)
        Me.PictureEdit1.Location = New System.Drawing.Point(225, 35)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit1.Size = New System.Drawing.Size(58, 52)
        Me.PictureEdit1.TabIndex = 0
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.SB_provincial)
        Me.PanelControl3.Controls.Add(Me.LinkLabel16)
        Me.PanelControl3.Controls.Add(Me.LabelControl28)
        Me.PanelControl3.Controls.Add(Me.SB_ListaFact)
        Me.PanelControl3.Controls.Add(Me.LB_ListaFact)
        Me.PanelControl3.Controls.Add(Me.LB_lista_fact)
        Me.PanelControl3.Controls.Add(Me.SB_Facturadora)
        Me.PanelControl3.Controls.Add(Me.LinkLabel25)
        Me.PanelControl3.Controls.Add(Me.LabelControl29)
        Me.PanelControl3.Controls.Add(Me.LB_matfin)
        Me.PanelControl3.Controls.Add(Me.LB_facgraf)
        Me.PanelControl3.Controls.Add(Me.LB_cin)
        Me.PanelControl3.Controls.Add(Me.LinkLabel31)
        Me.PanelControl3.Controls.Add(Me.LinkLabel17)
        Me.PanelControl3.Controls.Add(Me.LB_Facturadora)
        Me.PanelControl3.Controls.Add(Me.SimpleButton4)
        Me.PanelControl3.Controls.Add(Me.LB_POTUR)
        Me.PanelControl3.Controls.Add(Me.LinkLabel19)
        Me.PanelControl3.Controls.Add(Me.LB_fact)
        Me.PanelControl3.Controls.Add(Me.SB_FacMates)
        Me.PanelControl3.Controls.Add(Me.LabelControl10)
        Me.PanelControl3.Controls.Add(Me.LinkLabel20)
        Me.PanelControl3.Controls.Add(Me.LabelControl27)
        Me.PanelControl3.Controls.Add(Me.SB_POTUR)
        Me.PanelControl3.Controls.Add(Me.SB_MatFin)
        Me.PanelControl3.Controls.Add(Me.LinkLabel36)
        Me.PanelControl3.Controls.Add(Me.LinkLabel37)
        Me.PanelControl3.Controls.Add(Me.SB_Fact)
        Me.PanelControl3.Controls.Add(Me.SimpleButton5)
        Me.PanelControl3.Controls.Add(Me.LinkLabel15)
        Me.PanelControl3.Location = New System.Drawing.Point(404, 24)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(354, 329)
        Me.PanelControl3.TabIndex = 5
        '
        'SB_provincial
        '
        Me.SB_provincial.ImageIndex = 26
        Me.SB_provincial.ImageList = Me.ImageCollection11
        Me.SB_provincial.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_provincial.Location = New System.Drawing.Point(111, 66)
        Me.SB_provincial.Name = "SB_provincial"
        Me.SB_provincial.Size = New System.Drawing.Size(42, 23)
        Me.SB_provincial.TabIndex = 63
        '
        'LinkLabel16
        '
        Me.LinkLabel16.AutoSize = True
        Me.LinkLabel16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel16.Location = New System.Drawing.Point(16, 66)
        Me.LinkLabel16.Name = "LinkLabel16"
        Me.LinkLabel16.Size = New System.Drawing.Size(38, 14)
        Me.LinkLabel16.TabIndex = 62
        Me.LinkLabel16.TabStop = True
        Me.LinkLabel16.Text = "Buscar"
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl28.Location = New System.Drawing.Point(168, 66)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(164, 14)
        Me.LabelControl28.TabIndex = 64
        Me.LabelControl28.Text = "Buscar Cliente o Contacto en SAT"
        '
        'SB_ListaFact
        '
        Me.SB_ListaFact.ImageIndex = 20
        Me.SB_ListaFact.ImageList = Me.ImageCollection11
        Me.SB_ListaFact.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_ListaFact.Location = New System.Drawing.Point(111, 36)
        Me.SB_ListaFact.Name = "SB_ListaFact"
        Me.SB_ListaFact.Size = New System.Drawing.Size(42, 23)
        Me.SB_ListaFact.TabIndex = 60
        '
        'LB_ListaFact
        '
        Me.LB_ListaFact.AutoSize = True
        Me.LB_ListaFact.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_ListaFact.Location = New System.Drawing.Point(16, 36)
        Me.LB_ListaFact.Name = "LB_ListaFact"
        Me.LB_ListaFact.Size = New System.Drawing.Size(94, 14)
        Me.LB_ListaFact.TabIndex = 59
        Me.LB_ListaFact.TabStop = True
        Me.LB_ListaFact.Text = "Generar Decreto"
        '
        'LB_lista_fact
        '
        Me.LB_lista_fact.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_lista_fact.Location = New System.Drawing.Point(168, 36)
        Me.LB_lista_fact.Name = "LB_lista_fact"
        Me.LB_lista_fact.Size = New System.Drawing.Size(101, 14)
        Me.LB_lista_fact.TabIndex = 61
        Me.LB_lista_fact.Text = "Generar Decreto"
        '
        'SB_Facturadora
        '
        Me.SB_Facturadora.ImageIndex = 19
        Me.SB_Facturadora.ImageList = Me.ImageCollection11
        Me.SB_Facturadora.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_Facturadora.Location = New System.Drawing.Point(111, 6)
        Me.SB_Facturadora.Name = "SB_Facturadora"
        Me.SB_Facturadora.Size = New System.Drawing.Size(42, 23)
        Me.SB_Facturadora.TabIndex = 57
        '
        'LinkLabel25
        '
        Me.LinkLabel25.AutoSize = True
        Me.LinkLabel25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel25.Location = New System.Drawing.Point(16, 6)
        Me.LinkLabel25.Name = "LinkLabel25"
        Me.LinkLabel25.Size = New System.Drawing.Size(94, 14)
        Me.LinkLabel25.TabIndex = 56
        Me.LinkLabel25.TabStop = True
        Me.LinkLabel25.Text = "Clientes Directos"
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.Location = New System.Drawing.Point(168, 6)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(113, 14)
        Me.LabelControl29.TabIndex = 58
        Me.LabelControl29.Text = "Punto Vta"
        '
        'LB_matfin
        '
        Me.LB_matfin.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_matfin.Location = New System.Drawing.Point(168, 275)
        Me.LB_matfin.Name = "LB_matfin"
        Me.LB_matfin.Size = New System.Drawing.Size(111, 14)
        Me.LB_matfin.TabIndex = 55
        Me.LB_matfin.Text = "Mat. Payment Method"
        '
        'LB_facgraf
        '
        Me.LB_facgraf.ImageIndex = 9
        Me.LB_facgraf.ImageList = Me.ImageCollection11
        Me.LB_facgraf.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.LB_facgraf.Location = New System.Drawing.Point(111, 95)
        Me.LB_facgraf.Name = "LB_facgraf"
        Me.LB_facgraf.Size = New System.Drawing.Size(42, 23)
        Me.LB_facgraf.TabIndex = 33
        '
        'LB_cin
        '
        Me.LB_cin.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_cin.Location = New System.Drawing.Point(168, 244)
        Me.LB_cin.Name = "LB_cin"
        Me.LB_cin.Size = New System.Drawing.Size(56, 14)
        Me.LB_cin.TabIndex = 54
        Me.LB_cin.Text = "Campañas"
        '
        'LinkLabel31
        '
        Me.LinkLabel31.AutoSize = True
        Me.LinkLabel31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel31.Location = New System.Drawing.Point(16, 95)
        Me.LinkLabel31.Name = "LinkLabel31"
        Me.LinkLabel31.Size = New System.Drawing.Size(38, 14)
        Me.LinkLabel31.TabIndex = 32
        Me.LinkLabel31.TabStop = True
        Me.LinkLabel31.Text = "Correos"
        '
        'LinkLabel17
        '
        Me.LinkLabel17.AutoSize = True
        Me.LinkLabel17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel17.Location = New System.Drawing.Point(16, 124)
        Me.LinkLabel17.Name = "LinkLabel17"
        Me.LinkLabel17.Size = New System.Drawing.Size(38, 14)
        Me.LinkLabel17.TabIndex = 34
        Me.LinkLabel17.TabStop = True
        Me.LinkLabel17.Text = "Buscar"
        '
        'LB_Facturadora
        '
        Me.LB_Facturadora.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_Facturadora.Location = New System.Drawing.Point(168, 215)
        Me.LB_Facturadora.Name = "LB_Facturadora"
        Me.LB_Facturadora.Size = New System.Drawing.Size(163, 14)
        Me.LB_Facturadora.TabIndex = 52
        Me.LB_Facturadora.Text = "Notificación"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.ImageIndex = 7
        Me.SimpleButton4.ImageList = Me.ImageCollection11
        Me.SimpleButton4.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButton4.Location = New System.Drawing.Point(111, 124)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(42, 23)
        Me.SimpleButton4.TabIndex = 35
        '
        'LB_POTUR
        '
        Me.LB_POTUR.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_POTUR.Location = New System.Drawing.Point(168, 186)
        Me.LB_POTUR.Name = "LB_POTUR"
        Me.LB_POTUR.Size = New System.Drawing.Size(142, 14)
        Me.LB_POTUR.TabIndex = 51
        Me.LB_POTUR.Text = "Web Base No Atendida"
        '
        'LinkLabel19
        '
        Me.LinkLabel19.AutoSize = True
        Me.LinkLabel19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel19.Location = New System.Drawing.Point(16, 155)
        Me.LinkLabel19.Name = "LinkLabel19"
        Me.LinkLabel19.Size = New System.Drawing.Size(38, 14)
        Me.LinkLabel19.TabIndex = 36
        Me.LinkLabel19.TabStop = True
        Me.LinkLabel19.Text = "Buscar"
        '
        'LB_fact
        '
        Me.LB_fact.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB_fact.Location = New System.Drawing.Point(168, 155)
        Me.LB_fact.Name = "LB_fact"
        Me.LB_fact.Size = New System.Drawing.Size(136, 14)
        Me.LB_fact.TabIndex = 50
        Me.LB_fact.Text = "Factura PV"
        '
        'SB_FacMates
        '
        Me.SB_FacMates.ImageIndex = 8
        Me.SB_FacMates.ImageList = Me.ImageCollection11
        Me.SB_FacMates.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_FacMates.Location = New System.Drawing.Point(111, 155)
        Me.SB_FacMates.Name = "SB_FacMates"
        Me.SB_FacMates.Size = New System.Drawing.Size(42, 23)
        Me.SB_FacMates.TabIndex = 37
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Location = New System.Drawing.Point(168, 124)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(134, 14)
        Me.LabelControl10.TabIndex = 49
        Me.LabelControl10.Text = "Facturación Agencias"
        '
        'LinkLabel20
        '
        Me.LinkLabel20.AutoSize = True
        Me.LinkLabel20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel20.Location = New System.Drawing.Point(16, 186)
        Me.LinkLabel20.Name = "LinkLabel20"
        Me.LinkLabel20.Size = New System.Drawing.Size(38, 14)
        Me.LinkLabel20.TabIndex = 38
        Me.LinkLabel20.TabStop = True
        Me.LinkLabel20.Text = "Buscar"
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl27.Location = New System.Drawing.Point(168, 95)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(162, 14)
        Me.LabelControl27.TabIndex = 48
        Me.LabelControl27.Text = "Provincial Facturación"
        '
        'SB_POTUR
        '
        Me.SB_POTUR.ImageIndex = 10
        Me.SB_POTUR.ImageList = Me.ImageCollection11
        Me.SB_POTUR.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_POTUR.Location = New System.Drawing.Point(111, 186)
        Me.SB_POTUR.Name = "SB_POTUR"
        Me.SB_POTUR.Size = New System.Drawing.Size(42, 23)
        Me.SB_POTUR.TabIndex = 39
        '
        'LB_MatFin
        '
        Me.SB_MatFin.ImageIndex = 15
        Me.SB_MatFin.ImageList = Me.ImageCollection11
        Me.SB_MatFin.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_MatFin.Location = New System.Drawing.Point(111, 275)
        Me.SB_MatFin.Name = "LB_MatFin"
        Me.SB_MatFin.Size = New System.Drawing.Size(42, 23)
        Me.SB_MatFin.TabIndex = 47
        '
        'LinkLabel36
        '
        Me.LinkLabel36.AutoSize = True
        Me.LinkLabel36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel36.Location = New System.Drawing.Point(16, 215)
        Me.LinkLabel36.Name = "LinkLabel36"
        Me.LinkLabel36.Size = New System.Drawing.Size(38, 14)
        Me.LinkLabel36.TabIndex = 40
        Me.LinkLabel36.TabStop = True
        Me.LinkLabel36.Text = "Serv. Est"
        '
        'LinkLabel37
        '
        Me.LinkLabel37.AutoSize = True
        Me.LinkLabel37.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel37.Location = New System.Drawing.Point(16, 275)
        Me.LinkLabel37.Name = "LinkLabel37"
        Me.LinkLabel37.Size = New System.Drawing.Size(45, 14)
        Me.LinkLabel37.TabIndex = 46
        Me.LinkLabel37.TabStop = True
        Me.LinkLabel37.Text = "PayPal"
        '
        'SB_Fact
        '
        Me.SB_Fact.ImageIndex = 16
        Me.SB_Fact.ImageList = Me.ImageCollection11
        Me.SB_Fact.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_Fact.Location = New System.Drawing.Point(111, 215)
        Me.SB_Fact.Name = "SB_Fact"
        Me.SB_Fact.Size = New System.Drawing.Size(42, 23)
        Me.SB_Fact.TabIndex = 41
        '
        'SimpleButton5
        '
        Me.SimpleButton5.ImageIndex = 12
        Me.SimpleButton5.ImageList = Me.ImageCollection11
        Me.SimpleButton5.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButton5.Location = New System.Drawing.Point(111, 244)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(42, 23)
        Me.SimpleButton5.TabIndex = 45
        '
        'LinkLabel15
        '
        Me.LinkLabel15.AutoSize = True
        Me.LinkLabel15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel15.Location = New System.Drawing.Point(16, 244)
        Me.LinkLabel15.Name = "LinkLabel15"
        Me.LinkLabel15.Size = New System.Drawing.Size(45, 14)
        Me.LinkLabel15.TabIndex = 44
        Me.LinkLabel15.TabStop = True
        Me.LinkLabel15.Text = "Cl_Ind"
        '
        'PanelControl24
        '
        Me.PanelControl24.Controls.Add(Me.LabelControl25)
        Me.PanelControl24.Controls.Add(Me.LabelControl20)
        Me.PanelControl24.Controls.Add(Me.LabelControl26)
        Me.PanelControl24.Controls.Add(Me.LabelControl19)
        Me.PanelControl24.Controls.Add(Me.LabelControl11)
        Me.PanelControl24.Controls.Add(Me.LabelControl17)
        Me.PanelControl24.Controls.Add(Me.LabelControl23)
        Me.PanelControl24.Controls.Add(Me.LabelControl8)
        Me.PanelControl24.Controls.Add(Me.SB_REPIFA)
        Me.PanelControl24.Controls.Add(Me.LinkLabel34)
        Me.PanelControl24.Controls.Add(Me.SBIFA)
        Me.PanelControl24.Controls.Add(Me.LinkLabel35)
        Me.PanelControl24.Controls.Add(Me.SB_PayControl)
        Me.PanelControl24.Controls.Add(Me.LinkLabel14)
        Me.PanelControl24.Controls.Add(Me.SB_FacProvincial)
        Me.PanelControl24.Controls.Add(Me.LinkLabel27)
        Me.PanelControl24.Controls.Add(Me.SimpleButton2)
        Me.PanelControl24.Controls.Add(Me.LinkLabel8)
        Me.PanelControl24.Controls.Add(Me.SB_BUSF)
        Me.PanelControl24.Controls.Add(Me.LinkBUSFI)
        Me.PanelControl24.Controls.Add(Me.LB_regFinan)
        Me.PanelControl24.Controls.Add(Me.LinkLabel32)
        Me.PanelControl24.Controls.Add(Me.SimpleButton1)
        Me.PanelControl24.Controls.Add(Me.LinkLabel22)
        Me.PanelControl24.Location = New System.Drawing.Point(24, 24)
        Me.PanelControl24.Name = "PanelControl24"
        Me.PanelControl24.Size = New System.Drawing.Size(352, 329)
        Me.PanelControl24.TabIndex = 4
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Location = New System.Drawing.Point(199, 215)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(26, 14)
        Me.LabelControl25.TabIndex = 31
        Me.LabelControl25.Text = "Loc."
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Location = New System.Drawing.Point(199, 186)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(47, 14)
        Me.LabelControl20.TabIndex = 30
        Me.LabelControl20.Text = "Clientes"
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl26.Location = New System.Drawing.Point(199, 157)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(136, 14)
        Me.LabelControl26.TabIndex = 29
        Me.LabelControl26.Text = "Catálogo de Facturación"
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Location = New System.Drawing.Point(199, 126)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(112, 14)
        Me.LabelControl19.TabIndex = 28
        Me.LabelControl19.Text = "Registro Financiero"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Location = New System.Drawing.Point(199, 95)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl11.TabIndex = 27
        Me.LabelControl11.Text = "Ico Central"
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Location = New System.Drawing.Point(199, 66)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl17.TabIndex = 26
        Me.LabelControl17.Text = "Ico Local"
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Location = New System.Drawing.Point(199, 36)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(62, 14)
        Me.LabelControl23.TabIndex = 25
        Me.LabelControl23.Text = "Empresas"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Location = New System.Drawing.Point(199, 6)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl8.TabIndex = 24
        Me.LabelControl8.Text = "PayControl"
        '
        'SB_REPIFA
        '
        Me.SB_REPIFA.ImageIndex = 23
        Me.SB_REPIFA.ImageList = Me.ImageCollection11
        Me.SB_REPIFA.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_REPIFA.Location = New System.Drawing.Point(121, 215)
        Me.SB_REPIFA.Name = "SB_REPIFA"
        Me.SB_REPIFA.Size = New System.Drawing.Size(42, 23)
        Me.SB_REPIFA.TabIndex = 23
        '
        'LinkLabel34
        '
        Me.LinkLabel34.AutoSize = True
        Me.LinkLabel34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel34.Location = New System.Drawing.Point(6, 215)
        Me.LinkLabel34.Name = "LinkLabel34"
        Me.LinkLabel34.Size = New System.Drawing.Size(81, 14)
        Me.LinkLabel34.TabIndex = 21
        Me.LinkLabel34.TabStop = True
        Me.LinkLabel34.Text = "PViernes/Hoja"
        '
        'SBIFA
        '
        Me.SBIFA.ImageIndex = 14
        Me.SBIFA.ImageList = Me.ImageCollection11
        Me.SBIFA.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SBIFA.Location = New System.Drawing.Point(121, 186)
        Me.SBIFA.Name = "SBIFA"
        Me.SBIFA.Size = New System.Drawing.Size(42, 23)
        Me.SBIFA.TabIndex = 20
        '
        'LinkLabel35
        '
        Me.LinkLabel35.AutoSize = True
        Me.LinkLabel35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel35.Location = New System.Drawing.Point(6, 186)
        Me.LinkLabel35.Name = "LinkLabel35"
        Me.LinkLabel35.Size = New System.Drawing.Size(82, 14)
        Me.LinkLabel35.TabIndex = 18
        Me.LinkLabel35.TabStop = True
        Me.LinkLabel35.Text = "Carga Comisión"
        '
        'SB_PayControl
        '
        Me.SB_PayControl.ImageIndex = 24
        Me.SB_PayControl.ImageList = Me.ImageCollection11
        Me.SB_PayControl.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_PayControl.Location = New System.Drawing.Point(121, 157)
        Me.SB_PayControl.Name = "SB_PayControl"
        Me.SB_PayControl.Size = New System.Drawing.Size(42, 23)
        Me.SB_PayControl.TabIndex = 17
        '
        'LinkLabel14
        '
        Me.LinkLabel14.AutoSize = True
        Me.LinkLabel14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel14.Location = New System.Drawing.Point(6, 157)
        Me.LinkLabel14.Name = "LinkLabel14"
        Me.LinkLabel14.Size = New System.Drawing.Size(80, 14)
        Me.LinkLabel14.TabIndex = 15
        Me.LinkLabel14.TabStop = True
        Me.LinkLabel14.Text = "Catalogos Gen"
        '
        'SB_FacProvincial
        '
        Me.SB_FacProvincial.ImageIndex = 25
        Me.SB_FacProvincial.ImageList = Me.ImageCollection11
        Me.SB_FacProvincial.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_FacProvincial.Location = New System.Drawing.Point(121, 126)
        Me.SB_FacProvincial.Name = "SB_FacProvincial"
        Me.SB_FacProvincial.Size = New System.Drawing.Size(42, 23)
        Me.SB_FacProvincial.TabIndex = 14
        '
        'LinkLabel27
        '
        Me.LinkLabel27.AutoSize = True
        Me.LinkLabel27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel27.Location = New System.Drawing.Point(6, 126)
        Me.LinkLabel27.Name = "LinkLabel27"
        Me.LinkLabel27.Size = New System.Drawing.Size(81, 14)
        Me.LinkLabel27.TabIndex = 12
        Me.LinkLabel27.TabStop = True
        Me.LinkLabel27.Text = "Monedas Div."
        '
        'SimpleButton2
        '
        Me.SimpleButton2.ImageIndex = 17
        Me.SimpleButton2.ImageList = Me.ImageCollection1
        Me.SimpleButton2.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButton2.Location = New System.Drawing.Point(121, 95)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(42, 23)
        Me.SimpleButton2.TabIndex = 11
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "Add_72px.png")
        Me.ImageCollection1.Images.SetKeyName(1, "New_72px.png")
        Me.ImageCollection1.Images.SetKeyName(2, "Edit_72px.png")
        Me.ImageCollection1.Images.SetKeyName(3, "Delete_72px.png")
        Me.ImageCollection1.Images.SetKeyName(4, "Search_72px.png")
        Me.ImageCollection1.Images.SetKeyName(5, "Circle_Add_72px.png")
        Me.ImageCollection1.Images.SetKeyName(6, "OK_User_Male_72px.png")
        Me.ImageCollection1.Images.SetKeyName(7, "Add_User_Male_72px.png")
        Me.ImageCollection1.Images.SetKeyName(8, "image23.png")
        Me.ImageCollection1.Images.SetKeyName(9, "icon_Asigna.png")
        Me.ImageCollection1.Images.SetKeyName(10, "Bookmark_72px.png")
        Me.ImageCollection1.Images.SetKeyName(11, "Bar_Cart_44px.png")
        Me.ImageCollection1.Images.SetKeyName(12, "Moon_and_Stars_72px.png")
        Me.ImageCollection1.Images.SetKeyName(13, "Filter_72px.png")
        Me.ImageCollection1.Images.SetKeyName(14, "Collapse_Arrow_72px.png")
        Me.ImageCollection1.Images.SetKeyName(15, "Preview_72px.png")
        Me.ImageCollection1.Images.SetKeyName(16, "Print_Preview_72px.png")
        Me.ImageCollection1.Images.SetKeyName(17, "Print_72px.png")
        '
        'LinkLabel8
        '
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel8.Location = New System.Drawing.Point(6, 95)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(81, 14)
        Me.LinkLabel8.TabIndex = 9
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "Países/Ciudad"
        '
        'SB_BUSF
        '
        Me.SB_BUSF.ImageIndex = 28
        Me.SB_BUSF.ImageList = Me.ImageCollection11
        Me.SB_BUSF.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SB_BUSF.Location = New System.Drawing.Point(121, 66)
        Me.SB_BUSF.Name = "SB_BUSF"
        Me.SB_BUSF.Size = New System.Drawing.Size(42, 23)
        Me.SB_BUSF.TabIndex = 8
        '
        'LinkBUSFI
        '
        Me.LinkBUSFI.AutoSize = True
        Me.LinkBUSFI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkBUSFI.Location = New System.Drawing.Point(6, 66)
        Me.LinkBUSFI.Name = "LinkBUSFI"
        Me.LinkBUSFI.Size = New System.Drawing.Size(82, 14)
        Me.LinkBUSFI.TabIndex = 6
        Me.LinkBUSFI.TabStop = True
        Me.LinkBUSFI.Text = "BMV/MarketInf"
        '
        'LB_regFinan
        '
        Me.LB_regFinan.ImageIndex = 0
        Me.LB_regFinan.ImageList = Me.ImageCollection11
        Me.LB_regFinan.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.LB_regFinan.Location = New System.Drawing.Point(121, 36)
        Me.LB_regFinan.Name = "LB_regFinan"
        Me.LB_regFinan.Size = New System.Drawing.Size(42, 23)
        Me.LB_regFinan.TabIndex = 5
        '
        'LinkLabel32
        '
        Me.LinkLabel32.AutoSize = True
        Me.LinkLabel32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel32.Location = New System.Drawing.Point(6, 36)
        Me.LinkLabel32.Name = "LinkLabel32"
        Me.LinkLabel32.Size = New System.Drawing.Size(81, 14)
        Me.LinkLabel32.TabIndex = 3
        Me.LinkLabel32.TabStop = True
        Me.LinkLabel32.Text = "Nueva Facturación"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.ImageIndex = 15
        Me.SimpleButton1.ImageList = Me.ImageCollection1
        Me.SimpleButton1.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButton1.Location = New System.Drawing.Point(121, 6)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(42, 23)
        Me.SimpleButton1.TabIndex = 2
        '
        'LinkLabel22
        '
        Me.LinkLabel22.AutoSize = True
        Me.LinkLabel22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel22.Location = New System.Drawing.Point(6, 6)
        Me.LinkLabel22.Name = "LinkLabel22"
        Me.LinkLabel22.Size = New System.Drawing.Size(83, 14)
        Me.LinkLabel22.TabIndex = 0
        Me.LinkLabel22.TabStop = True
        Me.LinkLabel22.Text = "Registro Usuario"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup8, Me.LayoutControlGroup7, Me.LayoutControlItem3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(782, 499)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlGroup8
        '
        Me.LayoutControlGroup8.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(380, 0)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(382, 357)
        Me.LayoutControlGroup8.Text = "LayoutControlGroup4"
        Me.LayoutControlGroup8.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.PanelControl3
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem5"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(358, 333)
        Me.LayoutControlItem7.Text = "LayoutControlItem5"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.CustomizationFormText = "LayoutControlGroup5"
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(380, 357)
        Me.LayoutControlGroup7.Text = "LayoutControlGroup5"
        Me.LayoutControlGroup7.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.PanelControl24
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem1"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(356, 333)
        Me.LayoutControlItem6.Text = "LayoutControlItem1"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.PanelControl5
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 357)
        Me.LayoutControlItem3.Name = "LayoutControlItem2"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(762, 122)
        Me.LayoutControlItem3.Text = "LayoutControlItem2"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'xfrm_Teclas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xfrm_Teclas"
        Me.Text = "Alt + Inicio"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl3.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.PanelControl5.PerformLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.PanelControl24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl24.ResumeLayout(False)
        Me.PanelControl24.PerformLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents SBCliente As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel26 As System.Windows.Forms.LinkLabel
    Friend WithEvents SB_GenDecretos As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkGenerarDecreto As System.Windows.Forms.LinkLabel
    Friend WithEvents LLGenDec As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SB_GenContCB5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LblgenSAT As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SB_DSAT As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SBCorreos As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblCorreos As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SBBuscWB As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LinkBuscarWB As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LB_WBNA As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LB_GWQ As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LB_csb As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SB_FacGRT As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LB_provincial As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SB_FacGficos As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SB_cin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel18 As System.Windows.Forms.LinkLabel
    Friend WithEvents LB_facgen As System.Windows.Forms.LinkLabel
    Friend WithEvents SB_facgraf As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SB_FacSOW As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel30 As System.Windows.Forms.LinkLabel
    Friend WithEvents LB_Usuarios As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LB_ManPaisesVer As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LB_ManDivisas As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LB_Paises As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LB_ManChequesClientes As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LB_ManChequesProveedores As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LB_ManEmpresas As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SB_Usuarios As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SB_Empresas As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SB_ManPaisesVer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SB_MD As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel12 As System.Windows.Forms.LinkLabel
    Friend WithEvents SB_Paises As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SB_ManChequesClientes As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SB_ManChequesProveedores As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel21 As System.Windows.Forms.LinkLabel
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImageCollection11 As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LinkLabel13 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SB_provincial As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel16 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SB_ListaFact As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LB_ListaFact As System.Windows.Forms.LinkLabel
    Friend WithEvents LB_lista_fact As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SB_Facturadora As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel25 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LB_matfin As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SB_MatFin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LB_facgraf As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LB_cin As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LinkLabel31 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel17 As System.Windows.Forms.LinkLabel
    Friend WithEvents LB_Facturadora As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LB_POTUR As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LinkLabel19 As System.Windows.Forms.LinkLabel
    Friend WithEvents LB_fact As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SB_FacMates As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel20 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SB_POTUR As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel36 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel37 As System.Windows.Forms.LinkLabel
    Friend WithEvents SB_Fact As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel15 As System.Windows.Forms.LinkLabel
    Friend WithEvents PanelControl24 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SB_REPIFA As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel34 As System.Windows.Forms.LinkLabel
    Friend WithEvents SBIFA As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel35 As System.Windows.Forms.LinkLabel
    Friend WithEvents SB_PayControl As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel14 As System.Windows.Forms.LinkLabel
    Friend WithEvents SB_FacProvincial As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel27 As System.Windows.Forms.LinkLabel
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents SB_BUSF As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkBUSFI As System.Windows.Forms.LinkLabel
    Friend WithEvents LB_regFinan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabel32 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel22 As System.Windows.Forms.LinkLabel
    Friend WithEvents LayoutControlGroup8 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
End Class
