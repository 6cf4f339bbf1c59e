<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseMainForm
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnCargar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnBuscaPeriodos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents eBookGeneralSmallImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rpLink As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents RepositoryItemHyperLinkEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents rpEliminar As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents rpEditar As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colJustified As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ProgressPanel1 As DevExpress.XtraWaitForm.ProgressPanel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseMainForm))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnCargar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBuscaPeriodos = New DevExpress.XtraBars.BarButtonItem()
        Me.eBookGeneralSmallImageCollection = New DevExpress.Utils.ImageCollection()
        Me.RepositoryItemHyperLinkEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.rpEliminar = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.rpLink = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colJustified = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.rpEditar = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ProgressPanel1 = New DevExpress.XtraWaitForm.ProgressPanel()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.eBookGeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemHyperLinkEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rpEliminar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rpLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rpEditar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnCargar, Me.btnBuscaPeriodos})
        Me.RibbonControl.LargeImages = Me.eBookGeneralSmallImageCollection
        Me.RibbonControl.MaxItemId = 10
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(863, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ProgressPanel1)
        Me.ClientPanel.Controls.Add(Me.GridControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(863, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Algoritmo-5.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "ftp-protocol.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Formato32X32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "AcceptButton.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Opciones"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnCargar)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnBuscaPeriodos)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Acciones"
        '
        'btnCargar
        '
        Me.btnCargar.Caption = "Mostrar"
        Me.btnCargar.Id = 8
        Me.btnCargar.LargeImageIndex = 0
        Me.btnCargar.Name = "btnCargar"
        '
        'btnBuscaPeriodos
        '
        Me.btnBuscaPeriodos.Caption = "Exportar Excel"
        Me.btnBuscaPeriodos.Id = 9
        Me.btnBuscaPeriodos.LargeImageIndex = 1
        Me.btnBuscaPeriodos.Name = "btnBuscaPeriodos"
        '
        'eBookGeneralSmallImageCollection
        '
        Me.eBookGeneralSmallImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.eBookGeneralSmallImageCollection.ImageStream = CType(resources.GetObject("eBookGeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.eBookGeneralSmallImageCollection.Images.SetKeyName(0, "ExportXls32.png")
        Me.eBookGeneralSmallImageCollection.Images.SetKeyName(1, "XLSX-32.png")
        '
        'RepositoryItemHyperLinkEdit2
        '
        Me.RepositoryItemHyperLinkEdit2.AutoHeight = False
        Me.RepositoryItemHyperLinkEdit2.Name = "RepositoryItemHyperLinkEdit2"
        Me.RepositoryItemHyperLinkEdit2.NullText = "Sin Reporte"
        '
        'rpEliminar
        '
        Me.rpEliminar.AutoHeight = False
        Me.rpEliminar.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.rpEliminar.Name = "rpEliminar"
        '
        'rpLink
        '
        Me.rpLink.AutoHeight = False
        Me.rpLink.Name = "rpLink"
        Me.rpLink.NullText = "Sin Video"
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.colJustified, Me.GridColumn6})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Descripción"
        Me.GridColumn1.FieldName = "Description"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.ReadOnly = True
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Clase"
        Me.GridColumn2.FieldName = "ClassDescription"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.ReadOnly = True
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Periodo"
        Me.GridColumn3.FieldName = "Period"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsColumn.ReadOnly = True
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Proyecto"
        Me.GridColumn4.FieldName = "ProjectDescription"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.OptionsColumn.ReadOnly = True
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Video"
        Me.GridColumn5.ColumnEdit = Me.rpEliminar
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 5
        '
        'colJustified
        '
        Me.colJustified.Caption = "Reporte Cumplimiento"
        Me.colJustified.ColumnEdit = Me.RepositoryItemHyperLinkEdit2
        Me.colJustified.FieldName = "URL"
        Me.colJustified.Name = "colJustified"
        Me.colJustified.Visible = True
        Me.colJustified.VisibleIndex = 4
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Programación Satelital"
        Me.GridColumn6.FieldName = "DepartmentDescription"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.OptionsColumn.ReadOnly = True
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 3
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.MenuManager = Me.RibbonControl
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.rpEditar, Me.rpLink, Me.rpEliminar, Me.RepositoryItemHyperLinkEdit2})
        Me.GridControl1.Size = New System.Drawing.Size(863, 404)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'rpEditar
        '
        Me.rpEditar.AutoHeight = False
        Me.rpEditar.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.rpEditar.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.rpEditar.Name = "rpEditar"
        Me.rpEditar.NullText = "Click para Abrir Video"
        '
        'ProgressPanel1
        '
        Me.ProgressPanel1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ProgressPanel1.Appearance.Options.UseBackColor = True
        Me.ProgressPanel1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.ProgressPanel1.AppearanceCaption.Options.UseFont = True
        Me.ProgressPanel1.AppearanceDescription.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ProgressPanel1.AppearanceDescription.Options.UseFont = True
        Me.ProgressPanel1.Caption = "Consultando Módulos"
        Me.ProgressPanel1.Description = "Espere un momento por favor..."
        Me.ProgressPanel1.Location = New System.Drawing.Point(326, 97)
        Me.ProgressPanel1.LookAndFeel.SkinName = "DevExpress Dark Style"
        Me.ProgressPanel1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ProgressPanel1.LookAndFeel.UseWindowsXPTheme = True
        Me.ProgressPanel1.Name = "ProgressPanel1"
        Me.ProgressPanel1.Size = New System.Drawing.Size(270, 66)
        Me.ProgressPanel1.TabIndex = 1
        Me.ProgressPanel1.Text = "Consultando Módulos"
        Me.ProgressPanel1.Visible = False
        '
        'LicenseMainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(863, 579)
        Me.Name = "xTrainingAccess"
        Me.Text = "Versiones de Welravia"
        Me.UrlDocumentation = "Welravia.chm::/PROGRAMACION_SATELITAL_MANUAL/1.2.4.htm"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.eBookGeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemHyperLinkEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rpEliminar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rpLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rpEditar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
