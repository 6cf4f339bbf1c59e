Namespace eBook.Forms
Partial Class xEBC850010
    Inherits eBookGeneralRibbonForm

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC850010))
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
        Me.SplitterControl2 = New DevExpress.XtraEditors.SplitterControl()
        Me.PanelControlDatos = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.AddToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.BookHeaderXtraUserControlPrincipal = New LORVAVEX.MINETRA.WinForms.eBook.Controls.BookHeaderXtraUserControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.GridControlCycles = New DevExpress.XtraGrid.GridControl()
        Me.GridViewCycles = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.MilestoneGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemLookUpEditParentCycle = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemCheckEditIsMilestone = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.TextEditDescripcion = New DevExpress.XtraEditors.TextEdit()
        Me.CheckEditFinished = New DevExpress.XtraEditors.CheckEdit()
        Me.TextEditReview = New DevExpress.XtraEditors.TextEdit()
        Me.TextEditOutputs = New DevExpress.XtraEditors.TextEdit()
        Me.TextEditSchedulingBase = New DevExpress.XtraEditors.TextEdit()
        Me.TextEditLimits = New DevExpress.XtraEditors.TextEdit()
        Me.TextEditInputs = New DevExpress.XtraEditors.TextEdit()
        Me.TextEditDuration = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlDescripcion = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlFinished = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ToolStripFilters = New System.Windows.Forms.ToolStrip()
        Me.FiltersToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ApplyFiltersToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.GeneralImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.EliminarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemReload = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportRibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BarButtonExportToHtml = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonExportToPdf = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroupConfiguration = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.MinetraToolServiceReference1 = New LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1()
        Me.PanelClave = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.MailRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.EmailBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AgendaRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.HeaderDataNavigator = New DevExpress.XtraEditors.DataNavigator()
        Me.HeaderLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ElementIdTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ElementNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CicloIdTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CicloNombreTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CicloFechaDesdeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CicloFechaHastaTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CampusIdTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IsDummyCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.UploadFileControl = New DevExpress.XtraEditors.PanelControl()
        Me.ManualEntryControl = New DevExpress.XtraEditors.PanelControl()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControlDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GridControlCycles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewCycles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEditParentCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEditIsMilestone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.TextEditDescripcion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditFinished.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEditReview.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEditOutputs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEditSchedulingBase.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEditLimits.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEditInputs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEditDuration.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlDescripcion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlFinished, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripFilters.SuspendLayout()
        CType(Me.GeneralImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem, Me.EliminarBarButtonItem, Me.BarButtonItemReload, Me.BarButtonPrint, Me.BarButtonExportToPdf, Me.BarButtonExportToHtml})
        Me.RibbonControl.LargeImages = Me.GeneralImageCollection
        Me.RibbonControl.MaxItemId = 13
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(1203, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SplitContainerControl1)
        Me.ClientPanel.Controls.Add(Me.SplitterControl2)
        Me.ClientPanel.Controls.Add(Me.PanelControlDatos)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(1203, 608)
        Me.ClientPanel.TabIndex = 0
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Schedule.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "apply*.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "prev.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "next.ico")
        '
        'SplitterControl2
        '
        Me.SplitterControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.SplitterControl2.Location = New System.Drawing.Point(915, 0)
        Me.SplitterControl2.Name = "SplitterControl2"
        Me.SplitterControl2.Size = New System.Drawing.Size(5, 608)
        Me.SplitterControl2.TabIndex = 8
        Me.SplitterControl2.TabStop = False
        '
        'PanelControlDatos
        '
        Me.PanelControlDatos.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControlDatos.Location = New System.Drawing.Point(920, 0)
        Me.PanelControlDatos.Name = "PanelControlDatos"
        Me.PanelControlDatos.OptionsView.UseDefaultDragAndDropRendering = False
        Me.PanelControlDatos.Root = Me.LayoutControlGroup2
        Me.PanelControlDatos.Size = New System.Drawing.Size(283, 608)
        Me.PanelControlDatos.TabIndex = 7
        Me.PanelControlDatos.Text = "VerticalGridControl1"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Categoria"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "Categoria"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(283, 608)
        Me.LayoutControlGroup2.Text = "Categoria"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "DiaryNoticesDetails"
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "DiaryNoticesDetails"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(263, 588)
        Me.LayoutControlGroup3.Text = "Propiedades"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToolStripButton, Me.DeleteToolStripButton, Me.SaveToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(878, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(29, 246)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'AddToolStripButton
        '
        Me.AddToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AddToolStripButton.Image = CType(resources.GetObject("AddToolStripButton.Image"), System.Drawing.Image)
        Me.AddToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddToolStripButton.Name = "AddToolStripButton"
        Me.AddToolStripButton.Size = New System.Drawing.Size(29, 28)
        Me.AddToolStripButton.Text = "Agregar Fila"
        '
        'DeleteToolStripButton
        '
        Me.DeleteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DeleteToolStripButton.Image = CType(resources.GetObject("DeleteToolStripButton.Image"), System.Drawing.Image)
        Me.DeleteToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Size = New System.Drawing.Size(29, 28)
        Me.DeleteToolStripButton.Text = "Agregar"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(29, 28)
        Me.SaveToolStripButton.Text = "Descartar los cambios"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.BookHeaderXtraUserControlPrincipal)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.XtraTabControl1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(915, 608)
        Me.SplitContainerControl1.SplitterPosition = 230
        Me.SplitContainerControl1.TabIndex = 9
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'BookHeaderXtraUserControlPrincipal
        '
        Me.BookHeaderXtraUserControlPrincipal.Book = Nothing
        Me.BookHeaderXtraUserControlPrincipal.BookBindingSource = Nothing
        Me.BookHeaderXtraUserControlPrincipal.BookDataset = Nothing
        Me.BookHeaderXtraUserControlPrincipal.BookId = 0
        Me.BookHeaderXtraUserControlPrincipal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BookHeaderXtraUserControlPrincipal.ComplementaryTemplateControls = Nothing
        Me.BookHeaderXtraUserControlPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BookHeaderXtraUserControlPrincipal.Fields = Nothing
        Me.BookHeaderXtraUserControlPrincipal.frmNotes = Nothing
        Me.BookHeaderXtraUserControlPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.BookHeaderXtraUserControlPrincipal.Name = "BookHeaderXtraUserControlPrincipal"
        Me.BookHeaderXtraUserControlPrincipal.objDocumentUI = Nothing
        Me.BookHeaderXtraUserControlPrincipal.Pages = Nothing
        Me.BookHeaderXtraUserControlPrincipal.PredefinedFilter = String.Empty
        Me.BookHeaderXtraUserControlPrincipal.ProgramMessageStaticBarItem = Nothing
        Me.BookHeaderXtraUserControlPrincipal.Size = New System.Drawing.Size(915, 230)
        Me.BookHeaderXtraUserControlPrincipal.TabIndex = 0
        Me.BookHeaderXtraUserControlPrincipal.TemplateId = 0
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(915, 373)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.PanelControl1)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.PageEnabled = False
        Me.XtraTabPage1.PageVisible = False
        Me.XtraTabPage1.Size = New System.Drawing.Size(909, 345)
        Me.XtraTabPage1.Text = "Ciclos"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GridControlCycles)
        Me.PanelControl1.Controls.Add(Me.ToolStrip1)
        Me.PanelControl1.Controls.Add(Me.SplitterControl1)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(909, 345)
        Me.PanelControl1.TabIndex = 0
        '
        'GridControlCycles
        '
        Me.GridControlCycles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlCycles.Location = New System.Drawing.Point(2, 2)
        Me.GridControlCycles.MainView = Me.GridViewCycles
        Me.GridControlCycles.Name = "GridControlCycles"
        Me.GridControlCycles.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemLookUpEditParentCycle, Me.RepositoryItemCheckEditIsMilestone})
        Me.GridControlCycles.Size = New System.Drawing.Size(876, 246)
        Me.GridControlCycles.TabIndex = 6
        Me.GridControlCycles.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewCycles})
        '
        'GridViewCycles
        '
        Me.GridViewCycles.ActiveFilterEnabled = False
        Me.GridViewCycles.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.MilestoneGridColumn, Me.GridColumn4, Me.GridColumn6, Me.GridColumn5})
        Me.GridViewCycles.GridControl = Me.GridControlCycles
        Me.GridViewCycles.Name = "GridViewCycles"
        Me.GridViewCycles.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewCycles.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewCycles.OptionsBehavior.Editable = False
        Me.GridViewCycles.OptionsCustomization.AllowFilter = False
        Me.GridViewCycles.OptionsCustomization.AllowGroup = False
        Me.GridViewCycles.OptionsCustomization.AllowSort = False
        Me.GridViewCycles.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridViewCycles.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridViewCycles.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Nombre"
        Me.GridColumn1.FieldName = "Name"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Ciclos"
        Me.GridColumn2.FieldName = "ParentCycle"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Descripcion"
        Me.GridColumn3.FieldName = "Descripcion"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        '
        'MilestoneGridColumn
        '
        Me.MilestoneGridColumn.Caption = "Hito"
        Me.MilestoneGridColumn.FieldName = "FinishMilestone"
        Me.MilestoneGridColumn.Name = "MilestoneGridColumn"
        Me.MilestoneGridColumn.Visible = True
        Me.MilestoneGridColumn.VisibleIndex = 3
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Fecha"
        Me.GridColumn4.FieldName = "MilestoneDate"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 4
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Hito"
        Me.GridColumn6.FieldName = "GridColumn6"
        Me.GridColumn6.Name = "GridColumn6"
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Hito"
        Me.GridColumn5.FieldName = "GridColumn5"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.OptionsColumn.AllowFocus = False
        Me.GridColumn5.OptionsColumn.ReadOnly = True
        Me.GridColumn5.ToolTip = "Fecha del hito solo lectura"
        Me.GridColumn5.UnboundExpression = "IsNull([GridColumn4],MilestoneDate)"
        Me.GridColumn5.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 5
        '
        'RepositoryItemLookUpEditParentCycle
        '
        Me.RepositoryItemLookUpEditParentCycle.AllowFocused = False
        Me.RepositoryItemLookUpEditParentCycle.AutoHeight = False
        Me.RepositoryItemLookUpEditParentCycle.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEditParentCycle.DisplayMember = "Name"
        Me.RepositoryItemLookUpEditParentCycle.Name = "RepositoryItemLookUpEditParentCycle"
        Me.RepositoryItemLookUpEditParentCycle.ValueMember = "Name"
        '
        'RepositoryItemCheckEditIsMilestone
        '
        Me.RepositoryItemCheckEditIsMilestone.AutoHeight = False
        Me.RepositoryItemCheckEditIsMilestone.DisplayValueChecked = "X"
        Me.RepositoryItemCheckEditIsMilestone.DisplayValueUnchecked = ""
        Me.RepositoryItemCheckEditIsMilestone.Name = "RepositoryItemCheckEditIsMilestone"
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitterControl1.Location = New System.Drawing.Point(2, 248)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(905, 5)
        Me.SplitterControl1.TabIndex = 8
        Me.SplitterControl1.TabStop = False
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.LayoutControl2)
        Me.PanelControl2.Controls.Add(Me.ToolStripFilters)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(2, 253)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(905, 90)
        Me.PanelControl2.TabIndex = 7
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.TextEditDescripcion)
        Me.LayoutControl2.Controls.Add(Me.CheckEditFinished)
        Me.LayoutControl2.Controls.Add(Me.TextEditReview)
        Me.LayoutControl2.Controls.Add(Me.TextEditOutputs)
        Me.LayoutControl2.Controls.Add(Me.TextEditSchedulingBase)
        Me.LayoutControl2.Controls.Add(Me.TextEditLimits)
        Me.LayoutControl2.Controls.Add(Me.TextEditInputs)
        Me.LayoutControl2.Controls.Add(Me.TextEditDuration)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl2.Root = Me.LayoutControlGroup5
        Me.LayoutControl2.Size = New System.Drawing.Size(872, 86)
        Me.LayoutControl2.TabIndex = 22
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'TextEditDescripcion
        '
        Me.TextEditDescripcion.Location = New System.Drawing.Point(66, 12)
        Me.TextEditDescripcion.Name = "TextEditDescripcion"
        Me.TextEditDescripcion.Properties.MaxLength = 150
        Me.TextEditDescripcion.Size = New System.Drawing.Size(224, 20)
        Me.TextEditDescripcion.StyleController = Me.LayoutControl2
        Me.TextEditDescripcion.TabIndex = 7
        '
        'CheckEditFinished
        '
        Me.CheckEditFinished.Location = New System.Drawing.Point(294, 60)
        Me.CheckEditFinished.Name = "CheckEditFinished"
        Me.CheckEditFinished.Properties.Caption = "Hito"
        Me.CheckEditFinished.Size = New System.Drawing.Size(271, 19)
        Me.CheckEditFinished.StyleController = Me.LayoutControl2
        Me.CheckEditFinished.TabIndex = 21
        '
        'TextEditReview
        '
        Me.TextEditReview.Location = New System.Drawing.Point(348, 12)
        Me.TextEditReview.Name = "TextEditReview"
        Me.TextEditReview.Properties.MaxLength = 150
        Me.TextEditReview.Size = New System.Drawing.Size(217, 20)
        Me.TextEditReview.StyleController = Me.LayoutControl2
        Me.TextEditReview.TabIndex = 13
        '
        'TextEditOutputs
        '
        Me.TextEditOutputs.Location = New System.Drawing.Point(66, 60)
        Me.TextEditOutputs.Name = "TextEditOutputs"
        Me.TextEditOutputs.Properties.MaxLength = 150
        Me.TextEditOutputs.Size = New System.Drawing.Size(224, 20)
        Me.TextEditOutputs.StyleController = Me.LayoutControl2
        Me.TextEditOutputs.TabIndex = 11
        '
        'TextEditSchedulingBase
        '
        Me.TextEditSchedulingBase.Location = New System.Drawing.Point(623, 36)
        Me.TextEditSchedulingBase.Name = "TextEditSchedulingBase"
        Me.TextEditSchedulingBase.Properties.MaxLength = 150
        Me.TextEditSchedulingBase.Size = New System.Drawing.Size(220, 20)
        Me.TextEditSchedulingBase.StyleController = Me.LayoutControl2
        Me.TextEditSchedulingBase.TabIndex = 19
        '
        'TextEditLimits
        '
        Me.TextEditLimits.Location = New System.Drawing.Point(623, 12)
        Me.TextEditLimits.Name = "TextEditLimits"
        Me.TextEditLimits.Properties.MaxLength = 150
        Me.TextEditLimits.Size = New System.Drawing.Size(220, 20)
        Me.TextEditLimits.StyleController = Me.LayoutControl2
        Me.TextEditLimits.TabIndex = 15
        '
        'TextEditInputs
        '
        Me.TextEditInputs.Location = New System.Drawing.Point(66, 36)
        Me.TextEditInputs.Name = "TextEditInputs"
        Me.TextEditInputs.Properties.MaxLength = 150
        Me.TextEditInputs.Size = New System.Drawing.Size(224, 20)
        Me.TextEditInputs.StyleController = Me.LayoutControl2
        Me.TextEditInputs.TabIndex = 9
        '
        'TextEditDuration
        '
        Me.TextEditDuration.Location = New System.Drawing.Point(348, 36)
        Me.TextEditDuration.Name = "TextEditDuration"
        Me.TextEditDuration.Properties.MaxLength = 150
        Me.TextEditDuration.Size = New System.Drawing.Size(217, 20)
        Me.TextEditDuration.StyleController = Me.LayoutControl2
        Me.TextEditDuration.TabIndex = 17
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "Hitos"
        Me.LayoutControlGroup5.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup5.GroupBordersVisible = False
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlDescripcion, Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlFinished, Me.LayoutControlItem8})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "Hitos"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(855, 92)
        Me.LayoutControlGroup5.Text = "Hitos"
        Me.LayoutControlGroup5.TextVisible = False
        '
        'LayoutControlDescripcion
        '
        Me.LayoutControlDescripcion.Control = Me.TextEditDescripcion
        Me.LayoutControlDescripcion.CustomizationFormText = "Descripcion"
        Me.LayoutControlDescripcion.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlDescripcion.Name = "LayoutControlDescripcion"
        Me.LayoutControlDescripcion.Size = New System.Drawing.Size(282, 24)
        Me.LayoutControlDescripcion.Text = "Descripcion"
        Me.LayoutControlDescripcion.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.TextEditReview
        Me.LayoutControlItem1.CustomizationFormText = "Revision"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(282, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(275, 24)
        Me.LayoutControlItem1.Text = "Revision"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.TextEditLimits
        Me.LayoutControlItem2.CustomizationFormText = "Limites"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(557, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(278, 24)
        Me.LayoutControlItem2.Text = "Limites"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.TextEditInputs
        Me.LayoutControlItem3.CustomizationFormText = "Entradas"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(282, 24)
        Me.LayoutControlItem3.Text = "Entradas"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.TextEditDuration
        Me.LayoutControlItem4.CustomizationFormText = "Duracion"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(282, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(275, 24)
        Me.LayoutControlItem4.Text = "Duracion"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.TextEditSchedulingBase
        Me.LayoutControlItem5.CustomizationFormText = "Limites"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(557, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(278, 48)
        Me.LayoutControlItem5.Text = "Limites"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlFinished
        '
        Me.LayoutControlFinished.Control = Me.TextEditOutputs
        Me.LayoutControlFinished.CustomizationFormText = "Salidas"
        Me.LayoutControlFinished.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlFinished.Name = "LayoutControlFinished"
        Me.LayoutControlFinished.Size = New System.Drawing.Size(282, 24)
        Me.LayoutControlFinished.Text = "Salidas"
        Me.LayoutControlFinished.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.CheckEditFinished
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(282, 48)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(275, 24)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'ToolStripFilters
        '
        Me.ToolStripFilters.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStripFilters.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripFilters.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStripFilters.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FiltersToolStripButton, Me.ApplyFiltersToolStripButton})
        Me.ToolStripFilters.Location = New System.Drawing.Point(874, 2)
        Me.ToolStripFilters.Name = "ToolStripFilters"
        Me.ToolStripFilters.Size = New System.Drawing.Size(29, 86)
        Me.ToolStripFilters.TabIndex = 3
        Me.ToolStripFilters.Text = "ToolStrip1"
        '
        'FiltersToolStripButton
        '
        Me.FiltersToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FiltersToolStripButton.Image = CType(resources.GetObject("FiltersToolStripButton.Image"), System.Drawing.Image)
        Me.FiltersToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FiltersToolStripButton.Name = "FiltersToolStripButton"
        Me.FiltersToolStripButton.Size = New System.Drawing.Size(26, 28)
        Me.FiltersToolStripButton.Text = "Configurar filtros"
        '
        'ApplyFiltersToolStripButton
        '
        Me.ApplyFiltersToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ApplyFiltersToolStripButton.Image = My.Resources.Resources.apply_48
        Me.ApplyFiltersToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ApplyFiltersToolStripButton.Name = "ApplyFiltersToolStripButton"
        Me.ApplyFiltersToolStripButton.Size = New System.Drawing.Size(26, 28)
        Me.ApplyFiltersToolStripButton.Text = "Aplicar filtros"
        '
        'GeneralImageCollection
        '
        Me.GeneralImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GeneralImageCollection.ImageStream = CType(resources.GetObject("GeneralImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralImageCollection.Images.SetKeyName(0, "reload_48x48.png")
        Me.GeneralImageCollection.Images.SetKeyName(1, "repair_48.png")
        Me.GeneralImageCollection.Images.SetKeyName(2, "zoom-in.png")
        Me.GeneralImageCollection.Images.SetKeyName(3, "zoom-out.png")
        Me.GeneralImageCollection.Images.SetKeyName(4, "configuration.ico")
        Me.GeneralImageCollection.Images.SetKeyName(5, "print_48.png")
        Me.GeneralImageCollection.Images.SetKeyName(6, "apply.ico")
        Me.GeneralImageCollection.Images.SetKeyName(7, "discard.ico")
        Me.GeneralImageCollection.Images.SetKeyName(8, "add.ico")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup4, Me.ExportRibbonPageGroup1, Me.RibbonPageGroupConfiguration})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Operaciones"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Aceptar"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Description = "Guardar los cambios"
        Me.SaveBarButtonItem.Id = 7
        Me.SaveBarButtonItem.LargeImageIndex = 7
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem1.Text = "Guardar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Guardar los cambios"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Guarda cambios"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip1
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.EliminarBarButtonItem)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItemReload)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonPrint)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.Text = "Modo Documento"
        Me.RibbonPageGroup4.Visible = False
        '
        'EliminarBarButtonItem
        '
        Me.EliminarBarButtonItem.Caption = "Eliminar"
        Me.EliminarBarButtonItem.Description = "Eliminar el elemento seleccionado"
        Me.EliminarBarButtonItem.Id = 8
        Me.EliminarBarButtonItem.LargeImageIndex = 1
        Me.EliminarBarButtonItem.Name = "EliminarBarButtonItem"
        ToolTipTitleItem3.Text = "Eliminar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Eliminar el elemento seleccionado"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Guarda cambios"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.EliminarBarButtonItem.SuperTip = SuperToolTip2
        '
        'BarButtonItemReload
        '
        Me.BarButtonItemReload.Caption = "Recargar"
        Me.BarButtonItemReload.Description = "Recargar los datos"
        Me.BarButtonItemReload.Id = 9
        Me.BarButtonItemReload.LargeImageIndex = 2
        Me.BarButtonItemReload.Name = "BarButtonItemReload"
        ToolTipTitleItem5.Text = "Recargar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Recargar los datos"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Guarda cambios"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.BarButtonItemReload.SuperTip = SuperToolTip3
        '
        'BarButtonPrint
        '
        Me.BarButtonPrint.Caption = "Imprimir"
        Me.BarButtonPrint.Description = "Imprimir los datos"
        Me.BarButtonPrint.Id = 10
        Me.BarButtonPrint.LargeImageIndex = 3
        Me.BarButtonPrint.Name = "BarButtonPrint"
        ToolTipTitleItem7.Text = "Imprimir"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Imprimir los datos"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Guarda cambios"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.BarButtonPrint.SuperTip = SuperToolTip4
        '
        'ExportRibbonPageGroup1
        '
        Me.ExportRibbonPageGroup1.ItemLinks.Add(Me.BarButtonExportToHtml)
        Me.ExportRibbonPageGroup1.ItemLinks.Add(Me.BarButtonExportToPdf)
        Me.ExportRibbonPageGroup1.Name = "ExportRibbonPageGroup1"
        Me.ExportRibbonPageGroup1.Text = "Exportar"
        '
        'BarButtonExportToHtml
        '
        Me.BarButtonExportToHtml.Caption = "Html"
        Me.BarButtonExportToHtml.Id = 12
        Me.BarButtonExportToHtml.LargeImageIndex = 4
        Me.BarButtonExportToHtml.Name = "BarButtonExportToHtml"
        '
        'BarButtonExportToPdf
        '
        Me.BarButtonExportToPdf.Caption = "Pdf"
        Me.BarButtonExportToPdf.Id = 11
        Me.BarButtonExportToPdf.LargeImageIndex = 6
        Me.BarButtonExportToPdf.Name = "BarButtonExportToPdf"
        ToolTipTitleItem9.Text = "Pdf"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Exportar a Pdf"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Guarda cambios"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.BarButtonExportToPdf.SuperTip = SuperToolTip5
        '
        'RibbonPageGroupConfiguration
        '
        Me.RibbonPageGroupConfiguration.Name = "RibbonPageGroupConfiguration"
        Me.RibbonPageGroupConfiguration.Text = "Configuración"
        '
        'MinetraToolServiceReference1
        '
        Me.MinetraToolServiceReference1.Credentials = Nothing
        Me.MinetraToolServiceReference1.Url = "http://toolservice.example/Service1.asmx"
        Me.MinetraToolServiceReference1.UseDefaultCredentials = False
        '
        'xEBC850010
        '
        Me.PanelClave.Controls.Add(Me.LayoutControl1)
        Me.PanelClave.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelClave.Name = "PanelClave"
        Me.PanelClave.Height = 80
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.ClientPanel.Controls.Add(Me.PanelClave)
        Me.EmailBarButtonItem.Caption = "Correo"
        Me.EmailBarButtonItem.Name = "EmailBarButtonItem"
        Me.RibbonControl.Items.Add(Me.EmailBarButtonItem)
        Me.MailRibbonPageGroup.ItemLinks.Add(Me.EmailBarButtonItem)
        Me.MailRibbonPageGroup.Name = "MailRibbonPageGroup"
        Me.AgendaRibbonPageGroup.Name = "AgendaRibbonPageGroup"
        Me.AgendaRibbonPageGroup.Visible = False
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.MailRibbonPageGroup, Me.AgendaRibbonPageGroup})
        Me.HeaderDataNavigator.Name = "HeaderDataNavigator"
        Me.HeaderLayoutControlGroup.Name = "HeaderLayoutControlGroup"
        Me.HeaderLayoutControlGroup.AddItem("ElementId", Me.ElementIdTextEdit)
        Me.HeaderLayoutControlGroup.AddItem("ElementName", Me.ElementNameTextEdit)
        Me.HeaderLayoutControlGroup.AddItem("CicloId", Me.CicloIdTextEdit)
        Me.HeaderLayoutControlGroup.AddItem("CicloNombre", Me.CicloNombreTextEdit)
        Me.HeaderLayoutControlGroup.AddItem("CicloFechaDesde", Me.CicloFechaDesdeTextEdit)
        Me.HeaderLayoutControlGroup.AddItem("CicloFechaHasta", Me.CicloFechaHastaTextEdit)
        Me.HeaderLayoutControlGroup.AddItem("CampusId", Me.CampusIdTextEdit)
        Me.HeaderLayoutControlGroup.AddItem("IsDummy", Me.IsDummyCheckEdit)
        Me.UploadFileControl.Name = "UploadFileControl"
        Me.ManualEntryControl.Name = "ManualEntryControl"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1203, 770)
        Me.KeyPreview = True
        Me.Name = "xEBC850010"
        Me.Text = "Ciclos"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControlDatos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.GridControlCycles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewCycles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEditParentCycle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEditIsMilestone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.TextEditDescripcion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditFinished.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEditReview.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEditOutputs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEditSchedulingBase.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEditLimits.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEditInputs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEditDuration.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlDescripcion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlFinished, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripFilters.ResumeLayout(False)
        Me.ToolStripFilters.PerformLayout()
        CType(Me.GeneralImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents SplitterControl2 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents PanelControlDatos As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents AddToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GridControlCycles As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewCycles As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents MilestoneGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemLookUpEditParentCycle As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemCheckEditIsMilestone As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents TextEditDescripcion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CheckEditFinished As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TextEditReview As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEditOutputs As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEditSchedulingBase As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEditLimits As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEditInputs As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEditDuration As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlDescripcion As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlFinished As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ToolStripFilters As System.Windows.Forms.ToolStrip
    Friend WithEvents FiltersToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ApplyFiltersToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GeneralImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents EliminarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemReload As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportRibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonExportToHtml As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonExportToPdf As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupConfiguration As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents MinetraToolServiceReference1 As LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1
    Friend WithEvents PanelClave As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents MailRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents HeaderDataNavigator As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents HeaderLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ElementIdTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ElementNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CicloIdTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CicloNombreTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CicloFechaDesdeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CicloFechaHastaTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CampusIdTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents IsDummyCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents UploadFileControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ManualEntryControl As DevExpress.XtraEditors.PanelControl
End Class
End Namespace
