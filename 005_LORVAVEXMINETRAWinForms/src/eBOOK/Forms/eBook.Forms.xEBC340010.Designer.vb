Imports DevExpress.Utils.Menu

Namespace eBook.Forms
Partial Class xEBC340010
    Inherits eBookGeneralRibbonForm

    'NOTA: a procedure seguinte è necessária ao Designer de Windows Forms
    'Pode ser modificada usando o Designer do Windows Forms.  
    'Não a modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC340010))
        Me.Panel39 = New System.Windows.Forms.Panel()
        Me.lbl_GridneLinhas = New System.Windows.Forms.Label()
        Me.InsertContendorGroup = New DevExpress.XtraEditors.GroupControl()
        Me.ViewGridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Designacao = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repItmBtnEd_Designacao = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.TagWork = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TagSOV = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repItmTxtEd_TagSOV = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.TI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TIRep = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.TipoContentor = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repItmPrilaza_Selecao = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.NumeroMateriais = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repItmBtnEd_ContentorM = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.PesoBruto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepItmTxt_PesoLiquido = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.PesoEstimado = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.PesoStep1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PesoStep2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.OperacaoMontagem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LinhasSelecionados = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepItmBtnEd_SelecionaLinhas = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GB_InfoPessoal = New System.Windows.Forms.Label()
        Me.gpBox_Chave = New DevExpress.XtraEditors.GroupControl()
        Me.PrilazaBx_MarcaAll = New System.Windows.Forms.CheckBox()
        Me.lbl_NrLinhas = New System.Windows.Forms.Label()
        Me.pb_Progress = New System.Windows.Forms.ProgressBar()
        Me.LstBx_ToDestiny = New System.Windows.Forms.ListBox()
        Me.LstBx_FromOri = New System.Windows.Forms.ListBox()
        Me.RibbonPage_RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup_Group1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ToolBarButton_Adcionar = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup_Group4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ToolBarButton_Remover = New DevExpress.XtraBars.BarButtonItem()
        Me.GeneralImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.waitFrm = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), True, True)
        Me.EmptySpaceMenuContextStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel39.SuspendLayout()
        CType(Me.InsertContendorGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InsertContendorGroup.SuspendLayout()
        CType(Me.ViewGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repItmBtnEd_Designacao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repItmTxtEd_TagSOV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TIRep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repItmPrilaza_Selecao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repItmBtnEd_ContentorM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepItmTxt_PesoLiquido, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepItmBtnEd_SelecionaLinhas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gpBox_Chave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpBox_Chave.SuspendLayout()
        CType(Me.GeneralImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ToolBarButton_Adcionar, Me.ToolBarButton_Remover})
        Me.RibbonControl.LargeImages = Me.GeneralImageCollection
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage_RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.Panel39)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Collapse_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Index_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Approve_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Info_16x16.png")
        '
        'Panel39
        '
        Me.Panel39.Controls.Add(Me.lbl_GridneLinhas)
        Me.Panel39.Controls.Add(Me.InsertContendorGroup)
        Me.Panel39.Controls.Add(Me.GB_InfoPessoal)
        Me.Panel39.Controls.Add(Me.gpBox_Chave)
        Me.Panel39.Controls.Add(Me.LstBx_FromOri)
        Me.Panel39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel39.Location = New System.Drawing.Point(0, 0)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(782, 417)
        Me.Panel39.TabIndex = 60
        '
        'lbl_GridneLinhas
        '
        Me.lbl_GridneLinhas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_GridneLinhas.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GridneLinhas.Location = New System.Drawing.Point(5, 0)
        Me.lbl_GridneLinhas.Name = "lbl_GridneLinhas"
        Me.lbl_GridneLinhas.Size = New System.Drawing.Size(766, 24)
        Me.lbl_GridneLinhas.TabIndex = 67
        Me.lbl_GridneLinhas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InsertContendorGroup
        '
        Me.InsertContendorGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsertContendorGroup.Controls.Add(Me.ViewGridControl)
        Me.InsertContendorGroup.Location = New System.Drawing.Point(3, 27)
        Me.InsertContendorGroup.Name = "InsertContendorGroup"
        Me.InsertContendorGroup.Size = New System.Drawing.Size(782, 307)
        Me.InsertContendorGroup.TabIndex = 66
        '
        'ViewGridControl
        '
        Me.ViewGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode1.RelationName = "GridLevelNode1"
        Me.ViewGridControl.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.ViewGridControl.Location = New System.Drawing.Point(2, 21)
        Me.ViewGridControl.MainView = Me.GridView6
        Me.ViewGridControl.MenuManager = Me.RibbonControl
        Me.ViewGridControl.Name = "ViewGridControl"
        Me.ViewGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repItmBtnEd_Designacao, Me.repItmTxtEd_TagSOV, Me.TIRep, Me.repItmPrilaza_Selecao, Me.repItmBtnEd_ContentorM, Me.RepItmTxt_PesoLiquido, Me.RepositoryItemTextEdit1, Me.RepItmBtnEd_SelecionaLinhas})
        Me.ViewGridControl.Size = New System.Drawing.Size(778, 284)
        Me.ViewGridControl.TabIndex = 0
        Me.ViewGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView6})
        '
        'GridView6
        '
        Me.GridView6.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Designacao, Me.TagWork, Me.TagSOV, Me.TI, Me.TipoContentor, Me.NumeroMateriais, Me.PesoBruto, Me.PesoEstimado, Me.PesoStep1, Me.PesoStep2, Me.OperacaoMontagem, Me.LinhasSelecionados})
        Me.GridView6.GridControl = Me.ViewGridControl
        Me.GridView6.Name = "GridView6"
        Me.GridView6.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView6.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView6.OptionsView.ColumnAutoWidth = False
        Me.GridView6.OptionsView.ShowFooter = True
        Me.GridView6.OptionsView.ShowGroupPanel = False
        '
        'Designacao
        '
        Me.Designacao.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Designacao.AppearanceCell.Options.UseBackColor = True
        Me.Designacao.Caption = "Tag Instalação"
        Me.Designacao.ColumnEdit = Me.repItmBtnEd_Designacao
        Me.Designacao.FieldName = "Designacao"
        Me.Designacao.Name = "Designacao"
        Me.Designacao.OptionsColumn.AllowEdit = False
        Me.Designacao.OptionsColumn.AllowFocus = False
        Me.Designacao.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.Designacao.OptionsColumn.AllowIncrementalSearch = False
        Me.Designacao.OptionsColumn.AllowMove = False
        Me.Designacao.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Designacao.OptionsColumn.ReadOnly = True
        Me.Designacao.OptionsFilter.AllowAutoFilter = False
        Me.Designacao.OptionsFilter.AllowFilter = False
        Me.Designacao.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "Designacao", "Qtd USs ={0}")})
        Me.Designacao.Visible = True
        Me.Designacao.VisibleIndex = 1
        Me.Designacao.Width = 300
        '
        'repItmBtnEd_Designacao
        '
        Me.repItmBtnEd_Designacao.AutoHeight = False
        Me.repItmBtnEd_Designacao.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repItmBtnEd_Designacao.MaxLength = 10
        Me.repItmBtnEd_Designacao.Name = "repItmBtnEd_Designacao"
        '
        'TagWork
        '
        Me.TagWork.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TagWork.AppearanceCell.Options.UseBackColor = True
        Me.TagWork.Caption = "TagWork"
        Me.TagWork.FieldName = "TagWork"
        Me.TagWork.Name = "TagWork"
        Me.TagWork.OptionsColumn.AllowEdit = False
        Me.TagWork.OptionsColumn.AllowFocus = False
        Me.TagWork.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.TagWork.OptionsColumn.AllowIncrementalSearch = False
        Me.TagWork.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.TagWork.OptionsColumn.AllowMove = False
        Me.TagWork.OptionsColumn.AllowShowHide = False
        Me.TagWork.OptionsColumn.AllowSize = False
        Me.TagWork.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.TagWork.OptionsColumn.ReadOnly = True
        Me.TagWork.OptionsFilter.AllowAutoFilter = False
        Me.TagWork.OptionsFilter.AllowFilter = False
        Me.TagWork.Visible = True
        Me.TagWork.VisibleIndex = 2
        Me.TagWork.Width = 200
        '
        'TagSOV
        '
        Me.TagSOV.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TagSOV.AppearanceCell.Options.UseBackColor = True
        Me.TagSOV.Caption = "Tag SOV"
        Me.TagSOV.ColumnEdit = Me.repItmTxtEd_TagSOV
        Me.TagSOV.FieldName = "TagSOV"
        Me.TagSOV.Name = "TagSOV"
        Me.TagSOV.OptionsColumn.AllowEdit = False
        Me.TagSOV.OptionsColumn.AllowFocus = False
        Me.TagSOV.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.TagSOV.OptionsColumn.AllowIncrementalSearch = False
        Me.TagSOV.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.TagSOV.OptionsColumn.AllowMove = False
        Me.TagSOV.OptionsColumn.AllowShowHide = False
        Me.TagSOV.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.TagSOV.OptionsColumn.ReadOnly = True
        Me.TagSOV.OptionsFilter.AllowAutoFilter = False
        Me.TagSOV.OptionsFilter.AllowFilter = False
        Me.TagSOV.Visible = True
        Me.TagSOV.VisibleIndex = 3
        Me.TagSOV.Width = 100
        '
        'repItmTxtEd_TagSOV
        '
        Me.repItmTxtEd_TagSOV.AutoHeight = False
        Me.repItmTxtEd_TagSOV.MaxLength = 50
        Me.repItmTxtEd_TagSOV.Name = "repItmTxtEd_TagSOV"
        '
        'TI
        '
        Me.TI.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TI.AppearanceCell.Options.UseBackColor = True
        Me.TI.Caption = "TI"
        Me.TI.ColumnEdit = Me.TIRep
        Me.TI.FieldName = "TI"
        Me.TI.Name = "TI"
        Me.TI.OptionsColumn.AllowEdit = False
        Me.TI.OptionsColumn.AllowFocus = False
        Me.TI.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.TI.OptionsColumn.AllowIncrementalSearch = False
        Me.TI.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.TI.OptionsColumn.AllowMove = False
        Me.TI.OptionsColumn.AllowShowHide = False
        Me.TI.OptionsColumn.AllowSize = False
        Me.TI.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.TI.OptionsColumn.ReadOnly = True
        Me.TI.OptionsFilter.AllowAutoFilter = False
        Me.TI.OptionsFilter.AllowFilter = False
        Me.TI.Visible = True
        Me.TI.VisibleIndex = 4
        Me.TI.Width = 70
        '
        'TIRep
        '
        Me.TIRep.AutoHeight = False
        Me.TIRep.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TIRep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TIRep.MaxLength = 10
        Me.TIRep.Name = "TIRep"
        '
        'TipoContentor
        '
        Me.TipoContentor.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TipoContentor.AppearanceCell.Options.UseBackColor = True
        Me.TipoContentor.Caption = "Tipo Contentor"
        Me.TipoContentor.ColumnEdit = Me.repItmPrilaza_Selecao
        Me.TipoContentor.FieldName = "TipoContentor"
        Me.TipoContentor.Name = "TipoContentor"
        Me.TipoContentor.OptionsColumn.AllowEdit = False
        Me.TipoContentor.OptionsColumn.AllowFocus = False
        Me.TipoContentor.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.TipoContentor.OptionsColumn.AllowIncrementalSearch = False
        Me.TipoContentor.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.TipoContentor.OptionsColumn.AllowMove = False
        Me.TipoContentor.OptionsColumn.AllowShowHide = False
        Me.TipoContentor.OptionsColumn.AllowSize = False
        Me.TipoContentor.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.TipoContentor.OptionsColumn.ReadOnly = True
        Me.TipoContentor.OptionsFilter.AllowAutoFilter = False
        Me.TipoContentor.OptionsFilter.AllowFilter = False
        Me.TipoContentor.Visible = True
        Me.TipoContentor.VisibleIndex = 5
        Me.TipoContentor.Width = 70
        '
        'repItmPrilaza_Selecao
        '
        Me.repItmPrilaza_Selecao.AutoHeight = False
        Me.repItmPrilaza_Selecao.Name = "repItmPrilaza_Selecao"
        '
        'NumeroMateriais
        '
        Me.NumeroMateriais.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.NumeroMateriais.AppearanceCell.Options.UseBackColor = True
        Me.NumeroMateriais.Caption = "Número Colis"
        Me.NumeroMateriais.ColumnEdit = Me.repItmBtnEd_ContentorM
        Me.NumeroMateriais.FieldName = "NumeroMateriais"
        Me.NumeroMateriais.Name = "NumeroMateriais"
        Me.NumeroMateriais.OptionsColumn.AllowEdit = False
        Me.NumeroMateriais.OptionsColumn.AllowFocus = False
        Me.NumeroMateriais.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.NumeroMateriais.OptionsColumn.AllowIncrementalSearch = False
        Me.NumeroMateriais.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.NumeroMateriais.OptionsColumn.AllowMove = False
        Me.NumeroMateriais.OptionsColumn.AllowShowHide = False
        Me.NumeroMateriais.OptionsColumn.AllowSize = False
        Me.NumeroMateriais.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.NumeroMateriais.OptionsColumn.ReadOnly = True
        Me.NumeroMateriais.OptionsFilter.AllowAutoFilter = False
        Me.NumeroMateriais.OptionsFilter.AllowFilter = False
        Me.NumeroMateriais.Visible = True
        Me.NumeroMateriais.VisibleIndex = 6
        Me.NumeroMateriais.Width = 250
        '
        'repItmBtnEd_ContentorM
        '
        Me.repItmBtnEd_ContentorM.AutoHeight = False
        Me.repItmBtnEd_ContentorM.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repItmBtnEd_ContentorM.MaxLength = 300
        Me.repItmBtnEd_ContentorM.Name = "repItmBtnEd_ContentorM"
        '
        'PesoBruto
        '
        Me.PesoBruto.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PesoBruto.AppearanceCell.Options.UseBackColor = True
        Me.PesoBruto.Caption = "Peso Bruto/kg"
        Me.PesoBruto.ColumnEdit = Me.RepItmTxt_PesoLiquido
        Me.PesoBruto.FieldName = "PesoBruto"
        Me.PesoBruto.Name = "PesoBruto"
        Me.PesoBruto.OptionsColumn.AllowEdit = False
        Me.PesoBruto.OptionsColumn.AllowFocus = False
        Me.PesoBruto.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.PesoBruto.OptionsColumn.AllowIncrementalSearch = False
        Me.PesoBruto.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.PesoBruto.OptionsColumn.AllowMove = False
        Me.PesoBruto.OptionsColumn.AllowShowHide = False
        Me.PesoBruto.OptionsColumn.AllowSize = False
        Me.PesoBruto.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.PesoBruto.OptionsColumn.ReadOnly = True
        Me.PesoBruto.OptionsFilter.AllowAutoFilter = False
        Me.PesoBruto.OptionsFilter.AllowFilter = False
        Me.PesoBruto.Visible = True
        Me.PesoBruto.VisibleIndex = 7
        Me.PesoBruto.Width = 60
        '
        'RepItmTxt_PesoLiquido
        '
        Me.RepItmTxt_PesoLiquido.AutoHeight = False
        Me.RepItmTxt_PesoLiquido.MaxLength = 2
        Me.RepItmTxt_PesoLiquido.Name = "RepItmTxt_PesoLiquido"
        '
        'PesoEstimado
        '
        Me.PesoEstimado.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PesoEstimado.AppearanceCell.Options.UseBackColor = True
        Me.PesoEstimado.Caption = "Peso Estimado/kg"
        Me.PesoEstimado.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.PesoEstimado.FieldName = "PesoEstimado"
        Me.PesoEstimado.Name = "PesoEstimado"
        Me.PesoEstimado.OptionsColumn.AllowEdit = False
        Me.PesoEstimado.OptionsColumn.AllowFocus = False
        Me.PesoEstimado.OptionsColumn.AllowIncrementalSearch = False
        Me.PesoEstimado.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.PesoEstimado.OptionsColumn.AllowMove = False
        Me.PesoEstimado.OptionsColumn.AllowShowHide = False
        Me.PesoEstimado.OptionsColumn.AllowSize = False
        Me.PesoEstimado.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.PesoEstimado.OptionsColumn.ReadOnly = True
        Me.PesoEstimado.OptionsFilter.AllowAutoFilter = False
        Me.PesoEstimado.OptionsFilter.AllowFilter = False
        Me.PesoEstimado.Visible = True
        Me.PesoEstimado.VisibleIndex = 8
        Me.PesoEstimado.Width = 100
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.MaxLength = 49
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'PesoStep1
        '
        Me.PesoStep1.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PesoStep1.AppearanceCell.Options.UseBackColor = True
        Me.PesoStep1.Caption = "D1"
        Me.PesoStep1.FieldName = "PesoStep1"
        Me.PesoStep1.Name = "PesoStep1"
        Me.PesoStep1.OptionsColumn.AllowEdit = False
        Me.PesoStep1.OptionsColumn.AllowFocus = False
        Me.PesoStep1.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.PesoStep1.OptionsColumn.AllowIncrementalSearch = False
        Me.PesoStep1.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.PesoStep1.OptionsColumn.AllowMove = False
        Me.PesoStep1.OptionsColumn.AllowShowHide = False
        Me.PesoStep1.OptionsColumn.AllowSize = False
        Me.PesoStep1.OptionsColumn.ReadOnly = True
        Me.PesoStep1.Visible = True
        Me.PesoStep1.VisibleIndex = 0
        Me.PesoStep1.Width = 50
        '
        'PesoStep2
        '
        Me.PesoStep2.Caption = "Cald. OS"
        Me.PesoStep2.ColumnEdit = Me.repItmBtnEd_Designacao
        Me.PesoStep2.FieldName = "Cald. OS"
        Me.PesoStep2.Name = "PesoStep2"
        Me.PesoStep2.Visible = True
        Me.PesoStep2.VisibleIndex = 9
        Me.PesoStep2.Width = 90
        '
        'OperacaoMontagem
        '
        Me.OperacaoMontagem.Caption = "Cald. DL"
        Me.OperacaoMontagem.ColumnEdit = Me.TIRep
        Me.OperacaoMontagem.FieldName = "Cald. DL"
        Me.OperacaoMontagem.Name = "OperacaoMontagem"
        Me.OperacaoMontagem.Visible = True
        Me.OperacaoMontagem.VisibleIndex = 10
        Me.OperacaoMontagem.Width = 90
        '
        'LinhasSelecionados
        '
        Me.LinhasSelecionados.Caption = "Linhas Sel."
        Me.LinhasSelecionados.ColumnEdit = Me.RepItmBtnEd_SelecionaLinhas
        Me.LinhasSelecionados.FieldName = "Linhas Sel."
        Me.LinhasSelecionados.Name = "LinhasSelecionados"
        Me.LinhasSelecionados.Visible = True
        Me.LinhasSelecionados.VisibleIndex = 11
        Me.LinhasSelecionados.Width = 90
        '
        'RepItmBtnEd_SelecionaLinhas
        '
        Me.RepItmBtnEd_SelecionaLinhas.AutoHeight = False
        Me.RepItmBtnEd_SelecionaLinhas.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepItmBtnEd_SelecionaLinhas.MaxLength = 10
        Me.RepItmBtnEd_SelecionaLinhas.Name = "RepItmBtnEd_SelecionaLinhas"
        '
        'GB_InfoPessoal
        '
        Me.GB_InfoPessoal.AutoSize = True
        Me.GB_InfoPessoal.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_InfoPessoal.Location = New System.Drawing.Point(16, 40)
        Me.GB_InfoPessoal.Name = "GB_InfoPessoal"
        Me.GB_InfoPessoal.Size = New System.Drawing.Size(0, 18)
        Me.GB_InfoPessoal.TabIndex = 46
        '
        'gpBox_Chave
        '
        Me.gpBox_Chave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpBox_Chave.Controls.Add(Me.PrilazaBx_MarcaAll)
        Me.gpBox_Chave.Controls.Add(Me.lbl_NrLinhas)
        Me.gpBox_Chave.Controls.Add(Me.pb_Progress)
        Me.gpBox_Chave.Controls.Add(Me.LstBx_ToDestiny)
        Me.gpBox_Chave.Location = New System.Drawing.Point(0, 340)
        Me.gpBox_Chave.Name = "gpBox_Chave"
        Me.gpBox_Chave.Size = New System.Drawing.Size(782, 77)
        Me.gpBox_Chave.TabIndex = 43
        '
        'PrilazaBx_MarcaAll
        '
        Me.PrilazaBx_MarcaAll.Checked = True
        Me.PrilazaBx_MarcaAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PrilazaBx_MarcaAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrilazaBx_MarcaAll.Location = New System.Drawing.Point(8, 31)
        Me.PrilazaBx_MarcaAll.Name = "PrilazaBx_MarcaAll"
        Me.PrilazaBx_MarcaAll.Size = New System.Drawing.Size(104, 24)
        Me.PrilazaBx_MarcaAll.TabIndex = 74
        Me.PrilazaBx_MarcaAll.Text = "Marcar Todos"
        '
        'lbl_NrLinhas
        '
        Me.lbl_NrLinhas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_NrLinhas.ForeColor = System.Drawing.Color.Navy
        Me.lbl_NrLinhas.Location = New System.Drawing.Point(248, 61)
        Me.lbl_NrLinhas.Name = "lbl_NrLinhas"
        Me.lbl_NrLinhas.Size = New System.Drawing.Size(254, 16)
        Me.lbl_NrLinhas.TabIndex = 73
        Me.lbl_NrLinhas.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbl_NrLinhas.Visible = False
        '
        'pb_Progress
        '
        Me.pb_Progress.Location = New System.Drawing.Point(265, 39)
        Me.pb_Progress.Name = "pb_Progress"
        Me.pb_Progress.Size = New System.Drawing.Size(248, 16)
        Me.pb_Progress.TabIndex = 70
        Me.pb_Progress.Visible = False
        '
        'LstBx_ToDestiny
        '
        Me.LstBx_ToDestiny.Items.AddRange(New Object() {Global.Microsoft.VisualBasic.ChrW(9633), Global.Microsoft.VisualBasic.ChrW(8730), Global.Microsoft.VisualBasic.ChrW(215), Global.System.Char.ConvertFromUtf32(120519), Global.Microsoft.VisualBasic.ChrW(12288), Global.Microsoft.VisualBasic.ChrW(8711), Global.Microsoft.VisualBasic.ChrW(8759), Global.Microsoft.VisualBasic.ChrW(9472), Global.Microsoft.VisualBasic.ChrW(10004), Global.Microsoft.VisualBasic.ChrW(9744), Global.Microsoft.VisualBasic.ChrW(9608), Global.Microsoft.VisualBasic.ChrW(12582), Global.System.Char.ConvertFromUtf32(120505), Global.Microsoft.VisualBasic.ChrW(7968)})
        Me.LstBx_ToDestiny.Location = New System.Drawing.Point(8, 32)
        Me.LstBx_ToDestiny.Name = "LstBx_ToDestiny"
        Me.LstBx_ToDestiny.Size = New System.Drawing.Size(56, 17)
        Me.LstBx_ToDestiny.TabIndex = 68
        Me.LstBx_ToDestiny.Visible = False
        '
        'LstBx_FromOri
        '
        Me.LstBx_FromOri.Items.AddRange(New Object() {Global.Microsoft.VisualBasic.ChrW(9633), Global.Microsoft.VisualBasic.ChrW(8730), Global.Microsoft.VisualBasic.ChrW(215), Global.System.Char.ConvertFromUtf32(120519), Global.Microsoft.VisualBasic.ChrW(12288), Global.Microsoft.VisualBasic.ChrW(8711), Global.Microsoft.VisualBasic.ChrW(8759), Global.Microsoft.VisualBasic.ChrW(9472), Global.Microsoft.VisualBasic.ChrW(10004), Global.Microsoft.VisualBasic.ChrW(9744), Global.Microsoft.VisualBasic.ChrW(9608), Global.Microsoft.VisualBasic.ChrW(12582), Global.System.Char.ConvertFromUtf32(120505), Global.Microsoft.VisualBasic.ChrW(7968)})
        Me.LstBx_FromOri.Location = New System.Drawing.Point(8, 440)
        Me.LstBx_FromOri.Name = "LstBx_FromOri"
        Me.LstBx_FromOri.Size = New System.Drawing.Size(56, 17)
        Me.LstBx_FromOri.TabIndex = 56
        Me.LstBx_FromOri.Visible = False
        '
        'RibbonPage_RibbonPage1
        '
        Me.RibbonPage_RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup_Group1, Me.RibbonPageGroup_Group4})
        Me.RibbonPage_RibbonPage1.Name = "RibbonPage_RibbonPage1"
        Me.RibbonPage_RibbonPage1.Text = "RibbonPage1"
        '
        'RibbonPageGroup_Group1
        '
        Me.RibbonPageGroup_Group1.ItemLinks.Add(Me.ToolBarButton_Adcionar)
        Me.RibbonPageGroup_Group1.Name = "RibbonPageGroup_Group1"
        Me.RibbonPageGroup_Group1.Text = "Nova Linha"
        '
        'ToolBarButton_Adcionar
        '
        Me.ToolBarButton_Adcionar.Caption = "Inserir"
        Me.ToolBarButton_Adcionar.Id = 8
        Me.ToolBarButton_Adcionar.LargeImageIndex = 6
        Me.ToolBarButton_Adcionar.Name = "ToolBarButton_Adcionar"
        '
        'RibbonPageGroup_Group4
        '
        Me.RibbonPageGroup_Group4.ItemLinks.Add(Me.ToolBarButton_Remover)
        Me.RibbonPageGroup_Group4.Name = "RibbonPageGroup_Group4"
        Me.RibbonPageGroup_Group4.Text = "RibbonPage1"
        Me.RibbonPageGroup_Group4.Visible = False
        '
        'ToolBarButton_Remover
        '
        Me.ToolBarButton_Remover.Caption = "Remover Linha(s)"
        Me.ToolBarButton_Remover.Enabled = False
        Me.ToolBarButton_Remover.Id = 11
        Me.ToolBarButton_Remover.LargeImageIndex = 4
        Me.ToolBarButton_Remover.Name = "ToolBarButton_Remover"
        Me.ToolBarButton_Remover.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'GeneralImageCollection
        '
        Me.GeneralImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GeneralImageCollection.ImageStream = CType(resources.GetObject("GeneralImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralImageCollection.Images.SetKeyName(0, "Approval_32x32.png")
        Me.GeneralImageCollection.Images.SetKeyName(1, "Reject_32x32.png")
        Me.GeneralImageCollection.Images.SetKeyName(2, "Print_32x32.png")
        Me.GeneralImageCollection.Images.SetKeyName(3, "Help_32x32.png")
        Me.GeneralImageCollection.Images.SetKeyName(4, "Delete_32x32.png")
        Me.GeneralImageCollection.Images.SetKeyName(5, "New_32x32.png")
        Me.GeneralImageCollection.Images.SetKeyName(6, "ExportTo_32x32.png")
        '
        'EmptySpaceMenuContextStrip
        '
        Me.EmptySpaceMenuContextStrip.Name = "EmptySpaceMenuContextStrip"
        Me.EmptySpaceMenuContextStrip.Size = New System.Drawing.Size(61, 4)
        '
        'xEBC340010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC340010"
        Me.Text = "Selecção de Equipamentos"
        Me.UrlDocumentation = "/Components/9_EBOOK/4_EBOOK_PERFURACAO/2_Perfuracao_e_Selecao/"
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.ClientPanel, 0)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel39.ResumeLayout(False)
        Me.Panel39.PerformLayout()
        CType(Me.InsertContendorGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InsertContendorGroup.ResumeLayout(False)
        CType(Me.ViewGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repItmBtnEd_Designacao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repItmTxtEd_TagSOV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TIRep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repItmPrilaza_Selecao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repItmBtnEd_ContentorM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepItmTxt_PesoLiquido, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepItmBtnEd_SelecionaLinhas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gpBox_Chave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpBox_Chave.ResumeLayout(False)
        CType(Me.GeneralImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel39 As System.Windows.Forms.Panel
    Friend WithEvents lbl_GridneLinhas As System.Windows.Forms.Label
    Friend WithEvents InsertContendorGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ViewGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView6 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Designacao As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repItmBtnEd_Designacao As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents TagWork As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TagSOV As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repItmTxtEd_TagSOV As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents TI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TIRep As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents TipoContentor As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repItmPrilaza_Selecao As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents NumeroMateriais As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repItmBtnEd_ContentorM As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents PesoBruto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepItmTxt_PesoLiquido As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents PesoEstimado As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents PesoStep1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PesoStep2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents OperacaoMontagem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LinhasSelecionados As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepItmBtnEd_SelecionaLinhas As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GB_InfoPessoal As System.Windows.Forms.Label
    Friend WithEvents gpBox_Chave As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PrilazaBx_MarcaAll As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_NrLinhas As System.Windows.Forms.Label
    Friend WithEvents pb_Progress As System.Windows.Forms.ProgressBar
    Friend WithEvents LstBx_ToDestiny As System.Windows.Forms.ListBox
    Friend WithEvents LstBx_FromOri As System.Windows.Forms.ListBox
    Friend WithEvents RibbonPage_RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup_Group1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ToolBarButton_Adcionar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup_Group4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ToolBarButton_Remover As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GeneralImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents waitFrm As DevExpress.XtraSplashScreen.SplashScreenManager
    Friend WithEvents EmptySpaceMenuContextStrip As System.Windows.Forms.ContextMenuStrip
End Class
End Namespace
