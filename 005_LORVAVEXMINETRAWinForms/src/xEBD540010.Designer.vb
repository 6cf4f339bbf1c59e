Partial Class xEBD540010
    Inherits eBookGeneralRibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LORVAVEX.MINETRA.WinForms.xEBD540010))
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
        Me.SplashScreenManager = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(LORVAVEX.MINETRA.WinForms.WaitForm1), True, True)
        Me.RibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.btnExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.btnToWord = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImages = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ClsLayout = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.edtJustify = New DevExpress.XtraEditors.ButtonEdit()
        Me.btnImportNoteText = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.ButtonEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.btnAddPhotosOficio = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEditCell = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRemoveCell = New DevExpress.XtraEditors.SimpleButton()
        Me.lblFileDoc = New DevExpress.XtraEditors.TextEdit()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtMemo = New DevExpress.XtraEditors.MemoEdit()
        Me.edtAssunto = New DevExpress.XtraEditors.TextEdit()
        Me.DateEdit1 = New DevExpress.XtraEditors.DateEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator2 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ClsLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtJustify.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFileDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtAssunto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnToWord, Me.btnExcel, Me.btnPrint})
        Me.RibbonControl.LargeImages = Me.LargeImages
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(766, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.LayoutControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(766, 605)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "delete_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "ms_office_word_16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "ms_office_excel_16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "find_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "print_16X16.gif")
        '
        'SplashScreenManager
        '
        Me.SplashScreenManager.ClosingDelay = 500
        '
        'RibbonPage
        '
        Me.RibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup3})
        Me.RibbonPage.Name = "RibbonPage"
        Me.RibbonPage.Text = "Ações"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.btnPrint)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.btnExcel)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.btnToWord)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Ações"
        '
        'btnPrint
        '
        Me.btnPrint.Caption = "Imprimir"
        Me.btnPrint.Id = 11
        Me.btnPrint.ImageOptions.LargeImageIndex = 30
        Me.btnPrint.Name = "btnPrint"
        ToolTipTitleItem1.Text = "Imprimir"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Imprime o documento"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Duplo clique para abrir as opções de bloqueio"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.btnPrint.SuperTip = SuperToolTip1
        Me.btnPrint.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnExcel
        '
        Me.btnExcel.Caption = "Converter Para Excel"
        Me.btnExcel.Id = 10
        Me.btnExcel.ImageOptions.LargeImageIndex = 30
        Me.btnExcel.Name = "btnExcel"
        ToolTipTitleItem3.Text = "Converter Para Excel"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Exporta os dados para o Excel"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Duplo clique para abrir as opções de bloqueio"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.btnExcel.SuperTip = SuperToolTip2
        Me.btnExcel.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnToWord
        '
        Me.btnToWord.Caption = "Converter Para Word"
        Me.btnToWord.Id = 9
        Me.btnToWord.ImageOptions.LargeImageIndex = 31
        Me.btnToWord.Name = "btnToWord"
        ToolTipTitleItem5.Text = "Exportar Para Word"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Exporta os dados para o Word"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Duplo clique para abrir as opções de bloqueio"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.btnToWord.SuperTip = SuperToolTip3
        Me.btnToWord.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'LargeImages
        '
        Me.LargeImages.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImages.ImageStream = CType(resources.GetObject("LargeImages.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImages.Images.SetKeyName(0, "XLS_32x32.png")
        Me.LargeImages.Images.SetKeyName(1, "cell.png")
        Me.LargeImages.Images.SetKeyName(2, "anexo_1.png")
        Me.LargeImages.Images.SetKeyName(3, "find_16x16.png")
        Me.LargeImages.Images.SetKeyName(4, "documentCode.png")
        Me.LargeImages.Images.SetKeyName(5, "documentExt.png")
        Me.LargeImages.Images.SetKeyName(6, "checkList.png")
        Me.LargeImages.Images.SetKeyName(7, "xbooklogo_32x32.png")
        Me.LargeImages.Images.SetKeyName(8, "adicionar.ico")
        Me.LargeImages.Images.SetKeyName(9, "folder_32x32.png")
        Me.LargeImages.Images.SetKeyName(10, "Record_32x32.png")
        Me.LargeImages.Images.SetKeyName(11, "refresh_32x32.png")
        Me.LargeImages.Images.SetKeyName(12, "editar.ico")
        Me.LargeImages.Images.SetKeyName(13, "help.ico")
        Me.LargeImages.Images.SetKeyName(14, "clsFileDelete_32x32.png")
        Me.LargeImages.Images.SetKeyName(15, "clsFileAdd_32x32.png")
        Me.LargeImages.Images.SetKeyName(16, "clsfileEdit_32x32.png")
        Me.LargeImages.Images.SetKeyName(17, "Excel_Add_32x32.png")
        Me.LargeImages.Images.SetKeyName(18, "Excel_Remove_32x32.png")
        Me.LargeImages.Images.SetKeyName(19, "Excel_Edit_32x32.png")
        Me.LargeImages.Images.SetKeyName(20, "doc.png")
        Me.LargeImages.Images.SetKeyName(21, "cadastrar.png")
        Me.LargeImages.Images.SetKeyName(22, "Online_Help.png")
        Me.LargeImages.Images.SetKeyName(23, "Quest.png")
        Me.LargeImages.Images.SetKeyName(24, "InfoReact.ico")
        Me.LargeImages.Images.SetKeyName(25, "Excel_Add_32x32.png")
        Me.LargeImages.Images.SetKeyName(26, "Excel_Remove_32x32.png")
        Me.LargeImages.Images.SetKeyName(27, "Excel_Edit_32x32.png")
        Me.LargeImages.Images.SetKeyName(28, "Tabela_32x32.png")
        Me.LargeImages.Images.SetKeyName(29, "PhotoGaller.png")
        Me.LargeImages.Images.SetKeyName(30, "xls_ico.png")
        Me.LargeImages.Images.SetKeyName(31, "doc.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ClsLayout)
        Me.LayoutControl1.Controls.Add(Me.edtJustify)
        Me.LayoutControl1.Controls.Add(Me.btnImportNoteText)
        Me.LayoutControl1.Controls.Add(Me.LabelControl12)
        Me.LayoutControl1.Controls.Add(Me.LabelControl11)
        Me.LayoutControl1.Controls.Add(Me.ButtonEdit1)
        Me.LayoutControl1.Controls.Add(Me.btnAddPhotosOficio)
        Me.LayoutControl1.Controls.Add(Me.btnEditCell)
        Me.LayoutControl1.Controls.Add(Me.btnRemoveCell)
        Me.LayoutControl1.Controls.Add(Me.lblFileDoc)
        Me.LayoutControl1.Controls.Add(Me.GridControl1)
        Me.LayoutControl1.Controls.Add(Me.txtMemo)
        Me.LayoutControl1.Controls.Add(Me.edtAssunto)
        Me.LayoutControl1.Controls.Add(Me.DateEdit1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(263, 486, 650, 400))
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(766, 605)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ClsLayout
        '
        Me.ClsLayout.Location = New System.Drawing.Point(12, 126)
        Me.ClsLayout.Name = "ClsLayout"
        Me.ClsLayout.OptionsView.UseDefaultDragAndDropRendering = False
        Me.ClsLayout.Root = Me.LayoutControlGroup1
        Me.ClsLayout.Size = New System.Drawing.Size(748, 34)
        Me.ClsLayout.TabIndex = 21
        Me.ClsLayout.Text = "ClsLayout"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(748, 34)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'edtJustify
        '
        Me.edtJustify.Location = New System.Drawing.Point(123, 102)
        Me.edtJustify.MenuManager = Me.RibbonControl
        Me.edtJustify.Name = "edtJustify"
        Me.edtJustify.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edtJustify.Properties.ReadOnly = True
        Me.edtJustify.Size = New System.Drawing.Size(76, 20)
        Me.edtJustify.StyleController = Me.LayoutControl1
        Me.edtJustify.TabIndex = 20
        '
        'btnImportNoteText
        '
        Me.btnImportNoteText.ImageOptions.Image = CType(resources.GetObject("btnImportNoteText.ImageOptions.Image"), System.Drawing.Image)
        Me.btnImportNoteText.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnImportNoteText.Location = New System.Drawing.Point(296, 12)
        Me.btnImportNoteText.Name = "btnImportNoteText"
        Me.btnImportNoteText.Size = New System.Drawing.Size(40, 38)
        Me.btnImportNoteText.StyleController = Me.LayoutControl1
        Me.btnImportNoteText.TabIndex = 19
        Me.btnImportNoteText.ToolTip = "Adicionar Nota Explicativa"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(12, 206)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(12, 16)
        Me.LabelControl12.StyleController = Me.LayoutControl1
        ToolTipTitleItem7.Text = "Conteúdo:"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Assunto"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Duplo clique para abrir as opções de bloqueio"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.LabelControl12.SuperTip = SuperToolTip4
        Me.LabelControl12.TabIndex = 15
        Me.LabelControl12.Text = "Data do Doc:"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(366, 206)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(31, 13)
        Me.LabelControl11.StyleController = Me.LayoutControl1
        Me.LabelControl11.TabIndex = 14
        Me.LabelControl11.Text = "Usuário"
        Me.LabelControl11.Visible = False
        '
        'ButtonEdit1
        '
        Me.ButtonEdit1.Location = New System.Drawing.Point(123, 78)
        Me.ButtonEdit1.MenuManager = Me.RibbonControl
        Me.ButtonEdit1.Name = "ButtonEdit1"
        Me.ButtonEdit1.Properties.ReadOnly = True
        Me.ButtonEdit1.Size = New System.Drawing.Size(257, 20)
        Me.ButtonEdit1.StyleController = Me.LayoutControl1
        ToolTipTitleItem9.Text = "Assunto:"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Para preencher utilize o botão de duplo clique"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Duplo clique para abrir as opções de bloqueio"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.ButtonEdit1.SuperTip = SuperToolTip5
        Me.ButtonEdit1.TabIndex = 12
        '
        'btnAddPhotosOficio
        '
        Me.btnAddPhotosOficio.ImageOptions.Image = CType(resources.GetObject("btnAddPhotosOficio.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAddPhotosOficio.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnAddPhotosOficio.Location = New System.Drawing.Point(428, 12)
        Me.btnAddPhotosOficio.Name = "btnAddPhotosOficio"
        Me.btnAddPhotosOficio.Size = New System.Drawing.Size(40, 38)
        Me.btnAddPhotosOficio.StyleController = Me.LayoutControl1
        Me.btnAddPhotosOficio.TabIndex = 11
        Me.btnAddPhotosOficio.ToolTip = "Adicionar Fotos"
        '
        'btnEditCell
        '
        Me.btnEditCell.ImageOptions.Image = CType(resources.GetObject("btnEditCell.ImageOptions.Image"), System.Drawing.Image)
        Me.btnEditCell.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnEditCell.Location = New System.Drawing.Point(384, 12)
        Me.btnEditCell.Name = "btnEditCell"
        Me.btnEditCell.Size = New System.Drawing.Size(40, 38)
        Me.btnEditCell.StyleController = Me.LayoutControl1
        Me.btnEditCell.TabIndex = 10
        Me.btnEditCell.ToolTip = "Editar Notas Explicativas"
        '
        'btnRemoveCell
        '
        Me.btnRemoveCell.ImageOptions.Image = CType(resources.GetObject("btnRemoveCell.ImageOptions.Image"), System.Drawing.Image)
        Me.btnRemoveCell.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.btnRemoveCell.Location = New System.Drawing.Point(340, 12)
        Me.btnRemoveCell.Name = "btnRemoveCell"
        Me.btnRemoveCell.Size = New System.Drawing.Size(40, 38)
        Me.btnRemoveCell.StyleController = Me.LayoutControl1
        Me.btnRemoveCell.TabIndex = 9
        Me.btnRemoveCell.ToolTip = "Remover Nota Explicativa"
        '
        'lblFileDoc
        '
        Me.lblFileDoc.Location = New System.Drawing.Point(314, 102)
        Me.lblFileDoc.MenuManager = Me.RibbonControl
        Me.lblFileDoc.Name = "lblFileDoc"
        Me.lblFileDoc.Properties.ReadOnly = True
        Me.lblFileDoc.Size = New System.Drawing.Size(66, 20)
        Me.lblFileDoc.StyleController = Me.LayoutControl1
        ToolTipTitleItem11.Text = "Cabeçalho do documento"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Para preencher utilize o botão de duplo clique"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Duplo clique para abrir as opções de bloqueio"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.lblFileDoc.SuperTip = SuperToolTip6
        Me.lblFileDoc.TabIndex = 7
        '
        'GridControl1
        '
        Me.GridControl1.Location = New System.Drawing.Point(12, 238)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.MenuManager = Me.RibbonControl
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(748, 338)
        Me.GridControl1.TabIndex = 6
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsView.ColumnAutoWidth = False
        '
        'txtMemo
        '
        Me.txtMemo.Location = New System.Drawing.Point(123, 164)
        Me.txtMemo.MenuManager = Me.RibbonControl
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Properties.MaxLength = 400
        Me.txtMemo.Size = New System.Drawing.Size(637, 38)
        Me.txtMemo.StyleController = Me.LayoutControl1
        ToolTipTitleItem13.Text = "Intauração"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Memorando"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Duplo clique para abrir as opções de bloqueio"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.txtMemo.SuperTip = SuperToolTip7
        Me.txtMemo.TabIndex = 1
        '
        'edtAssunto
        '
        Me.edtAssunto.Location = New System.Drawing.Point(123, 54)
        Me.edtAssunto.MenuManager = Me.RibbonControl
        Me.edtAssunto.Name = "edtAssunto"
        Me.edtAssunto.Properties.ReadOnly = True
        Me.edtAssunto.Size = New System.Drawing.Size(257, 20)
        Me.edtAssunto.StyleController = Me.LayoutControl1
        ToolTipTitleItem15.Text = "Assuntos"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Ultilize o botão duplo clique para adicionar"
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Duplo clique para abrir as opções de bloqueio"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.edtAssunto.SuperTip = SuperToolTip8
        Me.edtAssunto.TabIndex = 4
        '
        'DateEdit1
        '
        Me.DateEdit1.EditValue = Nothing
        Me.DateEdit1.Location = New System.Drawing.Point(495, 54)
        Me.DateEdit1.MenuManager = Me.RibbonControl
        Me.DateEdit1.Name = "DateEdit1"
        Me.DateEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit1.Properties.DisplayFormat.FormatString = "dd'/'MM'/'yyyy"
        Me.DateEdit1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateEdit1.Properties.EditFormat.FormatString = "dd'/'MM'/'yyyy"
        Me.DateEdit1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateEdit1.Properties.ReadOnly = True
        Me.DateEdit1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.DateEdit1.Size = New System.Drawing.Size(265, 20)
        Me.DateEdit1.StyleController = Me.LayoutControl1
        ToolTipTitleItem17.Text = "Data"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Ao preencher o assunto, a data será direcionada e poderá sofrer alteração pois ão"& _
    " é um campo obrigatório de preencher"
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Duplo clique para abrir as opções de bloqueio"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.DateEdit1.SuperTip = SuperToolTip9
        Me.DateEdit1.TabIndex = 13
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem1, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem9, Me.LayoutControlItem6, Me.LayoutControlItem2, Me.EmptySpaceItem3, Me.EmptySpaceItem4, Me.LayoutControlItem11, Me.EmptySpaceItem5, Me.EmptySpaceItem6, Me.EmptySpaceItem7, Me.LayoutControlItem12, Me.LayoutControlItem5, Me.SimpleSeparator1, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem10, Me.SimpleSeparator2, Me.LayoutControlItem7, Me.LayoutControlItem8})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(772, 588)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.edtAssunto
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 42)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(372, 24)
        Me.LayoutControlItem1.Text = "Assunto:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(108, 13)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(18, 194)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(336, 20)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.BorderColor = System.Drawing.Color.Black
        Me.LayoutControlItem3.AppearanceItemCaption.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.LayoutControlItem3.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseBorderColor = True
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem3.Control = Me.txtMemo
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 152)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(752, 42)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(752, 42)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(752, 42)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "Intauração:"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(108, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.GridControl1
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 226)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(752, 342)
        Me.LayoutControlItem4.Text = "Itens da OS"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.lblFileDoc
        Me.LayoutControlItem9.Location = New System.Drawing.Point(191, 90)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(181, 24)
        Me.LayoutControlItem9.Text = "Justificativa:"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(108, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AllowHotTrack = False
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 214)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(752, 2)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ButtonEdit1
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 66)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(372, 24)
        Me.LayoutControlItem2.Text = "Assunto:"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(108, 13)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.Control = Me.DateEdit1
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(372, 42)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(380, 24)
        Me.EmptySpaceItem3.Text = "Data:"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(108, 13)
        Me.EmptySpaceItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.Control = Me.btnRemoveCell
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(328, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(44, 42)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem4.TextVisible = False
        Me.EmptySpaceItem4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.btnEditCell
        Me.LayoutControlItem11.Location = New System.Drawing.Point(372, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(44, 42)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        Me.LayoutControlItem11.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.Control = Me.btnAddPhotosOficio
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(416, 0)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(44, 42)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem5.TextVisible = False
        Me.EmptySpaceItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(460, 0)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(292, 42)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem6.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(284, 42)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem7.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.LabelControl11
        Me.LayoutControlItem12.Location = New System.Drawing.Point(354, 194)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(35, 20)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        Me.LayoutControlItem12.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AllowHotTrack = False
        Me.LayoutControlItem5.Location = New System.Drawing.Point(389, 194)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(363, 20)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 216)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(752, 10)
        Me.SimpleSeparator1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AllowHotTrack = False
        Me.LayoutControlItem13.Location = New System.Drawing.Point(372, 66)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(380, 48)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.LabelControl12
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 194)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(16, 20)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        Me.LayoutControlItem14.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.btnImportNoteText
        Me.LayoutControlItem10.Location = New System.Drawing.Point(284, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(44, 42)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        Me.LayoutControlItem10.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'SimpleSeparator2
        '
        Me.SimpleSeparator2.AllowHotTrack = False
        Me.SimpleSeparator2.Location = New System.Drawing.Point(16, 194)
        Me.SimpleSeparator2.Name = "SimpleSeparator2"
        Me.SimpleSeparator2.Size = New System.Drawing.Size(2, 20)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.edtJustify
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 90)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(191, 24)
        Me.LayoutControlItem7.Text = "Justificativa:"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(108, 13)
        Me.LayoutControlItem7.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ClsLayout
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 114)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(752, 38)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'xEBD540010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(766, 766)
        Me.Name = "TempDtViagem"
        Me.Text = "TempDtViagem"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ClsLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtJustify.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFileDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtAssunto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SplashScreenManager As DevExpress.XtraSplashScreen.SplashScreenManager
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnToWord As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImages As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ClsLayout As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents edtJustify As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents btnImportNoteText As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ButtonEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnAddPhotosOficio As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEditCell As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRemoveCell As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblFileDoc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtMemo As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents edtAssunto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DateEdit1 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleSeparator2 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
End Class
