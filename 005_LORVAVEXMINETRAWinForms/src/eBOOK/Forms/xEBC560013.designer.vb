Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Namespace eBOOK.Forms
Partial Class xEBC560013
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm


    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC560013))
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
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem13 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem27 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem14 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem28 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem29 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem15 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem30 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem31 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem16 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem32 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem33 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem17 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem34 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem35 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem18 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem36 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip19 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem37 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem19 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem38 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip20 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem20 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem20 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem40 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GeneralBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BtnAyuda = New DevExpress.XtraBars.BarButtonItem()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RepositoryItemProgressBar2 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup6 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem13 = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnHelpTutorials = New DevExpress.XtraBars.BarButtonItem()
        Me.btnHelpGuiAnaliticaFre = New DevExpress.XtraBars.BarButtonItem()
        Me.btnHelpNews = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnHelpHelpDesk = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnSalir = New DevExpress.XtraBars.BarButtonItem()
        Me.btnHelpGuides = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnHelpFAQs = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnRecordsNavigatorDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnEliminar = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnEditar = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnNuevo = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BtnRefrescar = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BtnAdjuntarArchivos = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem22 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem23 = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnContextualTabHelp = New DevExpress.XtraBars.BarButtonItem()
        Me.BtnProveedores = New DevExpress.XtraBars.BarButtonItem()
        Me.BaseLayoutManager = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), True, True)
        Me.WaitTimer = New System.Windows.Forms.Timer(Me.components)
        Me.GeneralBGW = New System.ComponentModel.BackgroundWorker()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem7, Me.BarButtonItem8, Me.BarButtonItem9, Me.BarButtonItem10, Me.BarButtonItem11, Me.btnHelpGuiAnaliticaFre, Me.BarButtonItem13, Me.btnHelpTutorials, Me.btnHelpNews, Me.BtnHelpHelpDesk, Me.btnHelpGuides, Me.BtnHelpFAQs, Me.BtnNuevo, Me.BtnAdjuntarArchivos, Me.BarButtonItem22, Me.BarButtonItem23, Me.BtnProveedores, Me.BtnSalir, Me.BtnRefrescar, Me.BtnContextualTabHelp, Me.BtnEliminar, Me.BtnEditar, Me.BtnRecordsNavigatorDelete})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 33
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(780, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GridControl2)
        Me.ClientPanel.Controls.Add(Me.BarDockControl3)
        Me.ClientPanel.Controls.Add(Me.BarDockControl4)
        Me.ClientPanel.Controls.Add(Me.BarDockControl2)
        Me.ClientPanel.Controls.Add(Me.BarDockControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(780, 418)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "folder.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "item.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "childitem.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Terex.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "REQUISICIONES_16x16.png")
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.GridControl2
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsBehavior.Editable = False
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode1.LevelTemplate = Me.GridView3
        GridLevelNode1.RelationName = "RESPONSABLES"
        Me.GridControl2.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.GridControl2.Location = New System.Drawing.Point(0, 31)
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.MenuManager = Me.GeneralBarManager
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.Size = New System.Drawing.Size(780, 387)
        Me.GridControl2.TabIndex = 5
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2, Me.GridView3})
        '
        'GridView2
        '
        Me.GridView2.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GridView2.Appearance.ViewCaption.Options.UseFont = True
        Me.GridView2.GridControl = Me.GridControl2
        Me.GridView2.GroupPanelText = "nose que va"
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView2.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView2.OptionsBehavior.Editable = False
        Me.GridView2.OptionsPrint.AutoWidth = False
        Me.GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView2.OptionsSelection.MultiSelect = True
        Me.GridView2.OptionsView.BestFitMaxRowCount = 100
        Me.GridView2.OptionsView.ColumnAutoWidth = False
        Me.GridView2.OptionsView.ShowFooter = True
        Me.GridView2.OptionsView.ShowViewCaption = True
        '
        'GeneralBarManager
        '
        Me.GeneralBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.GeneralBarManager.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("buscar", New System.Guid("71fe49fd-5a73-4c32-ae5f-7a772ffaeeaf"))})
        Me.GeneralBarManager.DockControls.Add(Me.BarDockControl1)
        Me.GeneralBarManager.DockControls.Add(Me.BarDockControl2)
        Me.GeneralBarManager.DockControls.Add(Me.BarDockControl3)
        Me.GeneralBarManager.DockControls.Add(Me.BarDockControl4)
        Me.GeneralBarManager.Form = Me.ClientPanel
        Me.GeneralBarManager.Images = Me.GeneralSmallImageCollection
        Me.GeneralBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.BtnAyuda})
        Me.GeneralBarManager.LargeImages = Me.LargeImageCollection
        Me.GeneralBarManager.MaxItemId = 21
        Me.GeneralBarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemProgressBar2, Me.RepositoryItemCheckEdit1})
        '
        'Bar1
        '
        Me.Bar1.BarName = "Status bar"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BtnAyuda)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'BtnAyuda
        '
        Me.BtnAyuda.Caption = "Ayuda"
        Me.BtnAyuda.Id = 18
        Me.BtnAyuda.ImageOptions.ImageIndex = 4
        Me.BtnAyuda.Name = "BtnAyuda"
        Me.BtnAyuda.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem1.Text = "Ayuda"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Ayuda virtual."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Aliado administrativo"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.BtnAyuda.SuperTip = SuperToolTip1
        '
        'BarDockControl1
        '
        Me.BarDockControl1.CausesValidation = False
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl1.Manager = Me.GeneralBarManager
        Me.BarDockControl1.Size = New System.Drawing.Size(780, 31)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 418)
        Me.BarDockControl2.Manager = Me.GeneralBarManager
        Me.BarDockControl2.Size = New System.Drawing.Size(780, 0)
        '
        'BarDockControl3
        '
        Me.BarDockControl3.CausesValidation = False
        Me.BarDockControl3.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl3.Location = New System.Drawing.Point(0, 31)
        Me.BarDockControl3.Manager = Me.GeneralBarManager
        Me.BarDockControl3.Size = New System.Drawing.Size(0, 387)
        '
        'BarDockControl4
        '
        Me.BarDockControl4.CausesValidation = False
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl4.Location = New System.Drawing.Point(780, 31)
        Me.BarDockControl4.Manager = Me.GeneralBarManager
        Me.BarDockControl4.Size = New System.Drawing.Size(0, 387)
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Buscar"
        Me.BarButtonItem1.Id = 9
        Me.BarButtonItem1.ImageOptions.LargeImageIndex = 0
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Search_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Console_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Message_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Mail_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Custom_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Export_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "File_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Check_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Blocking_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Undo_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Help_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Export_16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "File_16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Files_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Custom_16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "open-new-window-32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "logout-02-32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "File_16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "logout-02-16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "SAVE2Db_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "UNDO2_32x32.PNG")
        Me.LargeImageCollection.Images.SetKeyName(21, "VERTICALLY2_32x32.PNG")
        Me.LargeImageCollection.Images.SetKeyName(22, "HORIZONTALLY2_32x32.PNG")
        Me.LargeImageCollection.Images.SetKeyName(23, "Labels2.png")
        Me.LargeImageCollection.Images.SetKeyName(24, "Chart2.png")
        Me.LargeImageCollection.Images.SetKeyName(25, "ChartSeries2.png")
        Me.LargeImageCollection.Images.SetKeyName(26, "Chart2.png")
        Me.LargeImageCollection.Images.SetKeyName(27, "Chart2.png")
        Me.LargeImageCollection.Images.SetKeyName(28, "Chart2.png")
        Me.LargeImageCollection.Images.SetKeyName(29, "open-new-window-16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(30, "open-new-window-16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(31, "Chart-16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(32, "ChartLayout_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(33, "ChartLayout_32x321.png")
        Me.LargeImageCollection.Images.SetKeyName(34, "ChartSettings_32x321.png")
        Me.LargeImageCollection.Images.SetKeyName(35, "ChartSettings_32x32.png")
        '
        'RepositoryItemProgressBar2
        '
        Me.RepositoryItemProgressBar2.Name = "RepositoryItemProgressBar2"
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.DisplayValueUnchecked = "No permitir"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup6, Me.RibbonPageGroup2, Me.RibbonPageGroup1, Me.RibbonPageGroup5, Me.RibbonPageGroup4, Me.RibbonPageGroup3})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Sistema"
        '
        'RibbonPageGroup6
        '
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BarButtonItem7)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BarButtonItem8)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.BarButtonItem13)
        Me.RibbonPageGroup6.Name = "RibbonPageGroup6"
        Me.RibbonPageGroup6.Text = "Multi-Registros"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "BarButtonItem7"
        Me.BarButtonItem7.Description = ""
        Me.BarButtonItem7.Id = 7
        Me.BarButtonItem7.ImageOptions.LargeImageIndex = 9
        Me.BarButtonItem7.Name = "BarButtonItem7"
        ToolTipTitleItem3.Text = "BarButtonItem7"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = ""
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Aliado administrativo"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.BarButtonItem7.SuperTip = SuperToolTip2
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "BarButtonItem8"
        Me.BarButtonItem8.Description = ""
        Me.BarButtonItem8.Id = 8
        Me.BarButtonItem8.ImageOptions.LargeImageIndex = 10
        Me.BarButtonItem8.Name = "BarButtonItem8"
        ToolTipTitleItem5.Text = "BarButtonItem8"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = ""
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Aliado administrativo"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.BarButtonItem8.SuperTip = SuperToolTip3
        '
        'BarButtonItem13
        '
        Me.BarButtonItem13.Caption = "BarButtonItem13"
        Me.BarButtonItem13.Id = 13
        Me.BarButtonItem13.ImageOptions.LargeImageIndex = 14
        Me.BarButtonItem13.Name = "BarButtonItem13"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnHelpTutorials)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnHelpGuiAnaliticaFre)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnHelpNews)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BtnHelpHelpDesk)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BtnSalir)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnHelpGuides)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BtnHelpFAQs)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BtnRecordsNavigatorDelete)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BtnEliminar)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BtnEditar)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BtnNuevo)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Ayuda"
        '
        'btnHelpTutorials
        '
        Me.btnHelpTutorials.Caption = "Canal tutorial"
        Me.btnHelpTutorials.Id = 14
        Me.btnHelpTutorials.ImageOptions.LargeImageIndex = 18
        Me.btnHelpTutorials.Name = "btnHelpTutorials"
        ToolTipTitleItem7.Text = "Canal tutorial"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Ir al sitio de tutoriales de Sistemas Ejemplo."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Aliado administrativo"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.btnHelpTutorials.SuperTip = SuperToolTip4
        '
        'btnHelpGuiAnaliticaFre
        '
        Me.btnHelpGuiAnaliticaFre.Caption = "Guía del Aliado"
        Me.btnHelpGuiAnaliticaFre.Description = "Documentación de ayuda en el sitio."
        Me.btnHelpGuiAnaliticaFre.Id = 12
        Me.btnHelpGuiAnaliticaFre.ImageOptions.LargeImageIndex = 13
        Me.btnHelpGuiAnaliticaFre.Name = "btnHelpGuiAnaliticaFre"
        ToolTipTitleItem9.Text = "Guía del Aliado"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Documentación de ayuda en el sitio."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Aliado administrativo"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.btnHelpGuiAnaliticaFre.SuperTip = SuperToolTip5
        '
        'btnHelpNews
        '
        Me.btnHelpNews.Caption = "Revista"
        Me.btnHelpNews.Id = 15
        Me.btnHelpNews.ImageOptions.LargeImageIndex = 20
        Me.btnHelpNews.Name = "btnHelpNews"
        ToolTipTitleItem11.Text = "Revista"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Revista de gran usuarios."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Aliado administrativo"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.btnHelpNews.SuperTip = SuperToolTip6
        '
        'BtnHelpHelpDesk
        '
        Me.BtnHelpHelpDesk.Caption = "Mesa de ayuda"
        Me.BtnHelpHelpDesk.Id = 16
        Me.BtnHelpHelpDesk.ImageOptions.LargeImageIndex = 21
        Me.BtnHelpHelpDesk.Name = "BtnHelpHelpDesk"
        ToolTipTitleItem13.Text = "Mesa de ayuda"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Mesa de ayuda de Sistemas Ejemplo."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Aliado administrativo"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.BtnHelpHelpDesk.SuperTip = SuperToolTip7
        Me.BtnHelpHelpDesk.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BtnSalir
        '
        Me.BtnSalir.Caption = "Cerrar"
        Me.BtnSalir.Id = 25
        Me.BtnSalir.ImageOptions.LargeImageIndex = 27
        Me.BtnSalir.Name = "BtnSalir"
        ToolTipTitleItem15.Text = "Cerrar"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Cerrar."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Aliado administrativo"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.BtnSalir.SuperTip = SuperToolTip8
        Me.BtnSalir.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnHelpGuides
        '
        Me.btnHelpGuides.Caption = "Guía de soporte"
        Me.btnHelpGuides.Id = 17
        Me.btnHelpGuides.ImageOptions.LargeImageIndex = 23
        Me.btnHelpGuides.Name = "btnHelpGuides"
        ToolTipTitleItem17.Text = "Guía de soporte"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Ir a la ventana de nuevos videos de aliado administrativo."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Aliado administrativo"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.btnHelpGuides.SuperTip = SuperToolTip9
        Me.btnHelpGuides.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BtnHelpFAQs
        '
        Me.BtnHelpFAQs.Caption = "BtnHelpFAQs"
        Me.BtnHelpFAQs.Id = 18
        Me.BtnHelpFAQs.ImageOptions.LargeImageIndex = 22
        Me.BtnHelpFAQs.Name = "BtnHelpFAQs"
        ToolTipTitleItem19.Text = "BtnHelpFAQs"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Sección de preguntas frecuentes."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "Aliado administrativo"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.BtnHelpFAQs.SuperTip = SuperToolTip10
        Me.BtnHelpFAQs.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BtnRecordsNavigatorDelete
        '
        Me.BtnRecordsNavigatorDelete.Caption = "Eliminar"
        Me.BtnRecordsNavigatorDelete.Id = 32
        Me.BtnRecordsNavigatorDelete.ImageOptions.LargeImageIndex = 35
        Me.BtnRecordsNavigatorDelete.Name = "BtnRecordsNavigatorDelete"
        ToolTipTitleItem21.Text = "Eliminar"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Elimina ítems de los datos."
        ToolTipTitleItem22.LeftIndent = 6
        ToolTipTitleItem22.Text = "Aliado administrativo"
        SuperToolTip11.Items.Add(ToolTipTitleItem21)
        SuperToolTip11.Items.Add(ToolTipItem11)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip11.Items.Add(ToolTipTitleItem22)
        Me.BtnRecordsNavigatorDelete.SuperTip = SuperToolTip11
        Me.BtnRecordsNavigatorDelete.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BtnEliminar
        '
        Me.BtnEliminar.Caption = "Eliminar"
        Me.BtnEliminar.Id = 30
        Me.BtnEliminar.ImageOptions.LargeImageIndex = 33
        Me.BtnEliminar.Name = "BtnEliminar"
        ToolTipTitleItem23.Text = "Eliminar"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Eliminar"
        ToolTipTitleItem24.LeftIndent = 6
        ToolTipTitleItem24.Text = "Aliado administrativo"
        SuperToolTip12.Items.Add(ToolTipTitleItem23)
        SuperToolTip12.Items.Add(ToolTipItem12)
        SuperToolTip12.Items.Add(ToolTipSeparatorItem12)
        SuperToolTip12.Items.Add(ToolTipTitleItem24)
        Me.BtnEliminar.SuperTip = SuperToolTip12
        Me.BtnEliminar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BtnEditar
        '
        Me.BtnEditar.Caption = "Modificar Requisici"
        Me.BtnEditar.Id = 31
        Me.BtnEditar.ImageOptions.LargeImageIndex = 34
        Me.BtnEditar.Name = "BtnEditar"
        Me.BtnEditar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Caption = "Nueva Requisici"
        Me.BtnNuevo.Id = 20
        Me.BtnNuevo.ImageOptions.LargeImageIndex = 7
        Me.BtnNuevo.Name = "BtnNuevo"
        ToolTipTitleItem25.Text = "Nueva Requisici"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Nueva Requisici"
        ToolTipTitleItem26.LeftIndent = 6
        ToolTipTitleItem26.Text = "Aliado administrativo"
        SuperToolTip13.Items.Add(ToolTipTitleItem25)
        SuperToolTip13.Items.Add(ToolTipItem13)
        SuperToolTip13.Items.Add(ToolTipSeparatorItem13)
        SuperToolTip13.Items.Add(ToolTipTitleItem26)
        Me.BtnNuevo.SuperTip = SuperToolTip13
        Me.BtnNuevo.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BtnRefrescar)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Navegar"
        Me.RibbonPageGroup1.Visible = False
        '
        'BtnRefrescar
        '
        Me.BtnRefrescar.Caption = "Refrescar"
        Me.BtnRefrescar.Id = 26
        Me.BtnRefrescar.ImageOptions.LargeImageIndex = 31
        Me.BtnRefrescar.Name = "BtnRefrescar"
        ToolTipTitleItem27.Text = "Navegar"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Refrescar los datos."
        ToolTipTitleItem28.LeftIndent = 6
        ToolTipTitleItem28.Text = "Aliado administrativo"
        SuperToolTip14.Items.Add(ToolTipTitleItem27)
        SuperToolTip14.Items.Add(ToolTipItem14)
        SuperToolTip14.Items.Add(ToolTipSeparatorItem14)
        SuperToolTip14.Items.Add(ToolTipTitleItem28)
        Me.BtnRefrescar.SuperTip = SuperToolTip14
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BtnAdjuntarArchivos)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BarButtonItem22)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BarButtonItem23)
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.Text = "Archivos"
        '
        'BtnAdjuntarArchivos
        '
        Me.BtnAdjuntarArchivos.Caption = "Archivos"
        Me.BtnAdjuntarArchivos.Id = 21
        Me.BtnAdjuntarArchivos.ImageOptions.LargeImageIndex = 26
        Me.BtnAdjuntarArchivos.Name = "BtnAdjuntarArchivos"
        ToolTipTitleItem29.Text = "Archivos"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "Administrador de archivos."
        ToolTipTitleItem30.LeftIndent = 6
        ToolTipTitleItem30.Text = "Aliado administrativo"
        SuperToolTip15.Items.Add(ToolTipTitleItem29)
        SuperToolTip15.Items.Add(ToolTipItem15)
        SuperToolTip15.Items.Add(ToolTipSeparatorItem15)
        SuperToolTip15.Items.Add(ToolTipTitleItem30)
        Me.BtnAdjuntarArchivos.SuperTip = SuperToolTip15
        '
        'BarButtonItem22
        '
        Me.BarButtonItem22.Caption = "BarButtonItem22"
        Me.BarButtonItem22.Id = 22
        Me.BarButtonItem22.ImageOptions.LargeImageIndex = 24
        Me.BarButtonItem22.Name = "BarButtonItem22"
        ToolTipTitleItem31.Text = "BarButtonItem22"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = ""
        ToolTipTitleItem32.LeftIndent = 6
        ToolTipTitleItem32.Text = "Aliado administrativo"
        SuperToolTip16.Items.Add(ToolTipTitleItem31)
        SuperToolTip16.Items.Add(ToolTipItem16)
        SuperToolTip16.Items.Add(ToolTipSeparatorItem16)
        SuperToolTip16.Items.Add(ToolTipTitleItem32)
        Me.BarButtonItem22.SuperTip = SuperToolTip16
        '
        'BarButtonItem23
        '
        Me.BarButtonItem23.Caption = "BarButtonItem23"
        Me.BarButtonItem23.Id = 23
        Me.BarButtonItem23.ImageOptions.LargeImageIndex = 25
        Me.BarButtonItem23.Name = "BarButtonItem23"
        ToolTipTitleItem33.Text = "BarButtonItem23"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = ""
        ToolTipTitleItem34.LeftIndent = 6
        ToolTipTitleItem34.Text = "Aliado administrativo"
        SuperToolTip17.Items.Add(ToolTipTitleItem33)
        SuperToolTip17.Items.Add(ToolTipItem17)
        SuperToolTip17.Items.Add(ToolTipSeparatorItem17)
        SuperToolTip17.Items.Add(ToolTipTitleItem34)
        Me.BarButtonItem23.SuperTip = SuperToolTip17
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.Text = "Registros"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem9)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem10)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem11)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BtnContextualTabHelp)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Salir"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = "BarButtonItem9"
        Me.BarButtonItem9.Description = ""
        Me.BarButtonItem9.Id = 9
        Me.BarButtonItem9.ImageOptions.LargeImageIndex = 17
        Me.BarButtonItem9.Name = "BarButtonItem9"
        ToolTipTitleItem35.Text = "BarButtonItem9"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = ""
        ToolTipTitleItem36.LeftIndent = 6
        ToolTipTitleItem36.Text = "Aliado administrativo"
        SuperToolTip18.Items.Add(ToolTipTitleItem35)
        SuperToolTip18.Items.Add(ToolTipItem18)
        SuperToolTip18.Items.Add(ToolTipSeparatorItem18)
        SuperToolTip18.Items.Add(ToolTipTitleItem36)
        Me.BarButtonItem9.SuperTip = SuperToolTip18
        '
        'BarButtonItem10
        '
        Me.BarButtonItem10.Caption = "BarButtonItem10"
        Me.BarButtonItem10.Description = ""
        Me.BarButtonItem10.Id = 10
        Me.BarButtonItem10.ImageOptions.LargeImageIndex = 16
        Me.BarButtonItem10.Name = "BarButtonItem10"
        ToolTipTitleItem37.Text = "BarButtonItem10"
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = ""
        ToolTipTitleItem38.LeftIndent = 6
        ToolTipTitleItem38.Text = "Aliado administrativo"
        SuperToolTip19.Items.Add(ToolTipTitleItem37)
        SuperToolTip19.Items.Add(ToolTipItem19)
        SuperToolTip19.Items.Add(ToolTipSeparatorItem19)
        SuperToolTip19.Items.Add(ToolTipTitleItem38)
        Me.BarButtonItem10.SuperTip = SuperToolTip19
        '
        'BarButtonItem11
        '
        Me.BarButtonItem11.Caption = "BarButtonItem11"
        Me.BarButtonItem11.Description = ""
        Me.BarButtonItem11.Id = 11
        Me.BarButtonItem11.ImageOptions.LargeImageIndex = 8
        Me.BarButtonItem11.Name = "BarButtonItem11"
        ToolTipTitleItem39.Text = "BarButtonItem11"
        ToolTipItem20.LeftIndent = 6
        ToolTipItem20.Text = ""
        ToolTipTitleItem40.LeftIndent = 6
        ToolTipTitleItem40.Text = "Aliado administrativo"
        SuperToolTip20.Items.Add(ToolTipTitleItem39)
        SuperToolTip20.Items.Add(ToolTipItem20)
        SuperToolTip20.Items.Add(ToolTipSeparatorItem20)
        SuperToolTip20.Items.Add(ToolTipTitleItem40)
        Me.BarButtonItem11.SuperTip = SuperToolTip20
        '
        'BtnContextualTabHelp
        '
        Me.BtnContextualTabHelp.Caption = "Ayuda"
        Me.BtnContextualTabHelp.Id = 29
        Me.BtnContextualTabHelp.ImageOptions.LargeImageIndex = 32
        Me.BtnContextualTabHelp.Name = "BtnContextualTabHelp"
        Me.BtnContextualTabHelp.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BtnProveedores
        '
        Me.BtnProveedores.Caption = "Proveedores"
        Me.BtnProveedores.Id = 24
        Me.BtnProveedores.ImageOptions.LargeImageIndex = 27
        Me.BtnProveedores.Name = "BtnProveedores"
        '
        'BaseLayoutManager
        '
        Me.BaseLayoutManager.ClosingDelay = 500
        '
        'xEBC560013
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(780, 579)
        Me.Name = "xEBC560013"
        Me.Text = "Consulta de requisiciones of Minetra"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BtnAyuda As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup6 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem13 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnHelpTutorials As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnHelpGuiAnaliticaFre As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnHelpNews As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnHelpHelpDesk As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnSalir As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnHelpGuides As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnHelpFAQs As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnRecordsNavigatorDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnEliminar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnEditar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnNuevo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BtnRefrescar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup5 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BtnAdjuntarArchivos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem22 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem23 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnContextualTabHelp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BtnProveedores As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BaseLayoutManager As DevExpress.XtraSplashScreen.SplashScreenManager
    Friend WithEvents WaitTimer As System.Windows.Forms.Timer
    Friend WithEvents GeneralBGW As System.ComponentModel.BackgroundWorker
End Class
End Namespace
