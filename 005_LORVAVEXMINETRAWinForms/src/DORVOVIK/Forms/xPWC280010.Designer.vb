Imports DevExpress.XtraBars

Namespace DORVOVIK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xPWC280010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents RibbonPage4 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnNew As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnEdit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnAprobar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnHistory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup20 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents GCPuestos As DevExpress.XtraGrid.GridControl
    Friend WithEvents GVPuestos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colPOSITION_CODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPOSITION_DESCRIPTION As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPLW_FACTOR_NAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnSpecification As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grpCatalogos As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnCatalogos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnPuestoTrasver As DevExpress.XtraBars.BarButtonItem

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC280010))
        Me.RibbonPage4 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnNew = New DevExpress.XtraBars.BarButtonItem()
        Me.btnEdit = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDel = New DevExpress.XtraBars.BarButtonItem()
        Me.grpCatalogos = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnCatalogos = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPuestoTrasver = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup20 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnAprobar = New DevExpress.XtraBars.BarButtonItem()
        Me.btnHistory = New DevExpress.XtraBars.BarButtonItem()
        Me.btnSpecification = New DevExpress.XtraBars.BarButtonItem()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection()
        Me.GCPuestos = New DevExpress.XtraGrid.GridControl()
        Me.GVPuestos = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colPOSITION_CODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPOSITION_DESCRIPTION = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPLW_FACTOR_NAME = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GCPuestos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GVPuestos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        '
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnNew, Me.btnEdit, Me.btnDel, Me.btnAprobar, Me.btnHistory, Me.btnSpecification, Me.btnCatalogos, Me.btnPuestoTrasver})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 16
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage4})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GCPuestos)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "save_16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "filefind_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "delete_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "open_16x16.png")
        '
        'RibbonPage4
        '
        Me.RibbonPage4.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup4, Me.grpCatalogos, Me.RibbonPageGroup20})
        Me.RibbonPage4.Name = "RibbonPage4"
        Me.RibbonPage4.Text = "CATALOGOS"
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.btnNew)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.btnEdit)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.btnDel)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.Text = "CATALOGO DE PUESTOS"
        '
        'btnNew
        '
        Me.btnNew.Caption = "Guardar"
        Me.btnNew.Id = 8
        Me.btnNew.LargeImageIndex = 5
        Me.btnNew.Name = "btnNew"
        '
        'btnEdit
        '
        Me.btnEdit.Caption = "Modificar"
        Me.btnEdit.Id = 9
        Me.btnEdit.LargeImageIndex = 7
        Me.btnEdit.Name = "btnEdit"
        '
        'btnDel
        '
        Me.btnDel.Caption = "Eliminar"
        Me.btnDel.Id = 10
        Me.btnDel.LargeImageIndex = 6
        Me.btnDel.Name = "btnDel"
        '
        'grpCatalogos
        '
        Me.grpCatalogos.ItemLinks.Add(Me.btnCatalogos)
        Me.grpCatalogos.ItemLinks.Add(Me.btnPuestoTrasver)
        Me.grpCatalogos.Name = "grpCatalogos"
        Me.grpCatalogos.Text = "HERRAMIENTAS"
        '
        'btnCatalogos
        '
        Me.btnCatalogos.Caption = "Catálogos"
        Me.btnCatalogos.Id = 14
        Me.btnCatalogos.LargeImageIndex = 13
        Me.btnCatalogos.Name = "btnCatalogos"
        '
        'btnPuestoTrasver
        '
        Me.btnPuestoTrasver.Caption = "Puesto Trasversal"
        Me.btnPuestoTrasver.Id = 15
        Me.btnPuestoTrasver.LargeImageIndex = 11
        Me.btnPuestoTrasver.Name = "btnPuestoTrasver"
        '
        'RibbonPageGroup20
        '
        Me.RibbonPageGroup20.ItemLinks.Add(Me.btnAprobar)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.btnHistory)
        Me.RibbonPageGroup20.ItemLinks.Add(Me.btnSpecification)
        Me.RibbonPageGroup20.Name = "RibbonPageGroup20"
        Me.RibbonPageGroup20.Text = "HERRAMIENTAS"
        '
        'btnAprobar
        '
        Me.btnAprobar.Caption = "Aprobar"
        Me.btnAprobar.Id = 11
        Me.btnAprobar.LargeImageIndex = 10
        Me.btnAprobar.Name = "btnAprobar"
        '
        'btnHistory
        '
        Me.btnHistory.Caption = "Vigencias"
        Me.btnHistory.Id = 12
        Me.btnHistory.LargeImageIndex = 9
        Me.btnHistory.Name = "btnHistory"
        '
        'btnSpecification
        '
        Me.btnSpecification.Caption = "Especificaciones"
        Me.btnSpecification.Id = 13
        Me.btnSpecification.LargeImageIndex = 8
        Me.btnSpecification.Name = "btnSpecification"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "save_32.png")
        Me.ImageCollection1.Images.SetKeyName(1, "exportpdf_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(2, "filefind_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(3, "excel_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(4, "open_32.png")
        Me.ImageCollection1.Images.SetKeyName(5, "saveall_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(6, "editc@2x.png")
        Me.ImageCollection1.Images.SetKeyName(7, "cancel_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(8, "edit_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(9, "db_next.png")
        Me.ImageCollection1.Images.SetKeyName(10, "open_32.png")
        Me.ImageCollection1.Images.SetKeyName(11, "dashboardwizard_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(12, "filefind_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(13, "chart_32x32.png")
        '
        'GCPuestos
        '
        Me.GCPuestos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GCPuestos.Location = New System.Drawing.Point(0, 0)
        Me.GCPuestos.MainView = Me.GVPuestos
        Me.GCPuestos.MenuManager = Me.RibbonControl
        Me.GCPuestos.Name = "GCPuestos"
        Me.GCPuestos.Size = New System.Drawing.Size(782, 404)
        Me.GCPuestos.TabIndex = 0
        Me.GCPuestos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GVPuestos})
        '
        'GVPuestos
        '
        Me.GVPuestos.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPOSITION_CODE, Me.colPOSITION_DESCRIPTION, Me.colPLW_FACTOR_NAME})
        Me.GVPuestos.GridControl = Me.GCPuestos
        Me.GVPuestos.GroupPanelText = "Arrastra una columnas para agrupar los análisis por columnas:"
        Me.GVPuestos.Name = "GVPuestos"
        '
        'colPOSITION_CODE
        '
        Me.colPOSITION_CODE.Caption = "POSITION_CODE"
        Me.colPOSITION_CODE.FieldName = "ID"
        Me.colPOSITION_CODE.Name = "colPOSITION_CODE"
        Me.colPOSITION_CODE.OptionsColumn.AllowEdit = False
        Me.colPOSITION_CODE.OptionsColumn.ReadOnly = True
        Me.colPOSITION_CODE.Visible = True
        Me.colPOSITION_CODE.VisibleIndex = 0
        '
        'colPOSITION_DESCRIPTION
        '
        Me.colPOSITION_DESCRIPTION.Caption = "POSITION_DESCRIPTION"
        Me.colPOSITION_DESCRIPTION.FieldName = "Descripcion"
        Me.colPOSITION_DESCRIPTION.Name = "colPOSITION_DESCRIPTION"
        Me.colPOSITION_DESCRIPTION.OptionsColumn.AllowEdit = False
        Me.colPOSITION_DESCRIPTION.OptionsColumn.ReadOnly = True
        Me.colPOSITION_DESCRIPTION.Visible = True
        Me.colPOSITION_DESCRIPTION.VisibleIndex = 1
        '
        'colPLW_FACTOR_NAME
        '
        Me.colPLW_FACTOR_NAME.Caption = "PLW_FACTOR_NAME"
        Me.colPLW_FACTOR_NAME.FieldName = "PLW_FACTOR_NAME"
        Me.colPLW_FACTOR_NAME.Name = "colPLW_FACTOR_NAME"
        Me.colPLW_FACTOR_NAME.OptionsColumn.AllowEdit = False
        Me.colPLW_FACTOR_NAME.OptionsColumn.ReadOnly = True
        Me.colPLW_FACTOR_NAME.Visible = True
        Me.colPLW_FACTOR_NAME.VisibleIndex = 2
        '
        'xPWC280010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xPWC280010"
        Me.Text = "CATALOGOS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GCPuestos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GVPuestos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
