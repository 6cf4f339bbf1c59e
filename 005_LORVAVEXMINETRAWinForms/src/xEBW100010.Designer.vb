Partial Class xEBW100010
   Inherits eBookGeneralRibbonForm

   'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
   'Può essere modificata utilizzando il designer di Windows Form.  
   'Non modificarla nell'editor del codice.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBW100010))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.AddressColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ExtenderTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.DescrizioneColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ExtenderTreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.UtenteDigitaleColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ExtenderTreeListColumn2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.DescrizioneColumn2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ExtenderTreeListColumn3 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.WizardControl = New DevExpress.XtraWizard.WizardControl()
        Me.WelcomeWizardPage1 = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.IntroTextBox = New DevExpress.XtraEditors.MemoEdit()
        Me.SelectSoggettoWizardPage1 = New DevExpress.XtraWizard.WizardPage()
        Me.SoggettoGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ProgressRelazioniRapporto3WizardPage1 = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.IntroProgressTextBox = New DevExpress.XtraEditors.MemoEdit()
        Me.ProgressWizardPage2 = New DevExpress.XtraWizard.WizardPage()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.AttributoCheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.TreeList5 = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn7 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn8 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeList3 = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SoggettoConRelazioneWizardPage2 = New DevExpress.XtraWizard.WizardPage()
        Me.LayoutControl4 = New DevExpress.XtraLayout.LayoutControl()
        Me.AttributoCheckEdit4 = New DevExpress.XtraEditors.CheckEdit()
        Me.TreeList8 = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn11 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn12 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeList7 = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn9 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn10 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SelectRelazioneWizardPage3 = New DevExpress.XtraWizard.WizardPage()
        Me.RelazioneGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemProgressBar2 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.SceltaPercorsoWizardPage4 = New DevExpress.XtraWizard.WizardPage()
        Me.DescrizioneCustomPageMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WizardControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardControl.SuspendLayout()
        Me.WelcomeWizardPage1.SuspendLayout()
        CType(Me.IntroTextBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SelectSoggettoWizardPage1.SuspendLayout()
        CType(Me.SoggettoGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProgressRelazioniRapporto3WizardPage1.SuspendLayout()
        CType(Me.IntroProgressTextBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProgressWizardPage2.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.AttributoCheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeList5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeList3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SoggettoConRelazioneWizardPage2.SuspendLayout()
        CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl4.SuspendLayout()
        CType(Me.AttributoCheckEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeList8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeList7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SelectRelazioneWizardPage3.SuspendLayout()
        CType(Me.RelazioneGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SceltaPercorsoWizardPage4.SuspendLayout()
        CType(Me.DescrizioneCustomPageMemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(800, 58)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.WizardControl)
        Me.ClientPanel.Size = New System.Drawing.Size(800, 419)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Ok_16x16.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Cancel_16x16.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Delete_16x16.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "ChecklistReport.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "MultiSelection.ico")
        '
        'AddressColumn
        '
        Me.AddressColumn.Caption = "Codice Loc. Univ."
        Me.AddressColumn.FieldName = "comuni.codice_istat"
        Me.AddressColumn.Name = "ComuneCodiceIstatTreeListColumn"
        Me.AddressColumn.Visible = True
        Me.AddressColumn.VisibleIndex = 0
        '
        'ExtenderTreeListColumn
        '
        Me.ExtenderTreeListColumn.Caption = "Descrizione"
        Me.ExtenderTreeListColumn.FieldName = "comuni.descri"
        Me.ExtenderTreeListColumn.Name = "ComuneDescriTreeListColumn"
        '
        'DescrizioneColumn
        '
        Me.DescrizioneColumn.Caption = "Codice Loc. Univ."
        Me.DescrizioneColumn.FieldName = "comuni.codice_istat"
        Me.DescrizioneColumn.Name = "ComuneCodiceIstatDaTreeListColumn1"
        Me.DescrizioneColumn.Visible = True
        Me.DescrizioneColumn.VisibleIndex = 0
        '
        'ExtenderTreeListColumn1
        '
        Me.ExtenderTreeListColumn1.Caption = "Descrizione"
        Me.ExtenderTreeListColumn1.FieldName = "relazioni_soggetto.desc_rel"
        Me.ExtenderTreeListColumn1.Name = "ComuneDescriDaTreeListColumn2"
        '
        'UtenteDigitaleColumn
        '
        Me.UtenteDigitaleColumn.Caption = "Codice Loc. Univ."
        Me.UtenteDigitaleColumn.FieldName = "comuni.codice_istat"
        Me.UtenteDigitaleColumn.Name = "UtenteDigitaleColumn"
        Me.UtenteDigitaleColumn.Visible = True
        Me.UtenteDigitaleColumn.VisibleIndex = 0
        '
        'ExtenderTreeListColumn2
        '
        Me.ExtenderTreeListColumn2.Caption = "Descrizione"
        Me.ExtenderTreeListColumn2.FieldName = "Descrizione"
        Me.ExtenderTreeListColumn2.Name = "ExtenderTreeListColumn2"
        '
        'DescrizioneColumn2
        '
        Me.DescrizioneColumn2.Caption = "Codice Loc. Univ."
        Me.DescrizioneColumn2.FieldName = "comuni.codice_istat"
        Me.DescrizioneColumn2.Name = "DescrizioneColumn2"
        Me.DescrizioneColumn2.Visible = True
        Me.DescrizioneColumn2.VisibleIndex = 0
        '
        'ExtenderTreeListColumn3
        '
        Me.ExtenderTreeListColumn3.Caption = "Descrizione"
        Me.ExtenderTreeListColumn3.FieldName = "Descrizione"
        Me.ExtenderTreeListColumn3.Name = "ExtenderTreeListColumn3"
        '
        'WizardControl
        '
        Me.WizardControl.AllowHtmlText = True
        Me.WizardControl.Controls.Add(Me.WelcomeWizardPage1)
        Me.WizardControl.Controls.Add(Me.SelectSoggettoWizardPage1)
        Me.WizardControl.Controls.Add(Me.ProgressRelazioniRapporto3WizardPage1)
        Me.WizardControl.Controls.Add(Me.ProgressWizardPage2)
        Me.WizardControl.Controls.Add(Me.SoggettoConRelazioneWizardPage2)
        Me.WizardControl.Controls.Add(Me.SelectRelazioneWizardPage3)
        Me.WizardControl.Controls.Add(Me.SceltaPercorsoWizardPage4)
        Me.WizardControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl.Name = "WizardControl"
        Me.WizardControl.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomeWizardPage1, Me.SelectSoggettoWizardPage1, Me.SoggettoConRelazioneWizardPage2, Me.ProgressWizardPage2, Me.SceltaPercorsoWizardPage4, Me.SelectRelazioneWizardPage3, Me.ProgressRelazioniRapporto3WizardPage1})
        Me.WizardControl.Size = New System.Drawing.Size(800, 419)
        Me.WizardControl.Text = "Esportazione delle relazioni fra soggetti"
        Me.WizardControl.WizardStyle = DevExpress.XtraWizard.WizardStyle.WizardAero
        '
        'WelcomeWizardPage1
        '
        Me.WelcomeWizardPage1.Controls.Add(Me.IntroTextBox)
        Me.WelcomeWizardPage1.IntroductionText = resources.GetString("WelcomeWizardPage1.IntroductionText")
        Me.WelcomeWizardPage1.Name = "WelcomeWizardPage1"
        Me.WelcomeWizardPage1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WelcomeWizardPage1.Size = New System.Drawing.Size(740, 252)
        '
        'IntroTextBox
        '
        Me.IntroTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IntroTextBox.EditValue = resources.GetString("IntroTextBox.EditValue")
        Me.IntroTextBox.Location = New System.Drawing.Point(0, 0)
        Me.IntroTextBox.MenuManager = Me.RibbonControl
        Me.IntroTextBox.Name = "IntroTextBox"
        Me.IntroTextBox.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.IntroTextBox.Properties.Appearance.Options.UseBackColor = True
        Me.IntroTextBox.Properties.ReadOnly = True
        Me.IntroTextBox.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.IntroTextBox.Size = New System.Drawing.Size(740, 252)
        Me.IntroTextBox.TabIndex = 0
        '
        'SelectSoggettoWizardPage1
        '
        Me.SelectSoggettoWizardPage1.Controls.Add(Me.SoggettoGrid)
        Me.SelectSoggettoWizardPage1.Name = "SelectSoggettoWizardPage1"
        Me.SelectSoggettoWizardPage1.Size = New System.Drawing.Size(740, 252)
        Me.SelectSoggettoWizardPage1.Text = "Scelta soggetti"
        '
        'SoggettoGrid
        '
        Me.SoggettoGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SoggettoGrid.Location = New System.Drawing.Point(0, 0)
        Me.SoggettoGrid.MainView = Me.GridView1
        Me.SoggettoGrid.MenuManager = Me.RibbonControl
        Me.SoggettoGrid.Name = "SoggettoGrid"
        Me.SoggettoGrid.Size = New System.Drawing.Size(740, 252)
        Me.SoggettoGrid.TabIndex = 0
        Me.SoggettoGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.SoggettoGrid
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsBehavior.ReadOnly = True
        Me.GridView1.OptionsFind.AlwaysVisible = True
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowViewCaption = True
        Me.GridView1.ViewCaption = "Piani programmabili / disponibili"
        '
        'ProgressRelazioniRapporto3WizardPage1
        '
        Me.ProgressRelazioniRapporto3WizardPage1.AllowBack = False
        Me.ProgressRelazioniRapporto3WizardPage1.Controls.Add(Me.IntroProgressTextBox)
        Me.ProgressRelazioniRapporto3WizardPage1.Name = "ProgressRelazioniRapporto3WizardPage1"
        Me.ProgressRelazioniRapporto3WizardPage1.Size = New System.Drawing.Size(740, 252)
        '
        'IntroProgressTextBox
        '
        Me.IntroProgressTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IntroProgressTextBox.EditValue = resources.GetString("IntroProgressTextBox.EditValue")
        Me.IntroProgressTextBox.Location = New System.Drawing.Point(0, 0)
        Me.IntroProgressTextBox.MenuManager = Me.RibbonControl
        Me.IntroProgressTextBox.Name = "IntroProgressTextBox"
        Me.IntroProgressTextBox.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.IntroProgressTextBox.Properties.Appearance.Options.UseBackColor = True
        Me.IntroProgressTextBox.Properties.ReadOnly = True
        Me.IntroProgressTextBox.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.IntroProgressTextBox.Size = New System.Drawing.Size(740, 252)
        Me.IntroProgressTextBox.TabIndex = 0
        '
        'ProgressWizardPage2
        '
        Me.ProgressWizardPage2.Controls.Add(Me.LayoutControl2)
        Me.ProgressWizardPage2.Name = "ProgressWizardPage2"
        Me.ProgressWizardPage2.Size = New System.Drawing.Size(740, 252)
        Me.ProgressWizardPage2.Text = "WizardPage2"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.AttributoCheckEdit2)
        Me.LayoutControl2.Controls.Add(Me.TreeList5)
        Me.LayoutControl2.Controls.Add(Me.TreeList3)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl2.Root = Me.LayoutControlGroup4
        Me.LayoutControl2.Size = New System.Drawing.Size(740, 252)
        Me.LayoutControl2.TabIndex = 0
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'AttributoCheckEdit2
        '
        Me.AttributoCheckEdit2.EditValue = True
        Me.AttributoCheckEdit2.Location = New System.Drawing.Point(2, 2)
        Me.AttributoCheckEdit2.MenuManager = Me.RibbonControl
        Me.AttributoCheckEdit2.Name = "AttributoCheckEdit2"
        Me.AttributoCheckEdit2.Properties.Caption = "Mostra attributi"
        Me.AttributoCheckEdit2.Size = New System.Drawing.Size(736, 20)
        Me.AttributoCheckEdit2.StyleController = Me.LayoutControl2
        Me.AttributoCheckEdit2.TabIndex = 23
        '
        'TreeList5
        '
        Me.TreeList5.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn7, Me.TreeListColumn8})
        Me.TreeList5.Cursor = System.Windows.Forms.Cursors.Default
        Me.TreeList5.Location = New System.Drawing.Point(372, 26)
        Me.TreeList5.Name = "TreeList5"
        Me.TreeList5.BeginUnboundLoad()
        Me.TreeList5.AppendNode(New Object() {"Soggetto relazionato", "comuni.descri"}, -1, 0, -1, -1)
        Me.TreeList5.AppendNode(New Object() {"<= Lingue/Materie <=", "relazioni_soggetto.desc_rel"}, 0, 1, -1, 3)
        Me.TreeList5.EndUnboundLoad()
        Me.TreeList5.OptionsBehavior.Editable = False
        Me.TreeList5.OptionsView.ShowCaption = True
        Me.TreeList5.OptionsView.ShowHorzLines = False
        Me.TreeList5.OptionsView.ShowIndicator = False
        Me.TreeList5.OptionsView.ShowVertLines = False
        Me.TreeList5.Size = New System.Drawing.Size(366, 224)
        Me.TreeList5.TabIndex = 22
        '
        'TreeListColumn7
        '
        Me.TreeListColumn7.Caption = "Codice Loc. Univ."
        Me.TreeListColumn7.FieldName = "comuni.codice_istat"
        Me.TreeListColumn7.Name = "TreeListColumn7"
        Me.TreeListColumn7.Visible = True
        Me.TreeListColumn7.VisibleIndex = 0
        '
        'TreeListColumn8
        '
        Me.TreeListColumn8.Caption = "Descrizione"
        Me.TreeListColumn8.FieldName = "comuni.descri"
        Me.TreeListColumn8.Name = "TreeListColumn8"
        '
        'TreeList3
        '
        Me.TreeList3.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn1, Me.TreeListColumn2})
        Me.TreeList3.Cursor = System.Windows.Forms.Cursors.Default
        Me.TreeList3.Location = New System.Drawing.Point(2, 26)
        Me.TreeList3.Name = "TreeList3"
        Me.TreeList3.BeginUnboundLoad()
        Me.TreeList3.AppendNode(New Object() {"Soggetto relazionato", "comuni.descri"}, -1, 0, -1, -1)
        Me.TreeList3.AppendNode(New Object() {"comuni.codice_istat", "relazioni_soggetto.desc_rel"}, 0, 1, -1, 3)
        Me.TreeList3.EndUnboundLoad()
        Me.TreeList3.OptionsBehavior.AllowRecursiveNodeChecking = True
        Me.TreeList3.OptionsBehavior.Editable = False
        Me.TreeList3.OptionsView.CheckBoxStyle = DevExpress.XtraTreeList.DefaultNodeCheckBoxStyle.Check
        Me.TreeList3.OptionsView.ShowCaption = True
        Me.TreeList3.OptionsView.ShowHorzLines = False
        Me.TreeList3.OptionsView.ShowIndicator = False
        Me.TreeList3.OptionsView.ShowVertLines = False
        Me.TreeList3.Size = New System.Drawing.Size(366, 224)
        Me.TreeList3.TabIndex = 21
        '
        'TreeListColumn1
        '
        Me.TreeListColumn1.Caption = "Codice Loc. Univ."
        Me.TreeListColumn1.FieldName = "comuni.codice_istat"
        Me.TreeListColumn1.Name = "TreeListColumn1"
        Me.TreeListColumn1.Visible = True
        Me.TreeListColumn1.VisibleIndex = 0
        '
        'TreeListColumn2
        '
        Me.TreeListColumn2.Caption = "Descrizione"
        Me.TreeListColumn2.FieldName = "relazioni_soggetto.desc_rel"
        Me.TreeListColumn2.Name = "TreeListColumn2"
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup4.GroupBordersVisible = False
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6})
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(740, 252)
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.TreeList3
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem1"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(370, 228)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.TreeList5
        Me.LayoutControlItem5.Location = New System.Drawing.Point(370, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem10"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(370, 228)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.AttributoCheckEdit2
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem11"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(740, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'SoggettoConRelazioneWizardPage2
        '
        Me.SoggettoConRelazioneWizardPage2.Controls.Add(Me.LayoutControl4)
        Me.SoggettoConRelazioneWizardPage2.Name = "SoggettoConRelazioneWizardPage2"
        Me.SoggettoConRelazioneWizardPage2.Size = New System.Drawing.Size(740, 252)
        Me.SoggettoConRelazioneWizardPage2.Text = "WizardPage2"
        '
        'LayoutControl4
        '
        Me.LayoutControl4.Controls.Add(Me.AttributoCheckEdit4)
        Me.LayoutControl4.Controls.Add(Me.TreeList8)
        Me.LayoutControl4.Controls.Add(Me.TreeList7)
        Me.LayoutControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl4.Name = "LayoutControl4"
        Me.LayoutControl4.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl4.Root = Me.LayoutControlGroup6
        Me.LayoutControl4.Size = New System.Drawing.Size(740, 252)
        Me.LayoutControl4.TabIndex = 0
        Me.LayoutControl4.Text = "LayoutControl4"
        '
        'AttributoCheckEdit4
        '
        Me.AttributoCheckEdit4.EditValue = True
        Me.AttributoCheckEdit4.Location = New System.Drawing.Point(2, 2)
        Me.AttributoCheckEdit4.MenuManager = Me.RibbonControl
        Me.AttributoCheckEdit4.Name = "AttributoCheckEdit4"
        Me.AttributoCheckEdit4.Properties.Caption = "Mostra attributi"
        Me.AttributoCheckEdit4.Size = New System.Drawing.Size(736, 20)
        Me.AttributoCheckEdit4.StyleController = Me.LayoutControl4
        Me.AttributoCheckEdit4.TabIndex = 8
        '
        'TreeList8
        '
        Me.TreeList8.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn11, Me.TreeListColumn12})
        Me.TreeList8.Cursor = System.Windows.Forms.Cursors.Default
        Me.TreeList8.Location = New System.Drawing.Point(2, 26)
        Me.TreeList8.Name = "TreeList8"
        Me.TreeList8.BeginUnboundLoad()
        Me.TreeList8.AppendNode(New Object() {"Soggetto relazionato", "Descrizione"}, -1, -1, -1, -1, System.Windows.Forms.CheckState.Checked)
        Me.TreeList8.AppendNode(New Object() {"<= Lingue/Materie <=", "relazioni_soggetto.desc_rel"}, 0, -1, -1, -1, System.Windows.Forms.CheckState.Checked)
        Me.TreeList8.EndUnboundLoad()
        Me.TreeList8.OptionsBehavior.AllowRecursiveNodeChecking = True
        Me.TreeList8.OptionsBehavior.Editable = False
        Me.TreeList8.OptionsPrint.PrintAllNodes = True
        Me.TreeList8.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.TreeList8.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.TreeList8.OptionsView.CheckBoxStyle = DevExpress.XtraTreeList.DefaultNodeCheckBoxStyle.Check
        Me.TreeList8.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.None
        Me.TreeList8.OptionsView.ShowCaption = True
        Me.TreeList8.OptionsView.ShowHorzLines = False
        Me.TreeList8.OptionsView.ShowIndicator = False
        Me.TreeList8.OptionsView.ShowTreeLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.TreeList8.OptionsView.ShowVertLines = False
        Me.TreeList8.OptionsView.TreeLineStyle = DevExpress.XtraTreeList.LineStyle.Percent50
        Me.TreeList8.Size = New System.Drawing.Size(366, 224)
        Me.TreeList8.TabIndex = 7
        '
        'TreeListColumn11
        '
        Me.TreeListColumn11.Caption = "Codice Loc. Univ."
        Me.TreeListColumn11.FieldName = "comuni.codice_istat"
        Me.TreeListColumn11.Name = "TreeListColumn11"
        Me.TreeListColumn11.Visible = True
        Me.TreeListColumn11.VisibleIndex = 0
        '
        'TreeListColumn12
        '
        Me.TreeListColumn12.Caption = "Descrizione"
        Me.TreeListColumn12.FieldName = "Descrizione"
        Me.TreeListColumn12.Name = "TreeListColumn12"
        '
        'TreeList7
        '
        Me.TreeList7.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn9, Me.TreeListColumn10})
        Me.TreeList7.Cursor = System.Windows.Forms.Cursors.Default
        Me.TreeList7.Location = New System.Drawing.Point(372, 26)
        Me.TreeList7.Name = "TreeList7"
        Me.TreeList7.BeginUnboundLoad()
        Me.TreeList7.AppendNode(New Object() {"Soggetto relazionato", "Descrizione"}, -1, 0, -1, -1)
        Me.TreeList7.AppendNode(New Object() {"<= Lingue/Materie <=", "relazioni_soggetto.desc_rel"}, 0, 1, -1, 3)
        Me.TreeList7.EndUnboundLoad()
        Me.TreeList7.OptionsBehavior.Editable = False
        Me.TreeList7.OptionsView.ShowCaption = True
        Me.TreeList7.OptionsView.ShowHorzLines = False
        Me.TreeList7.OptionsView.ShowIndicator = False
        Me.TreeList7.OptionsView.ShowVertLines = False
        Me.TreeList7.Size = New System.Drawing.Size(366, 224)
        Me.TreeList7.TabIndex = 6
        '
        'TreeListColumn9
        '
        Me.TreeListColumn9.Caption = "Codice Loc. Univ."
        Me.TreeListColumn9.FieldName = "comuni.codice_istat"
        Me.TreeListColumn9.Name = "TreeListColumn9"
        Me.TreeListColumn9.Visible = True
        Me.TreeListColumn9.VisibleIndex = 0
        '
        'TreeListColumn10
        '
        Me.TreeListColumn10.Caption = "Descrizione"
        Me.TreeListColumn10.FieldName = "Descrizione"
        Me.TreeListColumn10.Name = "TreeListColumn10"
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup6.GroupBordersVisible = False
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10})
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(740, 252)
        Me.LayoutControlGroup6.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.TreeList7
        Me.LayoutControlItem8.Location = New System.Drawing.Point(370, 24)
        Me.LayoutControlItem8.Name = "LayoutControlItem3"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(370, 228)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.TreeList8
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem9.Name = "LayoutControlItem4"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(370, 228)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.AttributoCheckEdit4
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem11"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(740, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'SelectRelazioneWizardPage3
        '
        Me.SelectRelazioneWizardPage3.AllowBack = False
        Me.SelectRelazioneWizardPage3.Controls.Add(Me.RelazioneGrid)
        Me.SelectRelazioneWizardPage3.Name = "SelectRelazioneWizardPage3"
        Me.SelectRelazioneWizardPage3.Size = New System.Drawing.Size(740, 252)
        Me.SelectRelazioneWizardPage3.Text = "Scelta relazione"
        '
        'RelazioneGrid
        '
        Me.RelazioneGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RelazioneGrid.Location = New System.Drawing.Point(0, 0)
        Me.RelazioneGrid.MainView = Me.GridView2
        Me.RelazioneGrid.MenuManager = Me.RibbonControl
        Me.RelazioneGrid.Name = "RelazioneGrid"
        Me.RelazioneGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1, Me.RepositoryItemProgressBar2})
        Me.RelazioneGrid.Size = New System.Drawing.Size(740, 252)
        Me.RelazioneGrid.TabIndex = 0
        Me.RelazioneGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5})
        Me.GridView2.GridControl = Me.RelazioneGrid
        Me.GridView2.GroupCount = 1
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.Editable = False
        Me.GridView2.OptionsBehavior.ReadOnly = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView2.OptionsView.ShowViewCaption = True
        Me.GridView2.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn2, DevExpress.Data.ColumnSortOrder.Ascending)})
        Me.GridView2.ViewCaption = "Relazioni utilizzabile nell'esportazione dati"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "CheckBox"
        Me.GridColumn1.FieldName = "CheckBox"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 45
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "id_relazione"
        Me.GridColumn2.FieldName = "id_relazione"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Descrizione legami tra soggetti"
        Me.GridColumn3.FieldName = "desc_rel"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        Me.GridColumn3.Width = 292
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Percorso"
        Me.GridColumn4.ColumnEdit = Me.RepositoryItemProgressBar2
        Me.GridColumn4.FieldName = "Percorso"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        Me.GridColumn4.Width = 136
        '
        'RepositoryItemProgressBar2
        '
        Me.RepositoryItemProgressBar2.Name = "RepositoryItemProgressBar1"
        Me.RepositoryItemProgressBar2.ReadOnly = True
        Me.RepositoryItemProgressBar2.ShowTitle = True
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "note_descr"
        Me.GridColumn5.FieldName = "note_descr"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 3
        Me.GridColumn5.Width = 227
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, String.Empty, Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.RepositoryItemButtonEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'SceltaPercorsoWizardPage4
        '
        Me.SceltaPercorsoWizardPage4.Controls.Add(Me.DescrizioneCustomPageMemoEdit)
        Me.SceltaPercorsoWizardPage4.Name = "SceltaPercorsoWizardPage4"
        Me.SceltaPercorsoWizardPage4.Size = New System.Drawing.Size(740, 252)
        Me.SceltaPercorsoWizardPage4.Text = "Descrizione relazione"
        '
        'DescrizioneCustomPageMemoEdit
        '
        Me.DescrizioneCustomPageMemoEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DescrizioneCustomPageMemoEdit.EditValue = resources.GetString("DescrizioneCustomPageMemoEdit.EditValue")
        Me.DescrizioneCustomPageMemoEdit.Location = New System.Drawing.Point(0, 0)
        Me.DescrizioneCustomPageMemoEdit.MenuManager = Me.RibbonControl
        Me.DescrizioneCustomPageMemoEdit.Name = "DescrizioneCustomPageMemoEdit"
        Me.DescrizioneCustomPageMemoEdit.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.DescrizioneCustomPageMemoEdit.Properties.Appearance.Options.UseBackColor = True
        Me.DescrizioneCustomPageMemoEdit.Properties.ReadOnly = True
        Me.DescrizioneCustomPageMemoEdit.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DescrizioneCustomPageMemoEdit.Size = New System.Drawing.Size(740, 252)
        Me.DescrizioneCustomPageMemoEdit.TabIndex = 0
        '
        'The pages of the menu and ribbon copy (xEBW100010.vb), after the welcome page
        '
        Me.btn_SelectProjects = New DevExpress.XtraWizard.WizardPage()
        Me.cmbListaProyectos = New DevExpress.XtraGrid.GridControl()
        Me.ContractorGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btn_Export = New DevExpress.XtraWizard.WizardPage()
        Me.grvProjectsTreeList = New DevExpress.XtraTreeList.TreeList()
        Me.grvTreeListProjects = New DevExpress.XtraTreeList.TreeList()
        Me.grvProjectsTreeList_des = New DevExpress.XtraTreeList.TreeList()
        Me.grvTreeListProjects_des = New DevExpress.XtraTreeList.TreeList()
        Me.leFilterProjects = New DevExpress.XtraLayout.LayoutControlItem()
        Me.liFilterProjects = New DevExpress.XtraLayout.LayoutControlItem()
        Me.btn_Execute = New DevExpress.XtraWizard.WizardPage()
        Me.prilazaComponentesExportarWizard = New DevExpress.XtraEditors.CheckEdit()
        Me.prilazaCarpetasAnexasExportarWizard = New DevExpress.XtraEditors.CheckEdit()
        Me.WizExcuteExport = New DevExpress.XtraWizard.WizardPage()
        Me.grdReportResume = New DevExpress.XtraGrid.GridControl()
        Me.grvReportResume = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.WizardPage2 = New DevExpress.XtraWizard.WizardPage()
        Me.cmbListaProyectos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbListaProyectos.MainView = Me.ContractorGridView
        Me.cmbListaProyectos.Name = "cmbListaProyectos"
        Me.ContractorGridView.GridControl = Me.cmbListaProyectos
        Me.ContractorGridView.Name = "ContractorGridView"
        Me.ContractorGridView.OptionsSelection.MultiSelect = True
        Me.btn_SelectProjects.Controls.Add(Me.cmbListaProyectos)
        Me.btn_SelectProjects.Name = "btn_SelectProjects"
        Me.btn_SelectProjects.Text = "Proyectos destino"
        Me.grvProjectsTreeList.Name = "grvProjectsTreeList"
        Me.grvProjectsTreeList.OptionsView.ShowCheckBoxes = True
        Me.grvTreeListProjects.Name = "grvTreeListProjects"
        Me.grvTreeListProjects.OptionsView.ShowCheckBoxes = True
        Me.grvProjectsTreeList_des.Name = "grvProjectsTreeList_des"
        Me.grvTreeListProjects_des.Name = "grvTreeListProjects_des"
        For Each Tree As DevExpress.XtraTreeList.TreeList In New DevExpress.XtraTreeList.TreeList() {Me.grvTreeListProjects_des, Me.grvProjectsTreeList_des, Me.grvTreeListProjects, Me.grvProjectsTreeList}
            Tree.Dock = System.Windows.Forms.DockStyle.Left
            Tree.Width = 185
            Me.btn_Export.Controls.Add(Tree)
        Next
        Me.leFilterProjects.Name = "leFilterProjects"
        Me.liFilterProjects.Name = "liFilterProjects"
        Me.btn_Export.Name = "btn_Export"
        Me.btn_Export.Text = "Menús y ribbon"
        Me.prilazaComponentesExportarWizard.Dock = System.Windows.Forms.DockStyle.Top
        Me.prilazaComponentesExportarWizard.Name = "prilazaComponentesExportarWizard"
        Me.prilazaComponentesExportarWizard.Properties.Caption = "Componentes"
        Me.prilazaCarpetasAnexasExportarWizard.Dock = System.Windows.Forms.DockStyle.Top
        Me.prilazaCarpetasAnexasExportarWizard.Name = "prilazaCarpetasAnexasExportarWizard"
        Me.prilazaCarpetasAnexasExportarWizard.Properties.Caption = "Carpetas anexas"
        Me.btn_Execute.Controls.Add(Me.prilazaCarpetasAnexasExportarWizard)
        Me.btn_Execute.Controls.Add(Me.prilazaComponentesExportarWizard)
        Me.btn_Execute.Name = "btn_Execute"
        Me.btn_Execute.Text = "Ejecutar"
        Me.grdReportResume.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdReportResume.MainView = Me.grvReportResume
        Me.grdReportResume.Name = "grdReportResume"
        Me.grvReportResume.GridControl = Me.grdReportResume
        Me.grvReportResume.Name = "grvReportResume"
        Me.WizExcuteExport.Controls.Add(Me.grdReportResume)
        Me.WizExcuteExport.Name = "WizExcuteExport"
        Me.WizExcuteExport.Text = "Resumen"
        Me.WizardPage2.Name = "WizardPage2"
        Me.WizardPage2.Text = "Fin"
        Me.WizardControl.Pages.Insert(1, Me.WizardPage2)
        Me.WizardControl.Pages.Insert(1, Me.WizExcuteExport)
        Me.WizardControl.Pages.Insert(1, Me.btn_Execute)
        Me.WizardControl.Pages.Insert(1, Me.btn_Export)
        Me.WizardControl.Pages.Insert(1, Me.btn_SelectProjects)
        '
        'xEBW100010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 501)
        Me.IconOptions.Icon = CType(resources.GetObject("xEBW100010.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "xEBW100010"
        Me.Text = "Esportazioni One Shot"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WizardControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardControl.ResumeLayout(False)
        Me.WelcomeWizardPage1.ResumeLayout(False)
        CType(Me.IntroTextBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SelectSoggettoWizardPage1.ResumeLayout(False)
        CType(Me.SoggettoGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProgressRelazioniRapporto3WizardPage1.ResumeLayout(False)
        CType(Me.IntroProgressTextBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProgressWizardPage2.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.AttributoCheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeList5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeList3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SoggettoConRelazioneWizardPage2.ResumeLayout(False)
        CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl4.ResumeLayout(False)
        CType(Me.AttributoCheckEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeList8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeList7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SelectRelazioneWizardPage3.ResumeLayout(False)
        CType(Me.RelazioneGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SceltaPercorsoWizardPage4.ResumeLayout(False)
        CType(Me.DescrizioneCustomPageMemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AddressColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ExtenderTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents DescrizioneColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ExtenderTreeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents UtenteDigitaleColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ExtenderTreeListColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents DescrizioneColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ExtenderTreeListColumn3 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents WizardControl As DevExpress.XtraWizard.WizardControl
    Friend WithEvents IntroTextBox As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents SelectSoggettoWizardPage1 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents SoggettoGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents ProgressRelazioniRapporto3WizardPage1 As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents IntroProgressTextBox As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents ProgressWizardPage2 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents AttributoCheckEdit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TreeList5 As DevExpress.XtraTreeList.TreeList
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SoggettoConRelazioneWizardPage2 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents LayoutControl4 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents AttributoCheckEdit4 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TreeList8 As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn11 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn12 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeList7 As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn9 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeListColumn10 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SelectRelazioneWizardPage3 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents RelazioneGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemProgressBar2 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents SceltaPercorsoWizardPage4 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents DescrizioneCustomPageMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents btn_SelectProjects As DevExpress.XtraWizard.WizardPage
    Friend WithEvents cmbListaProyectos As DevExpress.XtraGrid.GridControl
    Friend WithEvents ContractorGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btn_Export As DevExpress.XtraWizard.WizardPage
    Friend WithEvents grvProjectsTreeList As DevExpress.XtraTreeList.TreeList
    Friend WithEvents grvTreeListProjects As DevExpress.XtraTreeList.TreeList
    Friend WithEvents grvProjectsTreeList_des As DevExpress.XtraTreeList.TreeList
    Friend WithEvents grvTreeListProjects_des As DevExpress.XtraTreeList.TreeList
    Friend WithEvents leFilterProjects As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents liFilterProjects As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents prilazaComponentesExportarWizard As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents prilazaCarpetasAnexasExportarWizard As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents WizExcuteExport As DevExpress.XtraWizard.WizardPage
    Friend WithEvents grdReportResume As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvReportResume As DevExpress.XtraGrid.Views.Grid.GridView
End Class
