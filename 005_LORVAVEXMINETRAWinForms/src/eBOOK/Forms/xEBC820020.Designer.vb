Namespace eBOOK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC820020
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region "Windows Form Designer generated code "
    'Form class overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC820020))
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
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grdLista = New DevExpress.XtraGrid.GridControl()
        Me.grdViewLista = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.m_Id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIntegrador = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNombre = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colVersion = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.xtraTabPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ru3Nuevo = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ru3NuevoItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ru3EditarItem = New DevExpress.XtraBars.BarButtonItem()
        Me.rub_Cancelar = New DevExpress.XtraBars.BarButtonItem()
        Me.Principal = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RefrescarItem = New DevExpress.XtraBars.BarButtonItem()
        Me.btnFilterClear = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveLayoutItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExcelItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ConfiguracionBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AccionesMasivasBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrevisualizarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProgramarEnvioBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EnviarCorreosDirectamenteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdLista, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdViewLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ru3NuevoItem, Me.ru3EditarItem, Me.rub_Cancelar, Me.btnFilterClear, Me.SaveLayoutItem, Me.ExcelItem, Me.AccionesMasivasBarButtonItem, Me.PrevisualizarBarButtonItem, Me.ProgramarEnvioBarButtonItem, Me.RefrescarItem, Me.EnviarCorreosDirectamenteBarButtonItem, Me.ConfiguracionBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 20
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.xtraTabPage1})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(782, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.grdLista)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 414)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "1473448893_view_list_text.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "1473448650_giantfolder.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "1473448720_file_extension_xls.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "1473448790_document_xls.png")
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "1488991114_database_gear.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "1500321320_logout.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "1500321433_Heart.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "1500321362_Ok.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "1506358324_document-excel-table.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "1506358364_document-excel.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "1506358386_document-excel-template.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "1500447363_Download.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "1510427141_letter-mail-file.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "1510427166_envelope-in.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "1500693855_OFICIOSALIDA.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "1510427245_Unread_Messages_Menu.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "1510427203_envelope_into.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "1500321391_Process.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "1510427223_envelope_out.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "1492719949_Add.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "1543439644_save2.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "1510427269_window_new.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "1510427289_window_remove.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "1490983927_gears.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "1543439807_print.png")
        Me.LargeImageCollection.Images.SetKeyName(21, "1513265644_draft-email.png")
        Me.LargeImageCollection.Images.SetKeyName(22, "1513265606_email-write.png")
        Me.LargeImageCollection.Images.SetKeyName(23, "1511280964_template.png")
        Me.LargeImageCollection.Images.SetKeyName(24, "1517094005_email--arrow.png")
        Me.LargeImageCollection.Images.SetKeyName(25, "1522244307_attention-icon.png")
        Me.LargeImageCollection.Images.SetKeyName(26, "1523374878_email-send.png")
        Me.LargeImageCollection.Images.SetKeyName(27, "1523994206_database--minus.png")
        Me.LargeImageCollection.Images.SetKeyName(28, "1492733380_Cancel.png")
        Me.LargeImageCollection.Images.SetKeyName(29, "1492719923_Accept.png")
        Me.LargeImageCollection.Images.SetKeyName(30, "1543440051_mock-email-export.png")
        '
        'grdLista
        '
        Me.grdLista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdLista.Location = New System.Drawing.Point(0, 0)
        Me.grdLista.MainView = Me.grdViewLista
        Me.grdLista.Name = "GridControl1"
        Me.grdLista.Size = New System.Drawing.Size(782, 414)
        Me.grdLista.TabIndex = 6
        Me.grdLista.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grdViewLista})
        '
        'grdViewLista
        '
        Me.grdViewLista.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.m_Id, Me.colIntegrador, Me.colNombre, Me.colVersion})
        Me.grdViewLista.GridControl = Me.grdLista
        Me.grdViewLista.GroupPanelText = "Arrastra una columna y suéltala aquí para agrupar por dicha columna"
        Me.grdViewLista.Name = "grdLista"
        Me.grdViewLista.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdViewLista.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grdViewLista.OptionsBehavior.Editable = False
        Me.grdViewLista.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grdViewLista.OptionsView.ShowGroupPanel = False
        '
        'm_Id
        '
        Me.m_Id.Caption = "Titulo"
        Me.m_Id.FieldName = "idConfiguracion"
        Me.m_Id.Name = "TITULO"
        Me.m_Id.OptionsColumn.AllowEdit = False
        Me.m_Id.OptionsColumn.AllowFocus = False
        Me.m_Id.OptionsColumn.ReadOnly = True
        Me.m_Id.Visible = True
        Me.m_Id.VisibleIndex = 0
        '
        'colIntegrador
        '
        Me.colIntegrador.Caption = "INTEGRADOR/CONSUMIDOR"
        Me.colIntegrador.FieldName = "Carta"
        Me.colIntegrador.Name = "IdIntegrator"
        Me.colIntegrador.OptionsColumn.AllowEdit = False
        Me.colIntegrador.OptionsColumn.AllowFocus = False
        Me.colIntegrador.OptionsColumn.ReadOnly = True
        Me.colIntegrador.Visible = True
        Me.colIntegrador.VisibleIndex = 1
        '
        'colNombre
        '
        Me.colNombre.Caption = "Nombre"
        Me.colNombre.FieldName = "Nombre"
        Me.colNombre.Name = "Nombre"
        Me.colNombre.OptionsColumn.AllowEdit = False
        Me.colNombre.OptionsColumn.AllowFocus = False
        Me.colNombre.OptionsColumn.ReadOnly = True
        Me.colNombre.Visible = True
        Me.colNombre.VisibleIndex = 2
        '
        'colVersion
        '
        Me.colVersion.Caption = "Versión"
        Me.colVersion.FieldName = "Version"
        Me.colVersion.Name = "Version"
        Me.colVersion.OptionsColumn.AllowEdit = False
        Me.colVersion.OptionsColumn.AllowFocus = False
        Me.colVersion.OptionsColumn.ReadOnly = True
        Me.colVersion.Visible = True
        Me.colVersion.VisibleIndex = 3
        '
        'xtraTabPage1
        '
        Me.xtraTabPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ru3Nuevo, Me.Principal, Me.RibbonPageGroup2, Me.RibbonPageGroup4})
        Me.xtraTabPage1.Name = "xtraTabPage1"
        Me.xtraTabPage1.Text = "General"
        '
        'ru3Nuevo
        '
        Me.ru3Nuevo.ItemLinks.Add(Me.ru3NuevoItem)
        Me.ru3Nuevo.ItemLinks.Add(Me.ru3EditarItem)
        Me.ru3Nuevo.ItemLinks.Add(Me.rub_Cancelar)
        Me.ru3Nuevo.Name = "ru3Nuevo"
        Me.ru3Nuevo.Text = "Editar"
        '
        'ru3NuevoItem
        '
        Me.ru3NuevoItem.Caption = "Nuevo"
        Me.ru3NuevoItem.Id = 8
        Me.ru3NuevoItem.ImageOptions.LargeImageIndex = 20
        Me.ru3NuevoItem.Name = "ru3NuevoItem"
        ToolTipTitleItem1.Text = "Nuevo Usuario"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Alta de un usuario"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Crear un nuevo Registro"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.ru3NuevoItem.SuperTip = SuperToolTip1
        '
        'ru3EditarItem
        '
        Me.ru3EditarItem.Caption = "Editar"
        Me.ru3EditarItem.Id = 9
        Me.ru3EditarItem.ImageOptions.LargeImageIndex = 22
        Me.ru3EditarItem.Name = "ru3EditarItem"
        ToolTipTitleItem3.Text = "Editar Usuario"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Editar la información de un usuario"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Crear un nuevo Registro"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ru3EditarItem.SuperTip = SuperToolTip2
        '
        'rub_Cancelar
        '
        Me.rub_Cancelar.Caption = "Cancelar Orden"
        Me.rub_Cancelar.Id = 10
        Me.rub_Cancelar.ImageOptions.LargeImageIndex = 21
        Me.rub_Cancelar.Name = "rub_Cancelar"
        ToolTipTitleItem5.Text = "Cancelar Orden"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Cancelar el registro"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Crear un nuevo Registro"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.rub_Cancelar.SuperTip = SuperToolTip3
        '
        'Principal
        '
        Me.Principal.ItemLinks.Add(Me.RefrescarItem)
        Me.Principal.ItemLinks.Add(Me.btnFilterClear)
        Me.Principal.ItemLinks.Add(Me.SaveLayoutItem)
        Me.Principal.ItemLinks.Add(Me.ExcelItem)
        Me.Principal.ItemLinks.Add(Me.ConfiguracionBarButtonItem)
        Me.Principal.Name = "Principal"
        Me.Principal.Text = "Operación"
        Me.Principal.Visible = False
        '
        'RefrescarItem
        '
        Me.RefrescarItem.Caption = "Refrescar Información"
        Me.RefrescarItem.Description = "Refrescar Información"
        Me.RefrescarItem.Id = 17
        Me.RefrescarItem.ImageOptions.LargeImageIndex = 17
        Me.RefrescarItem.Name = "RefrescarItem"
        ToolTipTitleItem7.Text = "Refrescar Información"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Refrescar la información del grid principal"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Crear un nuevo Registro"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.RefrescarItem.SuperTip = SuperToolTip4
        Me.RefrescarItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnFilterClear
        '
        Me.btnFilterClear.Caption = "Limpiar Filtro y Agrupamiento"
        Me.btnFilterClear.Id = 11
        Me.btnFilterClear.ImageOptions.LargeImageIndex = 26
        Me.btnFilterClear.Name = "btnFilterClear"
        ToolTipTitleItem9.Text = "Limpiar Filtro y Agrupamiento"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Limpiar el Filtro y Agrupamiento"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Crear un nuevo Registro"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.btnFilterClear.SuperTip = SuperToolTip5
        Me.btnFilterClear.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'SaveLayoutItem
        '
        Me.SaveLayoutItem.Caption = "Guardar Información"
        Me.SaveLayoutItem.Id = 12
        Me.SaveLayoutItem.ImageOptions.LargeImageIndex = 25
        Me.SaveLayoutItem.Name = "SaveLayoutItem"
        ToolTipTitleItem11.Text = "Guardar Información"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Guarda la posición de las columnas, y filtros "
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Crear un nuevo Registro"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.SaveLayoutItem.SuperTip = SuperToolTip6
        Me.SaveLayoutItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ExcelItem
        '
        Me.ExcelItem.Caption = "Exportar a Excel"
        Me.ExcelItem.Id = 13
        Me.ExcelItem.ImageOptions.LargeImageIndex = 24
        Me.ExcelItem.Name = "ExcelItem"
        ToolTipTitleItem13.Text = "Exportar a Excel"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Exportar Información a Excel"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Crear un nuevo Registro"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.ExcelItem.SuperTip = SuperToolTip7
        Me.ExcelItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ConfiguracionBarButtonItem
        '
        Me.ConfiguracionBarButtonItem.Caption = "Configuración"
        Me.ConfiguracionBarButtonItem.Id = 19
        Me.ConfiguracionBarButtonItem.ImageOptions.LargeImageIndex = 30
        Me.ConfiguracionBarButtonItem.Name = "ConfiguracionBarButtonItem"
        Me.ConfiguracionBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.AccionesMasivasBarButtonItem)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Acciones Masivas"
        '
        'AccionesMasivasBarButtonItem
        '
        Me.AccionesMasivasBarButtonItem.Caption = "Acciones Masivas"
        Me.AccionesMasivasBarButtonItem.Id = 14
        Me.AccionesMasivasBarButtonItem.ImageOptions.LargeImageIndex = 23
        Me.AccionesMasivasBarButtonItem.Name = "AccionesMasivasBarButtonItem"
        ToolTipTitleItem15.Text = "Vista Preliminar"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Generación de entidades en masa"
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Crear un nuevo Registro"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.AccionesMasivasBarButtonItem.SuperTip = SuperToolTip8
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.PrevisualizarBarButtonItem)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ProgramarEnvioBarButtonItem)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.EnviarCorreosDirectamenteBarButtonItem)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.Text = "Envio Masivo"
        '
        'PrevisualizarBarButtonItem
        '
        Me.PrevisualizarBarButtonItem.Caption = "Previsualizar coco"
        Me.PrevisualizarBarButtonItem.Enabled = False
        Me.PrevisualizarBarButtonItem.Id = 15
        Me.PrevisualizarBarButtonItem.ImageOptions.Image = CType(resources.GetObject("PrevisualizarBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.PrevisualizarBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("PrevisualizarBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.PrevisualizarBarButtonItem.ImageOptions.LargeImageIndex = 28
        Me.PrevisualizarBarButtonItem.Name = "sdfsdf"
        ToolTipTitleItem17.Text = "Previsualizar coco"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Generar Orden de Trabajo para el proyecto seleccionado"
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Crear un nuevo Registro"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.PrevisualizarBarButtonItem.SuperTip = SuperToolTip9
        Me.PrevisualizarBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ProgramarEnvioBarButtonItem
        '
        Me.ProgramarEnvioBarButtonItem.Caption = "Programar Envio"
        Me.ProgramarEnvioBarButtonItem.Enabled = False
        Me.ProgramarEnvioBarButtonItem.Id = 16
        Me.ProgramarEnvioBarButtonItem.ImageOptions.LargeImageIndex = 27
        Me.ProgramarEnvioBarButtonItem.Name = "ProgramarEnvioBarButtonItem"
        ToolTipTitleItem19.Text = "Programar Envio"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Generar Orden de Trabajo para el proyecto seleccionado"
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "Crear un nuevo Registro"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.ProgramarEnvioBarButtonItem.SuperTip = SuperToolTip10
        Me.ProgramarEnvioBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'EnviarCorreosDirectamenteBarButtonItem
        '
        Me.EnviarCorreosDirectamenteBarButtonItem.Caption = "Enviar Correos Directamente"
        Me.EnviarCorreosDirectamenteBarButtonItem.Id = 18
        Me.EnviarCorreosDirectamenteBarButtonItem.ImageOptions.Image = CType(resources.GetObject("EnviarCorreosDirectamenteBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.EnviarCorreosDirectamenteBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("EnviarCorreosDirectamenteBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.EnviarCorreosDirectamenteBarButtonItem.ImageOptions.LargeImageIndex = 29
        Me.EnviarCorreosDirectamenteBarButtonItem.Name = "EnviarCorreosDirectamenteBarButtonItem"
        '
        'xEBC820020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.IconOptions.Icon = CType(resources.GetObject("xEBC820020.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "xEBC820020"
        Me.Text = "Configuración Integrador"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdLista, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdViewLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdLista As DevExpress.XtraGrid.GridControl
    Friend WithEvents grdViewLista As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents m_Id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIntegrador As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNombre As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colVersion As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ru3NuevoItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ru3EditarItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents xtraTabPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ru3Nuevo As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rub_Cancelar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnFilterClear As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Principal As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SaveLayoutItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExcelItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AccionesMasivasBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PrevisualizarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProgramarEnvioBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RefrescarItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EnviarCorreosDirectamenteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ConfiguracionBarButtonItem As DevExpress.XtraBars.BarButtonItem
#End Region
End Class
End Namespace
