Namespace eBOOK.Forms
Partial Class xEBD470010
    Inherits eBookGeneralRibbonForm

    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD470010))
        Dim SuperTooltipComponenteBuscar As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperTooltipComponenteBuscar_ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipComponenteBuscar_ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperTooltipComponenteBuscar_ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim SuperTooltipComponenteBuscar_ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipComparador As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperTooltipComparador_ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipComparador_ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperTooltipComparador_ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim SuperTooltipComparador_ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipNombreFecha As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperTooltipNombreFecha_ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipNombreFecha_ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperTooltipNombreFecha_ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim SuperTooltipNombreFecha_ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipLimiteIni As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperTooltipLimiteIni_ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipLimiteIni_ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperTooltipLimiteIni_ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim SuperTooltipLimiteIni_ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipLimiteFin As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperTooltipLimiteFin_ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipLimiteFin_ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperTooltipLimiteFin_ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim SuperTooltipLimiteFin_ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipPosicion As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperTooltipPosicion_ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipPosicion_ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperTooltipPosicion_ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim SuperTooltipPosicion_ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipLongitud As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperTooltipLongitud_ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipLongitud_ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperTooltipLongitud_ToolTipSeparatorItem15 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim SuperTooltipLongitud_ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipFormato As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperTooltipFormato_ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipFormato_ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperTooltipFormato_ToolTipSeparatorItem16 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim SuperTooltipFormato_ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipParams As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperTooltipParams_ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipParams_ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperTooltipParams_ToolTipSeparatorItem17 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim SuperTooltipParams_ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipCamposAdicionales As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperTooltipCamposAdicionales_ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipCamposAdicionales_ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperTooltipCamposAdicionales_ToolTipSeparatorItem18 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim SuperTooltipCamposAdicionales_ToolTipTitleItem27 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipActivo As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim SuperTooltipActivo_ToolTipTitleItem28 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperTooltipActivo_ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperTooltipActivo_ToolTipSeparatorItem19 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim SuperTooltipActivo_ToolTipTitleItem29 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.ButtonEdit2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.CheckEdit8 = New DevExpress.XtraEditors.CheckEdit()
        Me.TextEdit8 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.TimeSpanEdit1 = New DevExpress.XtraEditors.TimeSpanEdit()
        Me.LayoutGroup9 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControl5 = New DevExpress.XtraLayout.LayoutControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl6 = New DevExpress.XtraLayout.LayoutControl()
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ComboBoxEdit2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ComboBoxEdit3 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ComboBoxEdit4 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ComboBoxEdit5 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TextEdit7 = New DevExpress.XtraEditors.TextEdit()
        Me.ComboBoxEdit6 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ComboBoxEdit7 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TextEdit6 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit4 = New DevExpress.XtraEditors.TextEdit()
        Me.ButtonEdit1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.LayoutGroup10 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem111 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem112 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem113 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem114 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem115 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem116 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem117 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem118 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem119 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem120 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem121 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView19 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn114 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn115 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn116 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn117 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn118 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn119 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemLookUpEdit12 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn120 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn121 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemLookUpEdit13 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn122 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn123 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit9 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn124 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit10 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemLookUpEdit14 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridView20 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.LayoutGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeSpanEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutGroup9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl5.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl3.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.LayoutControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl6.SuspendLayout()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutGroup10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem111, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem112, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem113, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem114, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem115, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem116, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem117, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem118, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem119, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem120, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem121, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.LayoutGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject(Global.y.a(183239582)), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.BarButtonItem7, Me.BarButtonItem8})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(790, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SplitContainerControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(790, 434)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject(Global.y.a(183244958)), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, Global.y.a(183245000))
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, Global.y.a(183245090))
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, Global.y.a(183245104))
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, Global.y.a(183245061))
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, Global.y.a(183258876))
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = Global.y.a(183251241)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LayoutControl1)
        Me.SplitContainerControl1.Panel1.Text = Global.y.a(183251210)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.LayoutControl5)
        Me.SplitContainerControl1.Panel2.Text = Global.y.a(183251223)
        Me.SplitContainerControl1.Size = New System.Drawing.Size(790, 434)
        Me.SplitContainerControl1.SplitterPosition = 167
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = Global.y.a(183251241)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.GroupControl1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = Global.y.a(183253653)
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(790, 167)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = Global.y.a(183253653)
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.LayoutControl2)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl1.Name = Global.y.a(183263348)
        Me.GroupControl1.Size = New System.Drawing.Size(766, 143)
        Me.GroupControl1.TabIndex = 4
        Me.GroupControl1.Text = Global.y.a(183367935)
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.CheckEdit1)
        Me.LayoutControl2.Controls.Add(Me.ButtonEdit2)
        Me.LayoutControl2.Controls.Add(Me.CheckEdit8)
        Me.LayoutControl2.Controls.Add(Me.TextEdit8)
        Me.LayoutControl2.Controls.Add(Me.TextEdit1)
        Me.LayoutControl2.Controls.Add(Me.TimeSpanEdit1)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(2, 23)
        Me.LayoutControl2.Name = Global.y.a(183276574)
        Me.LayoutControl2.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl2.Root = Me.LayoutGroup9
        Me.LayoutControl2.Size = New System.Drawing.Size(762, 118)
        Me.LayoutControl2.TabIndex = 0
        Me.LayoutControl2.Text = Global.y.a(183276574)
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(12, 84)
        Me.CheckEdit1.MenuManager = Me.RibbonControl
        Me.CheckEdit1.Name = Global.y.a(183458223)
        Me.CheckEdit1.Properties.Caption = Global.y.a(183458181)
        Me.CheckEdit1.Size = New System.Drawing.Size(106, 20)
        Me.CheckEdit1.StyleController = Me.LayoutControl2
        Me.CheckEdit1.TabIndex = 8
        '
        'ButtonEdit2
        '
        Me.ButtonEdit2.Location = New System.Drawing.Point(77, 60)
        Me.ButtonEdit2.MenuManager = Me.RibbonControl
        Me.ButtonEdit2.Name = Global.y.a(183458207)
        Me.ButtonEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonEdit2.Properties.ReadOnly = True
        Me.ButtonEdit2.Size = New System.Drawing.Size(673, 20)
        Me.ButtonEdit2.StyleController = Me.LayoutControl2
        Me.ButtonEdit2.TabIndex = 7
        '
        'CheckEdit8
        '
        Me.CheckEdit8.EditValue = True
        Me.CheckEdit8.Location = New System.Drawing.Point(382, 12)
        Me.CheckEdit8.MenuManager = Me.RibbonControl
        Me.CheckEdit8.Name = Global.y.a(183458295)
        Me.CheckEdit8.Properties.Caption = Global.y.a(183458252)
        Me.CheckEdit8.Size = New System.Drawing.Size(368, 20)
        Me.CheckEdit8.StyleController = Me.LayoutControl2
        Me.CheckEdit8.TabIndex = 6
        '
        'TextEdit8
        '
        Me.TextEdit8.Location = New System.Drawing.Point(77, 36)
        Me.TextEdit8.MenuManager = Me.RibbonControl
        Me.TextEdit8.Name = Global.y.a(183286960)
        Me.TextEdit8.Size = New System.Drawing.Size(673, 20)
        Me.TextEdit8.StyleController = Me.LayoutControl2
        Me.TextEdit8.TabIndex = 5
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(77, 12)
        Me.TextEdit1.MenuManager = Me.RibbonControl
        Me.TextEdit1.Name = Global.y.a(183253006)
        Me.TextEdit1.Size = New System.Drawing.Size(301, 20)
        Me.TextEdit1.StyleController = Me.LayoutControl2
        Me.TextEdit1.TabIndex = 4
        '
        'TimeSpanEdit1
        '
        Me.TimeSpanEdit1.EditValue = System.TimeSpan.Parse(Global.y.a(183459368))
        Me.TimeSpanEdit1.Location = New System.Drawing.Point(187, 84)
        Me.TimeSpanEdit1.MenuManager = Me.RibbonControl
        Me.TimeSpanEdit1.Name = Global.y.a(183459387)
        Me.TimeSpanEdit1.Properties.AllowEditDays = False
        Me.TimeSpanEdit1.Properties.AllowEditHours = False
        Me.TimeSpanEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TimeSpanEdit1.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.TimeSpanEdit1.Properties.Mask.EditMask = Global.y.a(183459340)
        Me.TimeSpanEdit1.Properties.MaxDays = 0
        Me.TimeSpanEdit1.Properties.MaxHours = 0
        Me.TimeSpanEdit1.Properties.MaxMinutes = 10
        Me.TimeSpanEdit1.Properties.MinValue = New System.Nullable(Of System.TimeSpan)(System.TimeSpan.Parse(Global.y.a(183459368)))
        Me.TimeSpanEdit1.Size = New System.Drawing.Size(191, 20)
        Me.TimeSpanEdit1.StyleController = Me.LayoutControl2
        Me.TimeSpanEdit1.TabIndex = 9
        '
        'LayoutGroup9
        '
        Me.LayoutGroup9.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutGroup9.GroupBordersVisible = False
        Me.LayoutGroup9.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem18, Me.EmptySpaceItem1, Me.LayoutControlItem1, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem25, Me.LayoutControlItem26})
        Me.LayoutGroup9.Name = Global.y.a(183256338)
        Me.LayoutGroup9.Size = New System.Drawing.Size(762, 118)
        Me.LayoutGroup9.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.AppearanceItemCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LayoutControlItem18.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem18.Control = Me.TextEdit1
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem18.Name = Global.y.a(183250493)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(370, 24)
        Me.LayoutControlItem18.Text = Global.y.a(183253428)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(62, 13)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(370, 72)
        Me.EmptySpaceItem1.Name = Global.y.a(183253410)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(372, 26)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.TextEdit8
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem1.Name = Global.y.a(183250817)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(742, 24)
        Me.LayoutControlItem1.Text = Global.y.a(183345550)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(62, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.CheckEdit8
        Me.LayoutControlItem19.Location = New System.Drawing.Point(370, 0)
        Me.LayoutControlItem19.Name = Global.y.a(183250507)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(372, 24)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.AppearanceItemCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LayoutControlItem20.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem20.Control = Me.ButtonEdit2
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem20.Name = Global.y.a(183310908)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(742, 24)
        Me.LayoutControlItem20.Text = Global.y.a(183459352)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(62, 13)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.CheckEdit1
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem25.Name = Global.y.a(183338021)
        Me.LayoutControlItem25.Size = New System.Drawing.Size(110, 26)
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextVisible = False
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.TimeSpanEdit1
        Me.LayoutControlItem26.Enabled = False
        Me.LayoutControlItem26.Location = New System.Drawing.Point(110, 72)
        Me.LayoutControlItem26.Name = Global.y.a(183417331)
        Me.LayoutControlItem26.Size = New System.Drawing.Size(260, 26)
        Me.LayoutControlItem26.Text = Global.y.a(183459439)
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(62, 13)
        '
        'LayoutGroup1
        '
        Me.LayoutGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutGroup1.GroupBordersVisible = False
        Me.LayoutGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8})
        Me.LayoutGroup1.Name = Global.y.a(183253244)
        Me.LayoutGroup1.Size = New System.Drawing.Size(790, 167)
        Me.LayoutGroup1.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.GroupControl1
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = Global.y.a(183254387)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(770, 147)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControl5
        '
        Me.LayoutControl5.Controls.Add(Me.GroupControl2)
        Me.LayoutControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl5.Name = Global.y.a(183340417)
        Me.LayoutControl5.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl5.Root = Me.LayoutGroup3
        Me.LayoutControl5.Size = New System.Drawing.Size(790, 257)
        Me.LayoutControl5.TabIndex = 0
        Me.LayoutControl5.Text = Global.y.a(183340417)
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.LayoutControl3)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl2.Name = Global.y.a(183263932)
        Me.GroupControl2.Size = New System.Drawing.Size(766, 233)
        Me.GroupControl2.TabIndex = 4
        Me.GroupControl2.Text = Global.y.a(183345706)
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Controls.Add(Me.PanelControl3)
        Me.LayoutControl3.Controls.Add(Me.PanelControl4)
        Me.LayoutControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl3.Location = New System.Drawing.Point(2, 23)
        Me.LayoutControl3.Name = Global.y.a(183320087)
        Me.LayoutControl3.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl3.Root = Me.LayoutGroup2
        Me.LayoutControl3.Size = New System.Drawing.Size(762, 208)
        Me.LayoutControl3.TabIndex = 0
        Me.LayoutControl3.Text = Global.y.a(183320087)
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.LayoutControl6)
        Me.PanelControl3.Controls.Add(Me.ToolStrip1)
        Me.PanelControl3.Location = New System.Drawing.Point(12, 115)
        Me.PanelControl3.Name = Global.y.a(183459455)
        Me.PanelControl3.Size = New System.Drawing.Size(738, 81)
        Me.PanelControl3.TabIndex = 5
        Me.PanelControl3.Visible = False
        '
        'LayoutControl6
        '
        Me.LayoutControl6.Controls.Add(Me.ComboBoxEdit1)
        Me.LayoutControl6.Controls.Add(Me.ComboBoxEdit2)
        Me.LayoutControl6.Controls.Add(Me.ComboBoxEdit3)
        Me.LayoutControl6.Controls.Add(Me.ComboBoxEdit4)
        Me.LayoutControl6.Controls.Add(Me.ComboBoxEdit5)
        Me.LayoutControl6.Controls.Add(Me.TextEdit7)
        Me.LayoutControl6.Controls.Add(Me.ComboBoxEdit6)
        Me.LayoutControl6.Controls.Add(Me.ComboBoxEdit7)
        Me.LayoutControl6.Controls.Add(Me.TextEdit6)
        Me.LayoutControl6.Controls.Add(Me.TextEdit4)
        Me.LayoutControl6.Controls.Add(Me.ButtonEdit1)
        Me.LayoutControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl6.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl6.Name = Global.y.a(183459490)
        Me.LayoutControl6.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl6.Root = Me.LayoutGroup10
        Me.LayoutControl6.Size = New System.Drawing.Size(705, 77)
        Me.LayoutControl6.TabIndex = 5
        Me.LayoutControl6.Text = Global.y.a(183253653)
        '
        'ComboBoxEdit1
        '
        Me.ComboBoxEdit1.Location = New System.Drawing.Point(726, 28)
        Me.ComboBoxEdit1.MenuManager = Me.RibbonControl
        Me.ComboBoxEdit1.Name = Global.y.a(183459462)
        Me.ComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit1.Properties.Items.AddRange(New Object() {Global.y.a(183285221), Global.y.a(183285234)})
        Me.ComboBoxEdit1.Size = New System.Drawing.Size(98, 20)
        Me.ComboBoxEdit1.StyleController = Me.LayoutControl6
        SuperTooltipComponenteBuscar_ToolTipTitleItem2.Text = Global.y.a(183459558)
        SuperTooltipComponenteBuscar_ToolTipItem3.LeftIndent = 6
        SuperTooltipComponenteBuscar_ToolTipItem3.Text = Global.y.a(183459579)
        SuperTooltipComponenteBuscar_ToolTipTitleItem3.LeftIndent = 6
        SuperTooltipComponenteBuscar_ToolTipTitleItem3.Text = Global.y.a(183253665)
        SuperTooltipComponenteBuscar.Items.Add(SuperTooltipComponenteBuscar_ToolTipTitleItem2)
        SuperTooltipComponenteBuscar.Items.Add(SuperTooltipComponenteBuscar_ToolTipItem3)
        SuperTooltipComponenteBuscar.Items.Add(SuperTooltipComponenteBuscar_ToolTipSeparatorItem2)
        SuperTooltipComponenteBuscar.Items.Add(SuperTooltipComponenteBuscar_ToolTipTitleItem3)
        Me.ComboBoxEdit1.SuperTip = SuperTooltipComponenteBuscar
        Me.ComboBoxEdit1.TabIndex = 12
        '
        'ComboBoxEdit2
        '
        Me.ComboBoxEdit2.Location = New System.Drawing.Point(624, 28)
        Me.ComboBoxEdit2.Name = Global.y.a(183459650)
        Me.ComboBoxEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit2.Size = New System.Drawing.Size(98, 20)
        Me.ComboBoxEdit2.StyleController = Me.LayoutControl6
        SuperTooltipComparador_ToolTipTitleItem10.Text = Global.y.a(183459676)
        SuperTooltipComparador_ToolTipItem9.LeftIndent = 6
        SuperTooltipComparador_ToolTipItem9.Text = Global.y.a(183459763)
        SuperTooltipComparador_ToolTipTitleItem11.LeftIndent = 6
        SuperTooltipComparador_ToolTipTitleItem11.Text = Global.y.a(183253665)
        SuperTooltipComparador.Items.Add(SuperTooltipComparador_ToolTipTitleItem10)
        SuperTooltipComparador.Items.Add(SuperTooltipComparador_ToolTipItem9)
        SuperTooltipComparador.Items.Add(SuperTooltipComparador_ToolTipSeparatorItem8)
        SuperTooltipComparador.Items.Add(SuperTooltipComparador_ToolTipTitleItem11)
        Me.ComboBoxEdit2.SuperTip = SuperTooltipComparador
        Me.ComboBoxEdit2.TabIndex = 11
        '
        'ComboBoxEdit3
        '
        Me.ComboBoxEdit3.Location = New System.Drawing.Point(1032, 28)
        Me.ComboBoxEdit3.MenuManager = Me.RibbonControl
        Me.ComboBoxEdit3.Name = Global.y.a(183458827)
        Me.ComboBoxEdit3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit3.Properties.Items.AddRange(New Object() {Global.y.a(183285221), Global.y.a(183285234)})
        Me.ComboBoxEdit3.Size = New System.Drawing.Size(98, 20)
        Me.ComboBoxEdit3.StyleController = Me.LayoutControl6
        Me.ComboBoxEdit3.TabIndex = 12
        '
        'ComboBoxEdit4
        '
        Me.ComboBoxEdit4.Location = New System.Drawing.Point(930, 28)
        Me.ComboBoxEdit4.MenuManager = Me.RibbonControl
        Me.ComboBoxEdit4.Name = Global.y.a(183458918)
        Me.ComboBoxEdit4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit4.Properties.Items.AddRange(New Object() {Global.y.a(183285221), Global.y.a(183285234)})
        Me.ComboBoxEdit4.Size = New System.Drawing.Size(98, 20)
        Me.ComboBoxEdit4.StyleController = Me.LayoutControl6
        Me.ComboBoxEdit4.TabIndex = 11
        '
        'ComboBoxEdit5
        '
        Me.ComboBoxEdit5.Location = New System.Drawing.Point(828, 28)
        Me.ComboBoxEdit5.Name = Global.y.a(183458880)
        Me.ComboBoxEdit5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit5.Size = New System.Drawing.Size(98, 20)
        Me.ComboBoxEdit5.StyleController = Me.LayoutControl6
        Me.ComboBoxEdit5.TabIndex = 10
        '
        'TextEdit7
        '
        Me.TextEdit7.Location = New System.Drawing.Point(420, 28)
        Me.TextEdit7.Name = Global.y.a(183458986)
        Me.TextEdit7.Properties.MaxLength = 4000
        Me.TextEdit7.Size = New System.Drawing.Size(98, 20)
        Me.TextEdit7.StyleController = Me.LayoutControl6
        SuperTooltipNombreFecha_ToolTipTitleItem12.Text = Global.y.a(183458945)
        SuperTooltipNombreFecha_ToolTipItem10.LeftIndent = 6
        SuperTooltipNombreFecha_ToolTipItem10.Text = Global.y.a(183458965)
        SuperTooltipNombreFecha_ToolTipTitleItem13.LeftIndent = 6
        SuperTooltipNombreFecha_ToolTipTitleItem13.Text = Global.y.a(183253665)
        SuperTooltipNombreFecha.Items.Add(SuperTooltipNombreFecha_ToolTipTitleItem12)
        SuperTooltipNombreFecha.Items.Add(SuperTooltipNombreFecha_ToolTipItem10)
        SuperTooltipNombreFecha.Items.Add(SuperTooltipNombreFecha_ToolTipSeparatorItem9)
        SuperTooltipNombreFecha.Items.Add(SuperTooltipNombreFecha_ToolTipTitleItem13)
        Me.TextEdit7.SuperTip = SuperTooltipNombreFecha
        Me.TextEdit7.TabIndex = 8
        '
        'ComboBoxEdit6
        '
        Me.ComboBoxEdit6.Location = New System.Drawing.Point(318, 28)
        Me.ComboBoxEdit6.Name = Global.y.a(183459021)
        Me.ComboBoxEdit6.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ComboBoxEdit6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit6.Properties.Items.AddRange(New Object() {Global.y.a(183459123), Global.y.a(183459133), Global.y.a(183304989), Global.y.a(183304973), Global.y.a(183459091), Global.y.a(183459175)})
        Me.ComboBoxEdit6.Properties.MaxLength = 30
        Me.ComboBoxEdit6.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxEdit6.Size = New System.Drawing.Size(98, 20)
        Me.ComboBoxEdit6.StyleController = Me.LayoutControl6
        SuperTooltipLimiteIni_ToolTipTitleItem14.Text = Global.y.a(183459195)
        SuperTooltipLimiteIni_ToolTipItem11.LeftIndent = 6
        SuperTooltipLimiteIni_ToolTipItem11.Text = Global.y.a(183459157)
        SuperTooltipLimiteIni_ToolTipTitleItem15.LeftIndent = 6
        SuperTooltipLimiteIni_ToolTipTitleItem15.Text = Global.y.a(183253665)
        SuperTooltipLimiteIni.Items.Add(SuperTooltipLimiteIni_ToolTipTitleItem14)
        SuperTooltipLimiteIni.Items.Add(SuperTooltipLimiteIni_ToolTipItem11)
        SuperTooltipLimiteIni.Items.Add(SuperTooltipLimiteIni_ToolTipSeparatorItem10)
        SuperTooltipLimiteIni.Items.Add(SuperTooltipLimiteIni_ToolTipTitleItem15)
        Me.ComboBoxEdit6.SuperTip = SuperTooltipLimiteIni
        Me.ComboBoxEdit6.TabIndex = 7
        '
        'ComboBoxEdit7
        '
        Me.ComboBoxEdit7.Location = New System.Drawing.Point(216, 28)
        Me.ComboBoxEdit7.Name = Global.y.a(183459279)
        Me.ComboBoxEdit7.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ComboBoxEdit7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit7.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ComboBoxEdit7.Properties.Items.AddRange(New Object() {Global.y.a(183295031), Global.y.a(183294991), Global.y.a(183294979), Global.y.a(183273201)})
        Me.ComboBoxEdit7.Properties.MaxLength = 20
        Me.ComboBoxEdit7.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ComboBoxEdit7.Size = New System.Drawing.Size(98, 20)
        Me.ComboBoxEdit7.StyleController = Me.LayoutControl6
        SuperTooltipLimiteFin_ToolTipTitleItem16.Text = Global.y.a(183456299)
        SuperTooltipLimiteFin_ToolTipItem12.LeftIndent = 6
        SuperTooltipLimiteFin_ToolTipItem12.Text = Global.y.a(183456319)
        SuperTooltipLimiteFin_ToolTipTitleItem17.LeftIndent = 6
        SuperTooltipLimiteFin_ToolTipTitleItem17.Text = Global.y.a(183253665)
        SuperTooltipLimiteFin.Items.Add(SuperTooltipLimiteFin_ToolTipTitleItem16)
        SuperTooltipLimiteFin.Items.Add(SuperTooltipLimiteFin_ToolTipItem12)
        SuperTooltipLimiteFin.Items.Add(SuperTooltipLimiteFin_ToolTipSeparatorItem11)
        SuperTooltipLimiteFin.Items.Add(SuperTooltipLimiteFin_ToolTipTitleItem17)
        Me.ComboBoxEdit7.SuperTip = SuperTooltipLimiteFin
        Me.ComboBoxEdit7.TabIndex = 6
        '
        'TextEdit6
        '
        Me.TextEdit6.Location = New System.Drawing.Point(114, 28)
        Me.TextEdit6.Name = Global.y.a(183456364)
        Me.TextEdit6.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TextEdit6.Properties.MaxLength = 60
        Me.TextEdit6.Size = New System.Drawing.Size(98, 20)
        Me.TextEdit6.StyleController = Me.LayoutControl6
        SuperTooltipPosicion_ToolTipTitleItem18.Text = Global.y.a(183257521)
        SuperTooltipPosicion_ToolTipItem13.LeftIndent = 6
        SuperTooltipPosicion_ToolTipItem13.Text = Global.y.a(183456335)
        SuperTooltipPosicion_ToolTipTitleItem19.LeftIndent = 6
        SuperTooltipPosicion_ToolTipTitleItem19.Text = Global.y.a(183253665)
        SuperTooltipPosicion.Items.Add(SuperTooltipPosicion_ToolTipTitleItem18)
        SuperTooltipPosicion.Items.Add(SuperTooltipPosicion_ToolTipItem13)
        SuperTooltipPosicion.Items.Add(SuperTooltipPosicion_ToolTipSeparatorItem12)
        SuperTooltipPosicion.Items.Add(SuperTooltipPosicion_ToolTipTitleItem19)
        Me.TextEdit6.SuperTip = SuperTooltipPosicion
        Me.TextEdit6.TabIndex = 5
        '
        'TextEdit4
        '
        Me.TextEdit4.Location = New System.Drawing.Point(12, 28)
        Me.TextEdit4.Name = Global.y.a(183456429)
        Me.TextEdit4.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TextEdit4.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextEdit4.Properties.MaxLength = 50
        Me.TextEdit4.Size = New System.Drawing.Size(98, 20)
        Me.TextEdit4.StyleController = Me.LayoutControl6
        SuperTooltipLongitud_ToolTipTitleItem20.Text = Global.y.a(183456393)
        SuperTooltipLongitud_ToolTipItem14.LeftIndent = 6
        SuperTooltipLongitud_ToolTipItem14.Text = Global.y.a(183456484)
        SuperTooltipLongitud_ToolTipTitleItem21.LeftIndent = 6
        SuperTooltipLongitud_ToolTipTitleItem21.Text = Global.y.a(183253665)
        SuperTooltipLongitud.Items.Add(SuperTooltipLongitud_ToolTipTitleItem20)
        SuperTooltipLongitud.Items.Add(SuperTooltipLongitud_ToolTipItem14)
        SuperTooltipLongitud.Items.Add(SuperTooltipLongitud_ToolTipSeparatorItem15)
        SuperTooltipLongitud.Items.Add(SuperTooltipLongitud_ToolTipTitleItem21)
        Me.TextEdit4.SuperTip = SuperTooltipLongitud
        Me.TextEdit4.TabIndex = 4
        '
        'ButtonEdit1
        '
        Me.ButtonEdit1.Location = New System.Drawing.Point(522, 28)
        Me.ButtonEdit1.Name = Global.y.a(183456512)
        Me.ButtonEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonEdit1.Size = New System.Drawing.Size(98, 20)
        Me.ButtonEdit1.StyleController = Me.LayoutControl6
        SuperTooltipFormato_ToolTipTitleItem22.Text = Global.y.a(183416578)
        SuperTooltipFormato_ToolTipItem16.LeftIndent = 6
        SuperTooltipFormato_ToolTipItem16.Text = Global.y.a(183456540)
        SuperTooltipFormato_ToolTipTitleItem23.LeftIndent = 6
        SuperTooltipFormato_ToolTipTitleItem23.Text = Global.y.a(183253665)
        SuperTooltipFormato.Items.Add(SuperTooltipFormato_ToolTipTitleItem22)
        SuperTooltipFormato.Items.Add(SuperTooltipFormato_ToolTipItem16)
        SuperTooltipFormato.Items.Add(SuperTooltipFormato_ToolTipSeparatorItem16)
        SuperTooltipFormato.Items.Add(SuperTooltipFormato_ToolTipTitleItem23)
        Me.ButtonEdit1.SuperTip = SuperTooltipFormato
        Me.ButtonEdit1.TabIndex = 9
        '
        'LayoutGroup10
        '
        Me.LayoutGroup10.CustomizationFormText = Global.y.a(183253244)
        Me.LayoutGroup10.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutGroup10.GroupBordersVisible = False
        Me.LayoutGroup10.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem111, Me.LayoutControlItem112, Me.LayoutControlItem113, Me.LayoutControlItem114, Me.LayoutControlItem115, Me.LayoutControlItem116, Me.LayoutControlItem117, Me.LayoutControlItem118, Me.LayoutControlItem119, Me.LayoutControlItem120, Me.LayoutControlItem121})
        Me.LayoutGroup10.Name = Global.y.a(183253244)
        Me.LayoutGroup10.Size = New System.Drawing.Size(1142, 60)
        Me.LayoutGroup10.TextVisible = False
        '
        'LayoutControlItem111
        '
        Me.LayoutControlItem111.Control = Me.TextEdit4
        Me.LayoutControlItem111.CustomizationFormText = Global.y.a(183456598)
        Me.LayoutControlItem111.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem111.Name = Global.y.a(183456686)
        Me.LayoutControlItem111.Size = New System.Drawing.Size(102, 40)
        Me.LayoutControlItem111.Text = Global.y.a(183456598)
        Me.LayoutControlItem111.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem111.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem112
        '
        Me.LayoutControlItem112.Control = Me.TextEdit6
        Me.LayoutControlItem112.CustomizationFormText = Global.y.a(183269284)
        Me.LayoutControlItem112.Location = New System.Drawing.Point(102, 0)
        Me.LayoutControlItem112.Name = Global.y.a(183300686)
        Me.LayoutControlItem112.Size = New System.Drawing.Size(102, 40)
        Me.LayoutControlItem112.Text = Global.y.a(183269284)
        Me.LayoutControlItem112.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem112.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem113
        '
        Me.LayoutControlItem113.Control = Me.ComboBoxEdit7
        Me.LayoutControlItem113.CustomizationFormText = Global.y.a(183456659)
        Me.LayoutControlItem113.Location = New System.Drawing.Point(204, 0)
        Me.LayoutControlItem113.Name = Global.y.a(183456740)
        Me.LayoutControlItem113.Size = New System.Drawing.Size(102, 40)
        Me.LayoutControlItem113.Text = Global.y.a(183456659)
        Me.LayoutControlItem113.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem113.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem114
        '
        Me.LayoutControlItem114.Control = Me.ComboBoxEdit6
        Me.LayoutControlItem114.CustomizationFormText = Global.y.a(183456709)
        Me.LayoutControlItem114.Location = New System.Drawing.Point(306, 0)
        Me.LayoutControlItem114.Name = Global.y.a(183456731)
        Me.LayoutControlItem114.Size = New System.Drawing.Size(102, 40)
        Me.LayoutControlItem114.Text = Global.y.a(183456709)
        Me.LayoutControlItem114.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem114.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem115
        '
        Me.LayoutControlItem115.Control = Me.TextEdit7
        Me.LayoutControlItem115.CustomizationFormText = Global.y.a(183455746)
        Me.LayoutControlItem115.Location = New System.Drawing.Point(408, 0)
        Me.LayoutControlItem115.Name = Global.y.a(183455767)
        Me.LayoutControlItem115.Size = New System.Drawing.Size(102, 40)
        Me.LayoutControlItem115.Text = Global.y.a(183455746)
        Me.LayoutControlItem115.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem115.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem116
        '
        Me.LayoutControlItem116.Control = Me.ButtonEdit1
        Me.LayoutControlItem116.CustomizationFormText = Global.y.a(183455867)
        Me.LayoutControlItem116.Location = New System.Drawing.Point(510, 0)
        Me.LayoutControlItem116.Name = Global.y.a(183455812)
        Me.LayoutControlItem116.Size = New System.Drawing.Size(102, 40)
        Me.LayoutControlItem116.Text = Global.y.a(183455867)
        Me.LayoutControlItem116.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem116.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem117
        '
        Me.LayoutControlItem117.Control = Me.ComboBoxEdit5
        Me.LayoutControlItem117.CustomizationFormText = Global.y.a(183455904)
        Me.LayoutControlItem117.Location = New System.Drawing.Point(816, 0)
        Me.LayoutControlItem117.Name = Global.y.a(183455935)
        Me.LayoutControlItem117.Size = New System.Drawing.Size(102, 40)
        Me.LayoutControlItem117.Text = Global.y.a(183455904)
        Me.LayoutControlItem117.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem117.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem118
        '
        Me.LayoutControlItem118.Control = Me.ComboBoxEdit4
        Me.LayoutControlItem118.CustomizationFormText = Global.y.a(183455978)
        Me.LayoutControlItem118.Location = New System.Drawing.Point(918, 0)
        Me.LayoutControlItem118.Name = Global.y.a(183250817)
        Me.LayoutControlItem118.Size = New System.Drawing.Size(102, 40)
        Me.LayoutControlItem118.Text = Global.y.a(183455978)
        Me.LayoutControlItem118.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem118.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem119
        '
        Me.LayoutControlItem119.Control = Me.ComboBoxEdit3
        Me.LayoutControlItem119.CustomizationFormText = Global.y.a(183455992)
        Me.LayoutControlItem119.Location = New System.Drawing.Point(1020, 0)
        Me.LayoutControlItem119.Name = Global.y.a(183250458)
        Me.LayoutControlItem119.Size = New System.Drawing.Size(102, 40)
        Me.LayoutControlItem119.Text = Global.y.a(183455992)
        Me.LayoutControlItem119.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem119.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem120
        '
        Me.LayoutControlItem120.Control = Me.ComboBoxEdit2
        Me.LayoutControlItem120.CustomizationFormText = Global.y.a(183455951)
        Me.LayoutControlItem120.Location = New System.Drawing.Point(612, 0)
        Me.LayoutControlItem120.Name = Global.y.a(183456035)
        Me.LayoutControlItem120.Size = New System.Drawing.Size(102, 40)
        Me.LayoutControlItem120.Text = Global.y.a(183455951)
        Me.LayoutControlItem120.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem120.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem121
        '
        Me.LayoutControlItem121.Control = Me.ComboBoxEdit1
        Me.LayoutControlItem121.CustomizationFormText = Global.y.a(183456006)
        Me.LayoutControlItem121.Location = New System.Drawing.Point(714, 0)
        Me.LayoutControlItem121.Name = Global.y.a(183456024)
        Me.LayoutControlItem121.Size = New System.Drawing.Size(102, 40)
        Me.LayoutControlItem121.Text = Global.y.a(183456006)
        Me.LayoutControlItem121.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem121.TextSize = New System.Drawing.Size(98, 13)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton4, Me.ToolStripButton5})
        Me.ToolStrip1.Location = New System.Drawing.Point(707, 2)
        Me.ToolStrip1.Name = Global.y.a(183456125)
        Me.ToolStrip1.Size = New System.Drawing.Size(29, 77)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = Global.y.a(183284369)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject(Global.y.a(183456092)), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = Global.y.a(183456191)
        Me.ToolStripButton4.Size = New System.Drawing.Size(26, 28)
        Me.ToolStripButton4.Text = Global.y.a(183249345)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = My.Resources.EditImage
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = Global.y.a(183456148)
        Me.ToolStripButton5.Size = New System.Drawing.Size(26, 28)
        Me.ToolStripButton5.Text = Global.y.a(183249327)
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.GridControl1)
        Me.PanelControl4.Controls.Add(Me.ToolStrip2)
        Me.PanelControl4.Location = New System.Drawing.Point(12, 12)
        Me.PanelControl4.Name = Global.y.a(183456237)
        Me.PanelControl4.Size = New System.Drawing.Size(738, 99)
        Me.PanelControl4.TabIndex = 4
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(2, 2)
        Me.GridControl1.MainView = Me.GridView19
        Me.GridControl1.Name = Global.y.a(183456205)
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemLookUpEdit14, Me.RepositoryItemLookUpEdit12, Me.RepositoryItemComboBox1, Me.RepositoryItemLookUpEdit13, Me.RepositoryItemCheckEdit9, Me.RepositoryItemCheckEdit10})
        Me.GridControl1.Size = New System.Drawing.Size(705, 95)
        Me.GridControl1.TabIndex = 8
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView19, Me.GridView20})
        '
        'GridView19
        '
        Me.GridView19.ActiveFilterEnabled = False
        Me.GridView19.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn114, Me.GridColumn115, Me.GridColumn116, Me.GridColumn117, Me.GridColumn118, Me.GridColumn119, Me.GridColumn120, Me.GridColumn121, Me.GridColumn122, Me.GridColumn123, Me.GridColumn124})
        Me.GridView19.GridControl = Me.GridControl1
        Me.GridView19.Name = Global.y.a(183457320)
        Me.GridView19.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView19.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView19.OptionsBehavior.Editable = False
        Me.GridView19.OptionsCustomization.AllowFilter = False
        Me.GridView19.OptionsCustomization.AllowGroup = False
        Me.GridView19.OptionsCustomization.AllowSort = False
        Me.GridView19.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView19.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView19.OptionsView.ShowGroupPanel = False
        '
        'GridColumn114
        '
        Me.GridColumn114.Caption = Global.y.a(183457280)
        Me.GridColumn114.FieldName = Global.y.a(183378088)
        Me.GridColumn114.Name = Global.y.a(183457307)
        Me.GridColumn114.OptionsColumn.AllowEdit = False
        Me.GridColumn114.OptionsColumn.AllowFocus = False
        Me.GridColumn114.OptionsColumn.ReadOnly = True
        Me.GridColumn114.ToolTip = Global.y.a(183457397)
        Me.GridColumn114.Visible = True
        Me.GridColumn114.VisibleIndex = 0
        '
        'GridColumn115
        '
        Me.GridColumn115.Caption = Global.y.a(183257521)
        Me.GridColumn115.FieldName = Global.y.a(183457450)
        Me.GridColumn115.Name = Global.y.a(183457465)
        Me.GridColumn115.OptionsColumn.AllowEdit = False
        Me.GridColumn115.OptionsColumn.AllowFocus = False
        Me.GridColumn115.OptionsColumn.ReadOnly = True
        Me.GridColumn115.Visible = True
        Me.GridColumn115.VisibleIndex = 1
        '
        'GridColumn116
        '
        Me.GridColumn116.Caption = Global.y.a(183333524)
        Me.GridColumn116.FieldName = Global.y.a(183333421)
        Me.GridColumn116.Name = Global.y.a(183457506)
        Me.GridColumn116.OptionsColumn.AllowEdit = False
        Me.GridColumn116.OptionsColumn.AllowFocus = False
        Me.GridColumn116.OptionsColumn.ReadOnly = True
        Me.GridColumn116.ToolTip = Global.y.a(183456299)
        Me.GridColumn116.Visible = True
        Me.GridColumn116.VisibleIndex = 2
        '
        'GridColumn117
        '
        Me.GridColumn117.Caption = Global.y.a(183457528)
        Me.GridColumn117.FieldName = Global.y.a(183457486)
        Me.GridColumn117.Name = Global.y.a(183457568)
        Me.GridColumn117.OptionsColumn.AllowEdit = False
        Me.GridColumn117.OptionsColumn.AllowFocus = False
        Me.GridColumn117.OptionsColumn.ReadOnly = True
        Me.GridColumn117.ToolTip = Global.y.a(183459195)
        Me.GridColumn117.Visible = True
        Me.GridColumn117.VisibleIndex = 3
        '
        'GridColumn118
        '
        Me.GridColumn118.Caption = Global.y.a(183457536)
        Me.GridColumn118.FieldName = Global.y.a(183457556)
        Me.GridColumn118.Name = Global.y.a(183457643)
        Me.GridColumn118.OptionsColumn.AllowEdit = False
        Me.GridColumn118.OptionsColumn.AllowFocus = False
        Me.GridColumn118.OptionsColumn.ReadOnly = True
        Me.GridColumn118.ToolTip = Global.y.a(183457604)
        Me.GridColumn118.Visible = True
        Me.GridColumn118.VisibleIndex = 4
        '
        'GridColumn119
        '
        Me.GridColumn119.Caption = Global.y.a(183457708)
        Me.GridColumn119.ColumnEdit = Me.RepositoryItemLookUpEdit12
        Me.GridColumn119.FieldName = Global.y.a(183457727)
        Me.GridColumn119.Name = Global.y.a(183457672)
        Me.GridColumn119.OptionsColumn.AllowEdit = False
        Me.GridColumn119.OptionsColumn.AllowFocus = False
        Me.GridColumn119.OptionsColumn.ReadOnly = True
        Me.GridColumn119.ToolTip = Global.y.a(183457762)
        Me.GridColumn119.Visible = True
        Me.GridColumn119.VisibleIndex = 5
        '
        'RepositoryItemLookUpEdit12
        '
        Me.RepositoryItemLookUpEdit12.AutoHeight = False
        Me.RepositoryItemLookUpEdit12.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit12.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183252113), Global.y.a(183251657)), New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Global.y.a(183258225), Global.y.a(183257521))})
        Me.RepositoryItemLookUpEdit12.Name = Global.y.a(183258183)
        Me.RepositoryItemLookUpEdit12.NullText = Global.y.a(183258282)
        Me.RepositoryItemLookUpEdit12.ReadOnly = True
        '
        'GridColumn120
        '
        Me.GridColumn120.Caption = Global.y.a(183459676)
        Me.GridColumn120.FieldName = Global.y.a(183457734)
        Me.GridColumn120.Name = Global.y.a(183457748)
        Me.GridColumn120.OptionsColumn.AllowEdit = False
        Me.GridColumn120.OptionsColumn.AllowFocus = False
        Me.GridColumn120.OptionsColumn.ReadOnly = True
        Me.GridColumn120.Visible = True
        Me.GridColumn120.VisibleIndex = 6
        '
        'GridColumn121
        '
        Me.GridColumn121.Caption = Global.y.a(183456816)
        Me.GridColumn121.ColumnEdit = Me.RepositoryItemLookUpEdit13
        Me.GridColumn121.FieldName = Global.y.a(183456782)
        Me.GridColumn121.Name = Global.y.a(183456868)
        Me.GridColumn121.ToolTip = Global.y.a(183456840)
        Me.GridColumn121.Visible = True
        Me.GridColumn121.VisibleIndex = 7
        '
        'RepositoryItemLookUpEdit13
        '
        Me.RepositoryItemLookUpEdit13.AutoHeight = False
        Me.RepositoryItemLookUpEdit13.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit13.Name = Global.y.a(183457002)
        Me.RepositoryItemLookUpEdit13.NullText = String.Empty
        '
        'GridColumn122
        '
        Me.GridColumn122.Caption = Global.y.a(183251657)
        Me.GridColumn122.FieldName = Global.y.a(183251657)
        Me.GridColumn122.Name = Global.y.a(183251670)
        '
        'GridColumn123
        '
        Me.GridColumn123.Caption = Global.y.a(183455978)
        Me.GridColumn123.ColumnEdit = Me.RepositoryItemCheckEdit9
        Me.GridColumn123.FieldName = Global.y.a(183455978)
        Me.GridColumn123.Name = Global.y.a(183456985)
        Me.GridColumn123.OptionsColumn.AllowEdit = False
        Me.GridColumn123.OptionsColumn.ReadOnly = True
        Me.GridColumn123.Visible = True
        Me.GridColumn123.VisibleIndex = 8
        '
        'RepositoryItemCheckEdit9
        '
        Me.RepositoryItemCheckEdit9.AutoHeight = False
        Me.RepositoryItemCheckEdit9.Name = Global.y.a(183369943)
        '
        'GridColumn124
        '
        Me.GridColumn124.Caption = Global.y.a(183455992)
        Me.GridColumn124.ColumnEdit = Me.RepositoryItemCheckEdit10
        Me.GridColumn124.FieldName = Global.y.a(183457077)
        Me.GridColumn124.Name = Global.y.a(183457035)
        Me.GridColumn124.OptionsColumn.AllowEdit = False
        Me.GridColumn124.OptionsColumn.ReadOnly = True
        Me.GridColumn124.Visible = True
        Me.GridColumn124.VisibleIndex = 9
        '
        'RepositoryItemCheckEdit10
        '
        Me.RepositoryItemCheckEdit10.AutoHeight = False
        Me.RepositoryItemCheckEdit10.Name = Global.y.a(183457120)
        '
        'RepositoryItemLookUpEdit14
        '
        Me.RepositoryItemLookUpEdit14.AllowFocused = False
        Me.RepositoryItemLookUpEdit14.AutoHeight = False
        Me.RepositoryItemLookUpEdit14.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit14.DisplayMember = Global.y.a(183258117)
        Me.RepositoryItemLookUpEdit14.Name = Global.y.a(183258129)
        Me.RepositoryItemLookUpEdit14.ValueMember = Global.y.a(183251657)
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {Global.y.a(183457091), Global.y.a(183253927)})
        Me.RepositoryItemComboBox1.Name = Global.y.a(183457102)
        '
        'GridView20
        '
        Me.GridView20.GridControl = Me.GridControl1
        Me.GridView20.Name = Global.y.a(183457215)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3})
        Me.ToolStrip2.Location = New System.Drawing.Point(707, 2)
        Me.ToolStrip2.Name = Global.y.a(183457167)
        Me.ToolStrip2.Size = New System.Drawing.Size(29, 95)
        Me.ToolStrip2.TabIndex = 7
        Me.ToolStrip2.Text = Global.y.a(183284369)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject(Global.y.a(183457268)), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = Global.y.a(183457232)
        Me.ToolStripButton1.Size = New System.Drawing.Size(26, 28)
        Me.ToolStripButton1.Text = Global.y.a(183259263)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject(Global.y.a(183454250)), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = Global.y.a(183454215)
        Me.ToolStripButton2.Size = New System.Drawing.Size(26, 28)
        Me.ToolStripButton2.Text = Global.y.a(183259296)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject(Global.y.a(183454238)), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = Global.y.a(183454329)
        Me.ToolStripButton3.Size = New System.Drawing.Size(26, 28)
        Me.ToolStripButton3.Text = Global.y.a(183243527)
        '
        'LayoutGroup2
        '
        Me.LayoutGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutGroup2.GroupBordersVisible = False
        Me.LayoutGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13, Me.LayoutControlItem21})
        Me.LayoutGroup2.Name = Global.y.a(183320207)
        Me.LayoutGroup2.Size = New System.Drawing.Size(762, 208)
        Me.LayoutGroup2.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.PanelControl4
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.Name = Global.y.a(183250856)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(742, 103)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.PanelControl3
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 103)
        Me.LayoutControlItem21.Name = Global.y.a(183256572)
        Me.LayoutControlItem21.Size = New System.Drawing.Size(742, 85)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextVisible = False
        '
        'LayoutGroup3
        '
        Me.LayoutGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutGroup3.GroupBordersVisible = False
        Me.LayoutGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14})
        Me.LayoutGroup3.Name = Global.y.a(183256386)
        Me.LayoutGroup3.Size = New System.Drawing.Size(790, 257)
        Me.LayoutGroup3.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.GroupControl2
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = Global.y.a(183250458)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(770, 237)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup4, Me.RibbonPageGroup5})
        Me.RibbonPage1.Name = Global.y.a(183454294)
        Me.RibbonPage1.Text = Global.y.a(183259596)
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItem1)
        Me.RibbonPageGroup4.Name = Global.y.a(183454376)
        Me.RibbonPageGroup4.Text = Global.y.a(183264351)
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = Global.y.a(183243359)
        Me.BarButtonItem1.Id = 9
        Me.BarButtonItem1.ImageOptions.Image = My.Resources.ParametersImage
        Me.BarButtonItem1.Name = Global.y.a(183243488)
        Me.BarButtonItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        SuperTooltipParams_ToolTipTitleItem24.Text = Global.y.a(183243359)
        SuperTooltipParams_ToolTipItem17.LeftIndent = 6
        SuperTooltipParams_ToolTipItem17.Text = Global.y.a(183454339)
        SuperTooltipParams_ToolTipTitleItem25.LeftIndent = 6
        SuperTooltipParams_ToolTipTitleItem25.Text = Global.y.a(183253665)
        SuperTooltipParams.Items.Add(SuperTooltipParams_ToolTipTitleItem24)
        SuperTooltipParams.Items.Add(SuperTooltipParams_ToolTipItem17)
        SuperTooltipParams.Items.Add(SuperTooltipParams_ToolTipSeparatorItem17)
        SuperTooltipParams.Items.Add(SuperTooltipParams_ToolTipTitleItem25)
        Me.BarButtonItem1.SuperTip = SuperTooltipParams
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BarButtonItem7)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BarButtonItem8)
        Me.RibbonPageGroup5.Name = Global.y.a(183454361)
        Me.RibbonPageGroup5.Text = Global.y.a(183263869)
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = Global.y.a(183454458)
        Me.BarButtonItem7.Id = 10
        Me.BarButtonItem7.ImageOptions.LargeImageIndex = 9
        Me.BarButtonItem7.Name = Global.y.a(183454404)
        Me.BarButtonItem7.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        SuperTooltipCamposAdicionales_ToolTipTitleItem26.Text = Global.y.a(183454458)
        SuperTooltipCamposAdicionales_ToolTipItem18.LeftIndent = 6
        SuperTooltipCamposAdicionales_ToolTipItem18.Text = Global.y.a(183454496)
        SuperTooltipCamposAdicionales_ToolTipTitleItem27.LeftIndent = 6
        SuperTooltipCamposAdicionales_ToolTipTitleItem27.Text = Global.y.a(183253665)
        SuperTooltipCamposAdicionales.Items.Add(SuperTooltipCamposAdicionales_ToolTipTitleItem26)
        SuperTooltipCamposAdicionales.Items.Add(SuperTooltipCamposAdicionales_ToolTipItem18)
        SuperTooltipCamposAdicionales.Items.Add(SuperTooltipCamposAdicionales_ToolTipSeparatorItem18)
        SuperTooltipCamposAdicionales.Items.Add(SuperTooltipCamposAdicionales_ToolTipTitleItem27)
        Me.BarButtonItem7.SuperTip = SuperTooltipCamposAdicionales
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = Global.y.a(183454630)
        Me.BarButtonItem8.Id = 11
        Me.BarButtonItem8.ImageOptions.LargeImageIndex = 10
        Me.BarButtonItem8.Name = Global.y.a(183454650)
        Me.BarButtonItem8.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        SuperTooltipActivo_ToolTipTitleItem28.Text = Global.y.a(183454608)
        SuperTooltipActivo_ToolTipItem19.LeftIndent = 6
        SuperTooltipActivo_ToolTipItem19.Text = Global.y.a(183454696)
        SuperTooltipActivo_ToolTipTitleItem29.LeftIndent = 6
        SuperTooltipActivo_ToolTipTitleItem29.Text = Global.y.a(183253665)
        SuperTooltipActivo.Items.Add(SuperTooltipActivo_ToolTipTitleItem28)
        SuperTooltipActivo.Items.Add(SuperTooltipActivo_ToolTipItem19)
        SuperTooltipActivo.Items.Add(SuperTooltipActivo_ToolTipSeparatorItem19)
        SuperTooltipActivo.Items.Add(SuperTooltipActivo_ToolTipTitleItem29)
        Me.BarButtonItem8.SuperTip = SuperTooltipActivo
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject(Global.y.a(183243249)), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, Global.y.a(183283405))
        Me.ImageCollection1.Images.SetKeyName(1, Global.y.a(183453701))
        Me.ImageCollection1.Images.SetKeyName(2, Global.y.a(183453723))
        Me.ImageCollection1.Images.SetKeyName(3, Global.y.a(183453806))
        Me.ImageCollection1.Images.SetKeyName(4, Global.y.a(183257814))
        Me.ImageCollection1.Images.SetKeyName(5, Global.y.a(183453763))
        Me.ImageCollection1.Images.SetKeyName(6, Global.y.a(183261182))
        Me.ImageCollection1.Images.SetKeyName(7, Global.y.a(183263918))
        Me.ImageCollection1.Images.SetKeyName(8, Global.y.a(183261161))
        Me.ImageCollection1.Images.SetKeyName(9, Global.y.a(183453783))
        Me.ImageCollection1.Images.SetKeyName(10, Global.y.a(183453864))
        '
        'xEBD470010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 599)
        Me.IconOptions.Icon = CType(resources.GetObject(Global.y.a(183453885)), System.Drawing.Icon)
        Me.Name = Global.y.a(183453923)
        Me.Text = Global.y.a(183453936)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeSpanEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutGroup9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl5.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl3.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.LayoutControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl6.ResumeLayout(False)
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutGroup10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem111, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem112, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem113, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem114, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem115, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem116, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem117, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem118, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem119, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem120, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem121, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.LayoutGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InitializeEditors()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ButtonEdit2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents CheckEdit8 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TextEdit8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutGroup9 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl5 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl6 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ComboBoxEdit2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ComboBoxEdit3 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ComboBoxEdit4 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ComboBoxEdit5 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TextEdit7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ComboBoxEdit6 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ComboBoxEdit7 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TextEdit6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ButtonEdit1 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutGroup10 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem111 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem112 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem113 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem114 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem115 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem116 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem117 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem118 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem119 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem120 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem121 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView19 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn114 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn115 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn116 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn117 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn118 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn119 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemLookUpEdit12 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn120 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn121 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemLookUpEdit13 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn122 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn123 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit9 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn124 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit10 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemLookUpEdit14 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridView20 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LayoutGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup5 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
