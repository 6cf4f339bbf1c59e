Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.WinForms.eBook.CLS_FORM_FUNCTIONS

Imports LORVAVEX.MINETRA.Data.eBook.CLS_XEBC140015
Imports System.ComponentModel
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors

Namespace eBOOK.Forms
Partial Public Class xEBC140015
    Inherits eBookGeneralRibbonForm



#Region "Methods"
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC140015))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Me.ImageListFont = New System.Windows.Forms.ImageList
        Me.ToolTipContextRBFont = New System.Windows.Forms.ToolTip
        Me.btnDeleteTemporary = New DevExpress.XtraEditors.SimpleButton
        Me.MenuFontReport = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItemPreview = New System.Windows.Forms.MenuItem
        Me.btnFontReport = New DevExpress.XtraEditors.SimpleButton
        Me.PanelTOP = New System.Windows.Forms.Panel
        Me.btnExportPDF = New DevExpress.XtraEditors.SimpleButton
        Me.btnCleanReport = New DevExpress.XtraEditors.SimpleButton
        Me.RibbonPageTask = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroupTask = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.BarButtonNuevo = New DevExpress.XtraBars.BarButtonItem
        Me.btnReports = New DevExpress.XtraBars.BarButtonItem
        Me.btnDocumentCapture = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonPrint = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonExport = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItemPCN = New DevExpress.XtraBars.BarButtonItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SolicitanteFacultades = New System.Windows.Forms.TextBox
        Me.TipoSolicitante = New System.Windows.Forms.Label
        Me.CmbDaysTema = New System.Windows.Forms.ComboBox
        Me.ProgramadorCarga = New System.Windows.Forms.Label
        Me.GroupListReport = New DevExpress.XtraEditors.GroupControl
        Me.ProgressGenerarAcuse = New XtraProgressControl
        Me.GridDetail = New LORVAVEX.MINETRA.WinForms.eBook.CLS_DATAGRID_BOOKDETAIL
        Me.CmbBooks = New System.Windows.Forms.ComboBox
        Me.CmbTemplate = New System.Windows.Forms.ComboBox
        Me.FilterTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.RunSearchButton = New DevExpress.XtraEditors.SimpleButton
        Me.ReportsBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.WorkSpaceBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.TsbtnGenerarLibro = New DevExpress.XtraBars.BarButtonItem
        Me.ToolStripButton3 = New DevExpress.XtraBars.BarButtonItem
        Me.EnabledDataGridButton = New DevExpress.XtraBars.BarButtonItem
        Me.InvalidDataButton = New DevExpress.XtraBars.BarButtonItem
        Me.ValidDataButton = New DevExpress.XtraBars.BarButtonItem
        Me.ImageList_LargeImageCollection1 = New DevExpress.Utils.ImageCollection
        Me.btnSelectAllFonts = New DevExpress.XtraBars.BarButtonItem
        Me.btnSelectNotFonts = New DevExpress.XtraBars.BarButtonItem
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.GroupListReport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupListReport.SuspendLayout()
        CType(Me.GridDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageList_LargeImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonNuevo, Me.BarButtonItem7, Me.BarButtonItem8, Me.BarButtonItemPCN, Me.btnReports, Me.btnDocumentCapture, Me.BarButtonPrint, Me.BarButtonItem9, Me.BarButtonExport, Me.btnSelectAllFonts, Me.btnSelectNotFonts})
        Me.RibbonControl.LargeImages = Me.ImageList_LargeImageCollection1
        Me.RibbonControl.MaxItemId = 19
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPageTask})
        Me.RibbonControl.Size = New System.Drawing.Size(774, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GroupListReport)
        Me.ClientPanel.Controls.Add(Me.Panel1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(774, 369)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "")
        '
        'ImageListFont
        '
        Me.ImageListFont.ImageStream = CType(resources.GetObject("ImageListFont.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListFont.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListFont.Images.SetKeyName(0, "")
        Me.ImageListFont.Images.SetKeyName(1, "")
        Me.ImageListFont.Images.SetKeyName(2, "")
        Me.ImageListFont.Images.SetKeyName(3, "")
        Me.ImageListFont.Images.SetKeyName(4, "")
        Me.ImageListFont.Images.SetKeyName(5, "")
        Me.ImageListFont.Images.SetKeyName(6, "")
        Me.ImageListFont.Images.SetKeyName(7, "")
        Me.ImageListFont.Images.SetKeyName(8, "")
        Me.ImageListFont.Images.SetKeyName(9, "")
        '
        'btnDeleteTemporary
        '
        Me.btnDeleteTemporary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteTemporary.Image = CType(resources.GetObject("btnDeleteTemporary.Image"), System.Drawing.Image)
        Me.btnDeleteTemporary.Location = New System.Drawing.Point(732, 4)
        Me.btnDeleteTemporary.Name = "btnDeleteTemporary"
        Me.btnDeleteTemporary.Size = New System.Drawing.Size(28, 24)
        Me.btnDeleteTemporary.TabIndex = 4
        Me.ToolTipContextRBFont.SetToolTip(Me.btnDeleteTemporary, "Eliminar informacion temporal seleccionada")
        '
        'MenuFontReport
        '
        Me.MenuFontReport.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItemPreview})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Exportar a PDF"
        '
        'MenuItemPreview
        '
        Me.MenuItemPreview.Index = 1
        Me.MenuItemPreview.Text = "Vista Previa "
        Me.MenuItemPreview.Visible = False
        '
        'btnFontReport
        '
        Me.btnFontReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFontReport.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFontReport.Appearance.Options.UseFont = True
        Me.btnFontReport.Image = CType(resources.GetObject("btnFontReport.Image"), System.Drawing.Image)
        Me.btnFontReport.Location = New System.Drawing.Point(536, 16)
        Me.btnFontReport.Name = "btnFontReport"
        Me.btnFontReport.Size = New System.Drawing.Size(104, 32)
        Me.btnFontReport.TabIndex = 1
        Me.btnFontReport.Text = "Añadir fuentes"
        '
        'PanelTOP
        '
        Me.PanelTOP.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTOP.Location = New System.Drawing.Point(3, 16)
        Me.PanelTOP.Name = "PanelTOP"
        Me.PanelTOP.Size = New System.Drawing.Size(754, 56)
        Me.PanelTOP.TabIndex = 7
        '
        'btnExportPDF
        '
        Me.btnExportPDF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportPDF.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportPDF.Appearance.Options.UseFont = True
        Me.btnExportPDF.Enabled = False
        Me.btnExportPDF.Location = New System.Drawing.Point(8, 16)
        Me.btnExportPDF.Name = "btnExportPDF"
        Me.btnExportPDF.Size = New System.Drawing.Size(104, 32)
        Me.btnExportPDF.TabIndex = 2
        Me.btnExportPDF.Text = "Previsualizar PDF"
        '
        'btnCleanReport
        '
        Me.btnCleanReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCleanReport.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCleanReport.Appearance.Options.UseFont = True
        Me.btnCleanReport.Enabled = False
        Me.btnCleanReport.Location = New System.Drawing.Point(115, 16)
        Me.btnCleanReport.Name = "btnCleanReport"
        Me.btnCleanReport.Size = New System.Drawing.Size(121, 32)
        Me.btnCleanReport.TabIndex = 3
        Me.btnCleanReport.Text = "Limpiar Reporte"
        '
        'RibbonPageTask
        '
        Me.RibbonPageTask.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroupTask})
        Me.RibbonPageTask.Name = "RibbonPageTask"
        Me.RibbonPageTask.Text = "Tarea"
        '
        'RibbonPageGroupTask
        '
        Me.RibbonPageGroupTask.ItemLinks.Add(Me.BarButtonNuevo)
        Me.RibbonPageGroupTask.ItemLinks.Add(Me.btnReports)
        Me.RibbonPageGroupTask.ItemLinks.Add(Me.btnDocumentCapture)
        Me.RibbonPageGroupTask.ItemLinks.Add(Me.BarButtonItem7)
        Me.RibbonPageGroupTask.ItemLinks.Add(Me.BarButtonItem8)
        Me.RibbonPageGroupTask.ItemLinks.Add(Me.BarButtonItem9)
        Me.RibbonPageGroupTask.ItemLinks.Add(Me.BarButtonPrint)
        Me.RibbonPageGroupTask.ItemLinks.Add(Me.BarButtonExport)
        Me.RibbonPageGroupTask.ItemLinks.Add(Me.BarButtonItemPCN)
        Me.RibbonPageGroupTask.ItemLinks.Add(Me.btnSelectAllFonts)
        Me.RibbonPageGroupTask.ItemLinks.Add(Me.btnSelectNotFonts)
        Me.RibbonPageGroupTask.Name = "RibbonPageGroupTask"
        Me.RibbonPageGroupTask.Text = "Tareas"
        '
        'BarButtonNuevo
        '
        Me.BarButtonNuevo.Caption = "Nueva Busqueda"
        Me.BarButtonNuevo.Id = 8
        Me.BarButtonNuevo.LargeImageIndex = 8
        Me.BarButtonNuevo.Name = "BarButtonNuevo"
        '
        'btnReports
        '
        Me.btnReports.Caption = "Reportes"
        Me.btnReports.Id = 12
        Me.btnReports.LargeImageIndex = 1
        Me.btnReports.Name = "btnReports"
        '
        'btnDocumentCapture
        '
        Me.btnDocumentCapture.Caption = "Capturar Documento"
        Me.btnDocumentCapture.Enabled = False
        Me.btnDocumentCapture.Id = 13
        Me.btnDocumentCapture.LargeImageIndex = 0
        Me.btnDocumentCapture.Name = "btnDocumentCapture"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "Abrir Incidencia"
        Me.BarButtonItem7.Id = 9
        Me.BarButtonItem7.LargeImageIndex = 2
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "Registro de Incidencia"
        Me.BarButtonItem8.Id = 10
        Me.BarButtonItem8.LargeImageIndex = 3
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = "Exportar a PDF"
        Me.BarButtonItem9.Id = 15
        Me.BarButtonItem9.LargeImageIndex = 4
        Me.BarButtonItem9.Name = "BarButtonItem9"
        Me.BarButtonItem9.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButtonPrint
        '
        Me.BarButtonPrint.Caption = "Imprimir"
        Me.BarButtonPrint.Id = 14
        Me.BarButtonPrint.LargeImageIndex = 5
        Me.BarButtonPrint.Name = "BarButtonPrint"
        '
        'BarButtonExport
        '
        Me.BarButtonExport.Caption = "Procesos"
        Me.BarButtonExport.Id = 16
        Me.BarButtonExport.LargeImageIndex = 6
        Me.BarButtonExport.Name = "BarButtonExport"
        '
        'BarButtonItemPCN
        '
        Me.BarButtonItemPCN.Caption = "Ejecutar"
        Me.BarButtonItemPCN.Id = 11
        Me.BarButtonItemPCN.LargeImageIndex = 7
        Me.BarButtonItemPCN.Name = "BarButtonItemPCN"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnDeleteTemporary)
        Me.Panel1.Controls.Add(Me.SolicitanteFacultades)
        Me.Panel1.Controls.Add(Me.TipoSolicitante)
        Me.Panel1.Controls.Add(Me.CmbDaysTema)
        Me.Panel1.Controls.Add(Me.ProgramadorCarga)
        Me.Panel1.Controls.Add(Me.CmbBooks)
        Me.Panel1.Controls.Add(Me.CmbTemplate)
        Me.Panel1.Controls.Add(Me.FilterTextEdit)
        Me.Panel1.Controls.Add(Me.RunSearchButton)
        '
        'CmbBooks, CmbTemplate, FilterTextEdit, RunSearchButton: the book, its template, the filter and the search
        '
        Me.CmbBooks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBooks.Name = "CmbBooks"
        Me.CmbBooks.SetBounds(8, 30, 200, 21)
        Me.CmbTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTemplate.Name = "CmbTemplate"
        Me.CmbTemplate.SetBounds(214, 30, 160, 21)
        Me.FilterTextEdit.Name = "FilterTextEdit"
        Me.FilterTextEdit.SetBounds(380, 30, 260, 20)
        Me.RunSearchButton.Name = "RunSearchButton"
        Me.RunSearchButton.Text = "Buscar"
        Me.RunSearchButton.SetBounds(646, 28, 80, 23)
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ReportsBarButtonItem, Me.WorkSpaceBarButtonItem, Me.TsbtnGenerarLibro, Me.ToolStripButton3, Me.EnabledDataGridButton, Me.InvalidDataButton, Me.ValidDataButton})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(774, 32)
        Me.Panel1.TabIndex = 10
        '
        'SolicitanteFacultades
        '
        Me.SolicitanteFacultades.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SolicitanteFacultades.Location = New System.Drawing.Point(296, 5)
        Me.SolicitanteFacultades.Name = "SolicitanteFacultades"
        Me.SolicitanteFacultades.Size = New System.Drawing.Size(428, 21)
        Me.SolicitanteFacultades.TabIndex = 3
        '
        'TipoSolicitante
        '
        Me.TipoSolicitante.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoSolicitante.Location = New System.Drawing.Point(256, 8)
        Me.TipoSolicitante.Name = "TipoSolicitante"
        Me.TipoSolicitante.Size = New System.Drawing.Size(40, 16)
        Me.TipoSolicitante.TabIndex = 2
        Me.TipoSolicitante.Text = "Fuente"
        '
        'CmbDaysTema
        '
        Me.CmbDaysTema.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDaysTema.Location = New System.Drawing.Point(88, 5)
        Me.CmbDaysTema.Name = "CmbDaysTema"
        Me.CmbDaysTema.Size = New System.Drawing.Size(136, 21)
        Me.CmbDaysTema.TabIndex = 1
        '
        'ProgramadorCarga
        '
        Me.ProgramadorCarga.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramadorCarga.Location = New System.Drawing.Point(24, 8)
        Me.ProgramadorCarga.Name = "ProgramadorCarga"
        Me.ProgramadorCarga.Size = New System.Drawing.Size(48, 16)
        Me.ProgramadorCarga.TabIndex = 0
        Me.ProgramadorCarga.Text = "Trámite"
        '
        'GroupListReport
        '
        Me.GroupListReport.Controls.Add(Me.ProgressGenerarAcuse)
        Me.GroupListReport.Controls.Add(Me.GridDetail)
        Me.GroupListReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupListReport.Location = New System.Drawing.Point(0, 32)
        Me.GroupListReport.Name = "GroupListReport"
        Me.GroupListReport.Size = New System.Drawing.Size(774, 337)
        Me.GroupListReport.TabIndex = 11
        Me.GroupListReport.Text = "Detalle Extractos"
        '
        'ProgressGenerarAcuse
        '
        Me.ProgressGenerarAcuse.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ProgressGenerarAcuse.Location = New System.Drawing.Point(325, 135)
        Me.ProgressGenerarAcuse.MaxValue = 100
        Me.ProgressGenerarAcuse.MinValue = 0
        Me.ProgressGenerarAcuse.Name = "ProgressGenerarAcuse"
        Me.ProgressGenerarAcuse.ShowPorcentage = False
        Me.ProgressGenerarAcuse.Size = New System.Drawing.Size(106, 93)
        Me.ProgressGenerarAcuse.Step = 0
        Me.ProgressGenerarAcuse.TabIndex = 15
        Me.ProgressGenerarAcuse.Value = 0
        Me.ProgressGenerarAcuse.Visible = False
        '
        'GridDetail
        '
        Me.GridDetail.AllowUserToOrderColumns = True
        Me.GridDetail.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GridDetail.CaptionVisible = False
        Me.GridDetail.DataMember = ""
        Me.GridDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridDetail.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.GridDetail.Location = New System.Drawing.Point(2, 21)
        Me.GridDetail.Name = "GridDetail"
        Me.GridDetail.Size = New System.Drawing.Size(770, 314)
        Me.GridDetail.TabIndex = 14
        '
        'ImageList_LargeImageCollection1
        '
        Me.ImageList_LargeImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList_LargeImageCollection1.ImageStream = CType(resources.GetObject("ImageList_LargeImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageList_LargeImageCollection1.Images.SetKeyName(0, "")
        Me.ImageList_LargeImageCollection1.Images.SetKeyName(1, "")
        Me.ImageList_LargeImageCollection1.Images.SetKeyName(2, "")
        Me.ImageList_LargeImageCollection1.Images.SetKeyName(3, "")
        Me.ImageList_LargeImageCollection1.Images.SetKeyName(4, "")
        Me.ImageList_LargeImageCollection1.Images.SetKeyName(5, "")
        Me.ImageList_LargeImageCollection1.Images.SetKeyName(6, "")
        Me.ImageList_LargeImageCollection1.Images.SetKeyName(7, "")
        Me.ImageList_LargeImageCollection1.Images.SetKeyName(8, "")
        '
        'btnSelectAllFonts
        '
        Me.btnSelectAllFonts.Caption = "Marcar todas"
        Me.btnSelectAllFonts.Id = 17
        Me.btnSelectAllFonts.LargeImageIndex = 8
        Me.btnSelectAllFonts.Name = "btnSelectAllFonts"
        ToolTipTitleItem1.Text = "Marcar todas"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Marcar todas las fuentes"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "LORVAVEX MINETRA"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.btnSelectAllFonts.SuperTip = SuperToolTip1
        '
        'btnSelectNotFonts
        '
        Me.btnSelectNotFonts.Caption = "Desmarcar todas"
        Me.btnSelectNotFonts.Id = 18
        Me.btnSelectNotFonts.LargeImageIndex = 8
        Me.btnSelectNotFonts.Name = "btnSelectNotFonts"
        ToolTipTitleItem3.Text = "Desmarcar todas"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Desmarcar todas las fuentes"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "LORVAVEX MINETRA"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.btnSelectNotFonts.SuperTip = SuperToolTip2
        '
        'xEBC140015
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "xEBC140015"
        Me.Text = "Proyección Financiera"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.GroupListReport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupListReport.ResumeLayout(False)
        CType(Me.GridDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageList_LargeImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImageListFont As System.Windows.Forms.ImageList
    Friend WithEvents ToolTipContextRBFont As System.Windows.Forms.ToolTip
    Friend WithEvents btnDeleteTemporary As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MenuFontReport As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPreview As System.Windows.Forms.MenuItem
    Friend WithEvents btnFontReport As DevExpress.XtraEditors.SimpleButton
    Private WithEvents PanelTOP As System.Windows.Forms.Panel
    Friend WithEvents btnExportPDF As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCleanReport As DevExpress.XtraEditors.SimpleButton
    Private WithEvents RibbonPageTask As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroupTask As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' Ribbon Ids here run from 8 to 18 against MaxItemId 19, so a new ribbon item needs an unused
    ''' Id, with MaxItemId kept above it.
    ''' </summary>
    Friend WithEvents BarButtonNuevo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnReports As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Starts disabled, like btnExportPDF and btnCleanReport.
    ''' </summary>
    Friend WithEvents btnDocumentCapture As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Visibility is Never, so this item never shows on the ribbon.
    ''' </summary>
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemPCN As DevExpress.XtraBars.BarButtonItem
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SolicitanteFacultades As System.Windows.Forms.TextBox
    Friend WithEvents TipoSolicitante As System.Windows.Forms.Label
    ''' <summary>
    ''' DropDownList restricts input to listed items.
    ''' </summary>
    Friend WithEvents CmbDaysTema As System.Windows.Forms.ComboBox
    Private WithEvents ProgramadorCarga As System.Windows.Forms.Label
    Private WithEvents GroupListReport As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridDetail As CLS_DATAGRID_BOOKDETAIL
    Friend WithEvents CmbBooks As System.Windows.Forms.ComboBox
    Friend WithEvents CmbTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents FilterTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RunSearchButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ReportsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents WorkSpaceBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TsbtnGenerarLibro As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolStripButton3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EnabledDataGridButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents InvalidDataButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ValidDataButton As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Hidden by default; its range is 0 to 100.
    ''' </summary>
    Friend WithEvents ProgressGenerarAcuse As XtraProgressControl
    ''' <summary>
    ''' LargeImageIndex values point into this 0-8 collection; BarButtonNuevo and both select
    ''' buttons share index 8.
    ''' </summary>
    Friend WithEvents ImageList_LargeImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents btnSelectAllFonts As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnSelectNotFonts As DevExpress.XtraBars.BarButtonItem

#End Region

End Class
End Namespace
