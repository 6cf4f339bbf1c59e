Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC970010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC970010))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.mi_Crear = New DevExpress.XtraBars.BarButtonItem()
        Me.mi_Editar = New DevExpress.XtraBars.BarButtonItem()
        Me.mi_Borrar = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.mi_Buscar = New DevExpress.XtraBars.BarButtonItem()
        Me.mi_PrintPreview = New DevExpress.XtraBars.BarButtonItem()
        Me.mi_ExportToExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.gcGrid = New DevExpress.XtraGrid.GridControl()
        Me.gvMainView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gc_AlertaConfigId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gc_AlertaTitulo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gc_AlertaDesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcLargeImageCollection = New DevExpress.Utils.ImageCollection()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvMainView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mi_Crear, Me.mi_Editar, Me.mi_Borrar, Me.mi_Buscar, Me.mi_PrintPreview, Me.mi_ExportToExcel})
        Me.RibbonControl.LargeImages = Me.gcLargeImageCollection
        Me.RibbonControl.MaxItemId = 14
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.gcGrid)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Stop_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "UnitOfMeasure_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Unit_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "RecalculateGLSummary_16x16.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Inicio"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.mi_Crear)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.mi_Editar)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.mi_Borrar)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Acciones"
        '
        'mi_Crear
        '
        Me.mi_Crear.Caption = "Crear"
        Me.mi_Crear.Id = 8
        Me.mi_Crear.LargeImageIndex = 0
        Me.mi_Crear.Name = "mi_Crear"
        '
        'mi_Editar
        '
        Me.mi_Editar.Caption = "Editar"
        Me.mi_Editar.Id = 9
        Me.mi_Editar.LargeImageIndex = 2
        Me.mi_Editar.Name = "mi_Editar"
        '
        'mi_Borrar
        '
        Me.mi_Borrar.Caption = "Borrar"
        Me.mi_Borrar.Id = 10
        Me.mi_Borrar.LargeImageIndex = 1
        Me.mi_Borrar.Name = "mi_Borrar"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.mi_Buscar)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.mi_PrintPreview)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.mi_ExportToExcel)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Herramientas"
        '
        'mi_Buscar
        '
        Me.mi_Buscar.Caption = "Buscar"
        Me.mi_Buscar.Id = 11
        Me.mi_Buscar.LargeImageIndex = 4
        Me.mi_Buscar.Name = "mi_Buscar"
        '
        'mi_PrintPreview
        '
        Me.mi_PrintPreview.Caption = "Ver Impresión"
        Me.mi_PrintPreview.Id = 12
        Me.mi_PrintPreview.LargeImageIndex = 3
        Me.mi_PrintPreview.Name = "mi_PrintPreview"
        '
        'mi_ExportToExcel
        '
        Me.mi_ExportToExcel.Caption = "Exportar a Excel"
        Me.mi_ExportToExcel.Id = 13
        Me.mi_ExportToExcel.LargeImageIndex = 5
        Me.mi_ExportToExcel.Name = "mi_ExportToExcel"
        '
        'gcGrid
        '
        Me.gcGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcGrid.Location = New System.Drawing.Point(0, 0)
        Me.gcGrid.MainView = Me.gvMainView
        Me.gcGrid.MenuManager = Me.RibbonControl
        Me.gcGrid.Name = "gcGrid"
        Me.gcGrid.Size = New System.Drawing.Size(782, 417)
        Me.gcGrid.TabIndex = 0
        Me.gcGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMainView})
        '
        'gvMainView
        '
        Me.gvMainView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gc_AlertaConfigId, Me.gc_AlertaTitulo, Me.gc_AlertaDesc})
        Me.gvMainView.GridControl = Me.gcGrid
        Me.gvMainView.GroupPanelText = "Arrastre aquí la columna por la que desea agrupar la tabla"
        Me.gvMainView.Name = "gvMainView"
        '
        'gc_AlertaConfigId
        '
        Me.gc_AlertaConfigId.Caption = "Id"
        Me.gc_AlertaConfigId.FieldName = "Id"
        Me.gc_AlertaConfigId.Name = "gc_AlertaConfigId"
        Me.gc_AlertaConfigId.OptionsColumn.AllowEdit = False
        Me.gc_AlertaConfigId.OptionsColumn.ReadOnly = True
        Me.gc_AlertaConfigId.Visible = True
        Me.gc_AlertaConfigId.VisibleIndex = 0
        '
        'gc_AlertaTitulo
        '
        Me.gc_AlertaTitulo.Caption = "Titulo"
        Me.gc_AlertaTitulo.FieldName = "Titulo"
        Me.gc_AlertaTitulo.Name = "gc_AlertaTitulo"
        Me.gc_AlertaTitulo.OptionsColumn.AllowEdit = False
        Me.gc_AlertaTitulo.OptionsColumn.ReadOnly = True
        Me.gc_AlertaTitulo.Visible = True
        Me.gc_AlertaTitulo.VisibleIndex = 1
        '
        'gc_AlertaDesc
        '
        Me.gc_AlertaDesc.Caption = "Descripcion"
        Me.gc_AlertaDesc.FieldName = "Valor"
        Me.gc_AlertaDesc.Name = "gc_AlertaDesc"
        Me.gc_AlertaDesc.OptionsColumn.AllowEdit = False
        Me.gc_AlertaDesc.OptionsColumn.ReadOnly = True
        Me.gc_AlertaDesc.Visible = True
        Me.gc_AlertaDesc.VisibleIndex = 2
        '
        'gcLargeImageCollection
        '
        Me.gcLargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.gcLargeImageCollection.ImageStream = CType(resources.GetObject("gcLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.gcLargeImageCollection.Images.SetKeyName(0, "New_32x32.png")
        Me.gcLargeImageCollection.Images.SetKeyName(1, "Delete_32x32.png")
        Me.gcLargeImageCollection.Images.SetKeyName(2, "Options2_32x32.png")
        Me.gcLargeImageCollection.Images.SetKeyName(3, "zoom_32.png")
        Me.gcLargeImageCollection.Images.SetKeyName(4, "Find_32x32.png")
        Me.gcLargeImageCollection.Images.SetKeyName(5, "ImportLandingCosts_32x32.png")
        '
        'xEBC970010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC970010"
        Me.Text = "Alertas Configurables"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvMainView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMainView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcLargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents mi_Crear As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mi_Editar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mi_Borrar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gc_AlertaConfigId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gc_AlertaTitulo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gc_AlertaDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents mi_Buscar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mi_PrintPreview As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mi_ExportToExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
End Namespace
