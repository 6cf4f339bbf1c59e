Namespace eBook.Forms

    Partial Public Class xAsisCheckBiblio
        Inherits eBookGeneralRibbonForm

#Region "Diseñador de Windows Forms"

        'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
        'Se puede modificar usando el Diseñador de Windows Forms.  
        'No lo modifique con el editor de código.
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xAsisCheckBiblio))
            Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(Global.LORVAVEX.MINETRA.CoreFoundation.WaitForm1), True, True)
            Me.WizardControl2 = New DevExpress.XtraWizard.WizardControl()
            Me.WelcomeWizardPage4 = New DevExpress.XtraWizard.WelcomeWizardPage()
            Me.WizardPage0 = New DevExpress.XtraWizard.WizardPage()
            Me.GridControl6 = New DevExpress.XtraGrid.GridControl()
            Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
            Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.CompletionWizardPage1 = New DevExpress.XtraWizard.CompletionWizardPage()
            Me.WizardPage6 = New DevExpress.XtraWizard.WizardPage()
            Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
            Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
            Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.WizardPage1 = New DevExpress.XtraWizard.WizardPage()
            Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
            Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
            Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.WizardPage3 = New DevExpress.XtraWizard.WizardPage()
            Me.GroupControl8 = New DevExpress.XtraEditors.GroupControl()
            Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
            Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
            Me.LookUpEdit1 = New DevExpress.XtraEditors.LookUpEdit()
            Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
            Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
            Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.WizardPage2 = New DevExpress.XtraWizard.WizardPage()
            Me.GridControl3 = New DevExpress.XtraGrid.GridControl()
            Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
            Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.WizardPage4 = New DevExpress.XtraWizard.WizardPage()
            Me.GridControl4 = New DevExpress.XtraGrid.GridControl()
            Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
            Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.WizardPage5 = New DevExpress.XtraWizard.WizardPage()
            Me.GridControl5 = New DevExpress.XtraGrid.GridControl()
            Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
            Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.WizardPage7 = New DevExpress.XtraWizard.WizardPage()
            Me.GridControl7 = New DevExpress.XtraGrid.GridControl()
            Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView()
            Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.WizardPage8 = New DevExpress.XtraWizard.WizardPage()
            Me.GridControl8 = New DevExpress.XtraGrid.GridControl()
            Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView()
            Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn47 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn49 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn50 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ClientPanel.SuspendLayout()
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.WizardControl2, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.WizardControl2.SuspendLayout()
            Me.WizardPage0.SuspendLayout()
            CType(Me.GridControl6, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GridView6, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.WizardPage6.SuspendLayout()
            CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.WizardPage1.SuspendLayout()
            CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.WizardPage3.SuspendLayout()
            CType(Me.GroupControl8, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.GroupControl8.SuspendLayout()
            CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.LayoutControl1.SuspendLayout()
            CType(Me.LookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.WizardPage2.SuspendLayout()
            CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.WizardPage4.SuspendLayout()
            CType(Me.GridControl4, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.WizardPage5.SuspendLayout()
            CType(Me.GridControl5, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.WizardPage7.SuspendLayout()
            CType(Me.GridControl7, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GridView7, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.WizardPage8.SuspendLayout()
            CType(Me.GridControl8, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GridView8, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'RibbonControl
            '
            '
            '
            '
            Me.RibbonControl.ExpandCollapseItem.Id = 0
            Me.RibbonControl.Size = New System.Drawing.Size(782, 49)
            Me.RibbonControl.Toolbar.ShowCustomizeItem = False
            '
            'ClientPanel
            '
            Me.ClientPanel.Controls.Add(Me.WizardControl2)
            Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
            Me.ClientPanel.Size = New System.Drawing.Size(782, 499)
            '
            'GeneralSmallImageCollection
            '
            Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Insert_16x16.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Close_16x16.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(2, "FindnReplace_16x16.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Delete2_16x16.png")
            '
            'WizardControl2
            '
            Me.WizardControl2.Controls.Add(Me.WelcomeWizardPage4)
            Me.WizardControl2.Controls.Add(Me.WizardPage0)
            Me.WizardControl2.Controls.Add(Me.CompletionWizardPage1)
            Me.WizardControl2.Controls.Add(Me.WizardPage6)
            Me.WizardControl2.Controls.Add(Me.WizardPage1)
            Me.WizardControl2.Controls.Add(Me.WizardPage3)
            Me.WizardControl2.Controls.Add(Me.WizardPage2)
            Me.WizardControl2.Controls.Add(Me.WizardPage4)
            Me.WizardControl2.Controls.Add(Me.WizardPage5)
            Me.WizardControl2.Controls.Add(Me.WizardPage7)
            Me.WizardControl2.Controls.Add(Me.WizardPage8)
            Me.WizardControl2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.WizardControl2.FinishText = "Finalizar"
            Me.WizardControl2.HeaderImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ICONO_BASE_DATOS
            Me.WizardControl2.HelpText = "Ayuda"
            Me.WizardControl2.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Citric
            Me.WizardControl2.ImageLayout = System.Windows.Forms.ImageLayout.Zoom
            Me.WizardControl2.Location = New System.Drawing.Point(0, 0)
            Me.WizardControl2.Name = "WizardControl2"
            Me.WizardControl2.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomeWizardPage4, Me.WizardPage3, Me.WizardPage0, Me.WizardPage6, Me.WizardPage2, Me.WizardPage1, Me.WizardPage4, Me.WizardPage5, Me.WizardPage7, Me.WizardPage8, Me.CompletionWizardPage1})
            Me.WizardControl2.PreviousText = "Anterior"
            Me.WizardControl2.Size = New System.Drawing.Size(782, 499)
            Me.WizardControl2.Text = "Asistente de Verificación de Análisis Preliminar y Preparación de Inventario Bibl" & _
    "iográfico"
            Me.WizardControl2.TitleImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.ICONO_BASE_DATOS
            Me.WizardControl2.UseCancelButton = False
            '
            'WelcomeWizardPage4
            '
            Me.WelcomeWizardPage4.AllowCancel = False
            Me.WelcomeWizardPage4.IntroductionText = "Este proceso le permite obtener las lista de información de Documentos para cada " & _
    "Página Web"
            Me.WelcomeWizardPage4.Name = "WelcomeWizardPage4"
            Me.WelcomeWizardPage4.ProceedText = "Proceder"
            Me.WelcomeWizardPage4.Size = New System.Drawing.Size(565, 366)
            Me.WelcomeWizardPage4.Text = "Analisis de Información Preliminar "
            '
            'WizardPage0
            '
            Me.WizardPage0.Controls.Add(Me.GridControl6)
            Me.WizardPage0.DescriptionText = "Base de Datos que da soporte a los servicios del MINETRA"
            Me.WizardPage0.Name = "wizardPage1"
            Me.WizardPage0.Size = New System.Drawing.Size(750, 354)
            Me.WizardPage0.Text = "Bases de Datos"
            '
            'GridControl6
            '
            Me.GridControl6.Location = New System.Drawing.Point(3, 3)
            Me.GridControl6.MainView = Me.GridView6
            Me.GridControl6.MenuManager = Me.RibbonControl
            Me.GridControl6.Name = "GridControl6"
            Me.GridControl6.Size = New System.Drawing.Size(744, 348)
            Me.GridControl6.TabIndex = 0
            Me.GridControl6.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView6})
            '
            'GridView6
            '
            Me.GridView6.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn6})
            Me.GridView6.GridControl = Me.GridControl6
            Me.GridView6.Name = "GridView6"
            Me.GridView6.OptionsFind.AlwaysVisible = True
            Me.GridView6.OptionsView.ColumnAutoWidth = False
            '
            'GridColumn2
            '
            Me.GridColumn2.Caption = "N°"
            Me.GridColumn2.FieldName = "ID_ANALISIS"
            Me.GridColumn2.Name = "GridColumn2"
            Me.GridColumn2.OptionsColumn.AllowEdit = False
            Me.GridColumn2.Visible = True
            Me.GridColumn2.VisibleIndex = 0
            Me.GridColumn2.Width = 58
            '
            'GridColumn3
            '
            Me.GridColumn3.Caption = "Inventario Bibliografico"
            Me.GridColumn3.FieldName = "IB"
            Me.GridColumn3.Name = "GridColumn3"
            Me.GridColumn3.OptionsColumn.AllowEdit = False
            Me.GridColumn3.Visible = True
            Me.GridColumn3.VisibleIndex = 1
            Me.GridColumn3.Width = 228
            '
            'GridColumn4
            '
            Me.GridColumn4.Caption = "Objetivo"
            Me.GridColumn4.FieldName = "DESCRIPCION"
            Me.GridColumn4.Name = "GridColumn4"
            Me.GridColumn4.OptionsColumn.AllowEdit = False
            Me.GridColumn4.Visible = True
            Me.GridColumn4.VisibleIndex = 2
            Me.GridColumn4.Width = 316
            '
            'GridColumn6
            '
            Me.GridColumn6.Caption = "Estado"
            Me.GridColumn6.FieldName = "RESPONSABLE"
            Me.GridColumn6.Name = "GridColumn6"
            Me.GridColumn6.OptionsColumn.AllowEdit = False
            Me.GridColumn6.Visible = True
            Me.GridColumn6.VisibleIndex = 3
            Me.GridColumn6.Width = 150
            '
            'CompletionWizardPage1
            '
            Me.CompletionWizardPage1.FinishText = "Ha sido cumplida la todas las condiciones para el reporte."
            Me.CompletionWizardPage1.Name = "CompletionWizardPage1"
            Me.CompletionWizardPage1.Size = New System.Drawing.Size(565, 366)
            Me.CompletionWizardPage1.Text = "Bases de datos"
            '
            'WizardPage6
            '
            Me.WizardPage6.Controls.Add(Me.GridControl2)
            Me.WizardPage6.DescriptionText = "Servicios para la Convocatoria de Marcas "
            Me.WizardPage6.Name = "WizardPage6"
            Me.WizardPage6.Size = New System.Drawing.Size(750, 354)
            Me.WizardPage6.Text = "Bases de Datos"
            '
            'GridControl2
            '
            Me.GridControl2.Location = New System.Drawing.Point(3, 0)
            Me.GridControl2.MainView = Me.GridView2
            Me.GridControl2.MenuManager = Me.RibbonControl
            Me.GridControl2.Name = "GridControl2"
            Me.GridControl2.Size = New System.Drawing.Size(747, 351)
            Me.GridControl2.TabIndex = 0
            Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
            '
            'GridView2
            '
            Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn8, Me.GridColumn9, Me.GridColumn12, Me.GridColumn14, Me.GridColumn16, Me.GridColumn17})
            Me.GridView2.GridControl = Me.GridControl2
            Me.GridView2.Name = "GridView2"
            Me.GridView2.OptionsFind.AlwaysVisible = True
            Me.GridView2.OptionsView.ColumnAutoWidth = False
            '
            'GridColumn8
            '
            Me.GridColumn8.Caption = "N°"
            Me.GridColumn8.FieldName = "N°"
            Me.GridColumn8.Name = "GridColumn8"
            Me.GridColumn8.OptionsColumn.AllowEdit = False
            Me.GridColumn8.Visible = True
            Me.GridColumn8.VisibleIndex = 0
            Me.GridColumn8.Width = 61
            '
            'GridColumn9
            '
            Me.GridColumn9.Caption = "Solicitud Convocatoria"
            Me.GridColumn9.FieldName = "DESCRIPCION"
            Me.GridColumn9.Name = "GridColumn9"
            Me.GridColumn9.OptionsColumn.AllowEdit = False
            Me.GridColumn9.Visible = True
            Me.GridColumn9.VisibleIndex = 1
            Me.GridColumn9.Width = 228
            '
            'GridColumn12
            '
            Me.GridColumn12.Caption = "Fecha"
            Me.GridColumn12.FieldName = "C03CAM"
            Me.GridColumn12.Name = "GridColumn12"
            Me.GridColumn12.OptionsColumn.AllowEdit = False
            Me.GridColumn12.Width = 76
            '
            'GridColumn14
            '
            Me.GridColumn14.Caption = "Estado"
            Me.GridColumn14.FieldName = "Estado"
            Me.GridColumn14.Name = "GridColumn14"
            Me.GridColumn14.OptionsColumn.AllowEdit = False
            '
            'GridColumn16
            '
            Me.GridColumn16.Caption = "Modalidad Busqueda"
            Me.GridColumn16.FieldName = "Modalidad Busqueda"
            Me.GridColumn16.Name = "GridColumn16"
            Me.GridColumn16.OptionsColumn.AllowEdit = False
            Me.GridColumn16.Visible = True
            Me.GridColumn16.VisibleIndex = 2
            Me.GridColumn16.Width = 207
            '
            'GridColumn17
            '
            Me.GridColumn17.Caption = "Responsable"
            Me.GridColumn17.FieldName = "Responsable"
            Me.GridColumn17.Name = "GridColumn17"
            Me.GridColumn17.OptionsColumn.AllowEdit = False
            Me.GridColumn17.Visible = True
            Me.GridColumn17.VisibleIndex = 3
            Me.GridColumn17.Width = 226
            '
            'WizardPage1
            '
            Me.WizardPage1.Controls.Add(Me.GridControl1)
            Me.WizardPage1.DescriptionText = "Documentos de la Búsqueda"
            Me.WizardPage1.Name = "WizardPage1"
            Me.WizardPage1.Size = New System.Drawing.Size(750, 354)
            Me.WizardPage1.Text = "Bases de Datos"
            '
            'GridControl1
            '
            Me.GridControl1.Location = New System.Drawing.Point(3, 3)
            Me.GridControl1.MainView = Me.GridView1
            Me.GridControl1.MenuManager = Me.RibbonControl
            Me.GridControl1.Name = "GridControl1"
            Me.GridControl1.Size = New System.Drawing.Size(744, 348)
            Me.GridControl1.TabIndex = 0
            Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
            '
            'GridView1
            '
            Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn22, Me.GridColumn23, Me.GridColumn7})
            Me.GridView1.GridControl = Me.GridControl1
            Me.GridView1.Name = "GridView1"
            Me.GridView1.OptionsFind.AlwaysVisible = True
            Me.GridView1.OptionsView.ColumnAutoWidth = False
            '
            'GridColumn22
            '
            Me.GridColumn22.Caption = "N°"
            Me.GridColumn22.FieldName = "ID_ANALISIS"
            Me.GridColumn22.Name = "GridColumn22"
            Me.GridColumn22.OptionsColumn.AllowEdit = False
            Me.GridColumn22.Visible = True
            Me.GridColumn22.VisibleIndex = 0
            '
            'GridColumn23
            '
            Me.GridColumn23.Caption = "Inventario Bibliografico"
            Me.GridColumn23.FieldName = "TITULO"
            Me.GridColumn23.Name = "GridColumn23"
            Me.GridColumn23.OptionsColumn.AllowEdit = False
            Me.GridColumn23.Visible = True
            Me.GridColumn23.VisibleIndex = 1
            Me.GridColumn23.Width = 330
            '
            'GridColumn7
            '
            Me.GridColumn7.Caption = "FECHA"
            Me.GridColumn7.FieldName = "FECHA"
            Me.GridColumn7.Name = "GridColumn7"
            Me.GridColumn7.OptionsColumn.AllowEdit = False
            Me.GridColumn7.Visible = True
            Me.GridColumn7.VisibleIndex = 2
            Me.GridColumn7.Width = 232
            '
            'WizardPage3
            '
            Me.WizardPage3.Controls.Add(Me.GroupControl8)
            Me.WizardPage3.DescriptionText = "Asistente para la busqueda de Inventario Bibliográfico"
            Me.WizardPage3.Name = "WizardPage3"
            Me.WizardPage3.Size = New System.Drawing.Size(750, 354)
            Me.WizardPage3.Text = "Búsqueda"
            '
            'GroupControl8
            '
            Me.GroupControl8.Controls.Add(Me.SimpleButton1)
            Me.GroupControl8.Controls.Add(Me.LayoutControl1)
            Me.GroupControl8.Location = New System.Drawing.Point(145, 72)
            Me.GroupControl8.Name = "GroupControl8"
            Me.GroupControl8.Size = New System.Drawing.Size(443, 132)
            Me.GroupControl8.TabIndex = 0
            Me.GroupControl8.Text = "Busqueda"
            '
            'SimpleButton1
            '
            Me.SimpleButton1.Location = New System.Drawing.Point(20, 95)
            Me.SimpleButton1.Name = "SimpleButton1"
            Me.SimpleButton1.Size = New System.Drawing.Size(100, 22)
            Me.SimpleButton1.TabIndex = 9
            Me.SimpleButton1.Text = "Buscar"
            '
            'LayoutControl1
            '
            Me.LayoutControl1.Controls.Add(Me.LookUpEdit1)
            Me.LayoutControl1.Controls.Add(Me.TextEdit1)
            Me.LayoutControl1.Location = New System.Drawing.Point(9, 24)
            Me.LayoutControl1.Name = "LayoutControl1"
            Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
            Me.LayoutControl1.Root = Me.LayoutControlGroup1
            Me.LayoutControl1.Size = New System.Drawing.Size(429, 72)
            Me.LayoutControl1.TabIndex = 0
            Me.LayoutControl1.Text = "LayoutControl1"
            '
            'LookUpEdit1
            '
            Me.LookUpEdit1.Location = New System.Drawing.Point(70, 36)
            Me.LookUpEdit1.MenuManager = Me.RibbonControl
            Me.LookUpEdit1.Name = "LookUpEdit1"
            Me.LookUpEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.LookUpEdit1.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("N°", "Tipo", 15, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NUMERO", "Búsqueda", 50, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
            Me.LookUpEdit1.Size = New System.Drawing.Size(347, 20)
            Me.LookUpEdit1.StyleController = Me.LayoutControl1
            Me.LookUpEdit1.TabIndex = 8
            '
            'TextEdit1
            '
            Me.TextEdit1.Location = New System.Drawing.Point(70, 12)
            Me.TextEdit1.Name = "TextEdit1"
            Me.TextEdit1.Properties.Mask.EditMask = "\d\d/\d\d/\d\d\d\d"
            Me.TextEdit1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
            Me.TextEdit1.Size = New System.Drawing.Size(347, 20)
            Me.TextEdit1.StyleController = Me.LayoutControl1
            ToolTipTitleItem2.Text = "Nro documento"
            SuperToolTip1.Items.Add(ToolTipItem3)
            SuperToolTip1.Items.Add(ToolTipSeparatorItem2)
            SuperToolTip1.Items.Add(ToolTipTitleItem2)
            Me.TextEdit1.SuperTip = SuperToolTip1
            Me.TextEdit1.TabIndex = 7
            '
            'LayoutControlGroup1
            '
            Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
            Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
            Me.LayoutControlGroup1.GroupBordersVisible = False
            Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2})
            Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
            Me.LayoutControlGroup1.Size = New System.Drawing.Size(429, 72)
            Me.LayoutControlGroup1.TextVisible = False
            '
            'LayoutControlItem1
            '
            Me.LayoutControlItem1.Control = Me.TextEdit1
            Me.LayoutControlItem1.CustomizationFormText = "Numero"
            Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControlItem1.Name = "LayoutControlItem1"
            Me.LayoutControlItem1.Size = New System.Drawing.Size(409, 24)
            Me.LayoutControlItem1.Text = "Numero"
            Me.LayoutControlItem1.TextSize = New System.Drawing.Size(55, 13)
            '
            'LayoutControlItem2
            '
            Me.LayoutControlItem2.Control = Me.LookUpEdit1
            Me.LayoutControlItem2.CustomizationFormText = "Tipo"
            Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
            Me.LayoutControlItem2.Name = "LayoutControlItem2"
            Me.LayoutControlItem2.Size = New System.Drawing.Size(409, 28)
            Me.LayoutControlItem2.Text = "Tipo"
            Me.LayoutControlItem2.TextSize = New System.Drawing.Size(55, 13)
            '
            'WizardPage2
            '
            Me.WizardPage2.Controls.Add(Me.GridControl3)
            Me.WizardPage2.DescriptionText = "Inventarios Bibliográficos"
            Me.WizardPage2.Name = "WizardPage2"
            Me.WizardPage2.Size = New System.Drawing.Size(750, 354)
            Me.WizardPage2.Text = "Bases de Datos"
            '
            'GridControl3
            '
            Me.GridControl3.Location = New System.Drawing.Point(3, 3)
            Me.GridControl3.MainView = Me.GridView3
            Me.GridControl3.MenuManager = Me.RibbonControl
            Me.GridControl3.Name = "GridControl3"
            Me.GridControl3.Size = New System.Drawing.Size(744, 348)
            Me.GridControl3.TabIndex = 0
            Me.GridControl3.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView3})
            '
            'GridView3
            '
            Me.GridView3.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn10, Me.GridColumn11, Me.GridColumn19, Me.GridColumn1})
            Me.GridView3.GridControl = Me.GridControl3
            Me.GridView3.Name = "GridView3"
            Me.GridView3.OptionsFind.AlwaysVisible = True
            Me.GridView3.OptionsView.ColumnAutoWidth = False
            '
            'GridColumn10
            '
            Me.GridColumn10.Caption = "N°"
            Me.GridColumn10.FieldName = "ID_ANALISIS"
            Me.GridColumn10.Name = "GridColumn10"
            Me.GridColumn10.OptionsColumn.AllowEdit = False
            Me.GridColumn10.Visible = True
            Me.GridColumn10.VisibleIndex = 0
            Me.GridColumn10.Width = 62
            '
            'GridColumn11
            '
            Me.GridColumn11.Caption = "Solicitud Convocatoria"
            Me.GridColumn11.FieldName = "SOLCAM"
            Me.GridColumn11.Name = "GridColumn11"
            Me.GridColumn11.OptionsColumn.AllowEdit = False
            Me.GridColumn11.Visible = True
            Me.GridColumn11.VisibleIndex = 1
            Me.GridColumn11.Width = 263
            '
            'GridColumn19
            '
            Me.GridColumn19.Caption = "Boletín"
            Me.GridColumn19.FieldName = "Boletín"
            Me.GridColumn19.Name = "GridColumn19"
            Me.GridColumn19.OptionsColumn.AllowEdit = False
            Me.GridColumn19.Width = 87
            '
            'GridColumn1
            '
            Me.GridColumn1.Caption = "Responsable"
            Me.GridColumn1.FieldName = "DESCRIPCION"
            Me.GridColumn1.Name = "GridColumn1"
            Me.GridColumn1.OptionsColumn.AllowEdit = False
            Me.GridColumn1.Visible = True
            Me.GridColumn1.VisibleIndex = 2
            Me.GridColumn1.Width = 234
            '
            'WizardPage4
            '
            Me.WizardPage4.Controls.Add(Me.GridControl4)
            Me.WizardPage4.DescriptionText = "Documentos de Inventarios Bibliográficos "
            Me.WizardPage4.Name = "WizardPage4"
            Me.WizardPage4.Size = New System.Drawing.Size(750, 354)
            '
            'GridControl4
            '
            Me.GridControl4.Location = New System.Drawing.Point(3, 3)
            Me.GridControl4.MainView = Me.GridView4
            Me.GridControl4.MenuManager = Me.RibbonControl
            Me.GridControl4.Name = "GridControl4"
            Me.GridControl4.Size = New System.Drawing.Size(744, 348)
            Me.GridControl4.TabIndex = 0
            Me.GridControl4.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView4})
            '
            'GridView4
            '
            Me.GridView4.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn20, Me.GridColumn21, Me.GridColumn26, Me.GridColumn27})
            Me.GridView4.GridControl = Me.GridControl4
            Me.GridView4.Name = "GridView4"
            Me.GridView4.OptionsFind.AlwaysVisible = True
            Me.GridView4.OptionsView.ColumnAutoWidth = False
            '
            'GridColumn29
            '
            Me.GridColumn29.Caption = "N°"
            Me.GridColumn29.FieldName = "CESION"
            Me.GridColumn29.Name = "GridColumn29"
            Me.GridColumn29.OptionsColumn.AllowEdit = False
            Me.GridColumn29.Width = 83
            '
            'GridColumn30
            '
            Me.GridColumn30.Caption = "Cesión"
            Me.GridColumn30.FieldName = "23CES"
            Me.GridColumn30.Name = "GridColumn30"
            Me.GridColumn30.OptionsColumn.AllowEdit = False
            Me.GridColumn30.Visible = True
            Me.GridColumn30.VisibleIndex = 0
            Me.GridColumn30.Width = 92
            '
            'GridColumn31
            '
            Me.GridColumn31.Caption = "Titulo"
            Me.GridColumn31.FieldName = "CEO"
            Me.GridColumn31.Name = "GridColumn31"
            Me.GridColumn31.OptionsColumn.AllowEdit = False
            Me.GridColumn31.Width = 226
            '
            'GridColumn32
            '
            Me.GridColumn32.Caption = "NotaFactura"
            Me.GridColumn32.FieldName = "NCEO"
            Me.GridColumn32.Name = "GridColumn32"
            Me.GridColumn32.OptionsColumn.AllowEdit = False
            Me.GridColumn32.Width = 156
            '
            'GridColumn20
            '
            Me.GridColumn20.Caption = "Referencia"
            Me.GridColumn20.FieldName = "Referencia"
            Me.GridColumn20.Name = "GridColumn20"
            Me.GridColumn20.OptionsColumn.AllowEdit = False
            Me.GridColumn20.Visible = True
            Me.GridColumn20.VisibleIndex = 1
            Me.GridColumn20.Width = 154
            '
            'GridColumn21
            '
            Me.GridColumn21.Caption = "Clase"
            Me.GridColumn21.FieldName = "Clase"
            Me.GridColumn21.Name = "GridColumn21"
            Me.GridColumn21.OptionsColumn.AllowEdit = False
            '
            'GridColumn26
            '
            Me.GridColumn26.Caption = "Responsable"
            Me.GridColumn26.FieldName = "Responsable"
            Me.GridColumn26.Name = "GridColumn26"
            Me.GridColumn26.OptionsColumn.AllowEdit = False
            Me.GridColumn26.Visible = True
            Me.GridColumn26.VisibleIndex = 2
            Me.GridColumn26.Width = 183
            '
            'GridColumn27
            '
            Me.GridColumn27.Caption = "Edición"
            Me.GridColumn27.FieldName = "Edición"
            Me.GridColumn27.Name = "GridColumn27"
            Me.GridColumn27.OptionsColumn.AllowEdit = False
            '
            'WizardPage5
            '
            Me.WizardPage5.Controls.Add(Me.GridControl5)
            Me.WizardPage5.DescriptionText = "Registro de Computo Inicial y Final"
            Me.WizardPage5.Name = "WizardPage5"
            Me.WizardPage5.Size = New System.Drawing.Size(750, 354)
            '
            'GridControl5
            '
            Me.GridControl5.Location = New System.Drawing.Point(3, 3)
            Me.GridControl5.MainView = Me.GridView5
            Me.GridControl5.MenuManager = Me.RibbonControl
            Me.GridControl5.Name = "GridControl5"
            Me.GridControl5.Size = New System.Drawing.Size(744, 348)
            Me.GridControl5.TabIndex = 0
            Me.GridControl5.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView5})
            '
            'GridView5
            '
            Me.GridView5.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn5, Me.GridColumn13, Me.GridColumn15, Me.GridColumn18})
            Me.GridView5.GridControl = Me.GridControl5
            Me.GridView5.Name = "GridView5"
            Me.GridView5.OptionsFind.AlwaysVisible = True
            Me.GridView5.OptionsView.ColumnAutoWidth = False
            '
            'GridColumn5
            '
            Me.GridColumn5.Caption = "N°"
            Me.GridColumn5.FieldName = "N°"
            Me.GridColumn5.Name = "GridColumn5"
            Me.GridColumn5.OptionsColumn.AllowEdit = False
            Me.GridColumn5.Visible = True
            Me.GridColumn5.VisibleIndex = 0
            '
            'GridColumn13
            '
            Me.GridColumn13.Caption = "Inventario Bibliografico"
            Me.GridColumn13.FieldName = "Inventario Bibliografico"
            Me.GridColumn13.Name = "GridColumn13"
            Me.GridColumn13.OptionsColumn.AllowEdit = False
            Me.GridColumn13.Visible = True
            Me.GridColumn13.VisibleIndex = 1
            Me.GridColumn13.Width = 189
            '
            'GridColumn15
            '
            Me.GridColumn15.Caption = "Solicitud Convocatoria"
            Me.GridColumn15.FieldName = "Solicitud Convocatoria"
            Me.GridColumn15.Name = "GridColumn15"
            Me.GridColumn15.OptionsColumn.AllowEdit = False
            Me.GridColumn15.Visible = True
            Me.GridColumn15.VisibleIndex = 2
            Me.GridColumn15.Width = 350
            '
            'GridColumn18
            '
            Me.GridColumn18.Caption = "Estado"
            Me.GridColumn18.FieldName = "ESTADO"
            Me.GridColumn18.Name = "GridColumn18"
            Me.GridColumn18.OptionsColumn.AllowEdit = False
            Me.GridColumn18.Visible = True
            Me.GridColumn18.VisibleIndex = 3
            Me.GridColumn18.Width = 200
            '
            'WizardPage7
            '
            Me.WizardPage7.Controls.Add(Me.GridControl7)
            Me.WizardPage7.DescriptionText = "Documentos de Registro de Computo Inicial y Final"
            Me.WizardPage7.Name = "WizardPage7"
            Me.WizardPage7.Size = New System.Drawing.Size(750, 354)
            '
            'GridControl7
            '
            Me.GridControl7.Location = New System.Drawing.Point(3, 3)
            Me.GridControl7.MainView = Me.GridView7
            Me.GridControl7.MenuManager = Me.RibbonControl
            Me.GridControl7.Name = "GridControl7"
            Me.GridControl7.Size = New System.Drawing.Size(744, 348)
            Me.GridControl7.TabIndex = 0
            Me.GridControl7.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView7})
            '
            'GridView7
            '
            Me.GridView7.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn37, Me.GridColumn38, Me.GridColumn39, Me.GridColumn40, Me.GridColumn41})
            Me.GridView7.GridControl = Me.GridControl7
            Me.GridView7.Name = "GridView7"
            Me.GridView7.OptionsView.ColumnAutoWidth = False
            '
            'GridColumn37
            '
            Me.GridColumn37.Caption = "N°"
            Me.GridColumn37.FieldName = "ID_ANALISIS"
            Me.GridColumn37.Name = "GridColumn37"
            Me.GridColumn37.OptionsColumn.AllowEdit = False
            Me.GridColumn37.Visible = True
            Me.GridColumn37.VisibleIndex = 0
            '
            'GridColumn38
            '
            Me.GridColumn38.Caption = "Titulo"
            Me.GridColumn38.FieldName = "TITULO"
            Me.GridColumn38.Name = "GridColumn38"
            Me.GridColumn38.OptionsColumn.AllowEdit = False
            Me.GridColumn38.Visible = True
            Me.GridColumn38.VisibleIndex = 1
            Me.GridColumn38.Width = 314
            '
            'GridColumn39
            '
            Me.GridColumn39.Caption = "Descripcion"
            Me.GridColumn39.FieldName = "DESCRIPCION"
            Me.GridColumn39.Name = "GridColumn39"
            Me.GridColumn39.OptionsColumn.AllowEdit = False
            Me.GridColumn39.Visible = True
            Me.GridColumn39.VisibleIndex = 2
            Me.GridColumn39.Width = 272
            '
            'GridColumn40
            '
            Me.GridColumn40.Caption = "Inicio"
            Me.GridColumn40.FieldName = "Inicio"
            Me.GridColumn40.Name = "GridColumn40"
            '
            'GridColumn41
            '
            Me.GridColumn41.Caption = "Fin"
            Me.GridColumn41.FieldName = "Fin"
            Me.GridColumn41.Name = "GridColumn41"
            '
            'WizardPage8
            '
            Me.WizardPage8.Controls.Add(Me.GridControl8)
            Me.WizardPage8.DescriptionText = "Registro de Andamientos Estadísticos"
            Me.WizardPage8.Name = "WizardPage8"
            Me.WizardPage8.Size = New System.Drawing.Size(750, 354)
            '
            'GridControl8
            '
            Me.GridControl8.Location = New System.Drawing.Point(3, 3)
            Me.GridControl8.MainView = Me.GridView8
            Me.GridControl8.MenuManager = Me.RibbonControl
            Me.GridControl8.Name = "GridControl8"
            Me.GridControl8.Size = New System.Drawing.Size(744, 348)
            Me.GridControl8.TabIndex = 0
            Me.GridControl8.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView8})
            '
            'GridView8
            '
            Me.GridView8.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn46, Me.GridColumn47, Me.GridColumn48, Me.GridColumn49, Me.GridColumn50})
            Me.GridView8.GridControl = Me.GridControl8
            Me.GridView8.Name = "GridView8"
            Me.GridView8.OptionsView.ColumnAutoWidth = False
            '
            'GridColumn46
            '
            Me.GridColumn46.Caption = "N°"
            Me.GridColumn46.FieldName = "ID_ANALISIS"
            Me.GridColumn46.Name = "GridColumn46"
            Me.GridColumn46.OptionsColumn.AllowEdit = False
            Me.GridColumn46.Visible = True
            Me.GridColumn46.VisibleIndex = 0
            '
            'GridColumn47
            '
            Me.GridColumn47.Caption = "Metrica"
            Me.GridColumn47.FieldName = "Metrica"
            Me.GridColumn47.Name = "GridColumn47"
            Me.GridColumn47.OptionsColumn.AllowEdit = False
            Me.GridColumn47.Visible = True
            Me.GridColumn47.VisibleIndex = 1
            Me.GridColumn47.Width = 95
            '
            'GridColumn48
            '
            Me.GridColumn48.Caption = "Inventario Bibliografico"
            Me.GridColumn48.FieldName = "Inventario Bibliografico"
            Me.GridColumn48.Name = "GridColumn48"
            Me.GridColumn48.OptionsColumn.AllowEdit = False
            Me.GridColumn48.Visible = True
            Me.GridColumn48.VisibleIndex = 2
            Me.GridColumn48.Width = 205
            '
            'GridColumn49
            '
            Me.GridColumn49.Caption = "Solicitud Convocatoria"
            Me.GridColumn49.FieldName = "Solicitud Convocatoria"
            Me.GridColumn49.Name = "GridColumn49"
            Me.GridColumn49.OptionsColumn.AllowEdit = False
            Me.GridColumn49.Visible = True
            Me.GridColumn49.VisibleIndex = 3
            Me.GridColumn49.Width = 370
            '
            'GridColumn50
            '
            Me.GridColumn50.Caption = "C03CAM"
            Me.GridColumn50.FieldName = "C03CAM"
            Me.GridColumn50.Name = "GridColumn50"
            Me.GridColumn50.OptionsColumn.AllowEdit = False
            Me.GridColumn50.Visible = True
            Me.GridColumn50.VisibleIndex = 4
            '
            'SimpleButton2
            '
            Me.SimpleButton2.Location = New System.Drawing.Point(12, 84)
            Me.SimpleButton2.Name = "SimpleButton2"
            Me.SimpleButton2.Size = New System.Drawing.Size(490, 22)
            Me.SimpleButton2.TabIndex = 11
            Me.SimpleButton2.Text = "GridControl11"
            '
            'xAsisCheckBiblio
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.CausesValidation = False
            Me.ClientSize = New System.Drawing.Size(782, 579)
            Me.MaximumSize = New System.Drawing.Size(792, 580)
            Me.MinimumSize = New System.Drawing.Size(790, 580)
            Me.Name = "xAsisCheckBiblio"
            Me.Text = "Asistente de Ejecución de Análisis Preliminar y Preparación de los Inform" & _
    "es de Inventario Bibliográfico"
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ClientPanel.ResumeLayout(False)
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.WizardControl2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.WizardControl2.ResumeLayout(False)
            Me.WizardPage0.ResumeLayout(False)
            CType(Me.GridControl6, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GridView6, System.ComponentModel.ISupportInitialize).EndInit()
            Me.WizardPage6.ResumeLayout(False)
            CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.WizardPage1.ResumeLayout(False)
            CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.WizardPage3.ResumeLayout(False)
            CType(Me.GroupControl8, System.ComponentModel.ISupportInitialize).EndInit()
            Me.GroupControl8.ResumeLayout(False)
            CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.LayoutControl1.ResumeLayout(False)
            CType(Me.LookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.WizardPage2.ResumeLayout(False)
            CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
            Me.WizardPage4.ResumeLayout(False)
            CType(Me.GridControl4, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
            Me.WizardPage5.ResumeLayout(False)
            CType(Me.GridControl5, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
            Me.WizardPage7.ResumeLayout(False)
            CType(Me.GridControl7, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GridView7, System.ComponentModel.ISupportInitialize).EndInit()
            Me.WizardPage8.ResumeLayout(False)
            CType(Me.GridControl8, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GridView8, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
#End Region
    ''' <summary>
    ''' The wizard fills the client panel and moves through its pages in the order given to
    ''' Pages.AddRange, not the order of Controls.Add. That order is welcome, WizardPage3,
    ''' WizardPage0, WizardPage6, WizardPage2, WizardPage1, WizardPage4, WizardPage5, WizardPage7,
    ''' WizardPage8, then the completion page. Reordering that array changes navigation. The cancel
    ''' button is hidden, and the welcome page disallows cancel.
    ''' </summary>
    Friend WithEvents WizardControl2 As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WelcomeWizardPage4 As DevExpress.XtraWizard.WelcomeWizardPage
    ''' <summary>
    ''' Hosts GridControl6. Its view shows read-only columns bound to ID_ANALISIS, IB, DESCRIPCION
    ''' and RESPONSABLE, so the data source must expose those exact field names or the cells stay
    ''' empty.
    ''' </summary>
    Friend WithEvents WizardPage0 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GridControl6 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView6 As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' A caption and its FieldName can differ; GridColumn6 is captioned as a state but reads
    ''' RESPONSABLE. Match the FieldName to the source schema, not the caption.
    ''' </summary>
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Last page in the Pages order. The "Finalizar" label on its finish button comes from
    ''' FinishText on the wizard control.
    ''' </summary>
    Friend WithEvents CompletionWizardPage1 As DevExpress.XtraWizard.CompletionWizardPage
    ''' <summary>
    ''' GridView2 binds to literal field names containing spaces or symbols, such as "N°" and
    ''' "Modalidad Busqueda". GridColumn12 and GridColumn14 are not Visible, so they show only if a
    ''' user adds them.
    ''' </summary>
    Friend WithEvents WizardPage6 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents WizardPage1 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    ''' <summary>
    ''' GridView1 reads ID_ANALISIS, TITULO and FECHA, all with editing turned off.
    ''' </summary>
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Search page, shown right after the welcome page. It groups TextEdit1, LookUpEdit1 and
    ''' SimpleButton1 inside GroupControl8 at a fixed location.
    ''' </summary>
    Friend WithEvents WizardPage3 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupControl8 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    ''' <summary>
    ''' The drop-down lists two columns, bound to "N°" and "NUMERO". No DataSource, DisplayMember or
    ''' ValueMember is set here.
    ''' </summary>
    Friend WithEvents LookUpEdit1 As DevExpress.XtraEditors.LookUpEdit
    ''' <summary>
    ''' Carries a digit pattern in EditMask, but MaskType is None, so the pattern is not applied to
    ''' typed text.
    ''' </summary>
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' Places TextEdit1 in the first row (y 0, height 24). LayoutControlItem2 holds the lookup at y
    ''' 24, both inside the 429×72 root group.
    ''' </summary>
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WizardPage2 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GridControl3 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' GridView4 defines eight columns, but only GridColumn30, GridColumn20 and GridColumn26 are
    ''' Visible, at VisibleIndex 0, 1 and 2.
    ''' </summary>
    Friend WithEvents WizardPage4 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GridControl4 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn30 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn31 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn32 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Shows four visible columns, two of them bound to field names that contain spaces.
    ''' </summary>
    Friend WithEvents WizardPage5 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GridControl5 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Unlike views 1 through 6, GridView7 has no always-visible find panel. Its Inicio and Fin
    ''' columns are hidden and keep default editing, since AllowEdit is not cleared on them.
    ''' </summary>
    Friend WithEvents WizardPage7 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GridControl7 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView7 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn37 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn38 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn39 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn40 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn41 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Last data page before completion. All five of its columns are visible, including C03CAM,
    ''' whose caption is its field name.
    ''' </summary>
    Friend WithEvents WizardPage8 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GridControl8 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView8 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn46 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn47 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn48 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn49 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn50 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    End Class

End Namespace
