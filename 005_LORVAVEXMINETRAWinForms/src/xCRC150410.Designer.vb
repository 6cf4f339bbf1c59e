Partial Class xCRC150410
    Inherits LORVAVEX.MINETRA.WinForms.MinetraGeneralXtraForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRC150410))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.barAgregar = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barEliminar = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barPreview = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barImprimir = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barExportar = New DevExpress.XtraBars.BarLargeButtonItem
        Me.barGuardar = New DevExpress.XtraBars.BarLargeButtonItem
        Me.Bar3 = New DevExpress.XtraBars.Bar
        Me.barEstado = New DevExpress.XtraBars.BarStaticItem
        Me.Bar2Dock = New DevExpress.XtraBars.BarDockControl
        Me.LeftBarDockControl = New DevExpress.XtraBars.BarDockControl
        Me.RightBarDockControl = New DevExpress.XtraBars.BarDockControl
        Me.TopBarDockControl = New DevExpress.XtraBars.BarDockControl
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel
        Me.MainLayoutControl = New DevExpress.XtraLayout.LayoutControl
        Me.cmxProcesoSuperior = New DevExpress.XtraEditors.LookUpEdit
        Me.lueContinente = New DevExpress.XtraEditors.LookUpEdit
        Me.lueEstado = New DevExpress.XtraEditors.LookUpEdit
        Me.lueRegion = New DevExpress.XtraEditors.LookUpEdit
        Me.udsFecha = New DevExpress.XtraEditors.TextEdit
        Me.luePais = New DevExpress.XtraEditors.LookUpEdit
        Me.lueLocalidad = New DevExpress.XtraEditors.LookUpEdit
        Me.luePartidoValle = New DevExpress.XtraEditors.LookUpEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl
        Me.LcGeneral = New DevExpress.XtraLayout.LayoutControl
        Me.cmxFlagCalculo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.txtCodigoServicio = New DevExpress.XtraEditors.TextEdit
        Me.txtCodigoSistema = New DevExpress.XtraEditors.TextEdit
        Me.udsLongitudMinima = New DevExpress.XtraEditors.TextEdit
        Me.txtLatitudMedia = New DevExpress.XtraEditors.TextEdit
        Me.txtCriterio = New DevExpress.XtraEditors.TextEdit
        Me.txtFlagBancos = New DevExpress.XtraEditors.TextEdit
        Me.txtCINAHC = New DevExpress.XtraEditors.TextEdit
        Me.txtDigiPais = New DevExpress.XtraEditors.TextEdit
        Me.txtLatitudMaxima = New DevExpress.XtraEditors.TextEdit
        Me.txtUltimoCambioSistema = New DevExpress.XtraEditors.TextEdit
        Me.txtLongitudMinima = New DevExpress.XtraEditors.TextEdit
        Me.txtLatitudMinima = New DevExpress.XtraEditors.TextEdit
        Me.txtValor1 = New DevExpress.XtraEditors.TextEdit
        Me.txtDescripcion1 = New DevExpress.XtraEditors.TextEdit
        Me.txtDescripcion2 = New DevExpress.XtraEditors.TextEdit
        Me.txtValor2 = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.XtraTabControl2 = New DevExpress.XtraTab.XtraTabControl
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl
        Me.gridVecinos = New DevExpress.XtraGrid.GridControl
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemLookUpEditVecino = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.RepositoryItemCheckEditVecino = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.barEliminarVecino = New System.Windows.Forms.ToolStripButton
        Me.barGuardarVecino = New System.Windows.Forms.ToolStripButton
        Me.barAgregarVecino = New System.Windows.Forms.ToolStripButton
        Me.SplitterControl2 = New DevExpress.XtraEditors.SplitterControl
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.cmbOcio = New DevExpress.XtraEditors.TextEdit
        Me.txtNumeroApartamento = New DevExpress.XtraEditors.CheckEdit
        Me.txtPiso = New DevExpress.XtraEditors.TextEdit
        Me.txtCiudad = New DevExpress.XtraEditors.TextEdit
        Me.txtArea = New DevExpress.XtraEditors.TextEdit
        Me.txtNombreSitio = New DevExpress.XtraEditors.TextEdit
        Me.txtCalleCarrera = New DevExpress.XtraEditors.TextEdit
        Me.txtDireccion = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem46 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem47 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem48 = New DevExpress.XtraLayout.LayoutControlItem
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.barAgregarDireccion = New System.Windows.Forms.ToolStripButton
        Me.barEliminarDireccion = New System.Windows.Forms.ToolStripButton
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainLayoutControl.SuspendLayout()
        CType(Me.cmxProcesoSuperior.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueContinente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueEstado.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueRegion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udsFecha.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luePais.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lueLocalidad.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luePartidoValle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.LcGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LcGeneral.SuspendLayout()
        CType(Me.cmxFlagCalculo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodigoServicio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodigoSistema.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udsLongitudMinima.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLatitudMedia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCriterio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFlagBancos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCINAHC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDigiPais.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLatitudMaxima.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUltimoCambioSistema.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLongitudMinima.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLatitudMinima.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValor1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescripcion1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescripcion2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValor2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl2.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.gridVecinos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEditVecino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditVecino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cmbOcio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNumeroApartamento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPiso.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCiudad.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtArea.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNombreSitio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCalleCarrera.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDireccion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem48, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusMinetraXtraStatusBar
        '
        Me.StatusMinetraXtraStatusBar.Version = Global.y.a(183314754)
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.Bar2Dock)
        Me.BarManager1.DockControls.Add(Me.LeftBarDockControl)
        Me.BarManager1.DockControls.Add(Me.RightBarDockControl)
        Me.BarManager1.DockControls.Add(Me.TopBarDockControl)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barAgregar, Me.barEliminar, Me.barPreview, Me.barGuardar, Me.barEstado, Me.barImprimir, Me.barExportar})
        Me.BarManager1.LargeImages = Me.ImageCollection1
        Me.BarManager1.MainMenu = Me.Bar3
        Me.BarManager1.MaxItemId = 10
        '
        'Bar1
        '
        Me.Bar1.BarName = Global.y.a(182716047)
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 1
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barAgregar), New DevExpress.XtraBars.LinkPersistInfo(Me.barEliminar, True), New DevExpress.XtraBars.LinkPersistInfo(Me.barPreview), New DevExpress.XtraBars.LinkPersistInfo(Me.barImprimir), New DevExpress.XtraBars.LinkPersistInfo(Me.barExportar, True), New DevExpress.XtraBars.LinkPersistInfo(Me.barGuardar)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = Global.y.a(182716047)
        '
        'barAgregar
        '
        Me.barAgregar.Caption = Global.y.a(183243359)
        Me.barAgregar.Id = 3
        Me.barAgregar.LargeImageIndex = 0
        Me.barAgregar.Name = Global.y.a(183112875)
        ToolTipTitleItem1.Text = Global.y.a(183243359)
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = Global.y.a(182746084)
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = Global.y.a(183253665)
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.barAgregar.SuperTip = SuperToolTip1
        '
        'barEliminar
        '
        Me.barEliminar.Caption = Global.y.a(182719690)
        Me.barEliminar.Id = 4
        Me.barEliminar.LargeImageIndex = 1
        Me.barEliminar.Name = Global.y.a(182745147)
        ToolTipTitleItem3.Text = Global.y.a(182719690)
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = Global.y.a(182745119)
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = Global.y.a(183253665)
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.barEliminar.SuperTip = SuperToolTip2
        '
        'barPreview
        '
        Me.barPreview.Caption = Global.y.a(182719811)
        Me.barPreview.Id = 5
        Me.barPreview.LargeImageIndex = 2
        Me.barPreview.Name = Global.y.a(182745276)
        ToolTipTitleItem5.Text = Global.y.a(182719811)
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = Global.y.a(182745312)
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = Global.y.a(183253665)
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.barPreview.SuperTip = SuperToolTip3
        '
        'barImprimir
        '
        Me.barImprimir.Caption = Global.y.a(182719959)
        Me.barImprimir.Id = 8
        Me.barImprimir.LargeImageIndex = 3
        Me.barImprimir.Name = Global.y.a(182745389)
        ToolTipTitleItem7.Text = Global.y.a(182719959)
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = Global.y.a(182745361)
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = Global.y.a(183253665)
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.barImprimir.SuperTip = SuperToolTip4
        '
        'barExportar
        '
        Me.barExportar.Caption = Global.y.a(182745534)
        Me.barExportar.Id = 9
        Me.barExportar.LargeImageIndex = 4
        Me.barExportar.Name = Global.y.a(182745481)
        '
        'barGuardar
        '
        Me.barGuardar.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.barGuardar.Caption = Global.y.a(183247341)
        Me.barGuardar.Id = 6
        Me.barGuardar.LargeImageIndex = 5
        Me.barGuardar.Name = Global.y.a(183326570)
        ToolTipTitleItem9.Text = Global.y.a(183247341)
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = Global.y.a(182745586)
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = Global.y.a(183253665)
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.barGuardar.SuperTip = SuperToolTip5
        '
        'Bar3
        '
        Me.Bar3.BarName = Global.y.a(182716136)
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barEstado)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DisableCustomization = True
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.MultiLine = True
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = Global.y.a(182716136)
        '
        'barEstado
        '
        Me.barEstado.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.barEstado.Caption = Global.y.a(183279968)
        Me.barEstado.Id = 7
        Me.barEstado.ItemAppearance.Normal.Font = New System.Drawing.Font(Global.y.a(183253344), 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barEstado.ItemAppearance.Normal.Options.UseFont = True
        Me.barEstado.Name = Global.y.a(183326413)
        Me.barEstado.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'Bar2Dock
        '
        Me.Bar2Dock.CausesValidation = False
        Me.Bar2Dock.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar2Dock.Location = New System.Drawing.Point(0, 0)
        Me.Bar2Dock.Size = New System.Drawing.Size(774, 87)
        '
        'LeftBarDockControl
        '
        Me.LeftBarDockControl.CausesValidation = False
        Me.LeftBarDockControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LeftBarDockControl.Location = New System.Drawing.Point(0, 544)
        Me.LeftBarDockControl.Size = New System.Drawing.Size(774, 0)
        '
        'RightBarDockControl
        '
        Me.RightBarDockControl.CausesValidation = False
        Me.RightBarDockControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.RightBarDockControl.Location = New System.Drawing.Point(0, 87)
        Me.RightBarDockControl.Size = New System.Drawing.Size(0, 457)
        '
        'TopBarDockControl
        '
        Me.TopBarDockControl.CausesValidation = False
        Me.TopBarDockControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.TopBarDockControl.Location = New System.Drawing.Point(774, 87)
        Me.TopBarDockControl.Size = New System.Drawing.Size(0, 457)
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject(Global.y.a(183243249)), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, Global.y.a(183285453))
        Me.ImageCollection1.Images.SetKeyName(1, Global.y.a(183283370))
        Me.ImageCollection1.Images.SetKeyName(2, Global.y.a(183283381))
        Me.ImageCollection1.Images.SetKeyName(3, Global.y.a(183283343))
        Me.ImageCollection1.Images.SetKeyName(4, Global.y.a(183274172))
        Me.ImageCollection1.Images.SetKeyName(5, Global.y.a(183283451))
        '
        'GeneralDefaultLookAndFeel
        '
        Me.GeneralDefaultLookAndFeel.LookAndFeel.SkinName = Global.y.a(183383874)
        '
        'MainLayoutControl
        '
        Me.MainLayoutControl.Controls.Add(Me.cmxProcesoSuperior)
        Me.MainLayoutControl.Controls.Add(Me.lueContinente)
        Me.MainLayoutControl.Controls.Add(Me.lueEstado)
        Me.MainLayoutControl.Controls.Add(Me.lueRegion)
        Me.MainLayoutControl.Controls.Add(Me.udsFecha)
        Me.MainLayoutControl.Controls.Add(Me.luePais)
        Me.MainLayoutControl.Controls.Add(Me.lueLocalidad)
        Me.MainLayoutControl.Controls.Add(Me.luePartidoValle)
        Me.MainLayoutControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.MainLayoutControl.Location = New System.Drawing.Point(491, 87)
        Me.MainLayoutControl.Name = Global.y.a(183278463)
        Me.MainLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.MainLayoutControl.Root = Me.LayoutControlGroup1
        Me.MainLayoutControl.Size = New System.Drawing.Size(283, 430)
        Me.MainLayoutControl.TabIndex = 5
        Me.MainLayoutControl.Text = Global.y.a(183253653)
        '
        'cmxProcesoSuperior
        '
        Me.cmxProcesoSuperior.Location = New System.Drawing.Point(104, 91)
        Me.cmxProcesoSuperior.MenuManager = Me.BarManager1
        Me.cmxProcesoSuperior.Name = Global.y.a(183278420)
        Me.cmxProcesoSuperior.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.cmxProcesoSuperior.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmxProcesoSuperior.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183278511), Global.y.a(183251657)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183251642), Global.y.a(183251170))})
        Me.cmxProcesoSuperior.Properties.NullText = Global.y.a(183278521)
        Me.cmxProcesoSuperior.Size = New System.Drawing.Size(155, 20)
        Me.cmxProcesoSuperior.StyleController = Me.MainLayoutControl
        ToolTipTitleItem11.Text = Global.y.a(183251170)
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = Global.y.a(183278485)
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = Global.y.a(183253665)
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.cmxProcesoSuperior.SuperTip = SuperToolTip6
        Me.cmxProcesoSuperior.TabIndex = 24
        '
        'lueContinente
        '
        Me.lueContinente.Location = New System.Drawing.Point(104, 187)
        Me.lueContinente.MenuManager = Me.BarManager1
        Me.lueContinente.Name = Global.y.a(183278548)
        Me.lueContinente.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.lueContinente.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueContinente.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183251657), 50, Global.y.a(183251657)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183242140), 200, Global.y.a(183253021))})
        Me.lueContinente.Properties.NullText = Global.y.a(183277612)
        Me.lueContinente.Size = New System.Drawing.Size(155, 20)
        Me.lueContinente.StyleController = Me.MainLayoutControl
        Me.lueContinente.TabIndex = 23
        '
        'lueEstado
        '
        Me.lueEstado.Location = New System.Drawing.Point(104, 163)
        Me.lueEstado.Name = Global.y.a(183277573)
        Me.lueEstado.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.lueEstado.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueEstado.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183278511), Global.y.a(183251657)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183277666), Global.y.a(183277676))})
        Me.lueEstado.Properties.NullText = Global.y.a(183277695)
        Me.lueEstado.Size = New System.Drawing.Size(155, 20)
        Me.lueEstado.StyleController = Me.MainLayoutControl
        Me.lueEstado.TabIndex = 20
        '
        'lueRegion
        '
        Me.lueRegion.Location = New System.Drawing.Point(104, 67)
        Me.lueRegion.Name = Global.y.a(183277735)
        Me.lueRegion.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.lueRegion.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueRegion.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183252113), Global.y.a(183251657)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183277697), Global.y.a(183277697)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183242140), Global.y.a(183253021))})
        Me.lueRegion.Properties.NullText = Global.y.a(183277711)
        Me.lueRegion.Size = New System.Drawing.Size(155, 20)
        Me.lueRegion.StyleController = Me.MainLayoutControl
        ToolTipTitleItem13.Text = Global.y.a(183277805)
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = Global.y.a(183277761)
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = Global.y.a(183253665)
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.lueRegion.SuperTip = SuperToolTip7
        Me.lueRegion.TabIndex = 22
        '
        'udsFecha
        '
        Me.udsFecha.Location = New System.Drawing.Point(104, 43)
        Me.udsFecha.Name = Global.y.a(183277842)
        Me.udsFecha.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.udsFecha.Properties.MaxLength = 4
        Me.udsFecha.Properties.ReadOnly = True
        Me.udsFecha.Size = New System.Drawing.Size(155, 20)
        Me.udsFecha.StyleController = Me.MainLayoutControl
        Me.udsFecha.TabIndex = 19
        '
        'luePais
        '
        Me.luePais.Location = New System.Drawing.Point(104, 115)
        Me.luePais.Name = Global.y.a(183277926)
        Me.luePais.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.luePais.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luePais.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183278511), 50, Global.y.a(183251657)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183277947), 200, Global.y.a(183277902))})
        Me.luePais.Properties.NullText = Global.y.a(183277909)
        Me.luePais.Size = New System.Drawing.Size(155, 20)
        Me.luePais.StyleController = Me.MainLayoutControl
        Me.luePais.TabIndex = 4
        '
        'lueLocalidad
        '
        Me.lueLocalidad.Location = New System.Drawing.Point(104, 139)
        Me.lueLocalidad.Name = Global.y.a(183278002)
        Me.lueLocalidad.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.lueLocalidad.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lueLocalidad.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183277960), Global.y.a(183251657)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183260979), Global.y.a(183253021))})
        Me.lueLocalidad.Properties.NullText = Global.y.a(183277977)
        Me.lueLocalidad.Size = New System.Drawing.Size(155, 20)
        Me.lueLocalidad.StyleController = Me.MainLayoutControl
        Me.lueLocalidad.TabIndex = 12
        '
        'luePartidoValle
        '
        Me.luePartidoValle.Location = New System.Drawing.Point(104, 211)
        Me.luePartidoValle.Name = Global.y.a(183278075)
        Me.luePartidoValle.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.luePartidoValle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luePartidoValle.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183278511), Global.y.a(183251657)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183278029), Global.y.a(183278046))})
        Me.luePartidoValle.Properties.NullText = Global.y.a(183279147)
        Me.luePartidoValle.Size = New System.Drawing.Size(155, 20)
        Me.luePartidoValle.StyleController = Me.MainLayoutControl
        Me.luePartidoValle.TabIndex = 13
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = Global.y.a(183253244)
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = Global.y.a(183253244)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(283, 430)
        Me.LayoutControlGroup1.Text = Global.y.a(183253244)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = Global.y.a(183279110)
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem8, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = Global.y.a(183279125)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(263, 410)
        Me.LayoutControlGroup3.Text = Global.y.a(183279110)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font(Global.y.a(183253344), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem1.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem1.Control = Me.luePais
        Me.LayoutControlItem1.CustomizationFormText = Global.y.a(183279223)
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem1.Name = Global.y.a(183279171)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem1.Text = Global.y.a(183279223)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(76, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font(Global.y.a(183253344), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem3.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem3.Control = Me.lueLocalidad
        Me.LayoutControlItem3.CustomizationFormText = Global.y.a(183279271)
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem3.Name = Global.y.a(183279284)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem3.Text = Global.y.a(183279271)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(76, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.luePartidoValle
        Me.LayoutControlItem4.CustomizationFormText = Global.y.a(183279253)
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem4.Name = Global.y.a(183279335)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(239, 199)
        Me.LayoutControlItem4.Text = Global.y.a(183279253)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(76, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font(Global.y.a(183253344), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem8.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem8.Control = Me.lueRegion
        Me.LayoutControlItem8.CustomizationFormText = Global.y.a(183279296)
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem8.Name = Global.y.a(183279317)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem8.Text = Global.y.a(183279296)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(76, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.udsFecha
        Me.LayoutControlItem13.CustomizationFormText = Global.y.a(183279413)
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.Name = Global.y.a(183279366)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem13.Text = Global.y.a(183279413)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(76, 13)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.lueEstado
        Me.LayoutControlItem14.CustomizationFormText = Global.y.a(183279458)
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem14.Name = Global.y.a(183279474)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem14.Text = Global.y.a(183279458)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(76, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.lueContinente
        Me.LayoutControlItem15.CustomizationFormText = Global.y.a(183279447)
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem15.Name = Global.y.a(183279522)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem15.Text = Global.y.a(183279447)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(76, 13)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cmxProcesoSuperior
        Me.LayoutControlItem16.CustomizationFormText = Global.y.a(183279549)
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem16.Name = Global.y.a(183279500)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem16.Text = Global.y.a(183279549)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(76, 13)
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.SplitterControl1.Location = New System.Drawing.Point(485, 87)
        Me.SplitterControl1.Name = Global.y.a(183278432)
        Me.SplitterControl1.Size = New System.Drawing.Size(6, 430)
        Me.SplitterControl1.TabIndex = 6
        Me.SplitterControl1.TabStop = False
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 87)
        Me.SplitContainerControl2.Name = Global.y.a(183278759)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.LcGeneral)
        Me.SplitContainerControl2.Panel1.Text = Global.y.a(183251210)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.XtraTabControl2)
        Me.SplitContainerControl2.Panel2.Text = Global.y.a(183251223)
        Me.SplitContainerControl2.Size = New System.Drawing.Size(485, 430)
        Me.SplitContainerControl2.SplitterPosition = 230
        Me.SplitContainerControl2.TabIndex = 7
        Me.SplitContainerControl2.Text = Global.y.a(183251241)
        '
        'LcGeneral
        '
        Me.LcGeneral.Controls.Add(Me.cmxFlagCalculo)
        Me.LcGeneral.Controls.Add(Me.txtCodigoServicio)
        Me.LcGeneral.Controls.Add(Me.txtCodigoSistema)
        Me.LcGeneral.Controls.Add(Me.udsLongitudMinima)
        Me.LcGeneral.Controls.Add(Me.txtLatitudMedia)
        Me.LcGeneral.Controls.Add(Me.txtCriterio)
        Me.LcGeneral.Controls.Add(Me.txtFlagBancos)
        Me.LcGeneral.Controls.Add(Me.txtCINAHC)
        Me.LcGeneral.Controls.Add(Me.txtDigiPais)
        Me.LcGeneral.Controls.Add(Me.txtLatitudMaxima)
        Me.LcGeneral.Controls.Add(Me.txtUltimoCambioSistema)
        Me.LcGeneral.Controls.Add(Me.txtLongitudMinima)
        Me.LcGeneral.Controls.Add(Me.txtLatitudMinima)
        Me.LcGeneral.Controls.Add(Me.txtValor1)
        Me.LcGeneral.Controls.Add(Me.txtDescripcion1)
        Me.LcGeneral.Controls.Add(Me.txtDescripcion2)
        Me.LcGeneral.Controls.Add(Me.txtValor2)
        Me.LcGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LcGeneral.Location = New System.Drawing.Point(0, 0)
        Me.LcGeneral.Name = Global.y.a(183278730)
        Me.LcGeneral.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LcGeneral.Root = Me.LayoutControlGroup2
        Me.LcGeneral.Size = New System.Drawing.Size(485, 230)
        Me.LcGeneral.TabIndex = 0
        Me.LcGeneral.Text = Global.y.a(183264351)
        '
        'cmxFlagCalculo
        '
        Me.cmxFlagCalculo.Location = New System.Drawing.Point(122, 12)
        Me.cmxFlagCalculo.Name = Global.y.a(183278821)
        Me.cmxFlagCalculo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmxFlagCalculo.Properties.Items.AddRange(New Object() {Global.y.a(183278844), Global.y.a(183278799)})
        Me.cmxFlagCalculo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmxFlagCalculo.Size = New System.Drawing.Size(132, 20)
        Me.cmxFlagCalculo.StyleController = Me.LcGeneral
        ToolTipTitleItem15.Text = Global.y.a(183278812)
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = Global.y.a(183278902)
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = Global.y.a(183253665)
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.cmxFlagCalculo.SuperTip = SuperToolTip8
        Me.cmxFlagCalculo.TabIndex = 21
        '
        'txtCodigoServicio
        '
        Me.txtCodigoServicio.Location = New System.Drawing.Point(368, 12)
        Me.txtCodigoServicio.Name = Global.y.a(183278955)
        Me.txtCodigoServicio.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigoServicio.Properties.MaxLength = 50
        Me.txtCodigoServicio.Size = New System.Drawing.Size(132, 20)
        Me.txtCodigoServicio.StyleController = Me.LcGeneral
        Me.txtCodigoServicio.TabIndex = 9
        '
        'txtCodigoSistema
        '
        Me.txtCodigoSistema.Location = New System.Drawing.Point(450, 156)
        Me.txtCodigoSistema.Name = Global.y.a(183278969)
        Me.txtCodigoSistema.Size = New System.Drawing.Size(50, 20)
        Me.txtCodigoSistema.StyleController = Me.LcGeneral
        Me.txtCodigoSistema.TabIndex = 22
        '
        'udsLongitudMinima
        '
        Me.udsLongitudMinima.Location = New System.Drawing.Point(122, 156)
        Me.udsLongitudMinima.MenuManager = Me.BarManager1
        Me.udsLongitudMinima.Name = Global.y.a(183278942)
        Me.udsLongitudMinima.Size = New System.Drawing.Size(50, 20)
        Me.udsLongitudMinima.StyleController = Me.LcGeneral
        Me.udsLongitudMinima.TabIndex = 23
        '
        'txtLatitudMedia
        '
        Me.txtLatitudMedia.Location = New System.Drawing.Point(286, 156)
        Me.txtLatitudMedia.Name = Global.y.a(183279026)
        Me.txtLatitudMedia.Properties.MaxLength = 50
        Me.txtLatitudMedia.Size = New System.Drawing.Size(50, 20)
        Me.txtLatitudMedia.StyleController = Me.LcGeneral
        Me.txtLatitudMedia.TabIndex = 21
        '
        'txtCriterio
        '
        Me.txtCriterio.Location = New System.Drawing.Point(122, 36)
        Me.txtCriterio.Name = Global.y.a(183278987)
        Me.txtCriterio.Properties.MaxLength = 150
        Me.txtCriterio.Size = New System.Drawing.Size(378, 20)
        Me.txtCriterio.StyleController = Me.LcGeneral
        Me.txtCriterio.TabIndex = 11
        '
        'txtFlagBancos
        '
        Me.txtFlagBancos.Location = New System.Drawing.Point(450, 180)
        Me.txtFlagBancos.Name = Global.y.a(183279077)
        Me.txtFlagBancos.Properties.MaxLength = 50
        Me.txtFlagBancos.Size = New System.Drawing.Size(50, 20)
        Me.txtFlagBancos.StyleController = Me.LcGeneral
        Me.txtFlagBancos.TabIndex = 16
        '
        'txtCINAHC
        '
        Me.txtCINAHC.Location = New System.Drawing.Point(450, 132)
        Me.txtCINAHC.Name = Global.y.a(183279099)
        Me.txtCINAHC.Properties.MaxLength = 50
        Me.txtCINAHC.Size = New System.Drawing.Size(50, 20)
        Me.txtCINAHC.StyleController = Me.LcGeneral
        Me.txtCINAHC.TabIndex = 19
        '
        'txtDigiPais
        '
        Me.txtDigiPais.Location = New System.Drawing.Point(286, 180)
        Me.txtDigiPais.Name = Global.y.a(183254173)
        Me.txtDigiPais.Properties.MaxLength = 50
        Me.txtDigiPais.Size = New System.Drawing.Size(50, 20)
        Me.txtDigiPais.StyleController = Me.LcGeneral
        Me.txtDigiPais.TabIndex = 14
        '
        'txtLatitudMaxima
        '
        Me.txtLatitudMaxima.Location = New System.Drawing.Point(122, 180)
        Me.txtLatitudMaxima.Name = Global.y.a(183254005)
        Me.txtLatitudMaxima.Properties.MaxLength = 100
        Me.txtLatitudMaxima.Size = New System.Drawing.Size(50, 20)
        Me.txtLatitudMaxima.StyleController = Me.LcGeneral
        Me.txtLatitudMaxima.TabIndex = 15
        '
        'txtUltimoCambioSistema
        '
        Me.txtUltimoCambioSistema.Location = New System.Drawing.Point(286, 132)
        Me.txtUltimoCambioSistema.Name = Global.y.a(183279059)
        Me.txtUltimoCambioSistema.Properties.MaxLength = 50
        Me.txtUltimoCambioSistema.Size = New System.Drawing.Size(50, 20)
        Me.txtUltimoCambioSistema.StyleController = Me.LcGeneral
        Me.txtUltimoCambioSistema.TabIndex = 18
        '
        'txtLongitudMinima
        '
        Me.txtLongitudMinima.Location = New System.Drawing.Point(286, 108)
        Me.txtLongitudMinima.Name = Global.y.a(183276075)
        Me.txtLongitudMinima.Properties.MaxLength = 50
        Me.txtLongitudMinima.Size = New System.Drawing.Size(50, 20)
        Me.txtLongitudMinima.StyleController = Me.LcGeneral
        Me.txtLongitudMinima.TabIndex = 15
        '
        'txtLatitudMinima
        '
        Me.txtLatitudMinima.Location = New System.Drawing.Point(450, 108)
        Me.txtLatitudMinima.Name = Global.y.a(183276032)
        Me.txtLatitudMinima.Properties.MaxLength = 50
        Me.txtLatitudMinima.Size = New System.Drawing.Size(50, 20)
        Me.txtLatitudMinima.StyleController = Me.LcGeneral
        Me.txtLatitudMinima.TabIndex = 16
        '
        'txtValor1
        '
        Me.txtValor1.Location = New System.Drawing.Point(122, 108)
        Me.txtValor1.Name = Global.y.a(183276057)
        Me.txtValor1.Properties.MaxLength = 50
        Me.txtValor1.Size = New System.Drawing.Size(50, 20)
        Me.txtValor1.StyleController = Me.LcGeneral
        Me.txtValor1.TabIndex = 14
        '
        'txtDescripcion1
        '
        Me.txtDescripcion1.Location = New System.Drawing.Point(122, 60)
        Me.txtDescripcion1.Name = Global.y.a(183276150)
        Me.txtDescripcion1.Properties.MaxLength = 150
        Me.txtDescripcion1.Size = New System.Drawing.Size(378, 20)
        Me.txtDescripcion1.StyleController = Me.LcGeneral
        Me.txtDescripcion1.TabIndex = 12
        '
        'txtDescripcion2
        '
        Me.txtDescripcion2.Location = New System.Drawing.Point(122, 84)
        Me.txtDescripcion2.Name = Global.y.a(183276108)
        Me.txtDescripcion2.Properties.MaxLength = 150
        Me.txtDescripcion2.Size = New System.Drawing.Size(378, 20)
        Me.txtDescripcion2.StyleController = Me.LcGeneral
        Me.txtDescripcion2.TabIndex = 13
        '
        'txtValor2
        '
        Me.txtValor2.Location = New System.Drawing.Point(122, 132)
        Me.txtValor2.Name = Global.y.a(183276192)
        Me.txtValor2.Properties.MaxLength = 100
        Me.txtValor2.Size = New System.Drawing.Size(50, 20)
        Me.txtValor2.StyleController = Me.LcGeneral
        Me.txtValor2.TabIndex = 17
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = Global.y.a(183256338)
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem22, Me.LayoutControlItem23, Me.LayoutControlItem24, Me.LayoutControlItem25})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = Global.y.a(183256338)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(512, 214)
        Me.LayoutControlGroup2.Text = Global.y.a(183256338)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font(Global.y.a(183253344), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem2.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem2.Control = Me.txtCriterio
        Me.LayoutControlItem2.CustomizationFormText = Global.y.a(183276220)
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = Global.y.a(183276180)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(492, 24)
        Me.LayoutControlItem2.Text = Global.y.a(183276220)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.txtDescripcion1
        Me.LayoutControlItem5.CustomizationFormText = Global.y.a(183276281)
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem5.Name = Global.y.a(183276237)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(492, 24)
        Me.LayoutControlItem5.Text = Global.y.a(183276281)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.txtDescripcion2
        Me.LayoutControlItem6.CustomizationFormText = Global.y.a(183276336)
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem6.Name = Global.y.a(183276349)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(492, 24)
        Me.LayoutControlItem6.Text = Global.y.a(183276336)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.txtValor1
        Me.LayoutControlItem7.CustomizationFormText = Global.y.a(183276319)
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem7.Name = Global.y.a(183276403)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(164, 24)
        Me.LayoutControlItem7.Text = Global.y.a(183276319)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.txtLongitudMinima
        Me.LayoutControlItem9.CustomizationFormText = Global.y.a(183276372)
        Me.LayoutControlItem9.Location = New System.Drawing.Point(164, 96)
        Me.LayoutControlItem9.Name = Global.y.a(183276459)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(164, 24)
        Me.LayoutControlItem9.Text = Global.y.a(183276372)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.txtLatitudMinima
        Me.LayoutControlItem10.CustomizationFormText = Global.y.a(183254387)
        Me.LayoutControlItem10.Location = New System.Drawing.Point(328, 96)
        Me.LayoutControlItem10.Name = Global.y.a(183276431)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(164, 24)
        Me.LayoutControlItem10.Text = Global.y.a(183276524)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.txtValor2
        Me.LayoutControlItem11.CustomizationFormText = Global.y.a(183276482)
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem11.Name = Global.y.a(183276493)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(164, 24)
        Me.LayoutControlItem11.Text = Global.y.a(183276482)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.txtUltimoCambioSistema
        Me.LayoutControlItem12.CustomizationFormText = Global.y.a(183275564)
        Me.LayoutControlItem12.Location = New System.Drawing.Point(164, 120)
        Me.LayoutControlItem12.Name = Global.y.a(183275581)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(164, 24)
        Me.LayoutControlItem12.Text = Global.y.a(183275564)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.txtCINAHC
        Me.LayoutControlItem17.CustomizationFormText = Global.y.a(183275618)
        Me.LayoutControlItem17.Location = New System.Drawing.Point(328, 120)
        Me.LayoutControlItem17.Name = Global.y.a(183275635)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(164, 24)
        Me.LayoutControlItem17.Text = Global.y.a(183275618)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.udsLongitudMinima
        Me.LayoutControlItem18.CustomizationFormText = Global.y.a(183254387)
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem18.Name = Global.y.a(183275600)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(164, 24)
        Me.LayoutControlItem18.Text = Global.y.a(183279253)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.txtLatitudMedia
        Me.LayoutControlItem19.CustomizationFormText = Global.y.a(183275698)
        Me.LayoutControlItem19.Location = New System.Drawing.Point(164, 144)
        Me.LayoutControlItem19.Name = Global.y.a(183254387)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(164, 24)
        Me.LayoutControlItem19.Text = Global.y.a(183275698)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.txtCodigoSistema
        Me.LayoutControlItem20.CustomizationFormText = Global.y.a(183275710)
        Me.LayoutControlItem20.Location = New System.Drawing.Point(328, 144)
        Me.LayoutControlItem20.Name = Global.y.a(183275667)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(164, 24)
        Me.LayoutControlItem20.Text = Global.y.a(183275710)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.txtLatitudMaxima
        Me.LayoutControlItem21.CustomizationFormText = Global.y.a(183253474)
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem21.Name = Global.y.a(183253487)
        Me.LayoutControlItem21.Size = New System.Drawing.Size(164, 26)
        Me.LayoutControlItem21.Text = Global.y.a(183253474)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.txtDigiPais
        Me.LayoutControlItem22.CustomizationFormText = Global.y.a(183275763)
        Me.LayoutControlItem22.Location = New System.Drawing.Point(164, 168)
        Me.LayoutControlItem22.Name = Global.y.a(183275715)
        Me.LayoutControlItem22.Size = New System.Drawing.Size(164, 26)
        Me.LayoutControlItem22.Text = Global.y.a(183275763)
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.txtFlagBancos
        Me.LayoutControlItem23.CustomizationFormText = Global.y.a(183275740)
        Me.LayoutControlItem23.Location = New System.Drawing.Point(328, 168)
        Me.LayoutControlItem23.Name = Global.y.a(183275819)
        Me.LayoutControlItem23.Size = New System.Drawing.Size(164, 26)
        Me.LayoutControlItem23.Text = Global.y.a(183275740)
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.txtCodigoServicio
        Me.LayoutControlItem24.CustomizationFormText = Global.y.a(183275782)
        Me.LayoutControlItem24.Location = New System.Drawing.Point(246, 0)
        Me.LayoutControlItem24.Name = Global.y.a(183275789)
        Me.LayoutControlItem24.Size = New System.Drawing.Size(246, 24)
        Me.LayoutControlItem24.Text = Global.y.a(183275782)
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.AppearanceItemCaption.Font = New System.Drawing.Font(Global.y.a(183253344), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem25.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem25.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem25.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem25.Control = Me.cmxFlagCalculo
        Me.LayoutControlItem25.CustomizationFormText = Global.y.a(183275880)
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem25.Name = Global.y.a(183275892)
        Me.LayoutControlItem25.Size = New System.Drawing.Size(246, 24)
        Me.LayoutControlItem25.Text = Global.y.a(183275880)
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(106, 13)
        '
        'XtraTabControl2
        '
        Me.XtraTabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl2.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl2.Name = Global.y.a(183275863)
        Me.XtraTabControl2.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl2.Size = New System.Drawing.Size(485, 194)
        Me.XtraTabControl2.TabIndex = 0
        Me.XtraTabControl2.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.PanelControl3)
        Me.XtraTabPage1.Name = Global.y.a(183275957)
        Me.XtraTabPage1.Size = New System.Drawing.Size(480, 168)
        Me.XtraTabPage1.Text = Global.y.a(183275923)
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.gridVecinos)
        Me.PanelControl3.Controls.Add(Me.ToolStrip1)
        Me.PanelControl3.Controls.Add(Me.SplitterControl2)
        Me.PanelControl3.Controls.Add(Me.PanelControl1)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl3.Name = Global.y.a(183276003)
        Me.PanelControl3.Size = New System.Drawing.Size(480, 168)
        Me.PanelControl3.TabIndex = 2
        '
        'gridVecinos
        '
        Me.gridVecinos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridVecinos.Location = New System.Drawing.Point(2, 2)
        Me.gridVecinos.MainView = Me.GridView2
        Me.gridVecinos.Name = Global.y.a(183276029)
        Me.gridVecinos.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemLookUpEditVecino, Me.RepositoryItemCheckEditVecino})
        Me.gridVecinos.Size = New System.Drawing.Size(447, 68)
        Me.gridVecinos.TabIndex = 6
        Me.gridVecinos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.ActiveFilterEnabled = False
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14})
        Me.GridView2.GridControl = Me.gridVecinos
        Me.GridView2.Name = Global.y.a(183275995)
        Me.GridView2.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView2.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView2.OptionsBehavior.Editable = False
        Me.GridView2.OptionsCustomization.AllowFilter = False
        Me.GridView2.OptionsCustomization.AllowGroup = False
        Me.GridView2.OptionsCustomization.AllowSort = False
        Me.GridView2.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView2.OptionsView.ShowGroupPanel = False
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = Global.y.a(183253021)
        Me.GridColumn8.FieldName = Global.y.a(183242140)
        Me.GridColumn8.Name = Global.y.a(183277106)
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = Global.y.a(183268916)
        Me.GridColumn9.FieldName = Global.y.a(183267040)
        Me.GridColumn9.Name = Global.y.a(183277070)
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 1
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = Global.y.a(183253961)
        Me.GridColumn10.FieldName = Global.y.a(183253961)
        Me.GridColumn10.Name = Global.y.a(183277166)
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 2
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = Global.y.a(183254217)
        Me.GridColumn11.FieldName = Global.y.a(183277131)
        Me.GridColumn11.Name = Global.y.a(183277147)
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 3
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = Global.y.a(183277236)
        Me.GridColumn12.FieldName = Global.y.a(183277188)
        Me.GridColumn12.Name = Global.y.a(183277204)
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 4
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = Global.y.a(183277301)
        Me.GridColumn13.FieldName = Global.y.a(183277261)
        Me.GridColumn13.Name = Global.y.a(183277344)
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = Global.y.a(183277301)
        Me.GridColumn14.FieldName = Global.y.a(183277316)
        Me.GridColumn14.Name = Global.y.a(183277338)
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.OptionsColumn.AllowFocus = False
        Me.GridColumn14.OptionsColumn.ReadOnly = True
        Me.GridColumn14.ToolTip = Global.y.a(183277435)
        Me.GridColumn14.UnboundExpression = Global.y.a(183277446)
        Me.GridColumn14.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 5
        '
        'RepositoryItemLookUpEditVecino
        '
        Me.RepositoryItemLookUpEditVecino.AllowFocused = False
        Me.RepositoryItemLookUpEditVecino.AutoHeight = False
        Me.RepositoryItemLookUpEditVecino.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEditVecino.DisplayMember = Global.y.a(183258117)
        Me.RepositoryItemLookUpEditVecino.Name = Global.y.a(183258129)
        Me.RepositoryItemLookUpEditVecino.ValueMember = Global.y.a(183251657)
        '
        'RepositoryItemCheckEditVecino
        '
        Me.RepositoryItemCheckEditVecino.AutoHeight = False
        Me.RepositoryItemCheckEditVecino.DisplayValueChecked = Global.y.a(183277555)
        Me.RepositoryItemCheckEditVecino.DisplayValueUnchecked = Global.y.a(183252094)
        Me.RepositoryItemCheckEditVecino.Name = Global.y.a(183277563)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.barEliminarVecino, Me.barGuardarVecino, Me.barAgregarVecino})
        Me.ToolStrip1.Location = New System.Drawing.Point(449, 2)
        Me.ToolStrip1.Name = Global.y.a(183279598)
        Me.ToolStrip1.Size = New System.Drawing.Size(29, 68)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = Global.y.a(183284369)
        '
        'barEliminarVecino
        '
        Me.barEliminarVecino.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.barEliminarVecino.Image = CType(resources.GetObject(Global.y.a(183279569)), System.Drawing.Image)
        Me.barEliminarVecino.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.barEliminarVecino.Name = Global.y.a(183278639)
        Me.barEliminarVecino.Size = New System.Drawing.Size(26, 28)
        Me.barEliminarVecino.Text = Global.y.a(183259263)
        '
        'barGuardarVecino
        '
        Me.barGuardarVecino.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.barGuardarVecino.Image = CType(resources.GetObject(Global.y.a(183278595)), System.Drawing.Image)
        Me.barGuardarVecino.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.barGuardarVecino.Name = Global.y.a(183278622)
        Me.barGuardarVecino.Size = New System.Drawing.Size(26, 28)
        Me.barGuardarVecino.Text = Global.y.a(183259296)
        '
        'barAgregarVecino
        '
        Me.barAgregarVecino.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.barAgregarVecino.Image = CType(resources.GetObject(Global.y.a(183278707)), System.Drawing.Image)
        Me.barAgregarVecino.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.barAgregarVecino.Name = Global.y.a(183278668)
        Me.barAgregarVecino.Size = New System.Drawing.Size(26, 28)
        Me.barAgregarVecino.Text = Global.y.a(183243527)
        '
        'SplitterControl2
        '
        Me.SplitterControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitterControl2.Location = New System.Drawing.Point(2, 71)
        Me.SplitterControl2.Name = Global.y.a(183284494)
        Me.SplitterControl2.Size = New System.Drawing.Size(476, 6)
        Me.SplitterControl2.TabIndex = 8
        Me.SplitterControl2.TabStop = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LayoutControl1)
        Me.PanelControl1.Controls.Add(Me.ToolStrip2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(2, 76)
        Me.PanelControl1.Name = Global.y.a(183276577)
        Me.PanelControl1.Size = New System.Drawing.Size(476, 90)
        Me.PanelControl1.TabIndex = 7
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.cmbOcio)
        Me.LayoutControl1.Controls.Add(Me.txtNumeroApartamento)
        Me.LayoutControl1.Controls.Add(Me.txtPiso)
        Me.LayoutControl1.Controls.Add(Me.txtCiudad)
        Me.LayoutControl1.Controls.Add(Me.txtArea)
        Me.LayoutControl1.Controls.Add(Me.txtNombreSitio)
        Me.LayoutControl1.Controls.Add(Me.txtCalleCarrera)
        Me.LayoutControl1.Controls.Add(Me.txtDireccion)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl1.Name = Global.y.a(183276547)
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup6
        Me.LayoutControl1.Size = New System.Drawing.Size(443, 86)
        Me.LayoutControl1.TabIndex = 22
        Me.LayoutControl1.Text = Global.y.a(183276574)
        '
        'cmbOcio
        '
        Me.cmbOcio.Location = New System.Drawing.Point(67, 12)
        Me.cmbOcio.Name = Global.y.a(183276659)
        Me.cmbOcio.Properties.MaxLength = 150
        Me.cmbOcio.Size = New System.Drawing.Size(78, 20)
        Me.cmbOcio.StyleController = Me.LayoutControl1
        Me.cmbOcio.TabIndex = 7
        '
        'txtNumeroApartamento
        '
        Me.txtNumeroApartamento.Location = New System.Drawing.Point(149, 60)
        Me.txtNumeroApartamento.Name = Global.y.a(183276617)
        Me.txtNumeroApartamento.Properties.Caption = Global.y.a(183277301)
        Me.txtNumeroApartamento.Size = New System.Drawing.Size(131, 19)
        Me.txtNumeroApartamento.StyleController = Me.LayoutControl1
        Me.txtNumeroApartamento.TabIndex = 21
        '
        'txtPiso
        '
        Me.txtPiso.Location = New System.Drawing.Point(204, 12)
        Me.txtPiso.Name = Global.y.a(183276709)
        Me.txtPiso.Properties.MaxLength = 150
        Me.txtPiso.Size = New System.Drawing.Size(76, 20)
        Me.txtPiso.StyleController = Me.LayoutControl1
        Me.txtPiso.TabIndex = 13
        '
        'txtCiudad
        '
        Me.txtCiudad.Location = New System.Drawing.Point(67, 60)
        Me.txtCiudad.Name = Global.y.a(183276672)
        Me.txtCiudad.Properties.MaxLength = 150
        Me.txtCiudad.Size = New System.Drawing.Size(78, 20)
        Me.txtCiudad.StyleController = Me.LayoutControl1
        Me.txtCiudad.TabIndex = 11
        '
        'txtArea
        '
        Me.txtArea.Location = New System.Drawing.Point(339, 36)
        Me.txtArea.Name = Global.y.a(183276703)
        Me.txtArea.Properties.MaxLength = 150
        Me.txtArea.Size = New System.Drawing.Size(76, 20)
        Me.txtArea.StyleController = Me.LayoutControl1
        Me.txtArea.TabIndex = 19
        '
        'txtNombreSitio
        '
        Me.txtNombreSitio.Location = New System.Drawing.Point(339, 12)
        Me.txtNombreSitio.Name = Global.y.a(183276797)
        Me.txtNombreSitio.Properties.MaxLength = 150
        Me.txtNombreSitio.Size = New System.Drawing.Size(76, 20)
        Me.txtNombreSitio.StyleController = Me.LayoutControl1
        Me.txtNombreSitio.TabIndex = 15
        '
        'txtCalleCarrera
        '
        Me.txtCalleCarrera.Location = New System.Drawing.Point(67, 36)
        Me.txtCalleCarrera.Name = Global.y.a(183276764)
        Me.txtCalleCarrera.Properties.MaxLength = 150
        Me.txtCalleCarrera.Size = New System.Drawing.Size(78, 20)
        Me.txtCalleCarrera.StyleController = Me.LayoutControl1
        Me.txtCalleCarrera.TabIndex = 9
        '
        'txtDireccion
        '
        Me.txtDireccion.Location = New System.Drawing.Point(204, 36)
        Me.txtDireccion.Name = Global.y.a(183276862)
        Me.txtDireccion.Properties.MaxLength = 150
        Me.txtDireccion.Size = New System.Drawing.Size(76, 20)
        Me.txtDireccion.StyleController = Me.LayoutControl1
        Me.txtDireccion.TabIndex = 17
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.CustomizationFormText = Global.y.a(183276823)
        Me.LayoutControlGroup6.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup6.GroupBordersVisible = False
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem41, Me.LayoutControlItem42, Me.LayoutControlItem43, Me.LayoutControlItem44, Me.LayoutControlItem45, Me.LayoutControlItem46, Me.LayoutControlItem47, Me.LayoutControlItem48})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = Global.y.a(183276823)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(427, 92)
        Me.LayoutControlGroup6.Text = Global.y.a(183276823)
        Me.LayoutControlGroup6.TextVisible = False
        '
        'LayoutControlItem41
        '
        Me.LayoutControlItem41.Control = Me.cmbOcio
        Me.LayoutControlItem41.CustomizationFormText = Global.y.a(183253428)
        Me.LayoutControlItem41.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem41.Name = Global.y.a(183276919)
        Me.LayoutControlItem41.Size = New System.Drawing.Size(137, 24)
        Me.LayoutControlItem41.Text = Global.y.a(183253428)
        Me.LayoutControlItem41.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem42
        '
        Me.LayoutControlItem42.Control = Me.txtPiso
        Me.LayoutControlItem42.CustomizationFormText = Global.y.a(183254344)
        Me.LayoutControlItem42.Location = New System.Drawing.Point(137, 0)
        Me.LayoutControlItem42.Name = Global.y.a(183276877)
        Me.LayoutControlItem42.Size = New System.Drawing.Size(135, 24)
        Me.LayoutControlItem42.Text = Global.y.a(183254344)
        Me.LayoutControlItem42.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem43
        '
        Me.LayoutControlItem43.Control = Me.txtNombreSitio
        Me.LayoutControlItem43.CustomizationFormText = Global.y.a(183276971)
        Me.LayoutControlItem43.Location = New System.Drawing.Point(272, 0)
        Me.LayoutControlItem43.Name = Global.y.a(183276984)
        Me.LayoutControlItem43.Size = New System.Drawing.Size(135, 24)
        Me.LayoutControlItem43.Text = Global.y.a(183276971)
        Me.LayoutControlItem43.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem44
        '
        Me.LayoutControlItem44.Control = Me.txtCalleCarrera
        Me.LayoutControlItem44.CustomizationFormText = Global.y.a(183246517)
        Me.LayoutControlItem44.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem44.Name = Global.y.a(183276950)
        Me.LayoutControlItem44.Size = New System.Drawing.Size(137, 24)
        Me.LayoutControlItem44.Text = Global.y.a(183246517)
        Me.LayoutControlItem44.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem45
        '
        Me.LayoutControlItem45.Control = Me.txtDireccion
        Me.LayoutControlItem45.CustomizationFormText = Global.y.a(183275740)
        Me.LayoutControlItem45.Location = New System.Drawing.Point(137, 24)
        Me.LayoutControlItem45.Name = Global.y.a(183277036)
        Me.LayoutControlItem45.Size = New System.Drawing.Size(135, 24)
        Me.LayoutControlItem45.Text = Global.y.a(183275740)
        Me.LayoutControlItem45.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem46
        '
        Me.LayoutControlItem46.Control = Me.txtArea
        Me.LayoutControlItem46.CustomizationFormText = Global.y.a(183276971)
        Me.LayoutControlItem46.Location = New System.Drawing.Point(272, 24)
        Me.LayoutControlItem46.Name = Global.y.a(183277002)
        Me.LayoutControlItem46.Size = New System.Drawing.Size(135, 48)
        Me.LayoutControlItem46.Text = Global.y.a(183276971)
        Me.LayoutControlItem46.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem47
        '
        Me.LayoutControlItem47.Control = Me.txtCiudad
        Me.LayoutControlItem47.CustomizationFormText = Global.y.a(183253474)
        Me.LayoutControlItem47.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem47.Name = Global.y.a(183274016)
        Me.LayoutControlItem47.Size = New System.Drawing.Size(137, 24)
        Me.LayoutControlItem47.Text = Global.y.a(183253474)
        Me.LayoutControlItem47.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem48
        '
        Me.LayoutControlItem48.Control = Me.txtNumeroApartamento
        Me.LayoutControlItem48.CustomizationFormText = Global.y.a(183274046)
        Me.LayoutControlItem48.Location = New System.Drawing.Point(137, 48)
        Me.LayoutControlItem48.Name = Global.y.a(183274046)
        Me.LayoutControlItem48.Size = New System.Drawing.Size(135, 24)
        Me.LayoutControlItem48.Text = Global.y.a(183274046)
        Me.LayoutControlItem48.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem48.TextToControlDistance = 0
        Me.LayoutControlItem48.TextVisible = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.barAgregarDireccion, Me.barEliminarDireccion})
        Me.ToolStrip2.Location = New System.Drawing.Point(445, 2)
        Me.ToolStrip2.Name = Global.y.a(183274004)
        Me.ToolStrip2.Size = New System.Drawing.Size(29, 86)
        Me.ToolStrip2.TabIndex = 3
        Me.ToolStrip2.Text = Global.y.a(183284369)
        '
        'barAgregarDireccion
        '
        Me.barAgregarDireccion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.barAgregarDireccion.Image = CType(resources.GetObject(Global.y.a(183274097)), System.Drawing.Image)
        Me.barAgregarDireccion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.barAgregarDireccion.Name = Global.y.a(183274066)
        Me.barAgregarDireccion.Size = New System.Drawing.Size(26, 28)
        Me.barAgregarDireccion.Text = Global.y.a(183249345)
        '
        'barEliminarDireccion
        '
        Me.barEliminarDireccion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.barEliminarDireccion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.barEliminarDireccion.Name = Global.y.a(183274149)
        Me.barEliminarDireccion.Size = New System.Drawing.Size(26, 4)
        Me.barEliminarDireccion.Text = Global.y.a(183249327)
        '
        'xCRC150410
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.SplitContainerControl2)
        Me.Controls.Add(Me.SplitterControl1)
        Me.Controls.Add(Me.MainLayoutControl)
        Me.Controls.Add(Me.RightBarDockControl)
        Me.Controls.Add(Me.TopBarDockControl)
        Me.Controls.Add(Me.LeftBarDockControl)
        Me.Controls.Add(Me.Bar2Dock)
        Me.Name = Global.y.a(182746661)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.Bar2Dock, 0)
        Me.Controls.SetChildIndex(Me.LeftBarDockControl, 0)
        Me.Controls.SetChildIndex(Me.TopBarDockControl, 0)
        Me.Controls.SetChildIndex(Me.RightBarDockControl, 0)
        Me.Controls.SetChildIndex(Me.StatusMinetraXtraStatusBar, 0)
        Me.Controls.SetChildIndex(Me.MainLayoutControl, 0)
        Me.Controls.SetChildIndex(Me.SplitterControl1, 0)
        Me.Controls.SetChildIndex(Me.SplitContainerControl2, 0)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainLayoutControl.ResumeLayout(False)
        CType(Me.cmxProcesoSuperior.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueContinente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueEstado.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueRegion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udsFecha.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luePais.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lueLocalidad.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luePartidoValle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.LcGeneral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LcGeneral.ResumeLayout(False)
        CType(Me.cmxFlagCalculo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodigoServicio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodigoSistema.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udsLongitudMinima.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLatitudMedia.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCriterio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFlagBancos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCINAHC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDigiPais.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLatitudMaxima.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUltimoCambioSistema.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLongitudMinima.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLatitudMinima.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValor1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescripcion1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescripcion2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValor2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl2.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.gridVecinos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEditVecino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditVecino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.cmbOcio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNumeroApartamento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPiso.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCiudad.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtArea.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNombreSitio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCalleCarrera.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDireccion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem48, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barAgregar As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barEliminar As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barPreview As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barImprimir As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barExportar As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barGuardar As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barEstado As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents Bar2Dock As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LeftBarDockControl As DevExpress.XtraBars.BarDockControl
    Friend WithEvents RightBarDockControl As DevExpress.XtraBars.BarDockControl
    Friend WithEvents TopBarDockControl As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents MainLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmxProcesoSuperior As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lueContinente As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lueEstado As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lueRegion As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents udsFecha As DevExpress.XtraEditors.TextEdit
    Friend WithEvents luePais As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lueLocalidad As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luePartidoValle As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents LcGeneral As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmxFlagCalculo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtCodigoServicio As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCodigoSistema As DevExpress.XtraEditors.TextEdit
    Friend WithEvents udsLongitudMinima As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtLatitudMedia As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCriterio As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFlagBancos As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCINAHC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDigiPais As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtLatitudMaxima As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUltimoCambioSistema As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtLongitudMinima As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtLatitudMinima As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtValor1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDescripcion1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDescripcion2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtValor2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents XtraTabControl2 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents gridVecinos As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemLookUpEditVecino As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemCheckEditVecino As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents barEliminarVecino As System.Windows.Forms.ToolStripButton
    Friend WithEvents barGuardarVecino As System.Windows.Forms.ToolStripButton
    Friend WithEvents barAgregarVecino As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitterControl2 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmbOcio As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNumeroApartamento As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtPiso As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCiudad As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtArea As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNombreSitio As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCalleCarrera As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDireccion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem41 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem42 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem43 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem44 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem45 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem46 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem47 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem48 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents barAgregarDireccion As System.Windows.Forms.ToolStripButton
    Friend WithEvents barEliminarDireccion As System.Windows.Forms.ToolStripButton
End Class
