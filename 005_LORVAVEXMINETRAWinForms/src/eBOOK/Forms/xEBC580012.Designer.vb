Imports LORVAVEX.MINETRA.Core
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Utils.Menu
Imports LORVAVEX.MINETRA.Logic.PMS
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.TFS.AddEntry
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.Logic.HSEQ
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraTab
Imports LORVAVEX.MINETRA.Logic
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.WinForms.TFS.DSW
Imports LORVAVEX.MINETRA.WinForms.TFS.RoomPlan

Namespace eBook.Forms
Partial Class xEBC580012
    Inherits eBookGeneralRibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC580012))
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.lscDevExpressControl = New DevExpress.XtraEditors.SplitContainerControl()
        Me.DxLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.prilazaCommentOfPrecPanel = New DevExpress.XtraEditors.CheckEdit()
        Me.CHCommentOfFollowPanel = New DevExpress.XtraEditors.CheckEdit()
        Me.prilazaCommentOfProjMngrPanel = New DevExpress.XtraEditors.CheckEdit()
        Me.txtSubset = New DevExpress.XtraEditors.TextEdit()
        Me.prilazaComment = New DevExpress.XtraEditors.CheckEdit()
        Me.cmnSubset = New DevExpress.XtraEditors.ButtonEdit()
        Me.prilazaCustomer = New DevExpress.XtraEditors.CheckEdit()
        Me.prilazaRegistry = New DevExpress.XtraEditors.CheckEdit()
        Me.prilazaCountry = New DevExpress.XtraEditors.CheckEdit()
        Me.ScbRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.prilazaTypology = New DevExpress.XtraEditors.CheckEdit()
        Me.prilazaContractType = New DevExpress.XtraEditors.CheckEdit()
        Me.cmnTypology = New DevExpress.XtraEditors.ButtonEdit()
        Me.cmnContract = New DevExpress.XtraEditors.ButtonEdit()
        Me.cmbStatus = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtRegistryToSearch = New DevExpress.XtraEditors.TextEdit()
        Me.lyTicketInfoLayout = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SearchOptionLayout = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lyCmbTicketId = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lyCmbDateFrom = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lysrcCustomer = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lysrcCountry = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lysrcGMT = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lysrcTypology = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lysrcContract = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptyLayout = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lysbRefresh = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lyPrilazaCommentOfProjMngr = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lyPrilazaCommentOfFollow = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lyPrilazaCommentOfPrec = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SearchLayout = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lyTxtRegistryToSearch = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lyCmbStatus = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lyCmnContract = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lyTxtSubset = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SubsetConfigXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.UserControls.SubsetConfigXtraUserControl()
        Me.RibbonImageCollectionLarge = New DevExpress.Utils.ImageCollection(Me.components)
        Me.eBookRibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnResearch = New DevExpress.XtraBars.BarButtonItem()
        Me.txtSrcTxtSub = New DevExpress.XtraEditors.ButtonEdit()
        Me.lytxtSearchAloneSubset = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lscDevExpressControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lscDevExpressControl.SuspendLayout()
        CType(Me.DxLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DxLayoutControl.SuspendLayout()
        CType(Me.prilazaCommentOfPrecPanel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CHCommentOfFollowPanel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prilazaCommentOfProjMngrPanel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubset.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prilazaComment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmnSubset.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prilazaCustomer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prilazaRegistry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prilazaCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prilazaTypology.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.prilazaContractType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmnTypology.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmnContract.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRegistryToSearch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyTicketInfoLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchOptionLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyCmbTicketId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyCmbDateFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lysrcCustomer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lysrcCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lysrcGMT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lysrcTypology, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lysrcContract, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptyLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lysbRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyPrilazaCommentOfProjMngr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyPrilazaCommentOfFollow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyPrilazaCommentOfPrec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyTxtRegistryToSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyCmbStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyCmnContract, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyTxtSubset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonImageCollectionLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSrcTxtSub.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lytxtSearchAloneSubset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnResearch})
        Me.RibbonControl.LargeImages = Me.RibbonImageCollectionLarge
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.eBookRibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.lscDevExpressControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "documento (3).png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "error 2.gif")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "error 1.gif")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "thumbs_up.png")
        '
        'lscDevExpressControl
        '
        Me.lscDevExpressControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lscDevExpressControl.Location = New System.Drawing.Point(0, 0)
        Me.lscDevExpressControl.Name = "lscDevExpressControl"
        Me.lscDevExpressControl.Panel1.Controls.Add(Me.DxLayoutControl)
        Me.lscDevExpressControl.Panel1.Text = "Panel1"
        Me.lscDevExpressControl.Panel2.Appearance.BackColor = System.Drawing.Color.White
        Me.lscDevExpressControl.Panel2.Appearance.Options.UseBackColor = True
        Me.lscDevExpressControl.Panel2.Controls.Add(Me.SubsetConfigXtraUserControl1)
        Me.lscDevExpressControl.Panel2.Text = "Panel2"
        Me.lscDevExpressControl.Size = New System.Drawing.Size(782, 417)
        Me.lscDevExpressControl.SplitterPosition = 291
        Me.lscDevExpressControl.TabIndex = 6
        Me.lscDevExpressControl.Text = "SplitContainerControl1"
        '
        'DxLayoutControl
        '
        Me.DxLayoutControl.Controls.Add(Me.txtSrcTxtSub)
        Me.DxLayoutControl.Controls.Add(Me.prilazaCommentOfPrecPanel)
        Me.DxLayoutControl.Controls.Add(Me.CHCommentOfFollowPanel)
        Me.DxLayoutControl.Controls.Add(Me.prilazaCommentOfProjMngrPanel)
        Me.DxLayoutControl.Controls.Add(Me.txtSubset)
        Me.DxLayoutControl.Controls.Add(Me.prilazaComment)
        Me.DxLayoutControl.Controls.Add(Me.cmnSubset)
        Me.DxLayoutControl.Controls.Add(Me.prilazaCustomer)
        Me.DxLayoutControl.Controls.Add(Me.prilazaRegistry)
        Me.DxLayoutControl.Controls.Add(Me.prilazaCountry)
        Me.DxLayoutControl.Controls.Add(Me.ScbRefresh)
        Me.DxLayoutControl.Controls.Add(Me.prilazaTypology)
        Me.DxLayoutControl.Controls.Add(Me.prilazaContractType)
        Me.DxLayoutControl.Controls.Add(Me.cmnTypology)
        Me.DxLayoutControl.Controls.Add(Me.cmnContract)
        Me.DxLayoutControl.Controls.Add(Me.cmbStatus)
        Me.DxLayoutControl.Controls.Add(Me.txtRegistryToSearch)
        Me.DxLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DxLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.DxLayoutControl.Name = "DxLayoutControl"
        Me.DxLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.DxLayoutControl.Root = Me.lyTicketInfoLayout
        Me.DxLayoutControl.Size = New System.Drawing.Size(291, 417)
        Me.DxLayoutControl.TabIndex = 0
        Me.DxLayoutControl.Text = "LayoutControl1"
        '
        'prilazaCommentOfPrecPanel
        '
        Me.prilazaCommentOfPrecPanel.Location = New System.Drawing.Point(24, 185)
        Me.prilazaCommentOfPrecPanel.MenuManager = Me.RibbonControl
        Me.prilazaCommentOfPrecPanel.Name = "prilazaCommentOfPrecPanel"
        Me.prilazaCommentOfPrecPanel.Properties.Caption = "CheckEdit"
        Me.prilazaCommentOfPrecPanel.Size = New System.Drawing.Size(226, 19)
        Me.prilazaCommentOfPrecPanel.StyleController = Me.DxLayoutControl
        Me.prilazaCommentOfPrecPanel.TabIndex = 19
        '
        'CHCommentOfFollowPanel
        '
        Me.CHCommentOfFollowPanel.Location = New System.Drawing.Point(24, 208)
        Me.CHCommentOfFollowPanel.MenuManager = Me.RibbonControl
        Me.CHCommentOfFollowPanel.Name = "CHCommentOfFollowPanel"
        Me.CHCommentOfFollowPanel.Properties.Caption = "CheckEdit"
        Me.CHCommentOfFollowPanel.Size = New System.Drawing.Size(226, 19)
        Me.CHCommentOfFollowPanel.StyleController = Me.DxLayoutControl
        Me.CHCommentOfFollowPanel.TabIndex = 18
        '
        'prilazaCommentOfProjMngrPanel
        '
        Me.prilazaCommentOfProjMngrPanel.Location = New System.Drawing.Point(24, 231)
        Me.prilazaCommentOfProjMngrPanel.MenuManager = Me.RibbonControl
        Me.prilazaCommentOfProjMngrPanel.Name = "prilazaCommentOfProjMngrPanel"
        Me.prilazaCommentOfProjMngrPanel.Properties.Caption = "CheckEdit"
        Me.prilazaCommentOfProjMngrPanel.Size = New System.Drawing.Size(226, 19)
        Me.prilazaCommentOfProjMngrPanel.StyleController = Me.DxLayoutControl
        ToolTipTitleItem1.Text = "CheckEdit"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "CheckEdit"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Description"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.prilazaCommentOfProjMngrPanel.SuperTip = SuperToolTip1
        Me.prilazaCommentOfProjMngrPanel.TabIndex = 17
        '
        'txtSubset
        '
        Me.txtSubset.Location = New System.Drawing.Point(110, -24)
        Me.txtSubset.Name = "txtSubset"
        Me.txtSubset.Properties.Mask.BeepOnError = True
        Me.txtSubset.Properties.Mask.EditMask = "#########################################\t"
        Me.txtSubset.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.txtSubset.Properties.MaxLength = 50
        Me.txtSubset.Size = New System.Drawing.Size(140, 20)
        Me.txtSubset.StyleController = Me.DxLayoutControl
        Me.txtSubset.TabIndex = 16
        '
        'prilazaComment
        '
        Me.prilazaComment.Location = New System.Drawing.Point(24, 300)
        Me.prilazaComment.Name = "prilazaComment"
        Me.prilazaComment.Properties.Caption = "CheckEdit"
        Me.prilazaComment.Size = New System.Drawing.Size(226, 19)
        Me.prilazaComment.StyleController = Me.DxLayoutControl
        Me.prilazaComment.TabIndex = 15
        '
        'cmnSubset
        '
        Me.cmnSubset.Location = New System.Drawing.Point(110, 346)
        Me.cmnSubset.Name = "cmnSubset"
        Me.cmnSubset.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.cmnSubset.Size = New System.Drawing.Size(140, 20)
        Me.cmnSubset.StyleController = Me.DxLayoutControl
        Me.cmnSubset.TabIndex = 13
        '
        'prilazaCustomer
        '
        Me.prilazaCustomer.Location = New System.Drawing.Point(24, 323)
        Me.prilazaCustomer.Name = "prilazaCustomer"
        Me.prilazaCustomer.Properties.Caption = "CheckEdit"
        Me.prilazaCustomer.Size = New System.Drawing.Size(226, 19)
        Me.prilazaCustomer.StyleController = Me.DxLayoutControl
        Me.prilazaCustomer.TabIndex = 12
        '
        'prilazaRegistry
        '
        Me.prilazaRegistry.Location = New System.Drawing.Point(24, 277)
        Me.prilazaRegistry.Name = "prilazaRegistry"
        Me.prilazaRegistry.Properties.Caption = "CheckEdit"
        Me.prilazaRegistry.Size = New System.Drawing.Size(226, 19)
        Me.prilazaRegistry.StyleController = Me.DxLayoutControl
        Me.prilazaRegistry.TabIndex = 11
        '
        'prilazaCountry
        '
        Me.prilazaCountry.Location = New System.Drawing.Point(24, 254)
        Me.prilazaCountry.Name = "prilazaCountry"
        Me.prilazaCountry.Properties.Caption = "CheckEdit"
        Me.prilazaCountry.Size = New System.Drawing.Size(226, 19)
        Me.prilazaCountry.StyleController = Me.DxLayoutControl
        Me.prilazaCountry.TabIndex = 10
        '
        'ScbRefresh
        '
        Me.ScbRefresh.Location = New System.Drawing.Point(24, 394)
        Me.ScbRefresh.Name = "ScbRefresh"
        Me.ScbRefresh.Size = New System.Drawing.Size(226, 22)
        Me.ScbRefresh.StyleController = Me.DxLayoutControl
        Me.ScbRefresh.TabIndex = 14
        Me.ScbRefresh.Text = "Aggiorna "
        Me.ScbRefresh.Visible = False
        '
        'prilazaTypology
        '
        Me.prilazaTypology.Location = New System.Drawing.Point(24, 162)
        Me.prilazaTypology.Name = "prilazaTypology"
        Me.prilazaTypology.Properties.Caption = "CheckEdit"
        Me.prilazaTypology.Size = New System.Drawing.Size(226, 19)
        Me.prilazaTypology.StyleController = Me.DxLayoutControl
        Me.prilazaTypology.TabIndex = 9
        '
        'prilazaContractType
        '
        Me.prilazaContractType.Location = New System.Drawing.Point(24, 139)
        Me.prilazaContractType.Name = "prilazaContractType"
        Me.prilazaContractType.Properties.Caption = "CheckEdit"
        Me.prilazaContractType.Size = New System.Drawing.Size(226, 19)
        Me.prilazaContractType.StyleController = Me.DxLayoutControl
        Me.prilazaContractType.TabIndex = 8
        '
        'cmnTypology
        '
        Me.cmnTypology.Location = New System.Drawing.Point(110, 115)
        Me.cmnTypology.Name = "cmnTypology"
        Me.cmnTypology.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.cmnTypology.Size = New System.Drawing.Size(140, 20)
        Me.cmnTypology.StyleController = Me.DxLayoutControl
        Me.cmnTypology.TabIndex = 7
        '
        'cmnContract
        '
        Me.cmnContract.Location = New System.Drawing.Point(110, 48)
        Me.cmnContract.Name = "cmnContract"
        Me.cmnContract.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.cmnContract.Size = New System.Drawing.Size(140, 20)
        Me.cmnContract.StyleController = Me.DxLayoutControl
        Me.cmnContract.TabIndex = 6
        '
        'cmbStatus
        '
        Me.cmbStatus.Location = New System.Drawing.Point(110, 24)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph)})
        Me.cmbStatus.Size = New System.Drawing.Size(140, 20)
        Me.cmbStatus.StyleController = Me.DxLayoutControl
        Me.cmbStatus.TabIndex = 5
        '
        'txtRegistryToSearch
        '
        Me.txtRegistryToSearch.Location = New System.Drawing.Point(110, 0)
        Me.txtRegistryToSearch.Name = "txtRegistryToSearch"
        Me.txtRegistryToSearch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRegistryToSearch.Properties.MaxLength = 50
        Me.txtRegistryToSearch.Size = New System.Drawing.Size(140, 20)
        Me.txtRegistryToSearch.StyleController = Me.DxLayoutControl
        Me.txtRegistryToSearch.TabIndex = 4
        '
        'lyTicketInfoLayout
        '
        Me.lyTicketInfoLayout.CustomizationFormText = "lyTicketInfoLayout"
        Me.lyTicketInfoLayout.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.lyTicketInfoLayout.GroupBordersVisible = False
        Me.lyTicketInfoLayout.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SearchOptionLayout, Me.SearchLayout})
        Me.lyTicketInfoLayout.Location = New System.Drawing.Point(0, -67)
        Me.lyTicketInfoLayout.Name = "lyTicketInfoLayout"
        Me.lyTicketInfoLayout.Size = New System.Drawing.Size(274, 507)
        Me.lyTicketInfoLayout.Text = "lyTicketInfoLayout"
        Me.lyTicketInfoLayout.TextVisible = False
        '
        'SearchOptionLayout
        '
        Me.SearchOptionLayout.CustomizationFormText = "Impostazione ricerca"
        Me.SearchOptionLayout.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lyCmbTicketId, Me.lyCmbDateFrom, Me.lysrcCustomer, Me.lysrcCountry, Me.lysrcGMT, Me.lysrcTypology, Me.lysrcContract, Me.EmptyLayout, Me.lysbRefresh, Me.lyPrilazaCommentOfProjMngr, Me.lyPrilazaCommentOfFollow, Me.lyPrilazaCommentOfPrec, Me.lytxtSearchAloneSubset})
        Me.SearchOptionLayout.Location = New System.Drawing.Point(0, 139)
        Me.SearchOptionLayout.Name = "SearchOptionLayout"
        Me.SearchOptionLayout.Size = New System.Drawing.Size(254, 348)
        Me.SearchOptionLayout.Text = "Impostazione ricerca"
        Me.SearchOptionLayout.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'lyCmbTicketId
        '
        Me.lyCmbTicketId.Control = Me.cmnTypology
        Me.lyCmbTicketId.CustomizationFormText = "Codice Ticket:"
        Me.lyCmbTicketId.Location = New System.Drawing.Point(0, 0)
        Me.lyCmbTicketId.Name = "lyCmbTicketId"
        Me.lyCmbTicketId.Size = New System.Drawing.Size(230, 24)
        Me.lyCmbTicketId.Text = "Codice Ticket:"
        Me.lyCmbTicketId.TextSize = New System.Drawing.Size(83, 13)
        '
        'lyCmbDateFrom
        '
        Me.lyCmbDateFrom.Control = Me.prilazaContractType
        Me.lyCmbDateFrom.CustomizationFormText = "lyPrilazaCommentOfProjMngr"
        Me.lyCmbDateFrom.Location = New System.Drawing.Point(0, 24)
        Me.lyCmbDateFrom.Name = "lyCmbDateFrom"
        Me.lyCmbDateFrom.Size = New System.Drawing.Size(230, 23)
        Me.lyCmbDateFrom.Text = "CheckEdit"
        Me.lyCmbDateFrom.TextSize = New System.Drawing.Size(0, 0)
        Me.lyCmbDateFrom.TextToControlDistance = 0
        Me.lyCmbDateFrom.TextVisible = False
        '
        'lysrcCustomer
        '
        Me.lysrcCustomer.Control = Me.prilazaTypology
        Me.lysrcCustomer.CustomizationFormText = "lyPrilazaCommentOfFollow"
        Me.lysrcCustomer.Location = New System.Drawing.Point(0, 47)
        Me.lysrcCustomer.Name = "lysrcCustomer"
        Me.lysrcCustomer.Size = New System.Drawing.Size(230, 23)
        Me.lysrcCustomer.Text = "CheckEdit"
        Me.lysrcCustomer.TextSize = New System.Drawing.Size(0, 0)
        Me.lysrcCustomer.TextToControlDistance = 0
        Me.lysrcCustomer.TextVisible = False
        '
        'lysrcCountry
        '
        Me.lysrcCountry.Control = Me.prilazaCountry
        Me.lysrcCountry.CustomizationFormText = "lyPrilazaCommentOfPrec"
        Me.lysrcCountry.Location = New System.Drawing.Point(0, 139)
        Me.lysrcCountry.Name = "lysrcCountry"
        Me.lysrcCountry.Size = New System.Drawing.Size(230, 23)
        Me.lysrcCountry.Text = "prilazaCommentOfProjMngr"
        Me.lysrcCountry.TextSize = New System.Drawing.Size(0, 0)
        Me.lysrcCountry.TextToControlDistance = 0
        Me.lysrcCountry.TextVisible = False
        '
        'lysrcGMT
        '
        Me.lysrcGMT.Control = Me.prilazaRegistry
        Me.lysrcGMT.CustomizationFormText = "GMT"
        Me.lysrcGMT.Location = New System.Drawing.Point(0, 162)
        Me.lysrcGMT.Name = "lysrcGMT"
        Me.lysrcGMT.Size = New System.Drawing.Size(230, 23)
        Me.lysrcGMT.Text = "lysrcGMT"
        Me.lysrcGMT.TextSize = New System.Drawing.Size(0, 0)
        Me.lysrcGMT.TextToControlDistance = 0
        Me.lysrcGMT.TextVisible = False
        '
        'lysrcTypology
        '
        Me.lysrcTypology.Control = Me.prilazaCustomer
        Me.lysrcTypology.CustomizationFormText = "txtSearchSubset"
        Me.lysrcTypology.Location = New System.Drawing.Point(0, 208)
        Me.lysrcTypology.Name = "lysrcTypology"
        Me.lysrcTypology.Size = New System.Drawing.Size(230, 23)
        Me.lysrcTypology.Text = "lysrcTypology"
        Me.lysrcTypology.TextSize = New System.Drawing.Size(0, 0)
        Me.lysrcTypology.TextToControlDistance = 0
        Me.lysrcTypology.TextVisible = False
        '
        'lysrcContract
        '
        Me.lysrcContract.Control = Me.cmnSubset
        Me.lysrcContract.CustomizationFormText = "txtSrcConfiguration"
        Me.lysrcContract.Location = New System.Drawing.Point(0, 231)
        Me.lysrcContract.Name = "lysrcContract"
        Me.lysrcContract.Size = New System.Drawing.Size(230, 24)
        Me.lysrcContract.Text = "txtSrcConfiguration"
        Me.lysrcContract.TextSize = New System.Drawing.Size(83, 13)
        '
        'EmptyLayout
        '
        Me.EmptyLayout.Control = Me.ScbRefresh
        Me.EmptyLayout.CustomizationFormText = "EmptyLayout"
        Me.EmptyLayout.Location = New System.Drawing.Point(0, 279)
        Me.EmptyLayout.Name = "EmptyLayout"
        Me.EmptyLayout.Size = New System.Drawing.Size(230, 26)
        Me.EmptyLayout.Text = "EmptyLayout"
        Me.EmptyLayout.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptyLayout.TextToControlDistance = 0
        Me.EmptyLayout.TextVisible = False
        '
        'lysbRefresh
        '
        Me.lysbRefresh.Control = Me.prilazaComment
        Me.lysbRefresh.CustomizationFormText = "Refresh"
        Me.lysbRefresh.Location = New System.Drawing.Point(0, 185)
        Me.lysbRefresh.Name = "lysbRefresh"
        Me.lysbRefresh.Size = New System.Drawing.Size(230, 23)
        Me.lysbRefresh.Text = "lysbRefresh"
        Me.lysbRefresh.TextSize = New System.Drawing.Size(0, 0)
        Me.lysbRefresh.TextToControlDistance = 0
        Me.lysbRefresh.TextVisible = False
        '
        'lyPrilazaCommentOfProjMngr
        '
        Me.lyPrilazaCommentOfProjMngr.Control = Me.prilazaCommentOfProjMngrPanel
        Me.lyPrilazaCommentOfProjMngr.CustomizationFormText = "lyPrilazaCommentOfProjMngr"
        Me.lyPrilazaCommentOfProjMngr.Location = New System.Drawing.Point(0, 116)
        Me.lyPrilazaCommentOfProjMngr.Name = "lyPrilazaCommentOfProjMngr"
        Me.lyPrilazaCommentOfProjMngr.Size = New System.Drawing.Size(230, 23)
        Me.lyPrilazaCommentOfProjMngr.Text = "lyPrilazaCommentOfProjMngr"
        Me.lyPrilazaCommentOfProjMngr.TextSize = New System.Drawing.Size(0, 0)
        Me.lyPrilazaCommentOfProjMngr.TextToControlDistance = 0
        Me.lyPrilazaCommentOfProjMngr.TextVisible = False
        '
        'lyPrilazaCommentOfFollow
        '
        Me.lyPrilazaCommentOfFollow.Control = Me.CHCommentOfFollowPanel
        Me.lyPrilazaCommentOfFollow.CustomizationFormText = "lyPrilazaCommentOfFollow"
        Me.lyPrilazaCommentOfFollow.Location = New System.Drawing.Point(0, 93)
        Me.lyPrilazaCommentOfFollow.Name = "lyPrilazaCommentOfFollow"
        Me.lyPrilazaCommentOfFollow.Size = New System.Drawing.Size(230, 23)
        Me.lyPrilazaCommentOfFollow.Text = "lyPrilazaCommentOfFollow"
        Me.lyPrilazaCommentOfFollow.TextSize = New System.Drawing.Size(0, 0)
        Me.lyPrilazaCommentOfFollow.TextToControlDistance = 0
        Me.lyPrilazaCommentOfFollow.TextVisible = False
        '
        'lyPrilazaCommentOfPrec
        '
        Me.lyPrilazaCommentOfPrec.Control = Me.prilazaCommentOfPrecPanel
        Me.lyPrilazaCommentOfPrec.CustomizationFormText = "lyPrilazaCommentOfPrec"
        Me.lyPrilazaCommentOfPrec.Location = New System.Drawing.Point(0, 70)
        Me.lyPrilazaCommentOfPrec.Name = "lyPrilazaCommentOfPrec"
        Me.lyPrilazaCommentOfPrec.Size = New System.Drawing.Size(230, 23)
        Me.lyPrilazaCommentOfPrec.Text = "lyPrilazaCommentOfPrec"
        Me.lyPrilazaCommentOfPrec.TextSize = New System.Drawing.Size(0, 0)
        Me.lyPrilazaCommentOfPrec.TextToControlDistance = 0
        Me.lyPrilazaCommentOfPrec.TextVisible = False
        '
        'SearchLayout
        '
        Me.SearchLayout.CustomizationFormText = "Matricola ricerca"
        Me.SearchLayout.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lyTxtRegistryToSearch, Me.lyCmbStatus, Me.lyCmnContract, Me.lyTxtSubset})
        Me.SearchLayout.Location = New System.Drawing.Point(0, 0)
        Me.SearchLayout.Name = "SearchLayout"
        Me.SearchLayout.Size = New System.Drawing.Size(254, 139)
        Me.SearchLayout.Text = "Matricola ricerca"
        '
        'lyTxtRegistryToSearch
        '
        Me.lyTxtRegistryToSearch.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lyTxtRegistryToSearch.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.lyTxtRegistryToSearch.AppearanceItemCaption.Options.UseFont = True
        Me.lyTxtRegistryToSearch.AppearanceItemCaption.Options.UseForeColor = True
        Me.lyTxtRegistryToSearch.Control = Me.txtRegistryToSearch
        Me.lyTxtRegistryToSearch.CustomizationFormText = "Matricola:"
        Me.lyTxtRegistryToSearch.Location = New System.Drawing.Point(0, 24)
        Me.lyTxtRegistryToSearch.Name = "lyTxtRegistryToSearch"
        Me.lyTxtRegistryToSearch.Size = New System.Drawing.Size(230, 24)
        Me.lyTxtRegistryToSearch.Text = "Matricola:"
        Me.lyTxtRegistryToSearch.TextSize = New System.Drawing.Size(83, 13)
        '
        'lyCmbStatus
        '
        Me.lyCmbStatus.Control = Me.cmbStatus
        Me.lyCmbStatus.CustomizationFormText = "Stato:"
        Me.lyCmbStatus.Location = New System.Drawing.Point(0, 48)
        Me.lyCmbStatus.Name = "lyCmbStatus"
        Me.lyCmbStatus.Size = New System.Drawing.Size(230, 24)
        Me.lyCmbStatus.Text = "Stato:"
        Me.lyCmbStatus.TextSize = New System.Drawing.Size(83, 13)
        '
        'lyCmnContract
        '
        Me.lyCmnContract.Control = Me.cmnContract
        Me.lyCmnContract.CustomizationFormText = "Contratto:"
        Me.lyCmnContract.Location = New System.Drawing.Point(0, 72)
        Me.lyCmnContract.Name = "lyCmnContract"
        Me.lyCmnContract.Size = New System.Drawing.Size(230, 24)
        Me.lyCmnContract.Text = "Contratto:"
        Me.lyCmnContract.TextSize = New System.Drawing.Size(83, 13)
        '
        'lyTxtSubset
        '
        Me.lyTxtSubset.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lyTxtSubset.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.lyTxtSubset.AppearanceItemCaption.Options.UseFont = True
        Me.lyTxtSubset.AppearanceItemCaption.Options.UseForeColor = True
        Me.lyTxtSubset.Control = Me.txtSubset
        Me.lyTxtSubset.CustomizationFormText = "Subset"
        Me.lyTxtSubset.Location = New System.Drawing.Point(0, 0)
        Me.lyTxtSubset.Name = "lyTxtSubset"
        Me.lyTxtSubset.Size = New System.Drawing.Size(230, 24)
        Me.lyTxtSubset.Text = "Subset:"
        Me.lyTxtSubset.TextSize = New System.Drawing.Size(83, 13)
        '
        'SubsetConfigXtraUserControl1
        '
        Me.SubsetConfigXtraUserControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SubsetConfigXtraUserControl1.Location = New System.Drawing.Point(13, 14)
        Me.SubsetConfigXtraUserControl1.Name = "SubsetConfigXtraUserControl1"
        Me.SubsetConfigXtraUserControl1.Size = New System.Drawing.Size(460, 278)
        Me.SubsetConfigXtraUserControl1.TabIndex = 0
        '
        'RibbonImageCollectionLarge
        '
        Me.RibbonImageCollectionLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.RibbonImageCollectionLarge.ImageStream = CType(resources.GetObject("RibbonImageCollectionLarge.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.RibbonImageCollectionLarge.Images.SetKeyName(0, "documento (3).png")
        Me.RibbonImageCollectionLarge.Images.SetKeyName(1, "refresh-multi-28252.png")
        Me.RibbonImageCollectionLarge.Images.SetKeyName(2, "correct.jpg")
        Me.RibbonImageCollectionLarge.Images.SetKeyName(3, "incorrect.png")
        Me.RibbonImageCollectionLarge.Images.SetKeyName(4, "Print-icon16.ico")
        '
        'eBookRibbonPage1
        '
        Me.eBookRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.eBookRibbonPage1.Name = "eBookRibbonPage1"
        Me.eBookRibbonPage1.Text = "Textview"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnResearch)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Matricola ricerca"
        '
        'btnResearch
        '
        Me.btnResearch.Caption = "Apply Filter"
        Me.btnResearch.Id = 8
        Me.btnResearch.LargeImageIndex = 4
        Me.btnResearch.Name = "btnResearch"
        ToolTipTitleItem3.Text = "Apply Filter"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Search Subset"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Description"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.btnResearch.SuperTip = SuperToolTip2
        '
        'txtSrcTxtSub
        '
        Me.txtSrcTxtSub.Location = New System.Drawing.Point(110, 370)
        Me.txtSrcTxtSub.MenuManager = Me.RibbonControl
        Me.txtSrcTxtSub.Name = "txtSrcTxtSub"
        Me.txtSrcTxtSub.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSrcTxtSub.Size = New System.Drawing.Size(140, 20)
        Me.txtSrcTxtSub.StyleController = Me.DxLayoutControl
        Me.txtSrcTxtSub.TabIndex = 20
        '
        'lytxtSearchAloneSubset
        '
        Me.lytxtSearchAloneSubset.Control = Me.txtSrcTxtSub
        Me.lytxtSearchAloneSubset.CustomizationFormText = "Search Subset"
        Me.lytxtSearchAloneSubset.Location = New System.Drawing.Point(0, 255)
        Me.lytxtSearchAloneSubset.Name = "lytxtSearchAloneSubset"
        Me.lytxtSearchAloneSubset.Size = New System.Drawing.Size(230, 24)
        Me.lytxtSearchAloneSubset.Text = "Search Subset"
        Me.lytxtSearchAloneSubset.TextSize = New System.Drawing.Size(83, 13)
        '
        'xEBC580012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "SubsetConfigXtraUserControl"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lscDevExpressControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lscDevExpressControl.ResumeLayout(False)
        CType(Me.DxLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DxLayoutControl.ResumeLayout(False)
        CType(Me.prilazaCommentOfPrecPanel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CHCommentOfFollowPanel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prilazaCommentOfProjMngrPanel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubset.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prilazaComment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmnSubset.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prilazaCustomer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prilazaRegistry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prilazaCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prilazaTypology.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.prilazaContractType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmnTypology.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmnContract.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRegistryToSearch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyTicketInfoLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchOptionLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyCmbTicketId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyCmbDateFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lysrcCustomer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lysrcCountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lysrcGMT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lysrcTypology, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lysrcContract, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptyLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lysbRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyPrilazaCommentOfProjMngr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyPrilazaCommentOfFollow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyPrilazaCommentOfPrec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyTxtRegistryToSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyCmbStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyCmnContract, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyTxtSubset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonImageCollectionLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSrcTxtSub.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lytxtSearchAloneSubset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lscDevExpressControl As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents DxLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents prilazaCommentOfPrecPanel As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CHCommentOfFollowPanel As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents prilazaCommentOfProjMngrPanel As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtSubset As DevExpress.XtraEditors.TextEdit
    Friend WithEvents prilazaComment As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmnSubset As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents prilazaCustomer As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents prilazaRegistry As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents prilazaCountry As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ScbRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents prilazaTypology As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents prilazaContractType As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmnTypology As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cmnContract As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cmbStatus As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtRegistryToSearch As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lyTicketInfoLayout As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SearchOptionLayout As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lyCmbTicketId As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyCmbDateFrom As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lysrcCustomer As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lysrcCountry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lysrcGMT As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lysrcTypology As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lysrcContract As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptyLayout As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lysbRefresh As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyPrilazaCommentOfProjMngr As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyPrilazaCommentOfFollow As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyPrilazaCommentOfPrec As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SearchLayout As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lyTxtRegistryToSearch As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyCmbStatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyCmnContract As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyTxtSubset As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RibbonImageCollectionLarge As DevExpress.Utils.ImageCollection
    Friend WithEvents eBookRibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnResearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents txtSrcTxtSub As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents lytxtSearchAloneSubset As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
