Imports DevExpress.Utils
Imports LORVAVEX.MINETRA
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraBars.Ribbon

Partial Class xEBD440010
    Inherits eBookGeneralRibbonForm


    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim SuperToolTip67 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem341 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem119 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem342 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip102 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem343 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem120 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem344 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip103 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem345 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem121 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem346 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD440010))
        Dim SuperToolTip104 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem347 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem122 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem348 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip105 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem349 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem123 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem350 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip106 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem351 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem124 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem352 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip107 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem353 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem125 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem354 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip108 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem355 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem126 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem356 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip109 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem357 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem127 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem358 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.BarSaveData = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.BarItem11 = New DevExpress.XtraBars.BarButtonItem
        Me.BarItem12 = New DevExpress.XtraBars.BarButtonItem
        Me.BarItem14 = New DevExpress.XtraBars.BarButtonItem
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GpDesign = New DevExpress.XtraEditors.GroupControl
        Me.LayoutDesign = New DevExpress.XtraLayout.LayoutControl
        Me.GvEmployees = New DevExpress.XtraGrid.GridControl
        Me.GvEmployeesView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.TxReviewBy = New DevExpress.XtraEditors.TextEdit
        Me.GpListsDesign = New DevExpress.XtraEditors.GroupControl
        Me.BtnDeleteReview = New DevExpress.XtraEditors.SimpleButton
        Me.BtnAddReview = New DevExpress.XtraEditors.SimpleButton
        Me.BtnDeleteEmp = New DevExpress.XtraEditors.SimpleButton
        Me.BtnAddEmp = New DevExpress.XtraEditors.SimpleButton
        Me.LckTemplate = New DevExpress.XtraGrid.GridControl
        Me.LkTemplateView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.TxReplace = New DevExpress.XtraEditors.TextEdit
        Me.MmReplace = New DevExpress.XtraEditors.MemoEdit
        Me.LayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LiTxReplaceControl = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LyTxReplace = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutListDesign = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LiLckTemplate = New DevExpress.XtraLayout.LayoutControlItem
        Me.LiGrListsDesign = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem37 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem38 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LyTxControl = New DevExpress.XtraLayout.LayoutControlItem
        Me.LiTxReplaceControl2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LiGvEmployees = New DevExpress.XtraLayout.LayoutControlItem
        Me.BarButtonGroup1 = New DevExpress.XtraBars.BarButtonGroup
        Me.SplashScreenManager = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), True, True)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GpDesign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GpDesign.SuspendLayout()
        CType(Me.LayoutDesign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutDesign.SuspendLayout()
        CType(Me.GvEmployees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GvEmployeesView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxReviewBy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GpListsDesign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GpListsDesign.SuspendLayout()
        CType(Me.LckTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LkTemplateView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxReplace.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MmReplace.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LiTxReplaceControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LyTxReplace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutListDesign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LiLckTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LiGrListsDesign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LyTxControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LiTxReplaceControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LiGvEmployees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarSaveData, Me.BarButtonGroup1, Me.BarItem11, Me.BarItem12, Me.BarItem14})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 17
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(1556, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GpDesign)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(1556, 455)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Image_new.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Image_save.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Image_saveall.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Image_delete.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "minetra_logo_chico.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Template"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarSaveData)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Save Options"
        '
        'BarSaveData
        '
        Me.BarSaveData.Caption = "Save Data"
        Me.BarSaveData.Id = 9
        Me.BarSaveData.ImageOptions.LargeImageIndex = 27
        Me.BarSaveData.Name = "BarSaveData"
        ToolTipTitleItem341.Text = "Save Data"
        ToolTipItem119.LeftIndent = 6
        ToolTipItem119.Text = "Save Data in the DataBase"
        ToolTipTitleItem342.LeftIndent = 6
        ToolTipTitleItem342.Text = "Click event for guide system"
        SuperToolTip67.Items.Add(ToolTipTitleItem341)
        SuperToolTip67.Items.Add(ToolTipItem119)
        SuperToolTip67.Items.Add(SuperToolTipSeparatorItem1)
        SuperToolTip67.Items.Add(ToolTipTitleItem342)
        Me.BarSaveData.SuperTip = SuperToolTip67
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarItem11)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarItem12)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarItem14)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Others Options"
        '
        'BarItem11
        '
        Me.BarItem11.Caption = "Deliver"
        Me.BarItem11.Id = 12
        Me.BarItem11.ImageOptions.LargeImageIndex = 17
        Me.BarItem11.Name = "BarItem11"
        ToolTipTitleItem343.Text = "Deliver"
        ToolTipItem120.LeftIndent = 6
        ToolTipItem120.Text = "Update the Received by Date"
        ToolTipTitleItem344.LeftIndent = 6
        ToolTipTitleItem344.Text = "Click event for guide system"
        SuperToolTip102.Items.Add(ToolTipTitleItem343)
        SuperToolTip102.Items.Add(ToolTipItem120)
        SuperToolTip102.Items.Add(SuperToolTipSeparatorItem2)
        SuperToolTip102.Items.Add(ToolTipTitleItem344)
        Me.BarItem11.SuperTip = SuperToolTip102
        '
        'BarItem12
        '
        Me.BarItem12.Caption = "Notes"
        Me.BarItem12.Id = 14
        Me.BarItem12.ImageOptions.LargeImageIndex = 16
        Me.BarItem12.Name = "BarItem12"
        ToolTipTitleItem345.Text = "Notes"
        ToolTipItem121.LeftIndent = 6
        ToolTipItem121.Text = "Open a new form that record annotations of the Book"
        ToolTipTitleItem346.LeftIndent = 6
        ToolTipTitleItem346.Text = "Click event for guide system"
        SuperToolTip103.Items.Add(ToolTipTitleItem345)
        SuperToolTip103.Items.Add(ToolTipItem121)
        SuperToolTip103.Items.Add(SuperToolTipSeparatorItem3)
        SuperToolTip103.Items.Add(ToolTipTitleItem346)
        Me.BarItem12.SuperTip = SuperToolTip103
        '
        'BarItem14
        '
        Me.BarItem14.Caption = "eBookQueries"
        Me.BarItem14.Id = 16
        Me.BarItem14.ImageOptions.LargeImageIndex = 19
        Me.BarItem14.Name = "BarItem14"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "save_16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Group_linked2.ico")
        Me.LargeImageCollection.Images.SetKeyName(2, "Group_lightgreen.ico")
        Me.LargeImageCollection.Images.SetKeyName(3, "Group_linked.ico")
        Me.LargeImageCollection.Images.SetKeyName(4, "lookup_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "lookup_32x32demo.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "lookup_32x32US.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "imap_16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "lookup_32x32_Gray.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "lookup_32x32_Gray-2.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "rec_lookup.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Print_icon.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "save_icon.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "imap_16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Zoom_icon.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "Notes_icon.ico")
        Me.LargeImageCollection.Images.SetKeyName(16, "Comment_blue.ico")
        Me.LargeImageCollection.Images.SetKeyName(17, "save_icon.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "Notes_icon.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "comment_blue.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "Printer_Excel.ico")
        Me.LargeImageCollection.Images.SetKeyName(21, "Excel-2013.ico")
        Me.LargeImageCollection.Images.SetKeyName(22, "Excel-2003.ico")
        Me.LargeImageCollection.Images.SetKeyName(23, "export_to_word_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(24, "export_to_rtf_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(25, "export_to_xls_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(26, "export_to_xlsx_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(27, "save_grid_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(28, "Close.ico")
        Me.LargeImageCollection.Images.SetKeyName(29, "itemlist_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(30, "refresh_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(31, "PrintSIS_icon2.ico.ico")
        Me.LargeImageCollection.Images.SetKeyName(32, "save_1.0_16x16.png")
        Me.LargeImageCollection.Images.SetKeyName(33, "Select1.ico")
        '
        'GpDesign
        '
        Me.GpDesign.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GpDesign.Controls.Add(Me.LayoutDesign)
        Me.GpDesign.Location = New System.Drawing.Point(3, 3)
        Me.GpDesign.Name = "GpDesign"
        Me.GpDesign.Size = New System.Drawing.Size(1550, 454)
        Me.GpDesign.TabIndex = 8
        '
        'LayoutDesign
        '
        Me.LayoutDesign.Controls.Add(Me.GvEmployees)
        Me.LayoutDesign.Controls.Add(Me.TxReviewBy)
        Me.LayoutDesign.Controls.Add(Me.GpListsDesign)
        Me.LayoutDesign.Controls.Add(Me.LckTemplate)
        Me.LayoutDesign.Controls.Add(Me.TxReplace)
        Me.LayoutDesign.Controls.Add(Me.MmReplace)
        Me.LayoutDesign.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutDesign.Location = New System.Drawing.Point(2, 20)
        Me.LayoutDesign.Name = "LayoutDesign"
        Me.LayoutDesign.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(397, 112, 950, 948)
        Me.LayoutDesign.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutDesign.Root = Me.LayoutControlGroup
        Me.LayoutDesign.Size = New System.Drawing.Size(1546, 432)
        Me.LayoutDesign.TabIndex = 0
        Me.LayoutDesign.Text = "LayoutDesign"
        '
        'GvEmployees
        '
        Me.GvEmployees.Location = New System.Drawing.Point(12, 123)
        Me.GvEmployees.MainView = Me.GvEmployeesView
        Me.GvEmployees.Name = "GvEmployees"
        Me.GvEmployees.Size = New System.Drawing.Size(720, 297)
        Me.GvEmployees.TabIndex = 13
        Me.GvEmployees.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GvEmployeesView})
        '
        'GvEmployeesView
        '
        Me.GvEmployeesView.Appearance.ViewCaption.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GvEmployeesView.Appearance.ViewCaption.Options.UseFont = True
        Me.GvEmployeesView.GridControl = Me.GvEmployees
        Me.GvEmployeesView.GroupPanelText = "Data Panel"
        Me.GvEmployeesView.Name = "GvEmployeesView"
        Me.GvEmployeesView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.GvEmployeesView.OptionsBehavior.Editable = False
        Me.GvEmployeesView.OptionsClipboard.AllowHtmlFormat = DevExpress.Utils.DefaultBoolean.[True]
        Me.GvEmployeesView.OptionsClipboard.ClipboardMode = DevExpress.Export.ClipboardMode.Formatted
        Me.GvEmployeesView.OptionsClipboard.CopyCollapsedData = DevExpress.Utils.DefaultBoolean.[True]
        Me.GvEmployeesView.OptionsClipboard.PasteMode = DevExpress.Export.PasteMode.Update
        Me.GvEmployeesView.OptionsMenu.ShowConditionalFormattingItem = True
        Me.GvEmployeesView.OptionsSelection.MultiSelect = True
        Me.GvEmployeesView.OptionsView.ColumnAutoWidth = False
        Me.GvEmployeesView.OptionsView.EnableAppearanceOddRow = True
        Me.GvEmployeesView.OptionsView.ShowFooter = True
        Me.GvEmployeesView.OptionsView.ShowViewCaption = True
        '
        'TxReviewBy
        '
        Me.TxReviewBy.Location = New System.Drawing.Point(97, 36)
        Me.TxReviewBy.MenuManager = Me.RibbonControl
        Me.TxReviewBy.Name = "TxReviewBy"
        Me.TxReviewBy.Size = New System.Drawing.Size(78, 20)
        Me.TxReviewBy.StyleController = Me.LayoutDesign
        Me.TxReviewBy.TabIndex = 11
        '
        'GpListsDesign
        '
        Me.GpListsDesign.Controls.Add(Me.BtnDeleteReview)
        Me.GpListsDesign.Controls.Add(Me.BtnAddReview)
        Me.GpListsDesign.Controls.Add(Me.BtnDeleteEmp)
        Me.GpListsDesign.Controls.Add(Me.BtnAddEmp)
        Me.GpListsDesign.Location = New System.Drawing.Point(736, 123)
        Me.GpListsDesign.Name = "GpListsDesign"
        Me.GpListsDesign.Size = New System.Drawing.Size(77, 297)
        Me.GpListsDesign.TabIndex = 10
        '
        'BtnDeleteReview
        '
        Me.BtnDeleteReview.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BtnDeleteReview.ImageOptions.ImageIndex = 32
        Me.BtnDeleteReview.ImageOptions.ImageList = Me.LargeImageCollection
        Me.BtnDeleteReview.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.BtnDeleteReview.Location = New System.Drawing.Point(16, 23)
        Me.BtnDeleteReview.Name = "BtnDeleteReview"
        Me.BtnDeleteReview.Size = New System.Drawing.Size(47, 43)
        ToolTipTitleItem347.Text = "Delete Review"
        ToolTipItem122.LeftIndent = 6
        ToolTipItem122.Text = "Delete the checked review employees"
        ToolTipTitleItem348.LeftIndent = 6
        ToolTipTitleItem348.Text = "Click event for guide system"
        SuperToolTip104.Items.Add(ToolTipTitleItem347)
        SuperToolTip104.Items.Add(ToolTipItem122)
        SuperToolTip104.Items.Add(SuperToolTipSeparatorItem4)
        SuperToolTip104.Items.Add(ToolTipTitleItem348)
        Me.BtnDeleteReview.SuperTip = SuperToolTip104
        Me.BtnDeleteReview.TabIndex = 3
        '
        'BtnAddReview
        '
        Me.BtnAddReview.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BtnAddReview.ImageOptions.ImageIndex = 28
        Me.BtnAddReview.ImageOptions.ImageList = Me.LargeImageCollection
        Me.BtnAddReview.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.BtnAddReview.Location = New System.Drawing.Point(16, 191)
        Me.BtnAddReview.Name = "BtnAddReview"
        Me.BtnAddReview.Size = New System.Drawing.Size(47, 43)
        ToolTipTitleItem349.Text = "Add Review"
        ToolTipItem123.LeftIndent = 6
        ToolTipItem123.Text = "Add the selected review employee to the current control document."
        ToolTipTitleItem350.LeftIndent = 6
        ToolTipTitleItem350.Text = "Click event for guide system"
        SuperToolTip105.Items.Add(ToolTipTitleItem349)
        SuperToolTip105.Items.Add(ToolTipItem123)
        SuperToolTip105.Items.Add(SuperToolTipSeparatorItem5)
        SuperToolTip105.Items.Add(ToolTipTitleItem350)
        Me.BtnAddReview.SuperTip = SuperToolTip105
        Me.BtnAddReview.TabIndex = 2
        '
        'BtnDeleteEmp
        '
        Me.BtnDeleteEmp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BtnDeleteEmp.ImageOptions.ImageIndex = 33
        Me.BtnDeleteEmp.ImageOptions.ImageList = Me.LargeImageCollection
        Me.BtnDeleteEmp.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.BtnDeleteEmp.Location = New System.Drawing.Point(16, 142)
        Me.BtnDeleteEmp.Name = "BtnDeleteEmp"
        Me.BtnDeleteEmp.Size = New System.Drawing.Size(47, 43)
        ToolTipTitleItem351.Text = "Delete Emplooyee"
        ToolTipItem124.LeftIndent = 6
        ToolTipItem124.Text = "Delete the checked employees."
        ToolTipTitleItem352.LeftIndent = 6
        ToolTipTitleItem352.Text = "Click event for guide system"
        SuperToolTip106.Items.Add(ToolTipTitleItem351)
        SuperToolTip106.Items.Add(ToolTipItem124)
        SuperToolTip106.Items.Add(SuperToolTipSeparatorItem6)
        SuperToolTip106.Items.Add(ToolTipTitleItem352)
        Me.BtnDeleteEmp.SuperTip = SuperToolTip106
        Me.BtnDeleteEmp.TabIndex = 1
        '
        'BtnAddEmp
        '
        Me.BtnAddEmp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BtnAddEmp.ImageOptions.ImageIndex = 31
        Me.BtnAddEmp.ImageOptions.ImageList = Me.LargeImageCollection
        Me.BtnAddEmp.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.BtnAddEmp.Location = New System.Drawing.Point(16, 72)
        Me.BtnAddEmp.Name = "BtnAddEmp"
        Me.BtnAddEmp.Size = New System.Drawing.Size(47, 43)
        ToolTipTitleItem353.Text = "Add Employee"
        ToolTipItem125.LeftIndent = 6
        ToolTipItem125.Text = "Add the selected employee to the current control document"
        ToolTipTitleItem354.LeftIndent = 6
        ToolTipTitleItem354.Text = "Click event for guide system"
        SuperToolTip107.Items.Add(ToolTipTitleItem353)
        SuperToolTip107.Items.Add(ToolTipItem125)
        SuperToolTip107.Items.Add(SuperToolTipSeparatorItem7)
        SuperToolTip107.Items.Add(ToolTipTitleItem354)
        Me.BtnAddEmp.SuperTip = SuperToolTip107
        Me.BtnAddEmp.TabIndex = 0
        '
        'LckTemplate
        '
        Me.LckTemplate.Location = New System.Drawing.Point(817, 123)
        Me.LckTemplate.MainView = Me.LkTemplateView
        Me.LckTemplate.Name = "LckTemplate"
        Me.LckTemplate.Size = New System.Drawing.Size(717, 297)
        Me.LckTemplate.TabIndex = 4
        Me.LckTemplate.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.LkTemplateView})
        '
        'LkTemplateView
        '
        Me.LkTemplateView.Appearance.ViewCaption.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold)
        Me.LkTemplateView.Appearance.ViewCaption.Options.UseFont = True
        Me.LkTemplateView.GridControl = Me.LckTemplate
        Me.LkTemplateView.GroupPanelText = "Data Panel"
        Me.LkTemplateView.Name = "LkTemplateView"
        Me.LkTemplateView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.LkTemplateView.OptionsBehavior.Editable = False
        Me.LkTemplateView.OptionsClipboard.AllowHtmlFormat = DevExpress.Utils.DefaultBoolean.[True]
        Me.LkTemplateView.OptionsClipboard.ClipboardMode = DevExpress.Export.ClipboardMode.Formatted
        Me.LkTemplateView.OptionsClipboard.CopyCollapsedData = DevExpress.Utils.DefaultBoolean.[True]
        Me.LkTemplateView.OptionsClipboard.PasteMode = DevExpress.Export.PasteMode.Update
        Me.LkTemplateView.OptionsMenu.ShowConditionalFormattingItem = True
        Me.LkTemplateView.OptionsSelection.MultiSelect = True
        Me.LkTemplateView.OptionsView.ColumnAutoWidth = False
        Me.LkTemplateView.OptionsView.EnableAppearanceOddRow = True
        Me.LkTemplateView.OptionsView.ShowFooter = True
        Me.LkTemplateView.OptionsView.ShowViewCaption = True
        '
        'TxReplace
        '
        Me.TxReplace.Enabled = False
        Me.TxReplace.Location = New System.Drawing.Point(97, 12)
        Me.TxReplace.MenuManager = Me.RibbonControl
        Me.TxReplace.Name = "TxReplace"
        Me.TxReplace.Size = New System.Drawing.Size(148, 20)
        Me.TxReplace.StyleController = Me.LayoutDesign
        ToolTipTitleItem355.Text = "Template for the control documents"
        ToolTipItem126.LeftIndent = 6
        ToolTipItem126.Text = "Template that used for create new control"
        ToolTipTitleItem356.LeftIndent = 6
        ToolTipTitleItem356.Text = "Click event for guide system"
        SuperToolTip108.Items.Add(ToolTipTitleItem355)
        SuperToolTip108.Items.Add(ToolTipItem126)
        SuperToolTip108.Items.Add(SuperToolTipSeparatorItem8)
        SuperToolTip108.Items.Add(ToolTipTitleItem356)
        Me.TxReplace.SuperTip = SuperToolTip108
        Me.TxReplace.TabIndex = 0
        '
        'MmReplace
        '
        Me.MmReplace.Location = New System.Drawing.Point(97, 60)
        Me.MmReplace.Name = "MmReplace"
        Me.MmReplace.Properties.MaxLength = 100
        Me.MmReplace.Size = New System.Drawing.Size(295, 48)
        Me.MmReplace.StyleController = Me.LayoutDesign
        ToolTipTitleItem357.Text = "here the control documente to replace"
        ToolTipItem127.LeftIndent = 6
        ToolTipItem127.Text = "Control document for replace"
        ToolTipTitleItem358.LeftIndent = 6
        ToolTipTitleItem358.Text = "Click event for guide system"
        SuperToolTip109.Items.Add(ToolTipTitleItem357)
        SuperToolTip109.Items.Add(ToolTipItem127)
        SuperToolTip109.Items.Add(SuperToolTipSeparatorItem9)
        SuperToolTip109.Items.Add(ToolTipTitleItem358)
        Me.MmReplace.SuperTip = SuperToolTip109
        Me.MmReplace.TabIndex = 9
        '
        'LayoutControlGroup
        '
        Me.LayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup.GroupBordersVisible = False
        Me.LayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LiTxReplaceControl, Me.LyTxReplace, Me.LayoutListDesign, Me.LiLckTemplate, Me.LiGrListsDesign, Me.EmptySpaceItem37, Me.EmptySpaceItem38, Me.LyTxControl, Me.LiTxReplaceControl2, Me.EmptySpaceItem4, Me.LiGvEmployees})
        Me.LayoutControlGroup.Name = "LayoutControlGroup"
        Me.LayoutControlGroup.Size = New System.Drawing.Size(1546, 432)
        Me.LayoutControlGroup.TextVisible = False
        '
        'LiTxReplaceControl
        '
        Me.LiTxReplaceControl.AllowHotTrack = False
        Me.LiTxReplaceControl.Location = New System.Drawing.Point(384, 0)
        Me.LiTxReplaceControl.Name = "LiTxReplaceControl"
        Me.LiTxReplaceControl.Size = New System.Drawing.Size(555, 100)
        Me.LiTxReplaceControl.TextSize = New System.Drawing.Size(0, 0)
        '
        'LyTxReplace
        '
        Me.LyTxReplace.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LyTxReplace.AppearanceItemCaption.Options.UseForeColor = True
        Me.LyTxReplace.Control = Me.TxReplace
        Me.LyTxReplace.Location = New System.Drawing.Point(0, 0)
        Me.LyTxReplace.Name = "LyTxReplace"
        Me.LyTxReplace.Size = New System.Drawing.Size(237, 24)
        Me.LyTxReplace.Text = "Template Source"
        Me.LyTxReplace.TextSize = New System.Drawing.Size(82, 13)
        '
        'LayoutListDesign
        '
        Me.LayoutListDesign.AllowHotTrack = False
        Me.LayoutListDesign.Location = New System.Drawing.Point(0, 100)
        Me.LayoutListDesign.Name = "LayoutListDesign"
        Me.LayoutListDesign.Size = New System.Drawing.Size(1526, 11)
        Me.LayoutListDesign.TextSize = New System.Drawing.Size(0, 0)
        '
        'LiLckTemplate
        '
        Me.LiLckTemplate.Control = Me.LckTemplate
        Me.LiLckTemplate.Location = New System.Drawing.Point(805, 111)
        Me.LiLckTemplate.Name = "LiLckTemplate"
        Me.LiLckTemplate.Size = New System.Drawing.Size(721, 301)
        Me.LiLckTemplate.TextSize = New System.Drawing.Size(0, 0)
        Me.LiLckTemplate.TextVisible = False
        '
        'LiGrListsDesign
        '
        Me.LiGrListsDesign.Control = Me.GpListsDesign
        Me.LiGrListsDesign.Location = New System.Drawing.Point(724, 111)
        Me.LiGrListsDesign.Name = "LiGrListsDesign"
        Me.LiGrListsDesign.Size = New System.Drawing.Size(81, 301)
        Me.LiGrListsDesign.TextSize = New System.Drawing.Size(0, 0)
        Me.LiGrListsDesign.TextVisible = False
        '
        'EmptySpaceItem37
        '
        Me.EmptySpaceItem37.AllowHotTrack = False
        Me.EmptySpaceItem37.Location = New System.Drawing.Point(939, 0)
        Me.EmptySpaceItem37.Name = "EmptySpaceItem37"
        Me.EmptySpaceItem37.Size = New System.Drawing.Size(587, 100)
        Me.EmptySpaceItem37.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem38
        '
        Me.EmptySpaceItem38.AllowHotTrack = False
        Me.EmptySpaceItem38.Location = New System.Drawing.Point(237, 0)
        Me.EmptySpaceItem38.Name = "EmptySpaceItem38"
        Me.EmptySpaceItem38.Size = New System.Drawing.Size(147, 48)
        Me.EmptySpaceItem38.TextSize = New System.Drawing.Size(0, 0)
        '
        'LyTxControl
        '
        Me.LyTxControl.Control = Me.TxReviewBy
        Me.LyTxControl.Enabled = False
        Me.LyTxControl.Location = New System.Drawing.Point(0, 24)
        Me.LyTxControl.Name = "LyTxControl"
        Me.LyTxControl.Size = New System.Drawing.Size(167, 24)
        Me.LyTxControl.Text = "Type of Control"
        Me.LyTxControl.TextSize = New System.Drawing.Size(82, 13)
        '
        'LiTxReplaceControl2
        '
        Me.LiTxReplaceControl2.Control = Me.MmReplace
        Me.LiTxReplaceControl2.CustomizationFormText = "LiTxReplaceControl2"
        Me.LiTxReplaceControl2.Location = New System.Drawing.Point(0, 48)
        Me.LiTxReplaceControl2.Name = "LiTxReplaceControl2"
        Me.LiTxReplaceControl2.Size = New System.Drawing.Size(384, 52)
        Me.LiTxReplaceControl2.Text = "Control ID Replace"
        Me.LiTxReplaceControl2.TextSize = New System.Drawing.Size(82, 13)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(167, 24)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(70, 24)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LiGvEmployees
        '
        Me.LiGvEmployees.Control = Me.GvEmployees
        Me.LiGvEmployees.Location = New System.Drawing.Point(0, 111)
        Me.LiGvEmployees.Name = "LiGvEmployees"
        Me.LiGvEmployees.Size = New System.Drawing.Size(724, 301)
        Me.LiGvEmployees.TextSize = New System.Drawing.Size(0, 0)
        Me.LiGvEmployees.TextVisible = False
        '
        'BarButtonGroup1
        '
        Me.BarButtonGroup1.Caption = "Notes"
        Me.BarButtonGroup1.CategoryGuid = New System.Guid("6422d76b-9541-415f-9967-ecaead68b367")
        Me.BarButtonGroup1.Id = 11
        Me.BarButtonGroup1.ImageOptions.DisabledLargeImageIndex = 6
        Me.BarButtonGroup1.Name = "BarButtonGroup1"
        '
        'SplashScreenManager
        '
        Me.SplashScreenManager.ClosingDelay = 500
        '
        'xEBD440010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1556, 616)
        Me.Name = "xEBD440010"
        Me.Text = "xEBD440010"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GpDesign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GpDesign.ResumeLayout(False)
        CType(Me.LayoutDesign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutDesign.ResumeLayout(False)
        CType(Me.GvEmployees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GvEmployeesView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxReviewBy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GpListsDesign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GpListsDesign.ResumeLayout(False)
        CType(Me.LckTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LkTemplateView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxReplace.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MmReplace.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LiTxReplaceControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LyTxReplace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutListDesign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LiLckTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LiGrListsDesign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LyTxControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LiTxReplaceControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LiGvEmployees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' Captioned "Template", this is the only page added to the ribbon; it carries RibbonPageGroup1
    ''' ("Save Options") and RibbonPageGroup2 ("Others Options").
    ''' </summary>
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' "Save Data" button, the only link in RibbonPageGroup1; its icon is large image 27 of
    ''' LargeImageCollection.
    ''' </summary>
    Friend WithEvents BarSaveData As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' Captioned "Deliver"; BarItem12 is "Notes" and BarItem14 is "eBookQueries".
    ''' </summary>
    Friend WithEvents BarItem11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarItem12 As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Unlike the other ribbon buttons it gets no SuperTip; its Id 16 stays below the ribbon's
    ''' MaxItemId of 17.
    ''' </summary>
    Friend WithEvents BarItem14 As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Anchored on all four sides inside ClientPanel, so it stretches with the form while
    ''' LayoutDesign fills it.
    ''' </summary>
    Friend WithEvents GpDesign As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutDesign As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents GvEmployees As DevExpress.XtraGrid.GridControl
    ''' <summary>
    ''' Read-only and multi-select, with footer and caption shown; the clipboard copies formatted
    ''' HTML and pastes in Update mode.
    ''' </summary>
    Friend WithEvents GvEmployeesView As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Hosted by LyTxControl, which labels it "Type of Control" and is disabled.
    ''' </summary>
    Friend WithEvents TxReviewBy As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' The 77-pixel column between the two grids that stacks the four buttons at y 23, 72, 142 and
    ''' 191.
    ''' </summary>
    Friend WithEvents GpListsDesign As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' All four buttons take icons by index from LargeImageCollection (32, 28, 33, 31), so
    ''' reordering its keys changes them.
    ''' </summary>
    Friend WithEvents BtnDeleteReview As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnAddReview As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnDeleteEmp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnAddEmp As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' A grid, not a lookup editor; its view is non-editable with multi-select, like the employee
    ''' view.
    ''' </summary>
    Friend WithEvents LckTemplate As DevExpress.XtraGrid.GridControl
    Friend WithEvents LkTemplateView As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Disabled and captioned "Template Source" in red by LyTxReplace.
    ''' </summary>
    Friend WithEvents TxReplace As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Accepts at most 100 characters.
    ''' </summary>
    Friend WithEvents MmReplace As DevExpress.XtraEditors.MemoEdit
    ''' <summary>
    ''' Root of LayoutDesign; the bottom row widths add up as 724 + 81 + 721 = 1526, the same width
    ''' as the LayoutListDesign spacer above it.
    ''' </summary>
    Friend WithEvents LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' An empty spacer; LiTxReplaceControl2 is the item that holds MmReplace.
    ''' </summary>
    Friend WithEvents LiTxReplaceControl As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LyTxReplace As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutListDesign As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LiLckTemplate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LiGrListsDesign As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem37 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem38 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LyTxControl As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LiTxReplaceControl2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LiGvEmployees As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Added to the ribbon's items but linked into no page group.
    ''' </summary>
    Friend WithEvents BarButtonGroup1 As DevExpress.XtraBars.BarButtonGroup
    ''' <summary>
    ''' Built with WaitForm1 as its wait form, closing after a 500 ms delay.
    ''' </summary>
    Public WithEvents SplashScreenManager As DevExpress.XtraSplashScreen.SplashScreenManager
End Class
