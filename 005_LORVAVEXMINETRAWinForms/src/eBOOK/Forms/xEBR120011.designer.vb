Namespace eBook.Forms
Partial Class xEBR120011
    Inherits eBookGeneralRibbonForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBR120011))
        SuperToolTip1 = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip18ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ToolTipItem4 = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        ToolTipTitleItem13 = New DevExpress.Utils.ToolTipTitleItem()
        Me.WizardControl = New DevExpress.XtraWizard.WizardControl()
        Me.WizardPageInicio = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.WizardPage2 = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.SelectBookXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.SelectBookXtraUserControl()
        Me.TreeList2 = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn3 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn4 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeList1 = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.WizardPageFinalizar = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.WizardPageRelacionados = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.BookRelationsXtraUserControl = New LORVAVEX.MINETRA.WinForms.eBook.Controls.BookRelationsXtraUserControl()
        Me.WizardPageFiltersCriteria = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.BuildFiltersXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BuildFiltersXtraUserControl()
        Me.WizardPageCaracters = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GridControl3 = New DevExpress.XtraGrid.GridControl()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButtonPCTodos = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButtonPCUno = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButtonRCTodos = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButtonRCUno = New DevExpress.XtraEditors.SimpleButton()
        Me.WizardPageObservation = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.WizardPage1 = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControlResponsable = New DevExpress.XtraGrid.GridControl()
        Me.GridViewResponsable = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.WizardPage3 = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.DateEditFechaGeneracion = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEditApartirFecha = New DevExpress.XtraEditors.CheckEdit()
        Me.DateEditFechaPublicacion = New DevExpress.XtraEditors.TextEdit()
        Me.SimpleButtonRevisionEstadosRelacionados = New DevExpress.XtraEditors.SimpleButton()
        Me.TextEditVersion = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ReportsDataSet1 = New ReportsDataSet()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WizardControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardControl.SuspendLayout()
        Me.WizardPage2.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.TreeList2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPageRelacionados.SuspendLayout()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        Me.WizardPageFiltersCriteria.SuspendLayout()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        Me.WizardPageCaracters.SuspendLayout()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl7.SuspendLayout()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.WizardPageObservation.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GridControlResponsable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewResponsable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage3.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.DateEditFechaGeneracion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditApartirFecha.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEditFechaPublicacion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEditVersion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportsDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(788, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.WizardControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(788, 499)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "UserGroup_Table.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "UserGroup_Relationship.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "UserGroup_Rights.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "UserGroup_Filter.png")
        '
        'WizardControl
        '
        Me.WizardControl.CancelText = "Cancelar"
        Me.WizardControl.Controls.Add(Me.WizardPageInicio)
        Me.WizardControl.Controls.Add(Me.WizardPage2)
        Me.WizardControl.Controls.Add(Me.WizardPageFinalizar)
        Me.WizardControl.Controls.Add(Me.WizardPageRelacionados)
        Me.WizardControl.Controls.Add(Me.WizardPageFiltersCriteria)
        Me.WizardControl.Controls.Add(Me.WizardPageCaracters)
        Me.WizardControl.Controls.Add(Me.WizardPageObservation)
        Me.WizardControl.Controls.Add(Me.WizardPage1)
        Me.WizardControl.Controls.Add(Me.WizardPage3)
        Me.WizardControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl.HeaderImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.DocumentAdd_Blanco32
        Me.WizardControl.HelpText = "Generar Documento [Versión eBook]"
        Me.WizardControl.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.DocumentResource
        Me.WizardControl.ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.WizardControl.Location = New System.Drawing.Point(0, 0)
        Me.WizardControl.Name = "WizardControl"
        Me.WizardControl.NextText = "Siguiente"
        Me.WizardControl.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WizardPageInicio, Me.WizardPage2, Me.WizardPageRelacionados, Me.WizardPageFiltersCriteria, Me.WizardPageCaracters, Me.WizardPageObservation, Me.WizardPage1, Me.WizardPage3, Me.WizardPageFinalizar})
        Me.WizardControl.PreviousText = "Anterior"
        Me.WizardControl.Size = New System.Drawing.Size(788, 499)
        Me.WizardControl.Text = "Edición de Libros"
        Me.WizardControl.TitleImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.DocumentAdd_Blanco32
        '
        'WizardPageInicio
        '
        Me.WizardPageInicio.IntroductionText = resources.GetString("WizardPageInicio.IntroductionText")
        Me.WizardPageInicio.Name = "WizardPageInicio"
        Me.WizardPageInicio.Size = New System.Drawing.Size(571, 366)
        Me.WizardPageInicio.Text = "Bienvenido a la generación de nuevas guías "
        '
        'WizardPage2
        '
        Me.WizardPage2.Controls.Add(Me.GroupControl3)
        Me.WizardPage2.DescriptionText = "Organización de archivos adjuntos del proyecto"
        Me.WizardPage2.Name = "WizardPage2"
        Me.WizardPage2.Size = New System.Drawing.Size(756, 354)
        Me.WizardPage2.Text = "Archivos Adjuntos"
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.LayoutControl1)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(756, 354)
        Me.GroupControl3.TabIndex = 0
        Me.GroupControl3.Text = "Organización de Adjuntos"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.SelectBookXtraUserControl1)
        Me.LayoutControl1.Controls.Add(Me.TreeList2)
        Me.LayoutControl1.Controls.Add(Me.TreeList1)
        Me.LayoutControl1.Controls.Add(Me.SimpleButton2)
        Me.LayoutControl1.Controls.Add(Me.SimpleButton3)
        Me.LayoutControl1.Controls.Add(Me.SimpleButton1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 21)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(280, 148, 250, 350)
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(752, 331)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'SelectBookXtraUserControl1
        '
        Me.SelectBookXtraUserControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.SelectBookXtraUserControl1.Location = New System.Drawing.Point(12, 12)
        Me.SelectBookXtraUserControl1.Name = "SelectBookXtraUserControl1"
        Me.SelectBookXtraUserControl1.OriginalDatatable = Nothing
        Me.SelectBookXtraUserControl1.Size = New System.Drawing.Size(317, 307)
        Me.SelectBookXtraUserControl1.TabIndex = 14
        '
        'TreeList2
        '
        Me.TreeList2.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn3, Me.TreeListColumn4})
        Me.TreeList2.Location = New System.Drawing.Point(450, 104)
        Me.TreeList2.Name = "TreeList2"
        Me.TreeList2.Size = New System.Drawing.Size(290, 215)
        Me.TreeList2.TabIndex = 13
        '
        'TreeListColumn3
        '
        Me.TreeListColumn3.Caption = "Nombre"
        Me.TreeListColumn3.FieldName = "NOMBRE"
        Me.TreeListColumn3.Name = "TreeListColumn3"
        Me.TreeListColumn3.OptionsColumn.AllowEdit = False
        Me.TreeListColumn3.OptionsColumn.ReadOnly = True
        Me.TreeListColumn3.Visible = True
        Me.TreeListColumn3.VisibleIndex = 0
        '
        'TreeListColumn4
        '
        Me.TreeListColumn4.Caption = "Tipo Objeto"
        Me.TreeListColumn4.FieldName = "TIPO_OBJETO"
        Me.TreeListColumn4.Name = "TreeListColumn4"
        Me.TreeListColumn4.OptionsColumn.AllowEdit = False
        Me.TreeListColumn4.OptionsColumn.ReadOnly = True
        Me.TreeListColumn4.Visible = True
        Me.TreeListColumn4.VisibleIndex = 1
        '
        'TreeList1
        '
        Me.TreeList1.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn1, Me.TreeListColumn2})
        Me.TreeList1.Location = New System.Drawing.Point(450, 28)
        Me.TreeList1.Name = "TreeList1"
        Me.TreeList1.Size = New System.Drawing.Size(290, 56)
        Me.TreeList1.TabIndex = 12
        '
        'TreeListColumn1
        '
        Me.TreeListColumn1.Caption = "Nombre"
        Me.TreeListColumn1.FieldName = "NOMBRE"
        Me.TreeListColumn1.Name = "TreeListColumn1"
        Me.TreeListColumn1.OptionsColumn.AllowEdit = False
        Me.TreeListColumn1.OptionsColumn.ReadOnly = True
        Me.TreeListColumn1.Visible = True
        Me.TreeListColumn1.VisibleIndex = 0
        '
        'TreeListColumn2
        '
        Me.TreeListColumn2.Caption = "Tipo Objeto"
        Me.TreeListColumn2.FieldName = "TIPO_OBJETO"
        Me.TreeListColumn2.Name = "TreeListColumn2"
        Me.TreeListColumn2.OptionsColumn.AllowEdit = False
        Me.TreeListColumn2.OptionsColumn.ReadOnly = True
        Me.TreeListColumn2.Visible = True
        Me.TreeListColumn2.VisibleIndex = 1
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(371, 190)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(41, 22)
        Me.SimpleButton2.StyleController = Me.LayoutControl1
        Me.SimpleButton2.TabIndex = 9
        Me.SimpleButton2.Text = "SimpleButton2"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Location = New System.Drawing.Point(371, 154)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(41, 22)
        Me.SimpleButton3.StyleController = Me.LayoutControl1
        Me.SimpleButton3.TabIndex = 8
        Me.SimpleButton3.Text = "SimpleButton3"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SimpleButton1.Location = New System.Drawing.Point(371, 57)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(41, 22)
        Me.SimpleButton1.StyleController = Me.LayoutControl1
        Me.SimpleButton1.TabIndex = 7
        Me.SimpleButton1.Text = "SimpleButton1"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem3, Me.LayoutControlItem17, Me.EmptySpaceItem4, Me.EmptySpaceItem5, Me.EmptySpaceItem6, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.EmptySpaceItem2, Me.EmptySpaceItem1, Me.LayoutControlItem23, Me.LayoutControlItem20, Me.LayoutControlItem22})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(752, 331)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = " "
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(359, 71)
        Me.EmptySpaceItem3.Name = " "
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(45, 71)
        Me.EmptySpaceItem3.Text = " "
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.SimpleButton1
        Me.LayoutControlItem17.CustomizationFormText = "  "
        Me.LayoutControlItem17.Location = New System.Drawing.Point(359, 45)
        Me.LayoutControlItem17.Name = "  "
        Me.LayoutControlItem17.Size = New System.Drawing.Size(45, 26)
        Me.LayoutControlItem17.Text = "  "
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(321, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(38, 311)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(404, 0)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(34, 311)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(359, 0)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(45, 45)
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.SimpleButton3
        Me.LayoutControlItem18.CustomizationFormText = "  "
        Me.LayoutControlItem18.Location = New System.Drawing.Point(359, 142)
        Me.LayoutControlItem18.Name = "  "
        Me.LayoutControlItem18.Size = New System.Drawing.Size(45, 26)
        Me.LayoutControlItem18.Text = "  "
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.SimpleButton2
        Me.LayoutControlItem19.CustomizationFormText = "  "
        Me.LayoutControlItem19.Location = New System.Drawing.Point(359, 178)
        Me.LayoutControlItem19.Name = "  "
        Me.LayoutControlItem19.Size = New System.Drawing.Size(45, 26)
        Me.LayoutControlItem19.Text = "  "
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "  "
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(359, 168)
        Me.EmptySpaceItem2.Name = "  "
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(45, 10)
        Me.EmptySpaceItem2.Text = "  "
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "   "
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(359, 204)
        Me.EmptySpaceItem1.Name = "   "
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(45, 107)
        Me.EmptySpaceItem1.Text = "   "
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.TreeList1
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(438, 0)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(294, 76)
        Me.LayoutControlItem23.Text = "Obtener Fecha de Generación del Vector"
        Me.LayoutControlItem23.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.TreeList2
        Me.LayoutControlItem20.CustomizationFormText = "Apartir de esta Fecha Contabilizar mis nuevas versiones"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(438, 76)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(294, 235)
        Me.LayoutControlItem20.Text = "Apartir de esta Fecha Contabilizar mis nuevas versiones"
        Me.LayoutControlItem20.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.SelectBookXtraUserControl1
        Me.LayoutControlItem22.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem22.Name = "LayoutControlItem2"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(321, 311)
        Me.LayoutControlItem22.Text = "LayoutControlItem2"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextToControlDistance = 0
        Me.LayoutControlItem22.TextVisible = False
        '
        'WizardPageFinalizar
        '
        Me.WizardPageFinalizar.FinishText = "Ha completado la configuración del documento"
        Me.WizardPageFinalizar.Name = "WizardPageFinalizar"
        Me.WizardPageFinalizar.ProceedText = "Para generar el documento, haga clic en Finalizar"
        Me.WizardPageFinalizar.Size = New System.Drawing.Size(571, 366)
        Me.WizardPageFinalizar.Text = "Opciones de la versión"
        '
        'WizardPageRelacionados
        '
        Me.WizardPageRelacionados.Controls.Add(Me.GroupControl5)
        Me.WizardPageRelacionados.DescriptionText = "Revise los DOCUMENTOS RELACIONADOS que estarán vinculados a la relación de areas"
        Me.WizardPageRelacionados.Name = "WizardPageRelacionados"
        Me.WizardPageRelacionados.Size = New System.Drawing.Size(756, 354)
        Me.WizardPageRelacionados.Text = "Documentos Relacionados"
        '
        'GroupControl5
        '
        Me.GroupControl5.Controls.Add(Me.BookRelationsXtraUserControl)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl5.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(756, 354)
        Me.GroupControl5.TabIndex = 0
        Me.GroupControl5.Text = "Relación de Areas y Actividades"
        '
        'BookRelationsXtraUserControl
        '
        Me.BookRelationsXtraUserControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BookRelationsXtraUserControl.Location = New System.Drawing.Point(2, 21)
        Me.BookRelationsXtraUserControl.Name = "BookRelationsXtraUserControl"
        Me.BookRelationsXtraUserControl.Size = New System.Drawing.Size(752, 331)
        Me.BookRelationsXtraUserControl.TabIndex = 0
        '
        'WizardPageFiltersCriteria
        '
        Me.WizardPageFiltersCriteria.Controls.Add(Me.GroupControl6)
        Me.WizardPageFiltersCriteria.DescriptionText = "Seleccione al menos una fila para visualizar los objetos del documento"
        Me.WizardPageFiltersCriteria.Name = "WizardPageFiltersCriteria"
        Me.WizardPageFiltersCriteria.Size = New System.Drawing.Size(756, 354)
        Me.WizardPageFiltersCriteria.Text = "Vista de contenidos a Considerar"
        '
        'GroupControl6
        '
        Me.GroupControl6.Controls.Add(Me.SplitContainerControl1)
        Me.GroupControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl6.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(756, 354)
        Me.GroupControl6.TabIndex = 0
        Me.GroupControl6.Text = "Filtros"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(2, 21)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.AutoScroll = True
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.BuildFiltersXtraUserControl1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(752, 331)
        Me.SplitContainerControl1.SplitterPosition = 209
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'BuildFiltersXtraUserControl1
        '
        Me.BuildFiltersXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BuildFiltersXtraUserControl1.Location = New System.Drawing.Point(0, 0)
        Me.BuildFiltersXtraUserControl1.Name = "BuildFiltersXtraUserControl1"
        Me.BuildFiltersXtraUserControl1.Size = New System.Drawing.Size(538, 331)
        Me.BuildFiltersXtraUserControl1.TabIndex = 0
        '
        'WizardPageCaracters
        '
        Me.WizardPageCaracters.Controls.Add(Me.GroupControl7)
        Me.WizardPageCaracters.DescriptionText = "Seleccione al menos una fila para visualizar los objetos del documento"
        Me.WizardPageCaracters.Name = "WizardPageCaracters"
        Me.WizardPageCaracters.Size = New System.Drawing.Size(756, 354)
        Me.WizardPageCaracters.Text = "Contenidos del Libro"
        '
        'GroupControl7
        '
        Me.GroupControl7.Controls.Add(Me.SplitContainerControl2)
        Me.GroupControl7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl7.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl7.Size = New System.Drawing.Size(756, 354)
        Me.GroupControl7.TabIndex = 0
        Me.GroupControl7.Text = "Filtros"
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Location = New System.Drawing.Point(2, 21)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.AutoScroll = True
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.GridControl3)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.PanelControl2)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(752, 331)
        Me.SplitContainerControl2.SplitterPosition = 189
        Me.SplitContainerControl2.TabIndex = 1
        Me.SplitContainerControl2.Text = "SplitContainerControl1"
        '
        'GridControl3
        '
        Me.GridControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl3.Location = New System.Drawing.Point(0, 0)
        Me.GridControl3.MainView = Me.GridView3
        Me.GridControl3.MenuManager = Me.RibbonControl
        Me.GridControl3.Name = "GridControl3"
        Me.GridControl3.Size = New System.Drawing.Size(505, 331)
        Me.GridControl3.TabIndex = 1
        Me.GridControl3.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView3})
        '
        'GridView3
        '
        Me.GridView3.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10})
        Me.GridView3.GridControl = Me.GridControl3
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView3.OptionsCustomization.AllowSort = False
        Me.GridView3.OptionsView.ShowGroupPanel = False
        Me.GridView3.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn10, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Tipo Objeto"
        Me.GridColumn7.FieldName = "W1_ARCHIVO"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.OptionsColumn.ReadOnly = True
        Me.GridColumn7.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 0
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Nombre Proceso"
        Me.GridColumn8.FieldName = "W1NOMBRE"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.OptionsColumn.ReadOnly = True
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 1
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "GridColumn9"
        Me.GridColumn9.FieldName = "FECHA_VECTOR"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn9.OptionsFilter.AllowFilter = False
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 2
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "W1_W1_CONT"
        Me.GridColumn10.FieldName = "W1_W1_CONT"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.OptionsColumn.ReadOnly = True
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 3
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.SimpleButtonPCTodos)
        Me.PanelControl2.Controls.Add(Me.SimpleButtonPCUno)
        Me.PanelControl2.Controls.Add(Me.SimpleButtonRCTodos)
        Me.PanelControl2.Controls.Add(Me.SimpleButtonRCUno)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl2.Location = New System.Drawing.Point(505, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(53, 331)
        Me.PanelControl2.TabIndex = 0
        '
        'SimpleButtonPCTodos
        '
        Me.SimpleButtonPCTodos.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButtonPCTodos.Appearance.ForeColor = System.Drawing.Color.DodgerBlue
        Me.SimpleButtonPCTodos.Appearance.Options.UseFont = True
        Me.SimpleButtonPCTodos.Appearance.Options.UseForeColor = True
        Me.SimpleButtonPCTodos.Dock = System.Windows.Forms.DockStyle.Top
        Me.SimpleButtonPCTodos.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.WizardNextTodos_Azul32
        Me.SimpleButtonPCTodos.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButtonPCTodos.Location = New System.Drawing.Point(0, 144)
        Me.SimpleButtonPCTodos.Name = "SimpleButtonPCTodos"
        Me.SimpleButtonPCTodos.Size = New System.Drawing.Size(53, 48)
        Me.SimpleButtonPCTodos.TabIndex = 3
        '
        'SimpleButtonPCUno
        '
        Me.SimpleButtonPCUno.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButtonPCUno.Appearance.ForeColor = System.Drawing.Color.DodgerBlue
        Me.SimpleButtonPCUno.Appearance.Options.UseFont = True
        Me.SimpleButtonPCUno.Appearance.Options.UseForeColor = True
        Me.SimpleButtonPCUno.Dock = System.Windows.Forms.DockStyle.Top
        Me.SimpleButtonPCUno.Location = New System.Drawing.Point(0, 96)
        Me.SimpleButtonPCUno.Name = "SimpleButtonPCUno"
        Me.SimpleButtonPCUno.Size = New System.Drawing.Size(53, 48)
        Me.SimpleButtonPCUno.TabIndex = 2
        Me.SimpleButtonPCUno.Text = "<"
        '
        'SimpleButtonRCTodos
        '
        Me.SimpleButtonRCTodos.Dock = System.Windows.Forms.DockStyle.Top
        Me.SimpleButtonRCTodos.Image = CType(resources.GetObject("SimpleButtonRCTodos.Image"), System.Drawing.Image)
        Me.SimpleButtonRCTodos.Location = New System.Drawing.Point(0, 48)
        Me.SimpleButtonRCTodos.Name = "SimpleButtonRCTodos"
        Me.SimpleButtonRCTodos.Size = New System.Drawing.Size(53, 48)
        Me.SimpleButtonRCTodos.TabIndex = 1
        '
        'SimpleButtonRCUno
        '
        Me.SimpleButtonRCUno.Dock = System.Windows.Forms.DockStyle.Top
        Me.SimpleButtonRCUno.Image = CType(resources.GetObject("SimpleButtonRCUno.Image"), System.Drawing.Image)
        Me.SimpleButtonRCUno.Location = New System.Drawing.Point(0, 0)
        Me.SimpleButtonRCUno.Name = "SimpleButtonRCUno"
        Me.SimpleButtonRCUno.Size = New System.Drawing.Size(53, 48)
        Me.SimpleButtonRCUno.TabIndex = 0
        '
        'WizardPageObservation
        '
        Me.WizardPageObservation.Controls.Add(Me.GroupControl1)
        Me.WizardPageObservation.DescriptionText = "Observaciones del Documento"
        Me.WizardPageObservation.Name = "WizardPageObservation"
        Me.WizardPageObservation.Size = New System.Drawing.Size(756, 354)
        Me.WizardPageObservation.Text = "Observaciones"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.XtraScrollableControl1)
        Me.GroupControl1.Controls.Add(Me.MemoEdit)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(756, 354)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Observaciones"
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(2, 21)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(752, 209)
        Me.XtraScrollableControl1.TabIndex = 2
        '
        'MemoEdit
        '
        Me.MemoEdit.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MemoEdit.Location = New System.Drawing.Point(2, 230)
        Me.MemoEdit.MenuManager = Me.RibbonControl
        Me.MemoEdit.Name = "MemoEdit"
        Me.MemoEdit.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MemoEdit.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MemoEdit.Properties.Appearance.Options.UseFont = True
        Me.MemoEdit.Properties.Appearance.Options.UseForeColor = True
        Me.MemoEdit.Size = New System.Drawing.Size(752, 122)
        Me.MemoEdit.TabIndex = 1
        '
        'WizardPage1
        '
        Me.WizardPage1.Controls.Add(Me.GroupControl2)
        Me.WizardPage1.DescriptionText = "Seleccione al menos una fila para visualizar los objetos del documento"
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.Size = New System.Drawing.Size(756, 354)
        Me.WizardPage1.Text = "Firmas de responsabilidad"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.GridControlResponsable)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(756, 354)
        Me.GroupControl2.TabIndex = 0
        Me.GroupControl2.Text = "Responsables"
        '
        'GridControlResponsable
        '
        Me.GridControlResponsable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlResponsable.Location = New System.Drawing.Point(2, 21)
        Me.GridControlResponsable.MainView = Me.GridViewResponsable
        Me.GridControlResponsable.MenuManager = Me.RibbonControl
        Me.GridControlResponsable.Name = "GridControlResponsable"
        Me.GridControlResponsable.Size = New System.Drawing.Size(752, 331)
        Me.GridControlResponsable.TabIndex = 0
        Me.GridControlResponsable.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewResponsable})
        '
        'GridViewResponsable
        '
        Me.GridViewResponsable.GridControl = Me.GridControlResponsable
        Me.GridViewResponsable.GroupPanelText = "Arrastra aquí..."
        Me.GridViewResponsable.Name = "GridViewResponsable"
        Me.GridViewResponsable.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewResponsable.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewResponsable.OptionsBehavior.Editable = False
        Me.GridViewResponsable.OptionsBehavior.ReadOnly = True
        Me.GridViewResponsable.OptionsView.ColumnAutoWidth = False
        '
        'WizardPage3
        '
        Me.WizardPage3.Controls.Add(Me.GroupControl4)
        Me.WizardPage3.DescriptionText = "Seleccione al menos una fila para visualizar los objetos del documento"
        Me.WizardPage3.Name = "WizardPage3"
        Me.WizardPage3.Size = New System.Drawing.Size(756, 354)
        Me.WizardPage3.Text = "Aplicar Filtros"
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.LayoutControl2)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl4.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(756, 354)
        Me.GroupControl4.TabIndex = 0
        Me.GroupControl4.Text = "Datos del Libro"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.DateEditFechaGeneracion)
        Me.LayoutControl2.Controls.Add(Me.CheckEditApartirFecha)
        Me.LayoutControl2.Controls.Add(Me.DateEditFechaPublicacion)
        Me.LayoutControl2.Controls.Add(Me.SimpleButtonRevisionEstadosRelacionados)
        Me.LayoutControl2.Controls.Add(Me.TextEditVersion)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(2, 21)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl2.Root = Me.LayoutControlGroup2
        Me.LayoutControl2.Size = New System.Drawing.Size(752, 331)
        Me.LayoutControl2.TabIndex = 0
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'DateEditFechaGeneracion
        '
        Me.DateEditFechaGeneracion.EditValue = True
        Me.DateEditFechaGeneracion.Location = New System.Drawing.Point(181, 102)
        Me.DateEditFechaGeneracion.MenuManager = Me.RibbonControl
        Me.DateEditFechaGeneracion.Name = "DateEditFechaGeneracion"
        Me.DateEditFechaGeneracion.Properties.Caption = "Obtener Fecha de Generación del Vector"
        Me.DateEditFechaGeneracion.Size = New System.Drawing.Size(376, 19)
        Me.DateEditFechaGeneracion.StyleController = Me.LayoutControl2
        Me.DateEditFechaGeneracion.TabIndex = 8
        '
        'CheckEditApartirFecha
        '
        Me.CheckEditApartirFecha.Location = New System.Drawing.Point(181, 125)
        Me.CheckEditApartirFecha.MenuManager = Me.RibbonControl
        Me.CheckEditApartirFecha.Name = "CheckEditApartirFecha"
        Me.CheckEditApartirFecha.Properties.Caption = "Apartir de esta Fecha Contabilizar mis Nuevas Versiones"
        Me.CheckEditApartirFecha.Size = New System.Drawing.Size(376, 19)
        Me.CheckEditApartirFecha.StyleController = Me.LayoutControl2
        SuperToolTip18ToolTipTitleItem12.Text = "Apartir de esta Fecha Contabilizar mis Nuevas Versiones"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Al marcar esta opción, las nuevas versiones se calcularan a partir de esta fecha." &
    " En caso contrario, se calcularan a partir de la fecha de creación del libro."
        ToolTipTitleItem13.LeftIndent = 6
        ToolTipTitleItem13.Text = "Fecha de la Publicación"
        SuperToolTip1.Items.Add(SuperToolTip18ToolTipTitleItem12)
        SuperToolTip1.Items.Add(ToolTipItem4)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem13)
        Me.CheckEditApartirFecha.SuperTip = SuperToolTip1
        Me.CheckEditApartirFecha.TabIndex = 7
        '
        'DateEditFechaPublicacion
        '
        Me.DateEditFechaPublicacion.Location = New System.Drawing.Point(242, 63)
        Me.DateEditFechaPublicacion.MenuManager = Me.RibbonControl
        Me.DateEditFechaPublicacion.Name = "DateEditFechaPublicacion"
        Me.DateEditFechaPublicacion.Properties.MaxLength = 200
        Me.DateEditFechaPublicacion.Size = New System.Drawing.Size(315, 20)
        Me.DateEditFechaPublicacion.StyleController = Me.LayoutControl2
        Me.DateEditFechaPublicacion.TabIndex = 6
        '
        'SimpleButtonRevisionEstadosRelacionados
        '
        Me.SimpleButtonRevisionEstadosRelacionados.Location = New System.Drawing.Point(242, 148)
        Me.SimpleButtonRevisionEstadosRelacionados.Name = "SimpleButtonRevisionEstadosRelacionados"
        Me.SimpleButtonRevisionEstadosRelacionados.Size = New System.Drawing.Size(315, 22)
        Me.SimpleButtonRevisionEstadosRelacionados.StyleController = Me.LayoutControl2
        Me.SimpleButtonRevisionEstadosRelacionados.TabIndex = 5
        Me.SimpleButtonRevisionEstadosRelacionados.Text = "Comando: Revisión Estados Relacionados"
        '
        'TextEditVersion
        '
        Me.TextEditVersion.Location = New System.Drawing.Point(242, 39)
        Me.TextEditVersion.MenuManager = Me.RibbonControl
        Me.TextEditVersion.Name = "TextEditVersion"
        Me.TextEditVersion.Properties.MaxLength = 50
        Me.TextEditVersion.Size = New System.Drawing.Size(315, 20)
        Me.TextEditVersion.StyleController = Me.LayoutControl2
        Me.TextEditVersion.TabIndex = 4
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem21, Me.EmptySpaceItem7, Me.EmptySpaceItem8, Me.EmptySpaceItem9, Me.EmptySpaceItem10, Me.EmptySpaceItem11, Me.LayoutControlItem24, Me.LayoutControlItem25, Me.LayoutControlItem26, Me.LayoutControlItem27})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(752, 331)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem21.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem21.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem21.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem21.Control = Me.TextEditVersion
        Me.LayoutControlItem21.CustomizationFormText = "Nombre Libro"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(169, 27)
        Me.LayoutControlItem21.Name = "LayoutControlItem1"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem21.Text = "Descripción Versión"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(58, 13)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(169, 162)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(380, 149)
        Me.EmptySpaceItem7.Text = "EmptySpaceItem7"
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.CustomizationFormText = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(169, 0)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(380, 27)
        Me.EmptySpaceItem8.Text = "EmptySpaceItem8"
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.AllowHotTrack = False
        Me.EmptySpaceItem9.CustomizationFormText = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(169, 75)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(380, 15)
        Me.EmptySpaceItem9.Text = "EmptySpaceItem9"
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.AllowHotTrack = False
        Me.EmptySpaceItem10.CustomizationFormText = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(169, 311)
        Me.EmptySpaceItem10.Text = "EmptySpaceItem10"
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem11
        '
        Me.EmptySpaceItem11.AllowHotTrack = False
        Me.EmptySpaceItem11.CustomizationFormText = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(549, 0)
        Me.EmptySpaceItem11.Name = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(183, 311)
        Me.EmptySpaceItem11.Text = "EmptySpaceItem11"
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.SimpleButtonRevisionEstadosRelacionados
        Me.LayoutControlItem24.CustomizationFormText = "Acción"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(169, 136)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem24.Text = "Acción"
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(58, 13)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.DateEditFechaPublicacion
        Me.LayoutControlItem25.CustomizationFormText = "Fecha Publicación"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(169, 51)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem25.Text = "Fecha Publicación"
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(58, 13)
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.CheckEditApartirFecha
        Me.LayoutControlItem26.CustomizationFormText = "LayoutControlItem26"
        Me.LayoutControlItem26.Location = New System.Drawing.Point(169, 113)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(380, 23)
        Me.LayoutControlItem26.Text = "LayoutControlItem26"
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextToControlDistance = 0
        Me.LayoutControlItem26.TextVisible = False
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.DateEditFechaGeneracion
        Me.LayoutControlItem27.CustomizationFormText = "LayoutControlItem27"
        Me.LayoutControlItem27.Location = New System.Drawing.Point(169, 90)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(380, 23)
        Me.LayoutControlItem27.Text = "LayoutControlItem27"
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem27.TextToControlDistance = 0
        Me.LayoutControlItem27.TextVisible = False
        Me.LayoutControlItem27.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'ReportsDataSet1
        '
        Me.ReportsDataSet1.DataSetName = "ReportsDataSet"
        Me.ReportsDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'xEBR120011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(788, 579)
        Me.IsMdiContainer = True
        Me.Name = "xEBR120011"
        Me.Text = "xEBR120011 -  Visualizador"
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.ClientPanel, 0)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WizardControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardControl.ResumeLayout(False)
        Me.WizardPage2.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.TreeList2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPageRelacionados.ResumeLayout(False)
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.WizardPageFiltersCriteria.ResumeLayout(False)
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        Me.WizardPageCaracters.ResumeLayout(False)
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl7.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.WizardPageObservation.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.GridControlResponsable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewResponsable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage3.ResumeLayout(False)
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.DateEditFechaGeneracion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditApartirFecha.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEditFechaPublicacion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEditVersion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportsDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents WizardControl As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WizardPageInicio As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents SelectBookXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBook.Controls.SelectBookXtraUserControl
    Friend WithEvents TreeList2 As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn4 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeList1 As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TreeListColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WizardPageFinalizar As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents WizardPageRelacionados As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents BookRelationsXtraUserControl As LORVAVEX.MINETRA.WinForms.eBook.Controls.BookRelationsXtraUserControl
    Friend WithEvents WizardPageFiltersCriteria As DevExpress.XtraWizard.WizardPage
    Friend WithEvents BuildFiltersXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BuildFiltersXtraUserControl
    Friend WithEvents WizardPageCaracters As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupControl7 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridControl3 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButtonPCTodos As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButtonPCUno As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButtonRCTodos As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButtonRCUno As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents WizardPageObservation As DevExpress.XtraWizard.WizardPage
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridControlResponsable As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewResponsable As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents DateEditFechaGeneracion As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEditApartirFecha As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents DateEditFechaPublicacion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleButtonRevisionEstadosRelacionados As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TextEditVersion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem10 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem11 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ReportsDataSet1 As ReportsDataSet
End Class
End Namespace
