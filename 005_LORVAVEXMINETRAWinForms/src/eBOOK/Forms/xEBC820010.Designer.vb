Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC820010
    Inherits eBookGeneralRibbonForm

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
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC820010))
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GridControl_Generales = New DevExpress.XtraGrid.GridControl()
        Me.GridView_Seguimiento = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.CreateSimpleReportBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.xbiExecProgram = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.B_Open = New DevExpress.XtraBars.BarButtonItem()
        Me.DuplicarBarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.EditarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EliminarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.P_schedulerEmails = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.plantillas_email = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btn_RefreshGrid = New DevExpress.XtraBars.BarButtonItem()
        Me.List_ConfigBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.btn_Escaner = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl_Generales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView_Seguimiento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.CreateSimpleReportBarButtonItem, Me.ExportarBarButtonItem, Me.xbiExecProgram, Me.DuplicarBarButtonItem1, Me.EditarBarButtonItem, Me.EliminarBarButtonItem, Me.plantillas_email, Me.btn_RefreshGrid, Me.List_ConfigBarButtonItem, Me.B_Open, Me.btn_Escaner, Me.P_schedulerEmails})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 20
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage2})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GridControl_Generales)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "New2_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Globe2_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Zoom_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Print_16x16.png")
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Envelope.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Open2_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Close2_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "40.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "41.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "42.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "AlertMail.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "15.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "16.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "check_32x32devav.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "20.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "18.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "list_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Delete_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "schedulers.ico")
        Me.LargeImageCollection.Images.SetKeyName(16, "37.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "34.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "35.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "copy_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "74.png")
        Me.LargeImageCollection.Images.SetKeyName(21, "16.png")
        Me.LargeImageCollection.Images.SetKeyName(22, "Cog_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(23, "new.ico")
        Me.LargeImageCollection.Images.SetKeyName(24, "watch.ico")
        Me.LargeImageCollection.Images.SetKeyName(25, "schedulers.ico")
        Me.LargeImageCollection.Images.SetKeyName(26, "align2_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(27, "playlist.ico")
        Me.LargeImageCollection.Images.SetKeyName(28, "arrow_32x32.png")
        Me.LargeImageCollection.Images.SetKeyName(29, "playlist.ico")
        Me.LargeImageCollection.Images.SetKeyName(30, "speech_bubble ON OFF.png")
        '
        'GridControl_Generales
        '
        Me.GridControl_Generales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl_Generales.Location = New System.Drawing.Point(0, 0)
        Me.GridControl_Generales.MainView = Me.GridView_Seguimiento
        Me.GridControl_Generales.Name = "GridControl_Generales"
        Me.GridControl_Generales.Size = New System.Drawing.Size(782, 417)
        Me.GridControl_Generales.TabIndex = 6
        Me.GridControl_Generales.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView_Seguimiento})
        '
        'GridView_Seguimiento
        '
        Me.GridView_Seguimiento.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colId, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
        Me.GridView_Seguimiento.GridControl = Me.GridControl_Generales
        Me.GridView_Seguimiento.GroupPanelText = "Arrastre una columna aquí para agruparse"
        Me.GridView_Seguimiento.Name = "GridView_Seguimiento"
        Me.GridView_Seguimiento.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView_Seguimiento.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView_Seguimiento.OptionsBehavior.Editable = False
        Me.GridView_Seguimiento.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView_Seguimiento.OptionsView.ShowGroupPanel = False
        '
        'colId
        '
        Me.colId.Caption = "ID"
        Me.colId.FieldName = "Id"
        Me.colId.Name = "colId"
        Me.colId.OptionsColumn.AllowEdit = False
        Me.colId.OptionsColumn.AllowFocus = False
        Me.colId.OptionsColumn.ReadOnly = True
        Me.colId.Visible = True
        Me.colId.VisibleIndex = 0
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Name_"
        Me.GridColumn1.FieldName = "Name_"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowFocus = False
        Me.GridColumn1.OptionsColumn.ReadOnly = True
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Processor"
        Me.GridColumn2.FieldName = "Processor"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowFocus = False
        Me.GridColumn2.OptionsColumn.ReadOnly = True
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "PORT"
        Me.GridColumn3.FieldName = "PORT"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsColumn.AllowFocus = False
        Me.GridColumn3.OptionsColumn.ReadOnly = True
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 3
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup3, Me.RibbonPageGroup2, Me.RibbonPageGroup4})
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "Opciones"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.CreateSimpleReportBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ExportarBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.xbiExecProgram)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Report"
        '
        'CreateSimpleReportBarButtonItem
        '
        Me.CreateSimpleReportBarButtonItem.Caption = "Create Report"
        Me.CreateSimpleReportBarButtonItem.Id = 8
        Me.CreateSimpleReportBarButtonItem.LargeImageIndex = 20
        Me.CreateSimpleReportBarButtonItem.Name = "CreateSimpleReportBarButtonItem"
        ToolTipTitleItem1.Text = "Create Report"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Crear reporte"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Official"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.CreateSimpleReportBarButtonItem.SuperTip = SuperToolTip1
        '
        'ExportarBarButtonItem
        '
        Me.ExportarBarButtonItem.Caption = "Export Grid"
        Me.ExportarBarButtonItem.Id = 9
        Me.ExportarBarButtonItem.LargeImageIndex = 22
        Me.ExportarBarButtonItem.Name = "ExportarBarButtonItem"
        ToolTipTitleItem3.Text = "Export Grid"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Opciones para filtrar y exportar los errores generados"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Official"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ExportarBarButtonItem.SuperTip = SuperToolTip2
        '
        'xbiExecProgram
        '
        Me.xbiExecProgram.Caption = "Export Grid"
        Me.xbiExecProgram.Id = 10
        Me.xbiExecProgram.LargeImageIndex = 21
        Me.xbiExecProgram.Name = "xbiExecProgram"
        ToolTipTitleItem5.Text = "Export Grid"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Opciones para filtrar y exportar los errores generados"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Official"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.xbiExecProgram.SuperTip = SuperToolTip3
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.B_Open)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.DuplicarBarButtonItem1)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.EditarBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.EliminarBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.P_schedulerEmails)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Data"
        '
        'B_Open
        '
        Me.B_Open.Caption = "Filters"
        Me.B_Open.Description = "Filters"
        Me.B_Open.Id = 17
        Me.B_Open.LargeImageIndex = 17
        Me.B_Open.Name = "B_Open"
        ToolTipTitleItem7.Text = "Filters"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Lista de filtros"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Official"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.B_Open.SuperTip = SuperToolTip4
        Me.B_Open.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'DuplicarBarButtonItem1
        '
        Me.DuplicarBarButtonItem1.Caption = "Duplicar"
        Me.DuplicarBarButtonItem1.Id = 11
        Me.DuplicarBarButtonItem1.LargeImageIndex = 26
        Me.DuplicarBarButtonItem1.Name = "DuplicarBarButtonItem1"
        ToolTipTitleItem9.Text = "Duplicar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Duplicar transferencia"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Official"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.DuplicarBarButtonItem1.SuperTip = SuperToolTip5
        '
        'EditarBarButtonItem
        '
        Me.EditarBarButtonItem.Caption = "Edit"
        Me.EditarBarButtonItem.Id = 12
        Me.EditarBarButtonItem.LargeImageIndex = 25
        Me.EditarBarButtonItem.Name = "EditarBarButtonItem"
        ToolTipTitleItem11.Text = "Edit"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Editar error"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Official"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.EditarBarButtonItem.SuperTip = SuperToolTip6
        '
        'EliminarBarButtonItem
        '
        Me.EliminarBarButtonItem.Caption = "Delete"
        Me.EliminarBarButtonItem.Id = 13
        Me.EliminarBarButtonItem.LargeImageIndex = 24
        Me.EliminarBarButtonItem.Name = "EliminarBarButtonItem"
        ToolTipTitleItem13.Text = "Delete"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Eliminar error"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Official"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.EliminarBarButtonItem.SuperTip = SuperToolTip7
        '
        'P_schedulerEmails
        '
        Me.P_schedulerEmails.Caption = "Emails"
        Me.P_schedulerEmails.Id = 19
        Me.P_schedulerEmails.LargeImageIndex = 30
        Me.P_schedulerEmails.Name = "P_schedulerEmails"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.plantillas_email)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Contacts"
        '
        'plantillas_email
        '
        Me.plantillas_email.Caption = "Email"
        Me.plantillas_email.Id = 14
        Me.plantillas_email.LargeImageIndex = 23
        Me.plantillas_email.Name = "plantillas_email"
        ToolTipTitleItem15.Text = "Email"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Plantillas de email"
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Official"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.plantillas_email.SuperTip = SuperToolTip8
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.btn_RefreshGrid)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.List_ConfigBarButtonItem)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.btn_Escaner)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.Text = "Configuraciones"
        '
        'btn_RefreshGrid
        '
        Me.btn_RefreshGrid.Caption = "Refresh Data"
        Me.btn_RefreshGrid.Id = 15
        Me.btn_RefreshGrid.LargeImageIndex = 28
        Me.btn_RefreshGrid.Name = "btn_RefreshGrid"
        ToolTipTitleItem17.Text = "Refresh Data"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Recargar ordenes"
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Official"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.btn_RefreshGrid.SuperTip = SuperToolTip9
        '
        'List_ConfigBarButtonItem
        '
        Me.List_ConfigBarButtonItem.Caption = "Config"
        Me.List_ConfigBarButtonItem.Id = 16
        Me.List_ConfigBarButtonItem.LargeImageIndex = 27
        Me.List_ConfigBarButtonItem.Name = "List_ConfigBarButtonItem"
        ToolTipTitleItem19.Text = "Config"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Configuración"
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "Official"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.List_ConfigBarButtonItem.SuperTip = SuperToolTip10
        '
        'btn_Escaner
        '
        Me.btn_Escaner.Caption = "Email Alert"
        Me.btn_Escaner.Id = 18
        Me.btn_Escaner.LargeImageIndex = 29
        Me.btn_Escaner.Name = "btn_Escaner"
        '
        'xEBC820010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC820010"
        Me.Text = "Errores Transferencias"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl_Generales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView_Seguimiento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GridControl_Generales As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView_Seguimiento As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn

    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents CreateSimpleReportBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ExportarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents DuplicarBarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EliminarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents plantillas_email As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btn_RefreshGrid As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents List_ConfigBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents P_schedulerEmails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xbiExecProgram As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents B_Open As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btn_Escaner As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
