Imports LORVAVEX.MINETRA.WinForms.eBook.Helpers
Imports DevExpress.Utils.ToolTip
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars

Namespace eBook.Forms
Partial Class xEBC580013
    Inherits eBookGeneralRibbonForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC580013))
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
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.TabNavigationPage1 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.TextEdit13 = New DevExpress.XtraEditors.CheckEdit()
        Me.ButtonEdit6 = New DevExpress.XtraEditors.ButtonEdit()
        Me.TextEdit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.ButtonEdit2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.TextEdit19 = New DevExpress.XtraEditors.CheckEdit()
        Me.TextEdit10 = New DevExpress.XtraEditors.CheckEdit()
        Me.TextEdit17 = New DevExpress.XtraEditors.CheckEdit()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit22 = New DevExpress.XtraEditors.CheckEdit()
        Me.ButtonEdit17 = New DevExpress.XtraEditors.ButtonEdit()
        Me.TextEdit24 = New DevExpress.XtraEditors.CheckEdit()
        Me.TextEdit21 = New DevExpress.XtraEditors.CheckEdit()
        Me.TextEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.TextEdit16 = New DevExpress.XtraEditors.CheckEdit()
        Me.TextEdit20 = New DevExpress.XtraEditors.CheckEdit()
        Me.ButtonEdit1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.ButtonEdit3 = New DevExpress.XtraEditors.ButtonEdit()
        Me.ComboBoxEdit8 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TextEdit7 = New DevExpress.XtraEditors.TextEdit()
        Me.ComboBoxEdit7 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ButtonEdit14 = New DevExpress.XtraEditors.ButtonEdit()
        Me.ButtonEdit15 = New DevExpress.XtraEditors.ButtonEdit()
        Me.ButtonEdit16 = New DevExpress.XtraEditors.ButtonEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Bank = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.CustomerId = New DevExpress.XtraLayout.LayoutControlItem()
        Me.BranchId = New DevExpress.XtraLayout.LayoutControlItem()
        Me.AccountId = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MCC = New DevExpress.XtraLayout.LayoutControlItem()
        Me.BankId = New DevExpress.XtraLayout.LayoutControlItem()
        Me.BankName = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TypeId = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmittingDate = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RefId = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ExpirationDate = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StateId = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GroupControl1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.AnnualInterest = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.AnashKeyId = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GroupControl3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.RemainingDeadline = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SameCurrencyInterest = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ReadingDate = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabNavigationPage2 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.PropertyGridControl1 = New DevExpress.XtraVerticalGrid.PropertyGridControl()
        Me.SubsetConfigXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.UserControls.SubsetConfigXtraUserControl()
        Me.GridControlImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddDocumentButton = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveAndGoBackButton = New DevExpress.XtraBars.BarButtonItem()
        Me.CancelButton = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveButton = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.TabNavigationPage1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.TextEdit13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit19.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit17.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit22.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit17.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit24.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit21.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit16.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit20.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit14.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit15.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit16.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bank, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CustomerId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BranchId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MCC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BankId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BankName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TypeId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmittingDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RefId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExpirationDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnnualInterest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnashKeyId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RemainingDeadline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SameCurrencyInterest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReadingDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage2.SuspendLayout()
        CType(Me.PropertyGridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddDocumentButton, Me.CancelButton, Me.SaveAndGoBackButton})
        Me.RibbonControl.LargeImages = Me.GridControlImageCollection
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(807, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SplitContainerControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(807, 414)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "iconfinder_info_16584.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "search-16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "iconfinder_delete_file_16647.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "scan-preview-and-icon-16.png")
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.TabPane1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Appearance.BackColor = System.Drawing.Color.White
        Me.SplitContainerControl1.Panel2.Appearance.Options.UseBackColor = True
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SubsetConfigXtraUserControl1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(807, 414)
        Me.SplitContainerControl1.SplitterPosition = 377
        Me.SplitContainerControl1.TabIndex = 6
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'TabPane1
        '
        Me.TabPane1.Controls.Add(Me.TabNavigationPage1)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage2)
        Me.TabPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPane1.Location = New System.Drawing.Point(0, 0)
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.TabNavigationPage1, Me.TabNavigationPage2})
        Me.TabPane1.RegularSize = New System.Drawing.Size(377, 414)
        Me.TabPane1.SelectedPage = Me.TabNavigationPage1
        Me.TabPane1.Size = New System.Drawing.Size(377, 414)
        Me.TabPane1.TabIndex = 0
        Me.TabPane1.Text = "TabPane1"
        '
        'TabNavigationPage1
        '
        Me.TabNavigationPage1.Caption = "Αρχείο"
        Me.TabNavigationPage1.Controls.Add(Me.LayoutControl1)
        Me.TabNavigationPage1.Name = "TabNavigationPage1"
        Me.TabNavigationPage1.Size = New System.Drawing.Size(377, 385)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.TextEdit13)
        Me.LayoutControl1.Controls.Add(Me.ButtonEdit6)
        Me.LayoutControl1.Controls.Add(Me.TextEdit3)
        Me.LayoutControl1.Controls.Add(Me.ButtonEdit2)
        Me.LayoutControl1.Controls.Add(Me.TextEdit19)
        Me.LayoutControl1.Controls.Add(Me.TextEdit10)
        Me.LayoutControl1.Controls.Add(Me.TextEdit17)
        Me.LayoutControl1.Controls.Add(Me.TextEdit1)
        Me.LayoutControl1.Controls.Add(Me.TextEdit22)
        Me.LayoutControl1.Controls.Add(Me.ButtonEdit17)
        Me.LayoutControl1.Controls.Add(Me.TextEdit24)
        Me.LayoutControl1.Controls.Add(Me.TextEdit21)
        Me.LayoutControl1.Controls.Add(Me.TextEdit2)
        Me.LayoutControl1.Controls.Add(Me.SimpleButton1)
        Me.LayoutControl1.Controls.Add(Me.TextEdit16)
        Me.LayoutControl1.Controls.Add(Me.TextEdit20)
        Me.LayoutControl1.Controls.Add(Me.ButtonEdit1)
        Me.LayoutControl1.Controls.Add(Me.ButtonEdit3)
        Me.LayoutControl1.Controls.Add(Me.ComboBoxEdit8)
        Me.LayoutControl1.Controls.Add(Me.TextEdit7)
        Me.LayoutControl1.Controls.Add(Me.ComboBoxEdit7)
        Me.LayoutControl1.Controls.Add(Me.ButtonEdit14)
        Me.LayoutControl1.Controls.Add(Me.ButtonEdit15)
        Me.LayoutControl1.Controls.Add(Me.ButtonEdit16)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(954, 181, 650, 400)
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(377, 385)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'TextEdit13
        '
        Me.TextEdit13.Location = New System.Drawing.Point(24, 267)
        Me.TextEdit13.MenuManager = Me.RibbonControl
        Me.TextEdit13.Name = "TextEdit13"
        Me.TextEdit13.Properties.Caption = ""
        Me.TextEdit13.Size = New System.Drawing.Size(312, 20)
        Me.TextEdit13.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Text = "Αναδοχή"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Αν ο χρήστης επιλέξει την συγκεκριμένη επιλογλή  τότε αυτή η έγγραφο  είναι ενε" &
    "ργό από πλευρά του Minetra Pro (Κυρίως, πρέπει να εμφανίζεται στην οθόνη εγγράφ" &
    "ου)"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Πατήστε F1 για βοήθεια"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.TextEdit13.SuperTip = SuperToolTip1
        Me.TextEdit13.TabIndex = 25
        '
        'ButtonEdit6
        '
        Me.ButtonEdit6.Enabled = False
        Me.ButtonEdit6.Location = New System.Drawing.Point(129, -42)
        Me.ButtonEdit6.MenuManager = Me.RibbonControl
        Me.ButtonEdit6.Name = "ButtonEdit6"
        Me.ButtonEdit6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonEdit6.Size = New System.Drawing.Size(207, 20)
        Me.ButtonEdit6.StyleController = Me.LayoutControl1
        ToolTipTitleItem3.Text = "Έτος Μητρώου"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "0"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Πατήστε F1 για βοήθεια"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ButtonEdit6.SuperTip = SuperToolTip2
        Me.ButtonEdit6.TabIndex = 24
        '
        'TextEdit3
        '
        Me.TextEdit3.Location = New System.Drawing.Point(24, -207)
        Me.TextEdit3.MenuManager = Me.RibbonControl
        Me.TextEdit3.Name = "TextEdit3"
        Me.TextEdit3.Properties.Caption = ""
        Me.TextEdit3.Size = New System.Drawing.Size(312, 20)
        Me.TextEdit3.StyleController = Me.LayoutControl1
        Me.TextEdit3.TabIndex = 21
        '
        'ButtonEdit2
        '
        Me.ButtonEdit2.Location = New System.Drawing.Point(129, 315)
        Me.ButtonEdit2.MenuManager = Me.RibbonControl
        Me.ButtonEdit2.Name = "ButtonEdit2"
        Me.ButtonEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonEdit2.Size = New System.Drawing.Size(207, 20)
        Me.ButtonEdit2.StyleController = Me.LayoutControl1
        Me.ButtonEdit2.TabIndex = 20
        '
        'TextEdit19
        '
        Me.TextEdit19.Location = New System.Drawing.Point(24, 99)
        Me.TextEdit19.MenuManager = Me.RibbonControl
        Me.TextEdit19.Name = "TextEdit19"
        Me.TextEdit19.Properties.Caption = ""
        Me.TextEdit19.Size = New System.Drawing.Size(312, 20)
        Me.TextEdit19.StyleController = Me.LayoutControl1
        Me.TextEdit19.TabIndex = 19
        '
        'TextEdit10
        '
        Me.TextEdit10.Location = New System.Drawing.Point(24, 123)
        Me.TextEdit10.MenuManager = Me.RibbonControl
        Me.TextEdit10.Name = "TextEdit10"
        Me.TextEdit10.Properties.Caption = ""
        Me.TextEdit10.Size = New System.Drawing.Size(312, 20)
        Me.TextEdit10.StyleController = Me.LayoutControl1
        Me.TextEdit10.TabIndex = 18
        '
        'TextEdit17
        '
        Me.TextEdit17.Location = New System.Drawing.Point(24, 147)
        Me.TextEdit17.MenuManager = Me.RibbonControl
        Me.TextEdit17.Name = "TextEdit17"
        Me.TextEdit17.Properties.Caption = "Αναδοχή"
        Me.TextEdit17.Size = New System.Drawing.Size(312, 20)
        Me.TextEdit17.StyleController = Me.LayoutControl1
        ToolTipTitleItem5.Text = "Αναδοχή"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Αν ο χρήστης επιλέξει την συγκεκριμένη επιλογλή  τότε αυτή η έγγραφο  είναι ενε" &
    "ργό από πλευρά του Minetra Pro (Κυρίως, πρέπει να εμφανίζεται στην οθόνη εγγράφ" &
    "ου)"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Πατήστε F1 για βοήθεια"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.TextEdit17.SuperTip = SuperToolTip3
        Me.TextEdit17.TabIndex = 17
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(129, -303)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.Mask.BeepOnError = True
        Me.TextEdit1.Properties.Mask.EditMask = "\:DDDDDD|:\: %D"
        Me.TextEdit1.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.TextEdit1.Properties.MaxLength = 50
        Me.TextEdit1.Size = New System.Drawing.Size(207, 20)
        Me.TextEdit1.StyleController = Me.LayoutControl1
        Me.TextEdit1.TabIndex = 16
        '
        'TextEdit22
        '
        Me.TextEdit22.Location = New System.Drawing.Point(24, 219)
        Me.TextEdit22.Name = "TextEdit22"
        Me.TextEdit22.Properties.Caption = ""
        Me.TextEdit22.Size = New System.Drawing.Size(312, 20)
        Me.TextEdit22.StyleController = Me.LayoutControl1
        Me.TextEdit22.TabIndex = 15
        '
        'ButtonEdit17
        '
        Me.ButtonEdit17.Location = New System.Drawing.Point(129, 291)
        Me.ButtonEdit17.Name = "ButtonEdit17"
        Me.ButtonEdit17.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonEdit17.Size = New System.Drawing.Size(207, 20)
        Me.ButtonEdit17.StyleController = Me.LayoutControl1
        Me.ButtonEdit17.TabIndex = 13
        '
        'TextEdit24
        '
        Me.TextEdit24.Location = New System.Drawing.Point(24, 243)
        Me.TextEdit24.Name = "TextEdit24"
        Me.TextEdit24.Properties.Caption = ""
        Me.TextEdit24.Size = New System.Drawing.Size(312, 20)
        Me.TextEdit24.StyleController = Me.LayoutControl1
        Me.TextEdit24.TabIndex = 12
        '
        'TextEdit21
        '
        Me.TextEdit21.Location = New System.Drawing.Point(24, 195)
        Me.TextEdit21.Name = "TextEdit21"
        Me.TextEdit21.Properties.Caption = ""
        Me.TextEdit21.Size = New System.Drawing.Size(312, 20)
        Me.TextEdit21.StyleController = Me.LayoutControl1
        Me.TextEdit21.TabIndex = 11
        '
        'TextEdit2
        '
        Me.TextEdit2.Location = New System.Drawing.Point(24, 171)
        Me.TextEdit2.Name = "TextEdit2"
        Me.TextEdit2.Properties.Caption = ""
        Me.TextEdit2.Size = New System.Drawing.Size(312, 20)
        Me.TextEdit2.StyleController = Me.LayoutControl1
        Me.TextEdit2.TabIndex = 10
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(24, 339)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(312, 22)
        Me.SimpleButton1.StyleController = Me.LayoutControl1
        Me.SimpleButton1.TabIndex = 14
        Me.SimpleButton1.Text = "Άνοιγμα Αρχείου"
        Me.SimpleButton1.Visible = False
        '
        'TextEdit16
        '
        Me.TextEdit16.Location = New System.Drawing.Point(24, 75)
        Me.TextEdit16.Name = "TextEdit16"
        Me.TextEdit16.Properties.Caption = "Λογαριασμός"
        Me.TextEdit16.Size = New System.Drawing.Size(312, 20)
        Me.TextEdit16.StyleController = Me.LayoutControl1
        Me.TextEdit16.TabIndex = 9
        '
        'TextEdit20
        '
        Me.TextEdit20.Location = New System.Drawing.Point(24, 51)
        Me.TextEdit20.Name = "TextEdit20"
        Me.TextEdit20.Properties.Caption = "Κατάστημα"
        Me.TextEdit20.Size = New System.Drawing.Size(312, 20)
        Me.TextEdit20.StyleController = Me.LayoutControl1
        Me.TextEdit20.TabIndex = 8
        '
        'ButtonEdit1
        '
        Me.ButtonEdit1.Location = New System.Drawing.Point(129, 27)
        Me.ButtonEdit1.Name = "ButtonEdit1"
        Me.ButtonEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonEdit1.Size = New System.Drawing.Size(207, 20)
        Me.ButtonEdit1.StyleController = Me.LayoutControl1
        Me.ButtonEdit1.TabIndex = 7
        '
        'ButtonEdit3
        '
        Me.ButtonEdit3.Location = New System.Drawing.Point(129, -231)
        Me.ButtonEdit3.Name = "ButtonEdit3"
        Me.ButtonEdit3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonEdit3.Size = New System.Drawing.Size(207, 20)
        Me.ButtonEdit3.StyleController = Me.LayoutControl1
        Me.ButtonEdit3.TabIndex = 6
        '
        'ComboBoxEdit8
        '
        Me.ComboBoxEdit8.Location = New System.Drawing.Point(129, -255)
        Me.ComboBoxEdit8.Name = "ComboBoxEdit8"
        Me.ComboBoxEdit8.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit8.Size = New System.Drawing.Size(207, 20)
        Me.ComboBoxEdit8.StyleController = Me.LayoutControl1
        Me.ComboBoxEdit8.TabIndex = 5
        '
        'TextEdit7
        '
        Me.TextEdit7.Location = New System.Drawing.Point(129, -279)
        Me.TextEdit7.Name = "TextEdit7"
        Me.TextEdit7.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextEdit7.Properties.MaxLength = 50
        Me.TextEdit7.Size = New System.Drawing.Size(207, 20)
        Me.TextEdit7.StyleController = Me.LayoutControl1
        Me.TextEdit7.TabIndex = 4
        '
        'ComboBoxEdit7
        '
        Me.ComboBoxEdit7.Location = New System.Drawing.Point(129, -114)
        Me.ComboBoxEdit7.Name = "ComboBoxEdit7"
        Me.ComboBoxEdit7.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit7.Size = New System.Drawing.Size(207, 20)
        Me.ComboBoxEdit7.StyleController = Me.LayoutControl1
        Me.ComboBoxEdit7.TabIndex = 5
        '
        'ButtonEdit14
        '
        Me.ButtonEdit14.Location = New System.Drawing.Point(129, -90)
        Me.ButtonEdit14.Name = "ButtonEdit14"
        Me.ButtonEdit14.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonEdit14.Size = New System.Drawing.Size(207, 20)
        Me.ButtonEdit14.StyleController = Me.LayoutControl1
        Me.ButtonEdit14.TabIndex = 6
        '
        'ButtonEdit15
        '
        Me.ButtonEdit15.Location = New System.Drawing.Point(129, -183)
        Me.ButtonEdit15.MenuManager = Me.RibbonControl
        Me.ButtonEdit15.Name = "ButtonEdit15"
        Me.ButtonEdit15.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonEdit15.Size = New System.Drawing.Size(207, 20)
        Me.ButtonEdit15.StyleController = Me.LayoutControl1
        Me.ButtonEdit15.TabIndex = 23
        '
        'ButtonEdit16
        '
        Me.ButtonEdit16.Location = New System.Drawing.Point(129, -66)
        Me.ButtonEdit16.MenuManager = Me.RibbonControl
        Me.ButtonEdit16.Name = "ButtonEdit16"
        Me.ButtonEdit16.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonEdit16.Size = New System.Drawing.Size(207, 20)
        Me.ButtonEdit16.StyleController = Me.LayoutControl1
        Me.ButtonEdit16.TabIndex = 22
        '
        'Root
        '
        Me.Root.CustomizationFormText = "Root"
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Bank, Me.GroupControl1, Me.GroupControl3})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(360, 733)
        Me.Root.Text = "Root"
        Me.Root.TextVisible = False
        '
        'Bank
        '
        Me.Bank.CustomizationFormText = "Τράπεζα"
        Me.Bank.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.CustomerId, Me.BranchId, Me.AccountId, Me.LayoutControlItem2, Me.MCC, Me.BankId, Me.BankName, Me.TypeId, Me.EmittingDate, Me.RefId, Me.ExpirationDate, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.StateId})
        Me.Bank.Location = New System.Drawing.Point(0, 330)
        Me.Bank.Name = "Bank"
        Me.Bank.Size = New System.Drawing.Size(340, 383)
        Me.Bank.Text = "Τράπεζα"
        Me.Bank.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'CustomerId
        '
        Me.CustomerId.Control = Me.ButtonEdit1
        Me.CustomerId.CustomizationFormText = "Πελάτης"
        Me.CustomerId.Location = New System.Drawing.Point(0, 0)
        Me.CustomerId.Name = "CustomerId"
        Me.CustomerId.Size = New System.Drawing.Size(316, 24)
        Me.CustomerId.Text = "Πελάτης"
        Me.CustomerId.TextSize = New System.Drawing.Size(102, 13)
        '
        'BranchId
        '
        Me.BranchId.Control = Me.TextEdit20
        Me.BranchId.CustomizationFormText = "RefId"
        Me.BranchId.Location = New System.Drawing.Point(0, 24)
        Me.BranchId.Name = "BranchId"
        Me.BranchId.Size = New System.Drawing.Size(316, 24)
        Me.BranchId.Text = "Κατάστημα"
        Me.BranchId.TextSize = New System.Drawing.Size(0, 0)
        Me.BranchId.TextVisible = False
        '
        'AccountId
        '
        Me.AccountId.Control = Me.TextEdit16
        Me.AccountId.CustomizationFormText = "ExpirationDate"
        Me.AccountId.Location = New System.Drawing.Point(0, 48)
        Me.AccountId.Name = "AccountId"
        Me.AccountId.Size = New System.Drawing.Size(316, 24)
        Me.AccountId.Text = "Λογαριασμός"
        Me.AccountId.TextSize = New System.Drawing.Size(0, 0)
        Me.AccountId.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.TextEdit2
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(316, 24)
        Me.LayoutControlItem2.Text = "Σειρά Αριθμοί"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'MCC
        '
        Me.MCC.Control = Me.TextEdit21
        Me.MCC.CustomizationFormText = "LayoutControlItem7"
        Me.MCC.Location = New System.Drawing.Point(0, 168)
        Me.MCC.Name = "MCC"
        Me.MCC.Size = New System.Drawing.Size(316, 24)
        Me.MCC.TextSize = New System.Drawing.Size(0, 0)
        Me.MCC.TextVisible = False
        '
        'BankId
        '
        Me.BankId.Control = Me.TextEdit24
        Me.BankId.CustomizationFormText = "ReadingDate"
        Me.BankId.Location = New System.Drawing.Point(0, 216)
        Me.BankId.Name = "BankId"
        Me.BankId.Size = New System.Drawing.Size(316, 24)
        Me.BankId.TextSize = New System.Drawing.Size(0, 0)
        Me.BankId.TextVisible = False
        '
        'BankName
        '
        Me.BankName.Control = Me.ButtonEdit17
        Me.BankName.CustomizationFormText = "Κατάσταση"
        Me.BankName.Location = New System.Drawing.Point(0, 264)
        Me.BankName.Name = "BankName"
        Me.BankName.Size = New System.Drawing.Size(316, 24)
        Me.BankName.Text = "Κατάσταση"
        Me.BankName.TextSize = New System.Drawing.Size(102, 13)
        '
        'TypeId
        '
        Me.TypeId.Control = Me.SimpleButton1
        Me.TypeId.CustomizationFormText = "TypeId"
        Me.TypeId.Location = New System.Drawing.Point(0, 312)
        Me.TypeId.Name = "TypeId"
        Me.TypeId.Size = New System.Drawing.Size(316, 26)
        Me.TypeId.TextSize = New System.Drawing.Size(0, 0)
        Me.TypeId.TextVisible = False
        '
        'EmittingDate
        '
        Me.EmittingDate.Control = Me.TextEdit22
        Me.EmittingDate.CustomizationFormText = "StateId"
        Me.EmittingDate.Location = New System.Drawing.Point(0, 192)
        Me.EmittingDate.Name = "EmittingDate"
        Me.EmittingDate.Size = New System.Drawing.Size(316, 24)
        Me.EmittingDate.TextSize = New System.Drawing.Size(0, 0)
        Me.EmittingDate.TextVisible = False
        '
        'RefId
        '
        Me.RefId.Control = Me.TextEdit17
        Me.RefId.CustomizationFormText = "RefId"
        Me.RefId.Location = New System.Drawing.Point(0, 120)
        Me.RefId.Name = "RefId"
        Me.RefId.Size = New System.Drawing.Size(316, 24)
        Me.RefId.TextSize = New System.Drawing.Size(0, 0)
        Me.RefId.TextVisible = False
        '
        'ExpirationDate
        '
        Me.ExpirationDate.Control = Me.TextEdit10
        Me.ExpirationDate.CustomizationFormText = "ExpirationDate"
        Me.ExpirationDate.Location = New System.Drawing.Point(0, 96)
        Me.ExpirationDate.Name = "ExpirationDate"
        Me.ExpirationDate.Size = New System.Drawing.Size(316, 24)
        Me.ExpirationDate.TextSize = New System.Drawing.Size(0, 0)
        Me.ExpirationDate.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.TextEdit19
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(316, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ButtonEdit2
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(316, 24)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(102, 13)
        '
        'StateId
        '
        Me.StateId.Control = Me.TextEdit13
        Me.StateId.Location = New System.Drawing.Point(0, 240)
        Me.StateId.Name = "StateId"
        Me.StateId.Size = New System.Drawing.Size(316, 24)
        Me.StateId.TextSize = New System.Drawing.Size(0, 0)
        Me.StateId.TextVisible = False
        '
        'GroupControl1
        '
        Me.GroupControl1.CustomizationFormText = "Αρχείο"
        Me.GroupControl1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.AnnualInterest, Me.LayoutControlItem6, Me.LayoutControlItem1, Me.LayoutControlItem7, Me.AnashKeyId})
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(340, 189)
        Me.GroupControl1.Text = "Αρχείο"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem5.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem5.Control = Me.TextEdit7
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(316, 24)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(102, 13)
        '
        'AnnualInterest
        '
        Me.AnnualInterest.Control = Me.ComboBoxEdit8
        Me.AnnualInterest.CustomizationFormText = "Εσωτερικός Αριθμός"
        Me.AnnualInterest.Location = New System.Drawing.Point(0, 48)
        Me.AnnualInterest.Name = "AnnualInterest"
        Me.AnnualInterest.Size = New System.Drawing.Size(316, 24)
        Me.AnnualInterest.Text = "Εσωτερικός Αριθμός"
        Me.AnnualInterest.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ButtonEdit3
        Me.LayoutControlItem6.CustomizationFormText = "Αριθμός Εγγυητικής Επιστυλής"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(316, 24)
        Me.LayoutControlItem6.Text = "Αριθμός Εγγυητικής Επιστυλής"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem1.Control = Me.TextEdit1
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(316, 24)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.TextEdit3
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(316, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'AnashKeyId
        '
        Me.AnashKeyId.Control = Me.ButtonEdit15
        Me.AnashKeyId.Location = New System.Drawing.Point(0, 120)
        Me.AnashKeyId.Name = "AnashKeyId"
        Me.AnashKeyId.Size = New System.Drawing.Size(316, 24)
        Me.AnashKeyId.Text = "Αριθμός Δήλωσης"
        Me.AnashKeyId.TextSize = New System.Drawing.Size(102, 13)
        '
        'GroupControl3
        '
        Me.GroupControl3.CustomizationFormText = "Αρχείο"
        Me.GroupControl3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.RemainingDeadline, Me.SameCurrencyInterest, Me.ReadingDate, Me.LayoutControlItem8})
        Me.GroupControl3.Location = New System.Drawing.Point(0, 189)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(340, 141)
        Me.GroupControl3.Text = "Στοιχεία Τράπεζας"
        '
        'RemainingDeadline
        '
        Me.RemainingDeadline.Control = Me.ComboBoxEdit7
        Me.RemainingDeadline.CustomizationFormText = "Εσωτερικός Αριθμός"
        Me.RemainingDeadline.Location = New System.Drawing.Point(0, 0)
        Me.RemainingDeadline.Name = "RemainingDeadline"
        Me.RemainingDeadline.Size = New System.Drawing.Size(316, 24)
        Me.RemainingDeadline.Text = "Εσωτερικός Αριθμός"
        Me.RemainingDeadline.TextSize = New System.Drawing.Size(102, 13)
        '
        'SameCurrencyInterest
        '
        Me.SameCurrencyInterest.Control = Me.ButtonEdit14
        Me.SameCurrencyInterest.CustomizationFormText = "Αριθμός Εγγυητικής Επιστυλής"
        Me.SameCurrencyInterest.Location = New System.Drawing.Point(0, 24)
        Me.SameCurrencyInterest.Name = "SameCurrencyInterest"
        Me.SameCurrencyInterest.Size = New System.Drawing.Size(316, 24)
        Me.SameCurrencyInterest.Text = "Αριθμός Εγγυητικής Επιστυλής"
        Me.SameCurrencyInterest.TextSize = New System.Drawing.Size(102, 13)
        '
        'ReadingDate
        '
        Me.ReadingDate.Control = Me.ButtonEdit16
        Me.ReadingDate.Location = New System.Drawing.Point(0, 48)
        Me.ReadingDate.Name = "ReadingDate"
        Me.ReadingDate.Size = New System.Drawing.Size(316, 24)
        Me.ReadingDate.Text = "Ημερομηνία Ανάγνωσης"
        Me.ReadingDate.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ButtonEdit6
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(316, 24)
        Me.LayoutControlItem8.Text = "Έτος Μητρώου"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(102, 13)
        '
        'TabNavigationPage2
        '
        Me.TabNavigationPage2.Caption = "Διαμόρφωση"
        Me.TabNavigationPage2.Controls.Add(Me.PropertyGridControl1)
        Me.TabNavigationPage2.Name = "TabNavigationPage2"
        Me.TabNavigationPage2.Size = New System.Drawing.Size(377, 385)
        '
        'PropertyGridControl1
        '
        Me.PropertyGridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertyGridControl1.Location = New System.Drawing.Point(0, 0)
        Me.PropertyGridControl1.Name = "PropertyGridControl1"
        Me.PropertyGridControl1.Padding = New System.Windows.Forms.Padding(5)
        Me.PropertyGridControl1.Size = New System.Drawing.Size(377, 385)
        Me.PropertyGridControl1.TabIndex = 0
        '
        'SubsetConfigXtraUserControl1
        '
        Me.SubsetConfigXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SubsetConfigXtraUserControl1.Location = New System.Drawing.Point(0, 0)
        Me.SubsetConfigXtraUserControl1.Name = "SubsetConfigXtraUserControl1"
        Me.SubsetConfigXtraUserControl1.Size = New System.Drawing.Size(420, 414)
        Me.SubsetConfigXtraUserControl1.TabIndex = 0
        '
        'GridControlImageCollection
        '
        Me.GridControlImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GridControlImageCollection.ImageStream = CType(resources.GetObject("GridControlImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GridControlImageCollection.Images.SetKeyName(0, "user_16x161.png")
        Me.GridControlImageCollection.Images.SetKeyName(1, "factory-32.png")
        Me.GridControlImageCollection.Images.SetKeyName(2, "iconfinder_view_detail_16648.png")
        Me.GridControlImageCollection.Images.SetKeyName(3, "documents-stack-16.png")
        Me.GridControlImageCollection.Images.SetKeyName(4, "scan-ready.png")
        Me.GridControlImageCollection.Images.SetKeyName(5, "project_16x161.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Καρτέλα"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.AddDocumentButton)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Αρχείο"
        '
        'AddDocumentButton
        '
        Me.AddDocumentButton.Caption = "Προσθήκη Embossed"
        Me.AddDocumentButton.Id = 8
        Me.AddDocumentButton.ImageOptions.LargeImageIndex = 4
        Me.AddDocumentButton.Name = "AddDocumentButton"
        ToolTipTitleItem7.Text = "Προσθήκη Embossed"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Πρόσθεση βιβλίου απο ένα αρχείο σκαναρισμένο"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Πατήστε F1 για βοήθεια"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.AddDocumentButton.SuperTip = SuperToolTip4
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.SaveAndGoBackButton)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.CancelButton)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Ενέργειες"
        '
        'SaveAndGoBackButton
        '
        Me.SaveAndGoBackButton.Caption = "Αποθήκευση"
        Me.SaveAndGoBackButton.Id = 11
        Me.SaveAndGoBackButton.ImageOptions.Image = CType(resources.GetObject("SaveAndGoBackButton.ImageOptions.Image"), System.Drawing.Image)
        Me.SaveAndGoBackButton.ImageOptions.LargeImage = CType(resources.GetObject("SaveAndGoBackButton.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.SaveAndGoBackButton.ImageOptions.LargeImageIndex = 4
        Me.SaveAndGoBackButton.Name = "SaveAndGoBackButton"
        ToolTipItem5.Text = "Αποθήκευση"
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.SaveAndGoBackButton.SuperTip = SuperToolTip5
        '
        'CancelButton
        '
        Me.CancelButton.Caption = "Ακύρωση"
        Me.CancelButton.Id = 10
        Me.CancelButton.ImageOptions.Image = CType(resources.GetObject("CancelButton.ImageOptions.Image"), System.Drawing.Image)
        Me.CancelButton.ImageOptions.LargeImage = CType(resources.GetObject("CancelButton.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.CancelButton.ImageOptions.LargeImageIndex = 5
        Me.CancelButton.Name = "CancelButton"
        ToolTipItem6.Text = "Ακύρωση"
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.CancelButton.SuperTip = SuperToolTip6
        '
        'SaveButton
        '
        Me.SaveButton.Caption = "Προσθήκη Embossed"
        Me.SaveButton.Id = 8
        Me.SaveButton.ImageOptions.LargeImageIndex = 4
        Me.SaveButton.Name = "SaveButton"
        ToolTipTitleItem9.Text = "Προσθήκη Embossed"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Πρόσθεση βιβλίου απο ένα αρχείο σκαναρισμένο"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Πατήστε F1 για βοήθεια"
        SuperToolTip7.Items.Add(ToolTipTitleItem9)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip7.Items.Add(ToolTipTitleItem10)
        Me.SaveButton.SuperTip = SuperToolTip7
        '
        'xEBC580013
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(807, 579)
        Me.IconOptions.Icon = CType(resources.GetObject("xEBC580013.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "xEBC580013"
        Me.Text = "Τράπεζα Πραγματικό Στοιχείο (200)"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.TabNavigationPage1.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.TextEdit13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit19.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit17.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit22.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit17.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit24.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit21.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit16.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit20.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit14.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit15.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit16.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CustomerId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BranchId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MCC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BankId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BankName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TypeId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmittingDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RefId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExpirationDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnnualInterest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnashKeyId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RemainingDeadline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SameCurrencyInterest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReadingDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage2.ResumeLayout(False)
        CType(Me.PropertyGridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextEdit13 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ButtonEdit6 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents TextEdit3 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ButtonEdit2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents TextEdit19 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TextEdit10 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TextEdit17 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit22 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ButtonEdit17 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents TextEdit24 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TextEdit21 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TextEdit16 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TextEdit20 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ButtonEdit1 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ButtonEdit3 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ComboBoxEdit8 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TextEdit7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ComboBoxEdit7 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ButtonEdit14 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ButtonEdit15 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ButtonEdit16 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Bank As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents CustomerId As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BranchId As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AccountId As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MCC As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BankId As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BankName As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TypeId As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmittingDate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RefId As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ExpirationDate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StateId As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupControl1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents AnnualInterest As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AnashKeyId As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupControl3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents RemainingDeadline As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SameCurrencyInterest As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ReadingDate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SubsetConfigXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBook.UserControls.SubsetConfigXtraUserControl
    Friend WithEvents GridControlImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents AddDocumentButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SaveAndGoBackButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CancelButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SaveButton As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
