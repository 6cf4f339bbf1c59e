<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC540011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC540011))
        Me.WizardControl1 = New DevExpress.XtraWizard.WizardControl()
        Me.xEBW120102_9 = New DevExpress.XtraWizard.WizardPage()
        Me.txtFieldName = New System.Windows.Forms.TextBox()
        Me.txtFieldContent = New System.Windows.Forms.TextBox()
        Me.txtCampo1A = New System.Windows.Forms.TextBox()
        Me.txtCampo1B = New System.Windows.Forms.TextBox()
        Me.txtCampo2A = New System.Windows.Forms.TextBox()
        Me.txtCampo2B = New System.Windows.Forms.TextBox()
        Me.txtCampoBase = New System.Windows.Forms.TextBox()
        Me.BookCode = New System.Windows.Forms.ComboBox()
        Me.DriveCode = New System.Windows.Forms.ComboBox()
        Me.cmbLibro1 = New System.Windows.Forms.ComboBox()
        Me.cmbLibroEncabezado1 = New System.Windows.Forms.ComboBox()
        Me.cmbLibroEncabezadoDetalle1 = New System.Windows.Forms.ComboBox()
        Me.cmbLibroEncabezado = New System.Windows.Forms.ComboBox()
        Me.cmbLibroDetalle = New System.Windows.Forms.ComboBox()
        Me.cmbLibroImportacion = New System.Windows.Forms.ComboBox()
        Me.bfxFields1 = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.bfxFields2 = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucCampos1A = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucCampos1B = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucCampos2A = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucCampos2B = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.ucCamposLibro = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.FooterFormHeader = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.FooterFormImportFields = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.FooterFormImportFields2 = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.FooterFormDetail = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.gcCamposComunes1 = New DevExpress.XtraGrid.GridControl()
        Me.gvCamposComunes1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcCamposComunes2 = New DevExpress.XtraGrid.GridControl()
        Me.gvCamposComunes2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grdGroupContent = New DevExpress.XtraGrid.GridControl()
        Me.grvGroupContent = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dtCamposComunes1 = New System.Data.DataTable("CAMPOSCOMUNES1")
        Me.dtCamposComunes1.Columns.AddRange(New System.Data.DataColumn() {New System.Data.DataColumn("CAMPO1"), New System.Data.DataColumn("CAMPO2")})
        Me.dtCamposComunes2 = New System.Data.DataTable("CAMPOSCOMUNES2")
        Me.dtCamposComunes2.Columns.AddRange(New System.Data.DataColumn() {New System.Data.DataColumn("CAMPO3"), New System.Data.DataColumn("CAMPO4")})
        Me.DtcFieldName = New System.Data.DataColumn("FIELD_NAME")
        Me.DtcFieldDescription = New System.Data.DataColumn("FIELD_DESCRIPTION")
        Me.DtbTargetFieldContent = New System.Data.DataTable("TARGETFIELDCONTENT")
        Me.DtbTargetFieldContent.Columns.AddRange(New System.Data.DataColumn() {Me.DtcFieldName, Me.DtcFieldDescription})
        Me.gcCamposComunes1.MainView = Me.gvCamposComunes1
        Me.gcCamposComunes2.MainView = Me.gvCamposComunes2
        Me.grdGroupContent.MainView = Me.grvGroupContent
        Me.xEBW120102_9.Name = "xEBW120102_9"
        Me.xEBW120102_9.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtFieldName, Me.txtFieldContent, Me.txtCampo1A, Me.txtCampo1B, Me.txtCampo2A, Me.txtCampo2B, Me.txtCampoBase, Me.BookCode, Me.DriveCode, Me.cmbLibro1, Me.cmbLibroEncabezado1, Me.cmbLibroEncabezadoDetalle1, Me.cmbLibroEncabezado, Me.cmbLibroDetalle, Me.cmbLibroImportacion, Me.bfxFields1, Me.bfxFields2, Me.ucCampos1A, Me.ucCampos1B, Me.ucCampos2A, Me.ucCampos2B, Me.ucCamposLibro, Me.FooterFormHeader, Me.FooterFormImportFields, Me.FooterFormImportFields2, Me.FooterFormDetail, Me.gcCamposComunes1, Me.gcCamposComunes2, Me.grdGroupContent})
        Me.WizardControlDistribution = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.InquiryCriteriaAdditionalReviewForm = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControlFilterPurchase = New DevExpress.XtraEditors.GroupControl()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBoxSystem = New System.Windows.Forms.ComboBox()
        Me.LabelIsProject = New System.Windows.Forms.Label()
        Me.ComboBoxBoM = New System.Windows.Forms.ComboBox()
        Me.GroupControlFilter = New DevExpress.XtraEditors.GroupControl()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxCritera = New System.Windows.Forms.ComboBox()
        Me.CompletionWizardPageFinal = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.WizardPageSelectVendors = New DevExpress.XtraWizard.WizardPage()
        Me.GroupBoxFiltersAccounts = New System.Windows.Forms.GroupBox()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.label25 = New System.Windows.Forms.Label()
        Me.label24 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBoxFiltersBrands = New System.Windows.Forms.GroupBox()
        Me.Book1 = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.GroupBoxFiltersFields = New System.Windows.Forms.GroupBox()
        Me.BookFieldsFiltersFields = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.WizardPageSelectFields = New DevExpress.XtraWizard.WizardPage()
        Me.GroupBoxAcounts = New System.Windows.Forms.GroupBox()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.label27 = New System.Windows.Forms.Label()
        Me.label26 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.BookFieldsVendor = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BookFieldsFields = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.CriteriaWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GridControl3 = New DevExpress.XtraGrid.GridControl()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Book2 = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.Book = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl()
        Me.DataSet1 = New System.Data.DataSet()
        Me.ManufacturerDataTable = New System.Data.DataTable()
        Me.IdColumn = New System.Data.DataColumn()
        Me.Company_nameDataColumn = New System.Data.DataColumn()
        Me.MoneyDataTable = New System.Data.DataTable()
        Me.CurrencyColumn = New System.Data.DataColumn()
        Me.IdDataColumn = New System.Data.DataColumn()
        Me.VendorDataTable = New System.Data.DataTable()
        Me.Company_nameColumn = New System.Data.DataColumn()
        Me.IdSupplierColumn = New System.Data.DataColumn()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardControl1.SuspendLayout()
        Me.InquiryCriteriaAdditionalReviewForm.SuspendLayout()
        CType(Me.GroupControlFilterPurchase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlFilterPurchase.SuspendLayout()
        CType(Me.GroupControlFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlFilter.SuspendLayout()
        Me.WizardPageSelectVendors.SuspendLayout()
        Me.GroupBoxFiltersAccounts.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxFiltersBrands.SuspendLayout()
        Me.GroupBoxFiltersFields.SuspendLayout()
        Me.WizardPageSelectFields.SuspendLayout()
        Me.GroupBoxAcounts.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.CriteriaWizardPage.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ManufacturerDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MoneyDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VendorDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(780, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.WizardControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(780, 499)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "PurchaseOrder")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Closed")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Export")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Search")
        '
        'WizardControl1
        '
        Me.WizardControl1.Controls.Add(Me.WizardControlDistribution)
        Me.WizardControl1.Controls.Add(Me.InquiryCriteriaAdditionalReviewForm)
        Me.WizardControl1.Controls.Add(Me.CompletionWizardPageFinal)
        Me.WizardControl1.Controls.Add(Me.WizardPageSelectVendors)
        Me.WizardControl1.Controls.Add(Me.WizardPageSelectFields)
        Me.WizardControl1.Controls.Add(Me.CriteriaWizardPage)
        Me.WizardControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl1.FinishText = "Finalizar"
        Me.WizardControl1.HelpText = "Ayuda"
        Me.WizardControl1.Location = New System.Drawing.Point(0, 0)
        Me.WizardControl1.Name = "WizardControl1"
        Me.WizardControl1.NextText = "Siguiente >"
        Me.WizardControl1.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WizardControlDistribution, Me.InquiryCriteriaAdditionalReviewForm, Me.WizardPageSelectVendors, Me.WizardPageSelectFields, Me.CriteriaWizardPage, Me.xEBW120102_9, Me.CompletionWizardPageFinal})
        Me.WizardControl1.PreviousText = "< Regresar"
        Me.WizardControl1.Size = New System.Drawing.Size(780, 499)
        '
        'WizardControlDistribution
        '
        Me.WizardControlDistribution.IntroductionText = "Bienvenido al asistente de consulta."
        Me.WizardControlDistribution.Name = "WizardControlDistribution"
        Me.WizardControlDistribution.ProceedText = "Para continuar, haga clic en Siguiente."
        Me.WizardControlDistribution.Size = New System.Drawing.Size(563, 366)
        Me.WizardControlDistribution.Text = "Este asistente lo guiara para elaborar su consulta."
        '
        'InquiryCriteriaAdditionalReviewForm
        '
        Me.InquiryCriteriaAdditionalReviewForm.Controls.Add(Me.GroupControlFilterPurchase)
        Me.InquiryCriteriaAdditionalReviewForm.Controls.Add(Me.GroupControlFilter)
        Me.InquiryCriteriaAdditionalReviewForm.DescriptionText = "Seleccione los parametros que necesita para filtrar la informacion de la vista de" &
    " la consulta"
        Me.InquiryCriteriaAdditionalReviewForm.Name = "InquiryCriteriaAdditionalReviewForm"
        Me.InquiryCriteriaAdditionalReviewForm.Size = New System.Drawing.Size(748, 354)
        Me.InquiryCriteriaAdditionalReviewForm.Text = "Seleccione el criterio que desea utilizar para hacer la consulta"
        '
        'GroupControlFilterPurchase
        '
        Me.GroupControlFilterPurchase.Controls.Add(Me.Label4)
        Me.GroupControlFilterPurchase.Controls.Add(Me.ComboBoxSystem)
        Me.GroupControlFilterPurchase.Controls.Add(Me.LabelIsProject)
        Me.GroupControlFilterPurchase.Controls.Add(Me.ComboBoxBoM)
        Me.GroupControlFilterPurchase.Location = New System.Drawing.Point(79, 29)
        Me.GroupControlFilterPurchase.Name = "GroupControlFilterPurchase"
        Me.GroupControlFilterPurchase.Size = New System.Drawing.Size(241, 296)
        Me.GroupControlFilterPurchase.TabIndex = 8
        Me.GroupControlFilterPurchase.Text = "Filtro proceso de requisición"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 156)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Sistema / Subsist"
        '
        'ComboBoxSystem
        '
        Me.ComboBoxSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSystem.FormattingEnabled = True
        Me.ComboBoxSystem.Location = New System.Drawing.Point(31, 173)
        Me.ComboBoxSystem.Name = "ComboBoxSystem"
        Me.ComboBoxSystem.Size = New System.Drawing.Size(183, 21)
        Me.ComboBoxSystem.TabIndex = 2
        '
        'LabelIsProject
        '
        Me.LabelIsProject.AutoSize = True
        Me.LabelIsProject.Location = New System.Drawing.Point(27, 63)
        Me.LabelIsProject.Name = "LabelIsProject"
        Me.LabelIsProject.Size = New System.Drawing.Size(120, 13)
        Me.LabelIsProject.TabIndex = 1
        Me.LabelIsProject.Text = "Bill Of Materials - BoM"
        '
        'ComboBoxBoM
        '
        Me.ComboBoxBoM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBoM.FormattingEnabled = True
        Me.ComboBoxBoM.Location = New System.Drawing.Point(30, 80)
        Me.ComboBoxBoM.Name = "ComboBoxBoM"
        Me.ComboBoxBoM.Size = New System.Drawing.Size(183, 21)
        Me.ComboBoxBoM.TabIndex = 0
        '
        'GroupControlFilter
        '
        Me.GroupControlFilter.Controls.Add(Me.Label3)
        Me.GroupControlFilter.Controls.Add(Me.ComboBoxCritera)
        Me.GroupControlFilter.Location = New System.Drawing.Point(429, 29)
        Me.GroupControlFilter.Name = "GroupControlFilter"
        Me.GroupControlFilter.Size = New System.Drawing.Size(241, 296)
        Me.GroupControlFilter.TabIndex = 7
        Me.GroupControlFilter.Text = "Filtro"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Criterios de Consulta Disponibles"
        '
        'ComboBoxCritera
        '
        Me.ComboBoxCritera.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCritera.FormattingEnabled = True
        Me.ComboBoxCritera.Location = New System.Drawing.Point(30, 129)
        Me.ComboBoxCritera.Name = "ComboBoxCritera"
        Me.ComboBoxCritera.Size = New System.Drawing.Size(183, 21)
        Me.ComboBoxCritera.TabIndex = 2
        '
        'CompletionWizardPageFinal
        '
        Me.CompletionWizardPageFinal.FinishText = "Para consultar el pedido de compra por favor presione Finalizar."
        Me.CompletionWizardPageFinal.Name = "CompletionWizardPageFinal"
        Me.CompletionWizardPageFinal.ProceedText = "Para continuar ingresando la información, haga clic en Anterior."
        Me.CompletionWizardPageFinal.Size = New System.Drawing.Size(563, 366)
        Me.CompletionWizardPageFinal.Text = "Hemos completado lo que necesitábamos para obtener esta información."
        '
        'WizardPageSelectVendors
        '
        Me.WizardPageSelectVendors.Controls.Add(Me.GroupBoxFiltersAccounts)
        Me.WizardPageSelectVendors.Controls.Add(Me.GroupBoxFiltersBrands)
        Me.WizardPageSelectVendors.Controls.Add(Me.GroupBoxFiltersFields)
        Me.WizardPageSelectVendors.DescriptionText = "Seleccione los criterios que desea emplear para la consulta."
        Me.WizardPageSelectVendors.Name = "WizardPageSelectVendors"
        Me.WizardPageSelectVendors.Size = New System.Drawing.Size(748, 354)
        Me.WizardPageSelectVendors.Text = "Seleccione los criterios que desea emplear para la consulta."
        '
        'GroupBoxFiltersAccounts
        '
        Me.GroupBoxFiltersAccounts.Controls.Add(Me.GridControl1)
        Me.GroupBoxFiltersAccounts.Controls.Add(Me.Panel1)
        Me.GroupBoxFiltersAccounts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxFiltersAccounts.Location = New System.Drawing.Point(109, 199)
        Me.GroupBoxFiltersAccounts.Name = "GroupBoxFiltersAccounts"
        Me.GroupBoxFiltersAccounts.Size = New System.Drawing.Size(530, 153)
        Me.GroupBoxFiltersAccounts.TabIndex = 19
        Me.GroupBoxFiltersAccounts.TabStop = False
        Me.GroupBoxFiltersAccounts.Text = "Grupos"
        '
        'GridControl1
        '
        Me.GridControl1.Location = New System.Drawing.Point(3, 60)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.MenuManager = Me.RibbonControl
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(527, 87)
        Me.GridControl1.TabIndex = 2
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsBehavior.ReadOnly = True
        Me.GridView1.OptionsFind.AllowFindPanel = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.label25)
        Me.Panel1.Controls.Add(Me.label24)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(524, 37)
        Me.Panel1.TabIndex = 1
        '
        'label25
        '
        Me.label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.label25.Location = New System.Drawing.Point(286, 11)
        Me.label25.Name = "label25"
        Me.label25.Size = New System.Drawing.Size(208, 20)
        Me.label25.TabIndex = 2
        Me.label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'label24
        '
        Me.label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.label24.Location = New System.Drawing.Point(24, 11)
        Me.label24.Name = "label24"
        Me.label24.Size = New System.Drawing.Size(208, 20)
        Me.label24.TabIndex = 1
        Me.label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(247, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(27, 28)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'GroupBoxFiltersBrands
        '
        Me.GroupBoxFiltersBrands.Controls.Add(Me.Book1)
        Me.GroupBoxFiltersBrands.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxFiltersBrands.Location = New System.Drawing.Point(401, 3)
        Me.GroupBoxFiltersBrands.Name = "GroupBoxFiltersBrands"
        Me.GroupBoxFiltersBrands.Size = New System.Drawing.Size(238, 190)
        Me.GroupBoxFiltersBrands.TabIndex = 18
        Me.GroupBoxFiltersBrands.TabStop = False
        Me.GroupBoxFiltersBrands.Text = "Marca"
        '
        'Book1
        '
        Me.Book1.AllowDrop = True
        Me.Book1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Book1.Book = Nothing
        Me.Book1.BookId = 0
        Me.Book1.EnableCheck = False
        Me.Book1.Fields = Nothing
        Me.Book1.isMasterBook = False
        Me.Book1.Location = New System.Drawing.Point(6, 13)
        Me.Book1.Name = "Book1"
        Me.Book1.Size = New System.Drawing.Size(226, 166)
        Me.Book1.TabIndex = 0
        '
        'GroupBoxFiltersFields
        '
        Me.GroupBoxFiltersFields.Controls.Add(Me.BookFieldsFiltersFields)
        Me.GroupBoxFiltersFields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxFiltersFields.Location = New System.Drawing.Point(109, 3)
        Me.GroupBoxFiltersFields.Name = "GroupBoxFiltersFields"
        Me.GroupBoxFiltersFields.Size = New System.Drawing.Size(235, 190)
        Me.GroupBoxFiltersFields.TabIndex = 17
        Me.GroupBoxFiltersFields.TabStop = False
        Me.GroupBoxFiltersFields.Text = "Campo"
        '
        'BookFieldsFiltersFields
        '
        Me.BookFieldsFiltersFields.AllowDrop = True
        Me.BookFieldsFiltersFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BookFieldsFiltersFields.Book = Nothing
        Me.BookFieldsFiltersFields.BookId = 0
        Me.BookFieldsFiltersFields.EnableCheck = False
        Me.BookFieldsFiltersFields.Fields = Nothing
        Me.BookFieldsFiltersFields.isMasterBook = False
        Me.BookFieldsFiltersFields.Location = New System.Drawing.Point(6, 13)
        Me.BookFieldsFiltersFields.Name = "BookFieldsFiltersFields"
        Me.BookFieldsFiltersFields.Size = New System.Drawing.Size(223, 163)
        Me.BookFieldsFiltersFields.TabIndex = 0
        '
        'WizardPageSelectFields
        '
        Me.WizardPageSelectFields.Controls.Add(Me.GroupBoxAcounts)
        Me.WizardPageSelectFields.Controls.Add(Me.GroupBox6)
        Me.WizardPageSelectFields.Controls.Add(Me.GroupBox4)
        Me.WizardPageSelectFields.DescriptionText = "Seleccione los criterios que desea emplear para la consulta."
        Me.WizardPageSelectFields.Name = "WizardPageSelectFields"
        Me.WizardPageSelectFields.Size = New System.Drawing.Size(748, 354)
        Me.WizardPageSelectFields.Text = "Seleccione los criterios que desea emplear para la consulta."
        '
        'GroupBoxAcounts
        '
        Me.GroupBoxAcounts.Controls.Add(Me.GridControl2)
        Me.GroupBoxAcounts.Controls.Add(Me.Panel2)
        Me.GroupBoxAcounts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAcounts.Location = New System.Drawing.Point(109, 199)
        Me.GroupBoxAcounts.Name = "GroupBoxAcounts"
        Me.GroupBoxAcounts.Size = New System.Drawing.Size(530, 153)
        Me.GroupBoxAcounts.TabIndex = 19
        Me.GroupBoxAcounts.TabStop = False
        Me.GroupBoxAcounts.Text = "Grupos"
        '
        'GridControl2
        '
        Me.GridControl2.Location = New System.Drawing.Point(2, 60)
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.MenuManager = Me.RibbonControl
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.Size = New System.Drawing.Size(527, 87)
        Me.GridControl2.TabIndex = 3
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.GridControl2
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.Editable = False
        Me.GridView2.OptionsBehavior.ReadOnly = True
        Me.GridView2.OptionsFind.AllowFindPanel = False
        Me.GridView2.OptionsView.ShowGroupPanel = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.label27)
        Me.Panel2.Controls.Add(Me.label26)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(524, 37)
        Me.Panel2.TabIndex = 1
        '
        'label27
        '
        Me.label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.label27.Location = New System.Drawing.Point(286, 11)
        Me.label27.Name = "label27"
        Me.label27.Size = New System.Drawing.Size(208, 20)
        Me.label27.TabIndex = 2
        Me.label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'label26
        '
        Me.label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.label26.Location = New System.Drawing.Point(24, 11)
        Me.label26.Name = "label26"
        Me.label26.Size = New System.Drawing.Size(208, 20)
        Me.label26.TabIndex = 1
        Me.label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(247, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(27, 28)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.BookFieldsVendor)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(401, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(238, 190)
        Me.GroupBox6.TabIndex = 18
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Marca"
        '
        'BookFieldsVendor
        '
        Me.BookFieldsVendor.AllowDrop = True
        Me.BookFieldsVendor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BookFieldsVendor.Book = Nothing
        Me.BookFieldsVendor.BookId = 0
        Me.BookFieldsVendor.EnableCheck = False
        Me.BookFieldsVendor.Fields = Nothing
        Me.BookFieldsVendor.isMasterBook = False
        Me.BookFieldsVendor.Location = New System.Drawing.Point(6, 13)
        Me.BookFieldsVendor.Name = "BookFieldsVendor"
        Me.BookFieldsVendor.Size = New System.Drawing.Size(226, 166)
        Me.BookFieldsVendor.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.BookFieldsFields)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(109, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(235, 190)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Campo"
        '
        'BookFieldsFields
        '
        Me.BookFieldsFields.AllowDrop = True
        Me.BookFieldsFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BookFieldsFields.Book = Nothing
        Me.BookFieldsFields.BookId = 0
        Me.BookFieldsFields.EnableCheck = False
        Me.BookFieldsFields.Fields = Nothing
        Me.BookFieldsFields.isMasterBook = False
        Me.BookFieldsFields.Location = New System.Drawing.Point(6, 13)
        Me.BookFieldsFields.Name = "BookFieldsFields"
        Me.BookFieldsFields.Size = New System.Drawing.Size(223, 163)
        Me.BookFieldsFields.TabIndex = 0
        '
        'CriteriaWizardPage
        '
        Me.CriteriaWizardPage.Controls.Add(Me.GroupBox7)
        Me.CriteriaWizardPage.Controls.Add(Me.GroupBox1)
        Me.CriteriaWizardPage.Name = "CriteriaWizardPage"
        Me.CriteriaWizardPage.Size = New System.Drawing.Size(748, 354)
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GridControl3)
        Me.GroupBox7.Controls.Add(Me.Panel3)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(312, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(395, 346)
        Me.GroupBox7.TabIndex = 18
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Grupos"
        '
        'GridControl3
        '
        Me.GridControl3.Location = New System.Drawing.Point(3, 56)
        Me.GridControl3.MainView = Me.GridView3
        Me.GridControl3.MenuManager = Me.RibbonControl
        Me.GridControl3.Name = "GridControl3"
        Me.GridControl3.Size = New System.Drawing.Size(392, 284)
        Me.GridControl3.TabIndex = 4
        Me.GridControl3.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView3})
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.GridControl3
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsBehavior.Editable = False
        Me.GridView3.OptionsBehavior.ReadOnly = True
        Me.GridView3.OptionsFind.AllowFindPanel = False
        Me.GridView3.OptionsView.ShowGroupPanel = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(389, 37)
        Me.Panel3.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(215, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 20)
        Me.Label7.TabIndex = 2
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(24, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.TabIndex = 1
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(180, 6)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(27, 28)
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Book2)
        Me.GroupBox1.Controls.Add(Me.Book)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(41, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(235, 349)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Campo"
        '
        'Book2
        '
        Me.Book2.AllowDrop = True
        Me.Book2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Book2.Book = Nothing
        Me.Book2.BookId = 0
        Me.Book2.EnableCheck = False
        Me.Book2.Fields = Nothing
        Me.Book2.isMasterBook = False
        Me.Book2.Location = New System.Drawing.Point(6, 180)
        Me.Book2.Name = "Book2"
        Me.Book2.Size = New System.Drawing.Size(223, 163)
        Me.Book2.TabIndex = 1
        '
        'Book
        '
        Me.Book.AllowDrop = True
        Me.Book.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Book.Book = Nothing
        Me.Book.BookId = 0
        Me.Book.EnableCheck = False
        Me.Book.Fields = Nothing
        Me.Book.isMasterBook = False
        Me.Book.Location = New System.Drawing.Point(6, 13)
        Me.Book.Name = "Book"
        Me.Book.Size = New System.Drawing.Size(223, 163)
        Me.Book.TabIndex = 0
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "DataSet1"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.ManufacturerDataTable, Me.MoneyDataTable, Me.VendorDataTable})
        '
        'ManufacturerDataTable
        '
        Me.ManufacturerDataTable.Columns.AddRange(New System.Data.DataColumn() {Me.IdColumn, Me.Company_nameDataColumn})
        Me.ManufacturerDataTable.TableName = "Manufacturer"
        '
        'IdColumn
        '
        Me.IdColumn.Caption = "Id"
        Me.IdColumn.ColumnName = "Id"
        Me.IdColumn.DefaultValue = ""
        Me.IdColumn.MaxLength = 50
        '
        'Company_nameDataColumn
        '
        Me.Company_nameDataColumn.Caption = "Company name"
        Me.Company_nameDataColumn.ColumnName = "Company name"
        Me.Company_nameDataColumn.DefaultValue = ""
        Me.Company_nameDataColumn.MaxLength = 50
        '
        'MoneyDataTable
        '
        Me.MoneyDataTable.Columns.AddRange(New System.Data.DataColumn() {Me.CurrencyColumn, Me.IdDataColumn})
        Me.MoneyDataTable.TableName = "Money"
        '
        'CurrencyColumn
        '
        Me.CurrencyColumn.ColumnName = "Currency"
        Me.CurrencyColumn.DefaultValue = ""
        '
        'IdDataColumn
        '
        Me.IdDataColumn.ColumnName = "Id"
        Me.IdDataColumn.DefaultValue = ""
        '
        'VendorDataTable
        '
        Me.VendorDataTable.Columns.AddRange(New System.Data.DataColumn() {Me.Company_nameColumn, Me.IdSupplierColumn})
        Me.VendorDataTable.TableName = "Supplier"
        '
        'Company_nameColumn
        '
        Me.Company_nameColumn.ColumnName = "Company name"
        Me.Company_nameColumn.DefaultValue = ""
        '
        'IdSupplierColumn
        '
        Me.IdSupplierColumn.ColumnName = "Id Supplier"
        Me.IdSupplierColumn.DefaultValue = ""
        '
        'xEBC540011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 579)
        Me.Name = "xEBC540011"
        Me.Text = "Búsqueda de Pedido de Compra"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardControl1.ResumeLayout(False)
        Me.InquiryCriteriaAdditionalReviewForm.ResumeLayout(False)
        CType(Me.GroupControlFilterPurchase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlFilterPurchase.ResumeLayout(False)
        Me.GroupControlFilterPurchase.PerformLayout()
        CType(Me.GroupControlFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlFilter.ResumeLayout(False)
        Me.GroupControlFilter.PerformLayout()
        Me.WizardPageSelectVendors.ResumeLayout(False)
        Me.GroupBoxFiltersAccounts.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxFiltersBrands.ResumeLayout(False)
        Me.GroupBoxFiltersFields.ResumeLayout(False)
        Me.WizardPageSelectFields.ResumeLayout(False)
        Me.GroupBoxAcounts.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.CriteriaWizardPage.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ManufacturerDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MoneyDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VendorDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents WizardControl1 As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WizardControlDistribution As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents InquiryCriteriaAdditionalReviewForm As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupControlFilterPurchase As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSystem As System.Windows.Forms.ComboBox
    Friend WithEvents LabelIsProject As System.Windows.Forms.Label
    Friend WithEvents ComboBoxBoM As System.Windows.Forms.ComboBox
    Friend WithEvents GroupControlFilter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCritera As System.Windows.Forms.ComboBox
    Friend WithEvents CompletionWizardPageFinal As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents WizardPageSelectVendors As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupBoxFiltersAccounts As System.Windows.Forms.GroupBox
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents label25 As System.Windows.Forms.Label
    Friend WithEvents label24 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxFiltersBrands As System.Windows.Forms.GroupBox
    Friend WithEvents Book1 As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents GroupBoxFiltersFields As System.Windows.Forms.GroupBox
    Friend WithEvents BookFieldsFiltersFields As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents WizardPageSelectFields As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupBoxAcounts As System.Windows.Forms.GroupBox
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents label27 As System.Windows.Forms.Label
    Friend WithEvents label26 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents BookFieldsVendor As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents BookFieldsFields As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents CriteriaWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GridControl3 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Book2 As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents Book As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents ManufacturerDataTable As System.Data.DataTable
    Friend WithEvents IdColumn As System.Data.DataColumn
    Friend WithEvents Company_nameDataColumn As System.Data.DataColumn
    Friend WithEvents MoneyDataTable As System.Data.DataTable
    Friend WithEvents CurrencyColumn As System.Data.DataColumn
    Friend WithEvents IdDataColumn As System.Data.DataColumn
    Friend WithEvents VendorDataTable As System.Data.DataTable
    Friend WithEvents Company_nameColumn As System.Data.DataColumn
    Friend WithEvents IdSupplierColumn As System.Data.DataColumn
    Friend WithEvents xEBW120102_9 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents txtFieldName As System.Windows.Forms.TextBox
    Friend WithEvents txtFieldContent As System.Windows.Forms.TextBox
    Friend WithEvents txtCampo1A As System.Windows.Forms.TextBox
    Friend WithEvents txtCampo1B As System.Windows.Forms.TextBox
    Friend WithEvents txtCampo2A As System.Windows.Forms.TextBox
    Friend WithEvents txtCampo2B As System.Windows.Forms.TextBox
    Friend WithEvents txtCampoBase As System.Windows.Forms.TextBox
    Friend WithEvents BookCode As System.Windows.Forms.ComboBox
    Friend WithEvents DriveCode As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLibro1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLibroEncabezado1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLibroEncabezadoDetalle1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLibroEncabezado As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLibroDetalle As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLibroImportacion As System.Windows.Forms.ComboBox
    Friend WithEvents ucCampos1A As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents ucCampos1B As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents ucCampos2A As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents ucCampos2B As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents ucCamposLibro As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents FooterFormHeader As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents FooterFormImportFields As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents FooterFormImportFields2 As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents FooterFormDetail As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents gcCamposComunes1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvCamposComunes1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcCamposComunes2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvCamposComunes2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend dtCamposComunes1 As System.Data.DataTable
    Friend dtCamposComunes2 As System.Data.DataTable
End Class
