Namespace eBook.Forms
Partial Class xEBC870011
    Inherits eBookGeneralRibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code Editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        ' The configuration's editors, which the code binds, fills and checks and no designer creates.
        Me.CodeEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NameEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DescriptionEdit = New DevExpress.XtraEditors.TextEdit()
        Me.BookLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.ViewLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.ScheduleLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.ConfigValueEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.ConfigValueEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.AutoSummaryCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.System1LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.Permission1LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.Permission1CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.System2LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.Permission2LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.Permission2CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.System3LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.Permission3LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.Permission3CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.System4LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.Permission4LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.Permission4CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.System5LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.Permission5LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.Permission5CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC870011))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem
        Me.EmptySpaceItem16 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.EmptySpaceItem17 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.teDecalques = New DevExpress.XtraEditors.LookUpEdit
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.teObservacao = New DevExpress.XtraEditors.CheckEdit
        Me.teTagGrua = New DevExpress.XtraEditors.CheckEdit
        Me.teNumEgrcs = New DevExpress.XtraEditors.CheckEdit
        Me.teCodigoSKH = New DevExpress.XtraEditors.CheckEdit
        Me.teEntregaPrevista = New DevExpress.XtraEditors.CheckEdit
        Me.lblTagGrua = New DevExpress.XtraEditors.LabelControl
        Me.lblNumEgrcs = New DevExpress.XtraEditors.LabelControl
        Me.lblObservacao = New DevExpress.XtraEditors.LabelControl
        Me.lblCodigoSKH = New DevExpress.XtraEditors.LabelControl
        Me.lblEntregaPrevista = New DevExpress.XtraEditors.LabelControl
        Me.luFuncionario4 = New DevExpress.XtraEditors.LookUpEdit
        Me.luFuncionario3 = New DevExpress.XtraEditors.LookUpEdit
        Me.luFuncionario2 = New DevExpress.XtraEditors.LookUpEdit
        Me.luFuncionario1 = New DevExpress.XtraEditors.LookUpEdit
        Me.luDetalheOficina = New DevExpress.XtraEditors.LookUpEdit
        Me.luDetalheQA = New DevExpress.XtraEditors.LookUpEdit
        Me.luFuncionario = New DevExpress.XtraEditors.LookUpEdit
        Me.luGoaizamentoLogistica = New DevExpress.XtraEditors.LookUpEdit
        Me.luUtilizador = New DevExpress.XtraEditors.LookUpEdit
        Me.luEstado = New DevExpress.XtraEditors.LookUpEdit
        Me.teMarcacao = New DevExpress.XtraEditors.CheckEdit
        Me.teNome = New DevExpress.XtraEditors.TextEdit
        Me.teFamilia = New DevExpress.XtraEditors.TextEdit
        Me.cbTag = New DevExpress.XtraEditors.TextEdit
        Me.meCaracteristica = New DevExpress.XtraEditors.CheckEdit
        Me.luTipoEquipamento = New DevExpress.XtraEditors.LookUpEdit
        Me.luFerramenta4 = New DevExpress.XtraEditors.LookUpEdit
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem18 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.EmptySpaceItem19 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.teCaracteristicas = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControlItem71 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleSeparator4 = New DevExpress.XtraLayout.SimpleSeparator
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teDecalques.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.teObservacao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teTagGrua.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teNumEgrcs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teCodigoSKH.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teEntregaPrevista.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luFuncionario4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luFuncionario3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luFuncionario2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luFuncionario1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDetalheOficina.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luDetalheQA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luFuncionario.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luGoaizamentoLogistica.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luUtilizador.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luEstado.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teMarcacao.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teNome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teFamilia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbTag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.meCaracteristica.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luTipoEquipamento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.luFerramenta4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teCaracteristicas.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiSave})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.LayoutControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 418)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "NO")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Pending.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Approved.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Rejected.bmp")
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "NO")
        Me.LargeImageCollection.Images.SetKeyName(1, "Sim")
        Me.LargeImageCollection.Images.SetKeyName(2, "Não")
        Me.LargeImageCollection.Images.SetKeyName(3, "Sair")
        Me.LargeImageCollection.Images.SetKeyName(4, "Aviso")
        Me.LargeImageCollection.Images.SetKeyName(5, "Erro")
        Me.LargeImageCollection.Images.SetKeyName(6, "Info_Aviso")
        Me.LargeImageCollection.Images.SetKeyName(7, "Abril")
        Me.LargeImageCollection.Images.SetKeyName(8, "Home")
        Me.LargeImageCollection.Images.SetKeyName(9, "Open")
        Me.LargeImageCollection.Images.SetKeyName(10, "Import")
        Me.LargeImageCollection.Images.SetKeyName(11, "ImportExcelComFicheiro.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Save.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Maio")
        Me.LargeImageCollection.Images.SetKeyName(14, "Refresh.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "Agosto")
        Me.LargeImageCollection.Images.SetKeyName(16, "Cancel")
        Me.LargeImageCollection.Images.SetKeyName(17, "Preview.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "Print.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "Reports.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "Novo.png")
        Me.LargeImageCollection.Images.SetKeyName(21, "Gravar")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Ferramentas"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiSave)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "RibbonPageGroup1"
        '
        'bbiSave
        '
        Me.bbiSave.Caption = "Gravar"
        Me.bbiSave.Id = 8
        Me.bbiSave.ImageOptions.LargeImageIndex = 21
        Me.bbiSave.Name = "bbiSave"
        ToolTipTitleItem2.Text = "Gravar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Grava a Ferramenta activa nas Ferramentas do Sistema."
        ToolTipTitleItem3.LeftIndent = 6
        ToolTipTitleItem3.Text = "Alt + G"
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem3)
        Me.bbiSave.SuperTip = SuperToolTip1
        '
        'EmptySpaceItem16
        '
        Me.EmptySpaceItem16.AllowHotTrack = False
        Me.EmptySpaceItem16.Location = New System.Drawing.Point(0, 243)
        Me.EmptySpaceItem16.Name = "EmptySpaceItem16"
        Me.EmptySpaceItem16.Size = New System.Drawing.Size(127, 17)
        Me.EmptySpaceItem16.TextSize = New System.Drawing.Size(50, 20)
        '
        'EmptySpaceItem17
        '
        Me.EmptySpaceItem17.AllowHotTrack = False
        Me.EmptySpaceItem17.Location = New System.Drawing.Point(0, 260)
        Me.EmptySpaceItem17.Name = "EmptySpaceItem17"
        Me.EmptySpaceItem17.Size = New System.Drawing.Size(127, 138)
        Me.EmptySpaceItem17.TextSize = New System.Drawing.Size(50, 20)
        '
        'teDecalques
        '
        Me.teDecalques.Location = New System.Drawing.Point(192, 60)
        Me.teDecalques.Name = "teDecalques"
        Me.teDecalques.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.teDecalques.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.teDecalques.Properties.NullText = "Indique se contém os decalques necessários"
        Me.teDecalques.Size = New System.Drawing.Size(578, 20)
        Me.teDecalques.StyleController = Me.LayoutControl1
        ToolTipTitleItem4.Text = "Marcação"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Indique se a Ferramenta contém os decalques necessários."
        ToolTipTitleItem5.LeftIndent = 6
        ToolTipTitleItem5.Text = "Alt + G"
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem5)
        Me.teDecalques.SuperTip = SuperToolTip2
        Me.teDecalques.TabIndex = 4
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.teCaracteristicas)
        Me.LayoutControl1.Controls.Add(Me.teObservacao)
        Me.LayoutControl1.Controls.Add(Me.teTagGrua)
        Me.LayoutControl1.Controls.Add(Me.teNumEgrcs)
        Me.LayoutControl1.Controls.Add(Me.teCodigoSKH)
        Me.LayoutControl1.Controls.Add(Me.teEntregaPrevista)
        Me.LayoutControl1.Controls.Add(Me.lblTagGrua)
        Me.LayoutControl1.Controls.Add(Me.lblNumEgrcs)
        Me.LayoutControl1.Controls.Add(Me.lblObservacao)
        Me.LayoutControl1.Controls.Add(Me.lblCodigoSKH)
        Me.LayoutControl1.Controls.Add(Me.lblEntregaPrevista)
        Me.LayoutControl1.Controls.Add(Me.luFuncionario4)
        Me.LayoutControl1.Controls.Add(Me.luFuncionario3)
        Me.LayoutControl1.Controls.Add(Me.luFuncionario2)
        Me.LayoutControl1.Controls.Add(Me.luFuncionario1)
        Me.LayoutControl1.Controls.Add(Me.luDetalheOficina)
        Me.LayoutControl1.Controls.Add(Me.luDetalheQA)
        Me.LayoutControl1.Controls.Add(Me.luFuncionario)
        Me.LayoutControl1.Controls.Add(Me.luGoaizamentoLogistica)
        Me.LayoutControl1.Controls.Add(Me.luUtilizador)
        Me.LayoutControl1.Controls.Add(Me.luEstado)
        Me.LayoutControl1.Controls.Add(Me.teMarcacao)
        Me.LayoutControl1.Controls.Add(Me.teNome)
        Me.LayoutControl1.Controls.Add(Me.teFamilia)
        Me.LayoutControl1.Controls.Add(Me.cbTag)
        Me.LayoutControl1.Controls.Add(Me.meCaracteristica)
        Me.LayoutControl1.Controls.Add(Me.luTipoEquipamento)
        Me.LayoutControl1.Controls.Add(Me.luFerramenta4)
        Me.LayoutControl1.Controls.Add(Me.teDecalques)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(584, 143, 650, 400))
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(782, 418)
        Me.LayoutControl1.TabIndex = 6
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'teObservacao
        '
        Me.teObservacao.Location = New System.Drawing.Point(122, 342)
        Me.teObservacao.MenuManager = Me.RibbonControl
        Me.teObservacao.Name = "teObservacao"
        Me.teObservacao.Properties.Caption = "Não Apresenta"
        Me.teObservacao.Size = New System.Drawing.Size(121, 19)
        Me.teObservacao.StyleController = Me.LayoutControl1
        Me.teObservacao.TabIndex = 38
        '
        'teTagGrua
        '
        Me.teTagGrua.Location = New System.Drawing.Point(122, 318)
        Me.teTagGrua.MenuManager = Me.RibbonControl
        Me.teTagGrua.Name = "teTagGrua"
        Me.teTagGrua.Properties.Caption = "Não Apresenta"
        Me.teTagGrua.Size = New System.Drawing.Size(121, 19)
        Me.teTagGrua.StyleController = Me.LayoutControl1
        Me.teTagGrua.TabIndex = 37
        '
        'teNumEgrcs
        '
        Me.teNumEgrcs.Location = New System.Drawing.Point(122, 294)
        Me.teNumEgrcs.MenuManager = Me.RibbonControl
        Me.teNumEgrcs.Name = "teNumEgrcs"
        Me.teNumEgrcs.Properties.Caption = "Não Apresenta"
        Me.teNumEgrcs.Size = New System.Drawing.Size(121, 19)
        Me.teNumEgrcs.StyleController = Me.LayoutControl1
        Me.teNumEgrcs.TabIndex = 36
        '
        'teCodigoSKH
        '
        Me.teCodigoSKH.Location = New System.Drawing.Point(122, 270)
        Me.teCodigoSKH.MenuManager = Me.RibbonControl
        Me.teCodigoSKH.Name = "teCodigoSKH"
        Me.teCodigoSKH.Properties.Caption = "Não Apresenta"
        Me.teCodigoSKH.Size = New System.Drawing.Size(121, 19)
        Me.teCodigoSKH.StyleController = Me.LayoutControl1
        Me.teCodigoSKH.TabIndex = 35
        '
        'teEntregaPrevista
        '
        Me.teEntregaPrevista.Location = New System.Drawing.Point(122, 246)
        Me.teEntregaPrevista.MenuManager = Me.RibbonControl
        Me.teEntregaPrevista.Name = "teEntregaPrevista"
        Me.teEntregaPrevista.Properties.Caption = "Não Apresenta"
        Me.teEntregaPrevista.Size = New System.Drawing.Size(121, 19)
        Me.teEntregaPrevista.StyleController = Me.LayoutControl1
        Me.teEntregaPrevista.TabIndex = 34
        '
        'lblTagGrua
        '
        Me.lblTagGrua.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTagGrua.Location = New System.Drawing.Point(12, 318)
        Me.lblTagGrua.Name = "lblTagGrua"
        Me.lblTagGrua.Size = New System.Drawing.Size(106, 13)
        Me.lblTagGrua.StyleController = Me.LayoutControl1
        Me.lblTagGrua.TabIndex = 33
        Me.lblTagGrua.Text = "Tag Pêndulo Grua:"
        '
        'lblNumEgrcs
        '
        Me.lblNumEgrcs.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNumEgrcs.Location = New System.Drawing.Point(12, 294)
        Me.lblNumEgrcs.Name = "lblNumEgrcs"
        Me.lblNumEgrcs.Size = New System.Drawing.Size(106, 13)
        Me.lblNumEgrcs.StyleController = Me.LayoutControl1
        Me.lblNumEgrcs.TabIndex = 32
        Me.lblNumEgrcs.Text = "Número de Egrcs:"
        '
        'lblObservacao
        '
        Me.lblObservacao.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblObservacao.Location = New System.Drawing.Point(12, 342)
        Me.lblObservacao.Name = "lblObservacao"
        Me.lblObservacao.Size = New System.Drawing.Size(106, 13)
        Me.lblObservacao.StyleController = Me.LayoutControl1
        Me.lblObservacao.TabIndex = 31
        Me.lblObservacao.Text = "Observação:"
        '
        'lblCodigoSKH
        '
        Me.lblCodigoSKH.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblCodigoSKH.Location = New System.Drawing.Point(12, 270)
        Me.lblCodigoSKH.Name = "lblCodigoSKH"
        Me.lblCodigoSKH.Size = New System.Drawing.Size(106, 13)
        Me.lblCodigoSKH.StyleController = Me.LayoutControl1
        Me.lblCodigoSKH.TabIndex = 28
        Me.lblCodigoSKH.Text = "Código SKH:"
        '
        'lblEntregaPrevista
        '
        Me.lblEntregaPrevista.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblEntregaPrevista.Location = New System.Drawing.Point(12, 246)
        Me.lblEntregaPrevista.Name = "lblEntregaPrevista"
        Me.lblEntregaPrevista.Size = New System.Drawing.Size(106, 13)
        Me.lblEntregaPrevista.StyleController = Me.LayoutControl1
        Me.lblEntregaPrevista.TabIndex = 27
        Me.lblEntregaPrevista.Text = "Entrega Prevista:"
        '
        'luFuncionario4
        '
        Me.luFuncionario4.Location = New System.Drawing.Point(566, 342)
        Me.luFuncionario4.MenuManager = Me.RibbonControl
        Me.luFuncionario4.Name = "luFuncionario4"
        Me.luFuncionario4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luFuncionario4.Size = New System.Drawing.Size(204, 20)
        Me.luFuncionario4.StyleController = Me.LayoutControl1
        Me.luFuncionario4.TabIndex = 26
        '
        'luFuncionario3
        '
        Me.luFuncionario3.Location = New System.Drawing.Point(289, 342)
        Me.luFuncionario3.MenuManager = Me.RibbonControl
        Me.luFuncionario3.Name = "luFuncionario3"
        Me.luFuncionario3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luFuncionario3.Size = New System.Drawing.Size(223, 20)
        Me.luFuncionario3.StyleController = Me.LayoutControl1
        Me.luFuncionario3.TabIndex = 25
        '
        'luFuncionario2
        '
        Me.luFuncionario2.Location = New System.Drawing.Point(566, 318)
        Me.luFuncionario2.MenuManager = Me.RibbonControl
        Me.luFuncionario2.Name = "luFuncionario2"
        Me.luFuncionario2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luFuncionario2.Size = New System.Drawing.Size(204, 20)
        Me.luFuncionario2.StyleController = Me.LayoutControl1
        Me.luFuncionario2.TabIndex = 24
        '
        'luFuncionario1
        '
        Me.luFuncionario1.Location = New System.Drawing.Point(289, 318)
        Me.luFuncionario1.MenuManager = Me.RibbonControl
        Me.luFuncionario1.Name = "luFuncionario1"
        Me.luFuncionario1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luFuncionario1.Size = New System.Drawing.Size(223, 20)
        Me.luFuncionario1.StyleController = Me.LayoutControl1
        Me.luFuncionario1.TabIndex = 23
        '
        'luDetalheOficina
        '
        Me.luDetalheOficina.Location = New System.Drawing.Point(566, 294)
        Me.luDetalheOficina.MenuManager = Me.RibbonControl
        Me.luDetalheOficina.Name = "luDetalheOficina"
        Me.luDetalheOficina.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDetalheOficina.Size = New System.Drawing.Size(204, 20)
        Me.luDetalheOficina.StyleController = Me.LayoutControl1
        Me.luDetalheOficina.TabIndex = 22
        '
        'luDetalheQA
        '
        Me.luDetalheQA.Location = New System.Drawing.Point(289, 294)
        Me.luDetalheQA.MenuManager = Me.RibbonControl
        Me.luDetalheQA.Name = "luDetalheQA"
        Me.luDetalheQA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luDetalheQA.Size = New System.Drawing.Size(223, 20)
        Me.luDetalheQA.StyleController = Me.LayoutControl1
        Me.luDetalheQA.TabIndex = 21
        '
        'luFuncionario
        '
        Me.luFuncionario.Location = New System.Drawing.Point(566, 270)
        Me.luFuncionario.MenuManager = Me.RibbonControl
        Me.luFuncionario.Name = "luFuncionario"
        Me.luFuncionario.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luFuncionario.Size = New System.Drawing.Size(204, 20)
        Me.luFuncionario.StyleController = Me.LayoutControl1
        Me.luFuncionario.TabIndex = 20
        '
        'luGoaizamentoLogistica
        '
        Me.luGoaizamentoLogistica.Location = New System.Drawing.Point(289, 270)
        Me.luGoaizamentoLogistica.MenuManager = Me.RibbonControl
        Me.luGoaizamentoLogistica.Name = "luGoaizamentoLogistica"
        Me.luGoaizamentoLogistica.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luGoaizamentoLogistica.Size = New System.Drawing.Size(223, 20)
        Me.luGoaizamentoLogistica.StyleController = Me.LayoutControl1
        Me.luGoaizamentoLogistica.TabIndex = 19
        '
        'luUtilizador
        '
        Me.luUtilizador.Location = New System.Drawing.Point(566, 246)
        Me.luUtilizador.MenuManager = Me.RibbonControl
        Me.luUtilizador.Name = "luUtilizador"
        Me.luUtilizador.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luUtilizador.Size = New System.Drawing.Size(204, 20)
        Me.luUtilizador.StyleController = Me.LayoutControl1
        Me.luUtilizador.TabIndex = 18
        '
        'luEstado
        '
        Me.luEstado.Location = New System.Drawing.Point(288, 246)
        Me.luEstado.MenuManager = Me.RibbonControl
        Me.luEstado.Name = "luEstado"
        Me.luEstado.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luEstado.Size = New System.Drawing.Size(224, 20)
        Me.luEstado.StyleController = Me.LayoutControl1
        Me.luEstado.TabIndex = 16
        '
        'teMarcacao
        '
        Me.teMarcacao.Location = New System.Drawing.Point(12, 179)
        Me.teMarcacao.MenuManager = Me.RibbonControl
        Me.teMarcacao.Name = "teMarcacao"
        Me.teMarcacao.Properties.Caption = "Não Apresenta"
        Me.teMarcacao.Size = New System.Drawing.Size(758, 19)
        Me.teMarcacao.StyleController = Me.LayoutControl1
        Me.teMarcacao.TabIndex = 15
        '
        'teNome
        '
        Me.teNome.EditValue = String.Empty
        Me.teNome.Location = New System.Drawing.Point(192, 84)
        Me.teNome.MenuManager = Me.RibbonControl
        Me.teNome.Name = "teNome"
        Me.teNome.Properties.MaxLength = 500
        Me.teNome.Size = New System.Drawing.Size(578, 20)
        Me.teNome.StyleController = Me.LayoutControl1
        Me.teNome.TabIndex = 14
        '
        'teFamilia
        '
        Me.teFamilia.Location = New System.Drawing.Point(192, 36)
        Me.teFamilia.MenuManager = Me.RibbonControl
        Me.teFamilia.Name = "teFamilia"
        Me.teFamilia.Properties.MaxLength = 50
        Me.teFamilia.Size = New System.Drawing.Size(578, 20)
        Me.teFamilia.StyleController = Me.LayoutControl1
        Me.teFamilia.TabIndex = 13
        '
        'cbTag
        '
        Me.cbTag.Location = New System.Drawing.Point(192, 12)
        Me.cbTag.MenuManager = Me.RibbonControl
        Me.cbTag.Name = "cbTag"
        Me.cbTag.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cbTag.Properties.MaxLength = 50
        Me.cbTag.Size = New System.Drawing.Size(578, 20)
        Me.cbTag.StyleController = Me.LayoutControl1
        Me.cbTag.TabIndex = 12
        '
        'meCaracteristica
        '
        Me.meCaracteristica.Location = New System.Drawing.Point(12, 132)
        Me.meCaracteristica.MenuManager = Me.RibbonControl
        Me.meCaracteristica.Name = "meCaracteristica"
        Me.meCaracteristica.Properties.Caption = "Não Apresenta Características"
        Me.meCaracteristica.Size = New System.Drawing.Size(758, 19)
        Me.meCaracteristica.StyleController = Me.LayoutControl1
        Me.meCaracteristica.TabIndex = 11
        '
        'luTipoEquipamento
        '
        Me.luTipoEquipamento.Location = New System.Drawing.Point(192, 155)
        Me.luTipoEquipamento.Name = "luTipoEquipamento"
        Me.luTipoEquipamento.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luTipoEquipamento.Properties.NullText = "Indique o Tipo de Equipamento da Ferramenta"
        Me.luTipoEquipamento.Size = New System.Drawing.Size(578, 20)
        Me.luTipoEquipamento.StyleController = Me.LayoutControl1
        Me.luTipoEquipamento.TabIndex = 10
        '
        'luFerramenta4
        '
        Me.luFerramenta4.Location = New System.Drawing.Point(192, 108)
        Me.luFerramenta4.Name = "luFerramenta4"
        Me.luFerramenta4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luFerramenta4.Properties.NullText = "Indique o utilizador da Ferramenta"
        Me.luFerramenta4.Size = New System.Drawing.Size(578, 20)
        Me.luFerramenta4.StyleController = Me.LayoutControl1
        Me.luFerramenta4.TabIndex = 9
        '
        'Root
        '
        Me.Root.CustomizationFormText = "Root"
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13, Me.LayoutControlItem15, Me.LayoutControlItem17, Me.LayoutControlItem19, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.SimpleLabelItem8, Me.SimpleSeparator1, Me.LayoutControlItem9, Me.LayoutControlItem23, Me.LayoutControlItem24, Me.LayoutControlItem10, Me.LayoutControlItem2, Me.LayoutControlItem20, Me.LayoutControlItem1, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem14, Me.LayoutControlItem16, Me.LayoutControlItem18, Me.LayoutControlItem21, Me.LayoutControlItem22, Me.LayoutControlItem31, Me.LayoutControlItem32, Me.LayoutControlItem36, Me.LayoutControlItem37, Me.LayoutControlItem71, Me.SimpleSeparator4})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(782, 418)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem13.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem13.Control = Me.teDecalques
        Me.LayoutControlItem13.CustomizationFormText = "Indique se o equipamento possui decalques:"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(762, 24)
        Me.LayoutControlItem13.Text = "Indique se o equipamento possui decalques:"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(177, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.luFerramenta4
        Me.LayoutControlItem15.CustomizationFormText = "Indique o identificador ERP da Ferramenta:"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(762, 24)
        Me.LayoutControlItem15.Text = "Indique o identificador ERP da Ferramenta:"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(177, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.meCaracteristica
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(762, 23)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem19.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem19.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem19.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem19.Control = Me.cbTag
        Me.LayoutControlItem19.CustomizationFormText = "Indique o identificador ERP da Ferramenta:"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(762, 24)
        Me.LayoutControlItem19.Text = "Indique o identificador ERP da Ferramenta:"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(177, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem3.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem3.Control = Me.teFamilia
        Me.LayoutControlItem3.CustomizationFormText = "Indique a Família da Ferramenta:"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(762, 24)
        Me.LayoutControlItem3.Text = "Indique a Família da Ferramenta:"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(177, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.teNome
        Me.LayoutControlItem4.CustomizationFormText = "Indique o identificador ERP da Ferramenta:"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(762, 24)
        Me.LayoutControlItem4.Text = "Indique o identificador ERP da Ferramenta:"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(177, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.teMarcacao
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 167)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(762, 23)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.luTipoEquipamento
        Me.LayoutControlItem6.CustomizationFormText = "Indique o Tipo de Equipamento:"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 143)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(762, 24)
        Me.LayoutControlItem6.Text = "Indique o Tipo de Equipamento:"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(177, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.luUtilizador
        Me.LayoutControlItem7.Location = New System.Drawing.Point(504, 234)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(258, 24)
        Me.LayoutControlItem7.Text = "Indique o Funcionário:"
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(45, 13)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.luEstado
        Me.LayoutControlItem8.Location = New System.Drawing.Point(235, 234)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(234, 24)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(269, 24)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "Indique o Estado:"
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(40, 13)
        Me.LayoutControlItem8.TextToControlDistance = 1
        '
        'SimpleLabelItem8
        '
        Me.SimpleLabelItem8.AllowHotTrack = False
        Me.SimpleLabelItem8.Location = New System.Drawing.Point(0, 217)
        Me.SimpleLabelItem8.Name = "SimpleLabelItem8"
        Me.SimpleLabelItem8.Size = New System.Drawing.Size(762, 17)
        Me.SimpleLabelItem8.Text = "Detalhes"
        Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(177, 13)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 215)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(762, 2)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.luGoaizamentoLogistica
        Me.LayoutControlItem9.Location = New System.Drawing.Point(235, 258)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(269, 24)
        Me.LayoutControlItem9.Text = "Indique o Armazém:"
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(37, 13)
        Me.LayoutControlItem9.TextToControlDistance = 5
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.luFuncionario
        Me.LayoutControlItem23.Location = New System.Drawing.Point(504, 258)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(258, 24)
        Me.LayoutControlItem23.Text = "Indique o Funcionário:"
        Me.LayoutControlItem23.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(45, 13)
        Me.LayoutControlItem23.TextToControlDistance = 5
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.luDetalheQA
        Me.LayoutControlItem24.Location = New System.Drawing.Point(235, 282)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(269, 24)
        Me.LayoutControlItem24.Text = "Indique o Armazém:"
        Me.LayoutControlItem24.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(37, 13)
        Me.LayoutControlItem24.TextToControlDistance = 5
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.luDetalheOficina
        Me.LayoutControlItem10.Location = New System.Drawing.Point(504, 282)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(258, 24)
        Me.LayoutControlItem10.Text = "Indique o Funcionário:"
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(45, 13)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.luFuncionario1
        Me.LayoutControlItem2.Location = New System.Drawing.Point(235, 306)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(269, 24)
        Me.LayoutControlItem2.Text = "Indique o Armazém:"
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(37, 13)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.luFuncionario2
        Me.LayoutControlItem20.Location = New System.Drawing.Point(504, 306)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(258, 24)
        Me.LayoutControlItem20.Text = "Indique o Funcionário:"
        Me.LayoutControlItem20.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(45, 13)
        Me.LayoutControlItem20.TextToControlDistance = 5
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.luFuncionario3
        Me.LayoutControlItem1.Location = New System.Drawing.Point(235, 330)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(269, 68)
        Me.LayoutControlItem1.Text = "Indique o Armazém:"
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(37, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.luFuncionario4
        Me.LayoutControlItem11.Location = New System.Drawing.Point(504, 330)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(258, 68)
        Me.LayoutControlItem11.Text = "Indique o Funcionário:"
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(45, 13)
        Me.LayoutControlItem11.TextToControlDistance = 5
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.lblEntregaPrevista
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 234)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(110, 24)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.lblObservacao
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 330)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(110, 68)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.lblCodigoSKH
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 258)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(110, 24)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.lblNumEgrcs
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 282)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(110, 24)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.lblTagGrua
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 306)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(110, 24)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextVisible = False
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.teEntregaPrevista
        Me.LayoutControlItem22.Location = New System.Drawing.Point(110, 234)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(125, 24)
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextVisible = False
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.teCodigoSKH
        Me.LayoutControlItem31.Location = New System.Drawing.Point(110, 258)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(125, 24)
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem31.TextVisible = False
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.teNumEgrcs
        Me.LayoutControlItem32.Location = New System.Drawing.Point(110, 282)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(125, 24)
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem32.TextVisible = False
        '
        'LayoutControlItem36
        '
        Me.LayoutControlItem36.Control = Me.teTagGrua
        Me.LayoutControlItem36.Location = New System.Drawing.Point(110, 306)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(125, 24)
        Me.LayoutControlItem36.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem36.TextVisible = False
        '
        'LayoutControlItem37
        '
        Me.LayoutControlItem37.Control = Me.teObservacao
        Me.LayoutControlItem37.Location = New System.Drawing.Point(110, 330)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(125, 68)
        Me.LayoutControlItem37.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem37.TextVisible = False
        '
        'EmptySpaceItem18
        '
        Me.EmptySpaceItem18.AllowHotTrack = False
        Me.EmptySpaceItem18.Location = New System.Drawing.Point(0, 243)
        Me.EmptySpaceItem18.Name = "EmptySpaceItem18"
        Me.EmptySpaceItem18.Size = New System.Drawing.Size(127, 17)
        Me.EmptySpaceItem18.TextSize = New System.Drawing.Size(123, 13)
        '
        'EmptySpaceItem19
        '
        Me.EmptySpaceItem19.AllowHotTrack = False
        Me.EmptySpaceItem19.Location = New System.Drawing.Point(0, 226)
        Me.EmptySpaceItem19.Name = "EmptySpaceItem19"
        Me.EmptySpaceItem19.Size = New System.Drawing.Size(127, 17)
        Me.EmptySpaceItem19.TextSize = New System.Drawing.Size(123, 13)
        '
        'teCaracteristicas
        '
        Me.teCaracteristicas.Location = New System.Drawing.Point(12, 202)
        Me.teCaracteristicas.MenuManager = Me.RibbonControl
        Me.teCaracteristicas.Name = "teCaracteristicas"
        Me.teCaracteristicas.Properties.Caption = "Não Apresenta Características"
        Me.teCaracteristicas.Size = New System.Drawing.Size(758, 19)
        Me.teCaracteristicas.StyleController = Me.LayoutControl1
        Me.teCaracteristicas.TabIndex = 39
        '
        'LayoutControlItem71
        '
        Me.LayoutControlItem71.Control = Me.teCaracteristicas
        Me.LayoutControlItem71.Location = New System.Drawing.Point(0, 190)
        Me.LayoutControlItem71.Name = "LayoutControlItem71"
        Me.LayoutControlItem71.Size = New System.Drawing.Size(762, 23)
        Me.LayoutControlItem71.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem71.TextVisible = False
        '
        'SimpleSeparator4
        '
        Me.SimpleSeparator4.AllowHotTrack = False
        Me.SimpleSeparator4.Location = New System.Drawing.Point(0, 213)
        Me.SimpleSeparator4.Name = "SimpleSeparator4"
        Me.SimpleSeparator4.Size = New System.Drawing.Size(762, 2)
        '
        'xEBC870011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC870011"
        Me.Text = "xEBC870011"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teDecalques.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.teObservacao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teTagGrua.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teNumEgrcs.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teCodigoSKH.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teEntregaPrevista.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luFuncionario4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luFuncionario3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luFuncionario2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luFuncionario1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDetalheOficina.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luDetalheQA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luFuncionario.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luGoaizamentoLogistica.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luUtilizador.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luEstado.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teMarcacao.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teNome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teFamilia.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbTag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.meCaracteristica.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luTipoEquipamento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.luFerramenta4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teCaracteristicas.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EmptySpaceItem16 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem17 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents teDecalques As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents teObservacao As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents teTagGrua As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents teNumEgrcs As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents teCodigoSKH As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents teEntregaPrevista As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblTagGrua As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNumEgrcs As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblObservacao As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCodigoSKH As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblEntregaPrevista As DevExpress.XtraEditors.LabelControl
    Friend WithEvents luFuncionario4 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luFuncionario3 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luFuncionario2 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luFuncionario1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luDetalheOficina As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luDetalheQA As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luFuncionario As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luGoaizamentoLogistica As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luUtilizador As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luEstado As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents teMarcacao As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents teNome As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teFamilia As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cbTag As DevExpress.XtraEditors.TextEdit
    Friend WithEvents meCaracteristica As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents luTipoEquipamento As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents luFerramenta4 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem8 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem18 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem19 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents teCaracteristicas As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem71 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleSeparator4 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents CodeEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NameEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DescriptionEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BookLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ViewLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ScheduleLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ConfigValueEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ConfigValueEdit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AutoSummaryCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents System1LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Permission1LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Permission1CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents System2LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Permission2LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Permission2CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents System3LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Permission3LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Permission3CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents System4LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Permission4LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Permission4CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents System5LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Permission5LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Permission5CheckEdit As DevExpress.XtraEditors.CheckEdit
End Class
End Namespace
