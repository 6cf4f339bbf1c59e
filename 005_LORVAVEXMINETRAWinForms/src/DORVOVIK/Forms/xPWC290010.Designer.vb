Namespace DORVOVIK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xPWC290010
  Inherits eBookGeneralRibbonForm

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
    Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
    Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
    Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC290010))
    Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
    Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.btnNew = New DevExpress.XtraBars.BarButtonItem()
    Me.btnEdit = New DevExpress.XtraBars.BarButtonItem()
    Me.btnDelete = New DevExpress.XtraBars.BarButtonItem()
    Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.btnChangeGroupType = New DevExpress.XtraBars.BarButtonItem()
    Me.btnSearch = New DevExpress.XtraBars.BarButtonItem()
    Me.btnResolutionsGroup = New DevExpress.XtraBars.BarButtonItem()
    Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.btnExport = New DevExpress.XtraBars.BarButtonItem()
    Me.btnPrint = New DevExpress.XtraBars.BarButtonItem()
    Me.btnExportToExcel = New DevExpress.XtraBars.BarButtonItem()
    Me.GeneralLargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
    Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
    Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.TipoConvocatoria_Id = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.TipoConvocatoria_Clave = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.TipoConvocatoria_Titulo = New DevExpress.XtraGrid.Columns.GridColumn()
    CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ClientPanel.SuspendLayout()
    CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'RibbonControl
    '
    Me.RibbonControl.ExpandCollapseItem.Id = 0
    Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnNew, Me.btnEdit, Me.btnDelete, Me.btnExport, Me.btnPrint, Me.btnExportToExcel, Me.btnChangeGroupType, Me.btnResolutionsGroup, Me.btnSearch})
    Me.RibbonControl.LargeImages = Me.GeneralLargeImageCollection
    Me.RibbonControl.MaxItemId = 17
    Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
    Me.RibbonControl.Size = New System.Drawing.Size(782, 130)
    Me.RibbonControl.Toolbar.ShowCustomizeItem = False
    '
    'ClientPanel
    '
    Me.ClientPanel.Controls.Add(Me.GridControl1)
    Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
    Me.ClientPanel.Size = New System.Drawing.Size(782, 418)
    '
    'GeneralSmallImageCollection
    '
    Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
    Me.GeneralSmallImageCollection.Images.SetKeyName(0, "16x16_Nuevo.png")
    Me.GeneralSmallImageCollection.Images.SetKeyName(1, "16x16_Eliminar.png")
    Me.GeneralSmallImageCollection.Images.SetKeyName(2, "16x16_Consultar.png")
    Me.GeneralSmallImageCollection.Images.SetKeyName(3, "16x16_ExportarAExcel.png")
    '
    'RibbonPage1
    '
    Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup2, Me.RibbonPageGroup3, Me.RibbonPageGroup1})
    Me.RibbonPage1.Name = "RibbonPage1"
    Me.RibbonPage1.Text = "Opciones"
    '
    'RibbonPageGroup2
    '
    Me.RibbonPageGroup2.ItemLinks.Add(Me.btnNew)
    Me.RibbonPageGroup2.ItemLinks.Add(Me.btnEdit)
    Me.RibbonPageGroup2.ItemLinks.Add(Me.btnDelete)
    Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
    Me.RibbonPageGroup2.Text = "Atención"
    '
    'btnNew
    '
    Me.btnNew.Caption = "Nuevo"
    Me.btnNew.Id = 8
    Me.btnNew.ImageOptions.LargeImageIndex = 0
    Me.btnNew.Name = "btnNew"
    '
    'btnEdit
    '
    Me.btnEdit.Caption = "Editar"
    Me.btnEdit.Id = 9
    Me.btnEdit.ImageOptions.LargeImageIndex = 2
    Me.btnEdit.Name = "btnEdit"
    '
    'btnDelete
    '
    Me.btnDelete.Caption = "Eliminar"
    Me.btnDelete.Id = 10
    Me.btnDelete.ImageOptions.LargeImageIndex = 1
    Me.btnDelete.Name = "btnDelete"
    '
    'RibbonPageGroup3
    '
    Me.RibbonPageGroup3.ItemLinks.Add(Me.btnChangeGroupType)
    Me.RibbonPageGroup3.ItemLinks.Add(Me.btnSearch)
    Me.RibbonPageGroup3.ItemLinks.Add(Me.btnResolutionsGroup)
    Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
    Me.RibbonPageGroup3.Text = "Funciones"
    '
    'btnChangeGroupType
    '
    Me.btnChangeGroupType.Caption = "Cambiar de Grupo"
    Me.btnChangeGroupType.Id = 14
    Me.btnChangeGroupType.ImageOptions.LargeImageIndex = 10
    Me.btnChangeGroupType.Name = "btnChangeGroupType"
    '
    'btnSearch
    '
    Me.btnSearch.Caption = "Buscar"
    Me.btnSearch.Id = 16
    Me.btnSearch.ImageOptions.LargeImageIndex = 8
    Me.btnSearch.Name = "btnSearch"
    ToolTipTitleItem1.Text = "Buscar"
    ToolTipItem1.LeftIndent = 6
    ToolTipItem1.Text = "Hola Amigo"
    ToolTipTitleItem2.LeftIndent = 6
    ToolTipTitleItem2.Text = "Holaio"
    SuperToolTip1.Items.Add(ToolTipTitleItem1)
    SuperToolTip1.Items.Add(ToolTipItem1)
    SuperToolTip1.Items.Add(ToolTipTitleItem2)
    Me.btnSearch.SuperTip = SuperToolTip1
    '
    'btnResolutionsGroup
    '
    Me.btnResolutionsGroup.Caption = "Resoluciones"
    Me.btnResolutionsGroup.Id = 15
    Me.btnResolutionsGroup.ImageOptions.LargeImageIndex = 9
    Me.btnResolutionsGroup.Name = "btnResolutionsGroup"
    '
    'RibbonPageGroup1
    '
    Me.RibbonPageGroup1.ItemLinks.Add(Me.btnExport)
    Me.RibbonPageGroup1.ItemLinks.Add(Me.btnPrint)
    Me.RibbonPageGroup1.ItemLinks.Add(Me.btnExportToExcel)
    Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
    Me.RibbonPageGroup1.Text = "Herramientas"
    '
    'btnExport
    '
    Me.btnExport.Caption = "Exportar"
    Me.btnExport.Id = 11
    Me.btnExport.ImageOptions.LargeImageIndex = 7
    Me.btnExport.Name = "btnExport"
    '
    'btnPrint
    '
    Me.btnPrint.Caption = "Imprimir"
    Me.btnPrint.Id = 12
    Me.btnPrint.ImageOptions.LargeImageIndex = 6
    Me.btnPrint.Name = "btnPrint"
    '
    'btnExportToExcel
    '
    Me.btnExportToExcel.Caption = "Exportar a Excel"
    Me.btnExportToExcel.Id = 13
    Me.btnExportToExcel.ImageOptions.LargeImageIndex = 5
    Me.btnExportToExcel.Name = "btnExportToExcel"
    '
    'GeneralLargeImageCollection
    '
    Me.GeneralLargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
    Me.GeneralLargeImageCollection.ImageStream = CType(resources.GetObject("GeneralLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
    Me.GeneralLargeImageCollection.Images.SetKeyName(0, "32x32_Nuevo.png")
    Me.GeneralLargeImageCollection.Images.SetKeyName(1, "32x32_Consultar.png")
    Me.GeneralLargeImageCollection.Images.SetKeyName(2, "32x32_Reportes.png")
    Me.GeneralLargeImageCollection.Images.SetKeyName(3, "32x32_ConfigurarSalida.png")
    Me.GeneralLargeImageCollection.Images.SetKeyName(4, "32x32_Eliminar.png")
    Me.GeneralLargeImageCollection.Images.SetKeyName(5, "32x32_ExportarAExcel.png")
    Me.GeneralLargeImageCollection.Images.SetKeyName(6, "32x32_Imprimir.png")
    Me.GeneralLargeImageCollection.Images.SetKeyName(7, "32x32_Eliminar.png")
    Me.GeneralLargeImageCollection.Images.SetKeyName(8, "16x16_Buscar.png")
    Me.GeneralLargeImageCollection.Images.SetKeyName(9, "16x16_Calendario.png")
    Me.GeneralLargeImageCollection.Images.SetKeyName(10, "32x32_Bitacora.png")
    '
    'GridControl1
    '
    Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GridControl1.Location = New System.Drawing.Point(0, 0)
    Me.GridControl1.MainView = Me.GridView1
    Me.GridControl1.MenuManager = Me.RibbonControl
    Me.GridControl1.Name = "GridControl1"
    Me.GridControl1.Size = New System.Drawing.Size(782, 418)
    Me.GridControl1.TabIndex = 0
    Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
    '
    'GridView1
    '
    Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.TipoConvocatoria_Id, Me.TipoConvocatoria_Clave, Me.TipoConvocatoria_Titulo})
    Me.GridView1.GridControl = Me.GridControl1
    Me.GridView1.GroupPanelText = "Tipo de Convocatorias"
    Me.GridView1.Name = "GridView1"
    '
    'TipoConvocatoria_Id
    '
    Me.TipoConvocatoria_Id.Caption = "Id"
    Me.TipoConvocatoria_Id.FieldName = "Id"
    Me.TipoConvocatoria_Id.Name = "TipoConvocatoria_Id"
    Me.TipoConvocatoria_Id.OptionsColumn.AllowEdit = False
    Me.TipoConvocatoria_Id.OptionsColumn.ReadOnly = True
    Me.TipoConvocatoria_Id.Visible = True
    Me.TipoConvocatoria_Id.VisibleIndex = 0
    '
    'TipoConvocatoria_Clave
    '
    Me.TipoConvocatoria_Clave.Caption = "Clave"
    Me.TipoConvocatoria_Clave.FieldName = "ClaveConvocatoria"
    Me.TipoConvocatoria_Clave.Name = "TipoConvocatoria_Clave"
    Me.TipoConvocatoria_Clave.OptionsColumn.AllowEdit = False
    Me.TipoConvocatoria_Clave.OptionsColumn.ReadOnly = True
    Me.TipoConvocatoria_Clave.Visible = True
    Me.TipoConvocatoria_Clave.VisibleIndex = 1
    '
    'TipoConvocatoria_Titulo
    '
    Me.TipoConvocatoria_Titulo.Caption = "Título"
    Me.TipoConvocatoria_Titulo.FieldName = "Titulo"
    Me.TipoConvocatoria_Titulo.Name = "TipoConvocatoria_Titulo"
    Me.TipoConvocatoria_Titulo.OptionsColumn.AllowEdit = False
    Me.TipoConvocatoria_Titulo.OptionsColumn.ReadOnly = True
    Me.TipoConvocatoria_Titulo.Visible = True
    Me.TipoConvocatoria_Titulo.VisibleIndex = 2
    '
    'xPWC290010
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.ClientSize = New System.Drawing.Size(782, 579)
    Me.DescripcionFormulario = "Formulario de gestion de Grupos"
    Me.FechaModificacionFormulario = New Date(2019, 12, 4, 0, 0, 0, 0)
    Me.KeyPreview = True
    Me.Name = "xPWC290010"
    Me.ProgramadorUltimaModificacion = "XYZ"
    Me.Text = "Grupos"
    CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ClientPanel.ResumeLayout(False)
    CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents btnNew As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents btnEdit As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents btnDelete As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
  Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents GeneralLargeImageCollection As DevExpress.Utils.ImageCollection
  Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
  Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents TipoConvocatoria_Id As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents TipoConvocatoria_Clave As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents TipoConvocatoria_Titulo As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents btnSearch As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents btnExport As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents btnPrint As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents btnExportToExcel As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents btnChangeGroupType As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents btnResolutionsGroup As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
