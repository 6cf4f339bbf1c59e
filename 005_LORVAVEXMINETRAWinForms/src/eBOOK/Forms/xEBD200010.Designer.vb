Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils.Win
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars

Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD200010
    Inherits eBookGeneralRibbonForm

#Region " Código generado por el Diseñador de Windows Forms "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container ' NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
        ' se puede modificar utilizando el Diseñador de Windows Forms. 
        ' No lo modifique con el editor de código.

        Dim SuperToolTip1 As SuperToolTip = New SuperToolTip
        Dim ToolTipItem1 As ToolTipItem
        Dim ToolTipTitleItem3 As ToolTipTitleItem
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New ToolTipTitleItem
        ToolTipItem1 = New ToolTipItem
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New ToolTipSeparatorItem
        ToolTipTitleItem3 = New DevExpress.Utils.ToolTipTitleItem
        resources = New System.ComponentModel.ComponentResourceManager(GetType(xEBD200010))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.bbiAdd = New DevExpress.XtraBars.BarButtonItem
        Me.bbiUpdate = New DevExpress.XtraBars.BarButtonItem
        Me.bbiDelete = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.bbiValidate = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.bbiSave = New DevExpress.XtraBars.BarButtonItem
        Me.bbiPrint = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExcel = New DevExpress.XtraBars.BarButtonItem
        Me.bbiPdf = New DevExpress.XtraBars.BarButtonItem
        Me.bbiFilter = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPageGroup6 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.bsiSelect = New DevExpress.XtraBars.BarSubItem
        Me.bbiSelectAll = New DevExpress.XtraBars.BarButtonItem
        Me.bbiSelectClear = New DevExpress.XtraBars.BarButtonItem
        Me.bbiSelectConf = New DevExpress.XtraBars.BarButtonItem
        Me.bsiFilter = New DevExpress.XtraBars.BarSubItem
        Me.bbiFilterApply = New DevExpress.XtraBars.BarButtonItem
        Me.bbiFilterClear = New DevExpress.XtraBars.BarButtonItem
        Me.bbiCont = New DevExpress.XtraBars.BarButtonItem
        Me.bbiExpand = New DevExpress.XtraBars.BarButtonItem
        Me.bbiProjection = New DevExpress.XtraBars.BarButtonItem
        Me.bbiOptions = New DevExpress.XtraBars.BarButtonItem
        Me.bsiChangeStart = New DevExpress.XtraBars.BarSubItem
        Me.bbiMoveUp = New DevExpress.XtraBars.BarButtonItem
        Me.bbiMoveDown = New DevExpress.XtraBars.BarButtonItem
        Me.bsiModify = New DevExpress.XtraBars.BarSubItem
        Me.bbiAccept = New DevExpress.XtraBars.BarButtonItem
        Me.bbiCancel = New DevExpress.XtraBars.BarButtonItem
        Me.bbiChange = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.bbiDetail = New DevExpress.XtraBars.BarButtonItem
        Me.bbiNavigate = New DevExpress.XtraBars.BarButtonItem
        Me.RibbonPageGroup8 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.bbiClause = New DevExpress.XtraBars.BarButtonItem
        Me.bbiContent = New DevExpress.XtraBars.BarButtonItem
        Me.bbiPreAward = New DevExpress.XtraBars.BarButtonItem
        Me.grd = New DevExpress.XtraGrid.GridControl
        Me.grv = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.grcCount = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grcMeasure = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grcMeasureUD = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grcMeasureD = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grcTitle1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.grcTitle2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemLookUpEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.grcTitle3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemLookUpEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.grcTitle4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemLookUpEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.grcTitle5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemLookUpEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(xEBD230010), True, True)

        CType(Me.RibbonControl, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grv, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit2, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit3, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit4, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit5, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, Global.System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        ' RibbonControl
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiAdd, Me.bbiUpdate, Me.bbiDelete, Me.bbiClause, Me.bbiContent, Me.bbiPreAward, Me.bbiSave, Me.bbiPdf, Me.bbiValidate, Me.bbiAccept, Me.bbiSelectAll, Me.bbiSelectClear, Me.bbiFilterApply, Me.bbiExpand, Me.bbiDetail, Me.bbiNavigate, Me.bbiFilter, Me.bbiExcel, Me.bbiPrint, Me.bbiCancel, Me.bbiFilterClear, Me.bbiCont, Me.bbiProjection, Me.bbiOptions, Me.bbiSelectConf, Me.bbiMoveUp, Me.bbiMoveDown, Me.bbiChange, Me.bsiModify, Me.bsiChangeStart, Me.bsiSelect, Me.bsiFilter})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 55
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(868, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        ' ClientPanel
        Me.ClientPanel.Controls.Add(Me.grd)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(868, 417)
        ' GeneralSmallImageCollection
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "Row_InsertBefore_16x16.gif")
        Me.GeneralSmallImageCollection.Images.SetKeyName(5, "HtmlBulletedList_32x32.gif")
        Me.GeneralSmallImageCollection.Images.SetKeyName(6, "Filter_16x16.gif")
        Me.GeneralSmallImageCollection.Images.SetKeyName(7, "Find_16x16.gif")
        ' RibbonPage1
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2, Me.RibbonPageGroup4, Me.RibbonPageGroup6, Me.RibbonPageGroup5, Me.RibbonPageGroup8})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Principal"
        ' RibbonPageGroup1
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiAdd)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiUpdate)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiDelete)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Acciones"
        ' bbiAdd
        Me.bbiAdd.Caption = "Agregar"
        Me.bbiAdd.Id = 8
        Me.bbiAdd.LargeImageIndex = 1
        Me.bbiAdd.Name = "bbiAdd"
        ' bbiUpdate
        Me.bbiUpdate.Caption = "Actualizar"
        Me.bbiUpdate.Id = 9
        Me.bbiUpdate.LargeImageIndex = 2
        Me.bbiUpdate.Name = "bbiUpdate"
        ' bbiDelete
        Me.bbiDelete.Caption = "Eliminar"
        Me.bbiDelete.Id = 10
        Me.bbiDelete.LargeImageIndex = 0
        Me.bbiDelete.Name = "bbiDelete"
        ' RibbonPageGroup2
        Me.RibbonPageGroup2.ItemLinks.Add(Me.bbiValidate)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Validar"
        ' bbiValidate
        Me.bbiValidate.Caption = "Validar"
        Me.bbiValidate.Id = 19
        Me.bbiValidate.LargeImageIndex = 7
        Me.bbiValidate.Name = "bbiValidate"
        ' RibbonPageGroup4
        Me.RibbonPageGroup4.ItemLinks.Add(Me.bbiSave)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.bbiPrint)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.bbiExcel)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.bbiPdf)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.bbiFilter)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.Text = "Opciones"
        ' bbiSave
        Me.bbiSave.Caption = "Pdf"
        Me.bbiSave.Id = 14
        Me.bbiSave.LargeImageIndex = 6
        Me.bbiSave.Name = "bbiSave"
        ' bbiPrint
        Me.bbiPrint.Caption = "Filtrar"
        Me.bbiPrint.Id = 37
        Me.bbiPrint.LargeImageIndex = 19
        Me.bbiPrint.Name = "bbiPrint"
        ToolTipTitleItem1.Text = "Filtrar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Utilice esta opción para obtener una vista previa antes de imprimir."
        ToolTipTitleItem3.LeftIndent = 6
        ToolTipTitleItem3.Text = "Presione F1 para obtener mayor ayuda."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem3)
        Me.bbiPrint.SuperTip = SuperToolTip1
        ' bbiExcel
        Me.bbiExcel.Caption = "Excel"
        Me.bbiExcel.Id = 35
        Me.bbiExcel.LargeImageIndex = 18
        Me.bbiExcel.Name = "bbiExcel"
        ' bbiPdf
        Me.bbiPdf.Caption = "Buscar"
        Me.bbiPdf.Id = 16
        Me.bbiPdf.LargeImageIndex = 8
        Me.bbiPdf.Name = "bbiPdf"
        ' bbiFilter
        Me.bbiFilter.Caption = "Historial"
        Me.bbiFilter.Id = 34
        Me.bbiFilter.LargeImageIndex = 17
        Me.bbiFilter.Name = "bbiFilter"
        ' RibbonPageGroup6
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bsiSelect)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bsiFilter)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bsiChangeStart)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bsiModify)
        Me.RibbonPageGroup6.Name = "RibbonPageGroup6"
        Me.RibbonPageGroup6.Text = "Grilla"
        ' bsiSelect
        Me.bsiSelect.Caption = "Selección"
        Me.bsiSelect.Id = 53
        Me.bsiSelect.ImageIndex = 4
        Me.bsiSelect.LargeImageIndex = 12
        Me.bsiSelect.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiSelectAll), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiSelectClear), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiSelectConf)})
        Me.bsiSelect.Name = "bsiSelect"
        ' bbiSelectAll
        Me.bbiSelectAll.Caption = "Seleccionar Todos"
        Me.bbiSelectAll.Id = 21
        Me.bbiSelectAll.ImageIndex = 4
        Me.bbiSelectAll.LargeImageIndex = 14
        Me.bbiSelectAll.Name = "bbiSelectAll"
        ' bbiSelectClear
        Me.bbiSelectClear.Caption = "Desseleccionar Todos"
        Me.bbiSelectClear.Id = 22
        Me.bbiSelectClear.ImageIndex = 4
        Me.bbiSelectClear.LargeImageIndex = 13
        Me.bbiSelectClear.Name = "bbiSelectClear"
        ' bbiSelectConf
        Me.bbiSelectConf.Caption = "Seleccionar por Configuración"
        Me.bbiSelectConf.Id = 43
        Me.bbiSelectConf.ImageIndex = 4
        Me.bbiSelectConf.LargeImageIndex = 22
        Me.bbiSelectConf.Name = "bbiSelectConf"
        ' bsiFilter
        Me.bsiFilter.Caption = "Filtros"
        Me.bsiFilter.Id = 54
        Me.bsiFilter.ImageIndex = 6
        Me.bsiFilter.LargeImageIndex = 22
        Me.bsiFilter.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiFilterApply), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiFilterClear), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiCont), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiExpand), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiProjection), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiOptions)})
        Me.bsiFilter.Name = "bsiFilter"
        ' bbiFilterApply
        Me.bbiFilterApply.Caption = "Aplicar Filtros"
        Me.bbiFilterApply.Id = 23
        Me.bbiFilterApply.ImageIndex = 6
        Me.bbiFilterApply.LargeImageIndex = 11
        Me.bbiFilterApply.Name = "bbiFilterApply"
        ' bbiFilterClear
        Me.bbiFilterClear.Caption = "Limpiar Filtros"
        Me.bbiFilterClear.Id = 39
        Me.bbiFilterClear.ImageIndex = 6
        Me.bbiFilterClear.LargeImageIndex = 26
        Me.bbiFilterClear.Name = "bbiFilterClear"
        ' bbiCont
        Me.bbiCont.Caption = "Continente"
        Me.bbiCont.Id = 40
        Me.bbiCont.ImageIndex = 6
        Me.bbiCont.LargeImageIndex = 25
        Me.bbiCont.Name = "bbiCont"
        ' bbiExpand
        Me.bbiExpand.Caption = "Expandir Filtros"
        Me.bbiExpand.Id = 24
        Me.bbiExpand.ImageIndex = 6
        Me.bbiExpand.LargeImageIndex = 10
        Me.bbiExpand.Name = "bbiExpand"
        ' bbiProjection
        Me.bbiProjection.Caption = "Sólo Proyección"
        Me.bbiProjection.Id = 41
        Me.bbiProjection.ImageIndex = 6
        Me.bbiProjection.LargeImageIndex = 27
        Me.bbiProjection.Name = "bbiProjection"
        ' bbiOptions
        Me.bbiOptions.Caption = "Otras Opciones"
        Me.bbiOptions.Id = 42
        Me.bbiOptions.ImageIndex = 6
        Me.bbiOptions.LargeImageIndex = 24
        Me.bbiOptions.Name = "bbiOptions"
        ' bsiChangeStart
        Me.bsiChangeStart.Caption = "Iniciar Modificacion"
        Me.bsiChangeStart.Id = 52
        Me.bsiChangeStart.ImageIndex = 5
        Me.bsiChangeStart.LargeImageIndex = 28
        Me.bsiChangeStart.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiMoveUp), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiMoveDown)})
        Me.bsiChangeStart.Name = "bsiChangeStart"
        ' bbiMoveUp
        Me.bbiMoveUp.Caption = "Subir"
        Me.bbiMoveUp.Id = 44
        Me.bbiMoveUp.ImageIndex = 5
        Me.bbiMoveUp.LargeImageIndex = 20
        Me.bbiMoveUp.Name = "bbiMoveUp"
        ' bbiMoveDown
        Me.bbiMoveDown.Caption = "Bajar"
        Me.bbiMoveDown.Id = 45
        Me.bbiMoveDown.ImageIndex = 5
        Me.bbiMoveDown.LargeImageIndex = 23
        Me.bbiMoveDown.Name = "bbiMoveDown"
        ' bsiModify
        Me.bsiModify.Caption = "Modificaciones"
        Me.bsiModify.Id = 51
        Me.bsiModify.ImageIndex = 7
        Me.bsiModify.LargeImageIndex = 25
        Me.bsiModify.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbiAccept), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiCancel), New DevExpress.XtraBars.LinkPersistInfo(Me.bbiChange)})
        Me.bsiModify.Name = "bsiModify"
        ' bbiAccept
        Me.bbiAccept.Caption = "Aceptar del Previo"
        Me.bbiAccept.Id = 20
        Me.bbiAccept.ImageIndex = 7
        Me.bbiAccept.LargeImageIndex = 9
        Me.bbiAccept.Name = "bbiAccept"
        ' bbiCancel
        Me.bbiCancel.Caption = "Cancelar Modificación"
        Me.bbiCancel.Id = 38
        Me.bbiCancel.ImageIndex = 7
        Me.bbiCancel.LargeImageIndex = 21
        Me.bbiCancel.Name = "bbiCancel"
        ' bbiChange
        Me.bbiChange.Caption = "Modificar"
        Me.bbiChange.Id = 46
        Me.bbiChange.ImageIndex = 7
        Me.bbiChange.Name = "bbiChange"
        ' RibbonPageGroup5
        Me.RibbonPageGroup5.ItemLinks.Add(Me.bbiDetail)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.bbiNavigate)
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.Text = "Navegación"
        ' bbiDetail
        Me.bbiDetail.Caption = "Ver Detalle"
        Me.bbiDetail.Id = 25
        Me.bbiDetail.LargeImageIndex = 15
        Me.bbiDetail.Name = "bbiDetail"
        ' bbiNavigate
        Me.bbiNavigate.Caption = "Navegar"
        Me.bbiNavigate.Id = 26
        Me.bbiNavigate.LargeImageIndex = 16
        Me.bbiNavigate.Name = "bbiNavigate"
        ' RibbonPageGroup8
        Me.RibbonPageGroup8.ItemLinks.Add(Me.bbiClause)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.bbiContent)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.bbiPreAward)
        Me.RibbonPageGroup8.Name = "RibbonPageGroup8"
        Me.RibbonPageGroup8.Text = "Detalle"
        ' bbiClause
        Me.bbiClause.Caption = "Cláusulas"
        Me.bbiClause.Id = 11
        Me.bbiClause.LargeImageIndex = 4
        Me.bbiClause.Name = "bbiClause"
        ' bbiContent
        Me.bbiContent.Caption = "Contenido"
        Me.bbiContent.Id = 12
        Me.bbiContent.LargeImageIndex = 3
        Me.bbiContent.Name = "bbiContent"
        ' bbiPreAward
        Me.bbiPreAward.Caption = "Previo"
        Me.bbiPreAward.Id = 13
        Me.bbiPreAward.LargeImageIndex = 5
        Me.bbiPreAward.Name = "bbiPreAward"
        ' grd
        Me.grd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd.Location = New System.Drawing.Point(0, 0)
        Me.grd.MainView = Me.grv
        Me.grd.MenuManager = Me.RibbonControl
        Me.grd.Name = "grd"
        Me.grd.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemLookUpEdit1, Me.RepositoryItemLookUpEdit2, Me.RepositoryItemLookUpEdit3, Me.RepositoryItemLookUpEdit4, Me.RepositoryItemLookUpEdit5})
        Me.grd.Size = New System.Drawing.Size(868, 417)
        Me.grd.TabIndex = 0
        Me.grd.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grv})
        ' grv
        Me.grv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcCount, Me.grcMeasure, Me.grcMeasureUD, Me.grcMeasureD, Me.grcTitle1, Me.grcTitle2, Me.grcTitle3, Me.grcTitle4, Me.grcTitle5})
        Me.grv.GridControl = Me.grd
        Me.grv.GroupPanelText = "Arrastre aquí la columna para agrupar por ella."
        Me.grv.Name = "grv"
        Me.grv.OptionsBehavior.Editable = False
        Me.grv.OptionsBehavior.ReadOnly = True
        ' grcCount
        Me.grcCount.Caption = "Num"
        Me.grcCount.FieldName = "Num"
        Me.grcCount.Name = "grcCount"
        Me.grcCount.OptionsColumn.AllowEdit = False
        Me.grcCount.OptionsColumn.ReadOnly = True
        Me.grcCount.Visible = True
        Me.grcCount.VisibleIndex = 0
        ' grcMeasure
        Me.grcMeasure.Caption = "Asociada a"
        Me.grcMeasure.FieldName = "Asociada a"
        Me.grcMeasure.Name = "grcMeasure"
        Me.grcMeasure.OptionsColumn.AllowEdit = False
        Me.grcMeasure.OptionsColumn.ReadOnly = True
        Me.grcMeasure.Visible = True
        Me.grcMeasure.VisibleIndex = 1
        ' grcMeasureUD
        Me.grcMeasureUD.Caption = "Costo del Previo"
        Me.grcMeasureUD.FieldName = "Costo del Previo"
        Me.grcMeasureUD.Name = "grcMeasureUD"
        Me.grcMeasureUD.OptionsColumn.AllowEdit = False
        Me.grcMeasureUD.OptionsColumn.ReadOnly = True
        Me.grcMeasureUD.Visible = True
        Me.grcMeasureUD.VisibleIndex = 2
        ' grcMeasureD
        Me.grcMeasureD.Caption = "Moneda"
        Me.grcMeasureD.FieldName = "Moneda"
        Me.grcMeasureD.Name = "grcMeasureD"
        Me.grcMeasureD.OptionsColumn.AllowEdit = False
        Me.grcMeasureD.OptionsColumn.ReadOnly = True
        Me.grcMeasureD.Visible = True
        Me.grcMeasureD.VisibleIndex = 3
        ' grcTitle1
        Me.grcTitle1.Caption = "Título 1"
        Me.grcTitle1.ColumnEdit = Me.RepositoryItemLookUpEdit1
        Me.grcTitle1.FieldName = "Título 1"
        Me.grcTitle1.Name = "grcTitle1"
        Me.grcTitle1.OptionsColumn.AllowEdit = False
        Me.grcTitle1.OptionsColumn.ReadOnly = True
        Me.grcTitle1.Visible = True
        Me.grcTitle1.VisibleIndex = 4
        ' RepositoryItemLookUpEdit1
        Me.RepositoryItemLookUpEdit1.AutoHeight = False
        Me.RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        ' grcTitle2
        Me.grcTitle2.Caption = "Título 2"
        Me.grcTitle2.ColumnEdit = Me.RepositoryItemLookUpEdit2
        Me.grcTitle2.FieldName = "Título 2"
        Me.grcTitle2.Name = "grcTitle2"
        Me.grcTitle2.OptionsColumn.AllowEdit = False
        Me.grcTitle2.OptionsColumn.ReadOnly = True
        Me.grcTitle2.Visible = True
        Me.grcTitle2.VisibleIndex = 5
        ' RepositoryItemLookUpEdit2
        Me.RepositoryItemLookUpEdit2.AutoHeight = False
        Me.RepositoryItemLookUpEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit2.Name = "RepositoryItemLookUpEdit2"
        ' grcTitle3
        Me.grcTitle3.Caption = "Título 3"
        Me.grcTitle3.ColumnEdit = Me.RepositoryItemLookUpEdit3
        Me.grcTitle3.FieldName = "Título 3"
        Me.grcTitle3.Name = "grcTitle3"
        Me.grcTitle3.OptionsColumn.AllowEdit = False
        Me.grcTitle3.OptionsColumn.ReadOnly = True
        Me.grcTitle3.Visible = True
        Me.grcTitle3.VisibleIndex = 6
        ' RepositoryItemLookUpEdit3
        Me.RepositoryItemLookUpEdit3.AutoHeight = False
        Me.RepositoryItemLookUpEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit3.Name = "RepositoryItemLookUpEdit3"
        ' grcTitle4
        Me.grcTitle4.Caption = "Título 4"
        Me.grcTitle4.ColumnEdit = Me.RepositoryItemLookUpEdit4
        Me.grcTitle4.FieldName = "Título 4"
        Me.grcTitle4.Name = "grcTitle4"
        Me.grcTitle4.OptionsColumn.AllowEdit = False
        Me.grcTitle4.OptionsColumn.ReadOnly = True
        Me.grcTitle4.Visible = True
        Me.grcTitle4.VisibleIndex = 7
        ' RepositoryItemLookUpEdit4
        Me.RepositoryItemLookUpEdit4.AutoHeight = False
        Me.RepositoryItemLookUpEdit4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit4.Name = "RepositoryItemLookUpEdit4"
        ' grcTitle5
        Me.grcTitle5.Caption = "Título 5"
        Me.grcTitle5.ColumnEdit = Me.RepositoryItemLookUpEdit5
        Me.grcTitle5.FieldName = "Título 5"
        Me.grcTitle5.Name = "grcTitle5"
        Me.grcTitle5.OptionsColumn.AllowEdit = False
        Me.grcTitle5.OptionsColumn.ReadOnly = True
        Me.grcTitle5.Visible = True
        Me.grcTitle5.VisibleIndex = 8
        ' RepositoryItemLookUpEdit5
        Me.RepositoryItemLookUpEdit5.AutoHeight = False
        Me.RepositoryItemLookUpEdit5.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit5.Name = "RepositoryItemLookUpEdit5"
        ' ImageCollection1
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "Cut_32x32.gif")
        Me.ImageCollection1.Images.SetKeyName(1, "Copy_32x32.gif")
        Me.ImageCollection1.Images.SetKeyName(2, "Paste_32x32.gif")
        Me.ImageCollection1.Images.SetKeyName(3, "PrintPreview_32x32.gif")
        Me.ImageCollection1.Images.SetKeyName(4, "Preview_32x32.gif")
        Me.ImageCollection1.Images.SetKeyName(5, "Grouping_32x32.gif")
        Me.ImageCollection1.Images.SetKeyName(6, "Action_Prev.gif")
        Me.ImageCollection1.Images.SetKeyName(7, "Action_Versions.gif")
        Me.ImageCollection1.Images.SetKeyName(8, "Find_32x32.gif")
        Me.ImageCollection1.Images.SetKeyName(9, "Action_Add.gif")
        Me.ImageCollection1.Images.SetKeyName(10, "Action_Clear.gif")
        Me.ImageCollection1.Images.SetKeyName(11, "Action_Restore.gif")
        Me.ImageCollection1.Images.SetKeyName(12, "CommandLine.gif")
        Me.ImageCollection1.Images.SetKeyName(13, "Action_Refresh.gif")
        Me.ImageCollection1.Images.SetKeyName(14, "Security.gif")
        Me.ImageCollection1.Images.SetKeyName(15, "HistoryMap_16x16.gif")
        Me.ImageCollection1.Images.SetKeyName(16, "Action_Sort_ascending.gif")
        Me.ImageCollection1.Images.SetKeyName(17, "Action_Sort_Descending.gif")
        Me.ImageCollection1.Images.SetKeyName(18, "Action_Restore.gif")
        Me.ImageCollection1.Images.SetKeyName(19, "Filter_32x32.gif")
        Me.ImageCollection1.Images.SetKeyName(20, "Filter_16x16.gif")
        Me.ImageCollection1.Images.SetKeyName(21, "Action_Add.gif")
        Me.ImageCollection1.Images.SetKeyName(22, "Filter_16x16.gif")
        Me.ImageCollection1.Images.SetKeyName(23, "Fields.gif")
        Me.ImageCollection1.Images.SetKeyName(24, "AggregateField_16x16.gif")
        Me.ImageCollection1.Images.SetKeyName(25, "Find_16x16.gif")
        Me.ImageCollection1.Images.SetKeyName(26, "Filter_16x16.gif")
        Me.ImageCollection1.Images.SetKeyName(27, "EventList_16x16.gif")
        Me.ImageCollection1.Images.SetKeyName(28, "HtmlBulletedList_32x32.gif")
        ' vsuitePresentacionEBD200010
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6, 13)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 579)
        Me.Name = "vsuitePresentacionEBD200010"
        Me.Text = "Carta de Acuerdo (Detalle y Personalización)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

        CType(Me.RibbonControl, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grv, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit2, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit3, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit4, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit5, Global.System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, Global.System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bbiAdd As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiUpdate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiValidate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPdf As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFilter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiSelect As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiSelectAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSelectClear As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSelectConf As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiFilter As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiFilterApply As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFilterClear As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCont As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExpand As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiProjection As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOptions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiChangeStart As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiMoveUp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiMoveDown As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModify As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bbiAccept As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCancel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiChange As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDetail As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNavigate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup8 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClause As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiContent As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiPreAward As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grd As DevExpress.XtraGrid.GridControl
    Friend WithEvents grv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grcCount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcMeasure As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcMeasureUD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcMeasureD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcTitle1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents grcTitle2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemLookUpEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents grcTitle3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemLookUpEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents grcTitle4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemLookUpEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents grcTitle5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemLookUpEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager
End Class
End Namespace
