Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports DevExpress.XtraGrid.Views.Grid

Namespace eBook.Forms
    Partial Class xEBC320011
        Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

        'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
        'Se puede modificar usando el Diseñador de Windows Forms.  
        'No lo modifique con el editor de código.
        <System.Diagnostics.DebuggerStepThrough()>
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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC320011))
            Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
            Me.GridFaltantes = New System.Windows.Forms.Panel()
            Me.lblFaltantes = New System.Windows.Forms.Label()
            Me.GrupoDatosFaltantes = New DevExpress.XtraEditors.GroupControl()
            Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
            Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
            Me.ClaveFaltante = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.btnEditarFaltantes = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
            Me.claveEliminaSustituye = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.descripcionFaltante = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.memoDescripcion = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
            Me.codigoSustituto = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.btnPartidaSustituye = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
            Me.libreUsoFaltante = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.cheLibreUsoFaltante = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
            Me.ubicacionRepositorio = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.btnVerPrecio = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
            Me.precio = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.txtUnidadMedidaVer = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
            Me.unidadMedida = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.txtCantidadVer = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
            Me.origen = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.conexionNodo = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.lblAdvertencia = New System.Windows.Forms.Label()
            Me.GrupoPagina = New DevExpress.XtraEditors.GroupControl()
            Me.chbResaltar = New System.Windows.Forms.CheckBox()
            Me.lblPagina = New System.Windows.Forms.Label()
            Me.barProgreso = New System.Windows.Forms.ProgressBar()
            Me.lstVistaPrevia = New System.Windows.Forms.ListBox()
            Me.lstPaginas = New System.Windows.Forms.ListBox()
            Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
            Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem()
            Me.RibbonPageGroupRibbonActions = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.BarButtonItemRibbonHelp = New DevExpress.XtraBars.BarButtonItem()
            Me.btnExportar = New DevExpress.XtraBars.BarButtonItem()
            Me.btnCompExternos = New DevExpress.XtraBars.BarButtonItem()
            Me.RibbonImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
            Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), True, True)
            Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ClientPanel.SuspendLayout()
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.GridFaltantes.SuspendLayout()
            CType(Me.GrupoDatosFaltantes, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.GrupoDatosFaltantes.SuspendLayout()
            CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.btnEditarFaltantes, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.memoDescripcion, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.btnPartidaSustituye, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.cheLibreUsoFaltante, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.btnVerPrecio, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.txtUnidadMedidaVer, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.txtCantidadVer, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.GrupoPagina, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.GrupoPagina.SuspendLayout()
            CType(Me.RibbonImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'RibbonControl
            '
            Me.RibbonControl.ExpandCollapseItem.Id = 0
            Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem9, Me.BarButtonItemRibbonHelp, Me.btnExportar, Me.btnCompExternos})
            Me.RibbonControl.LargeImages = Me.RibbonImageCollection
            Me.RibbonControl.MaxItemId = 12
            Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
            Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
            Me.RibbonControl.Toolbar.ShowCustomizeItem = False
            '
            'ClientPanel
            '
            Me.ClientPanel.Controls.Add(Me.GridFaltantes)
            Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
            Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
            '
            'GeneralSmallImageCollection
            '
            Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralSmallImageCollection.Images.SetKeyName(0, "PageHF.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(1, "MANSymb.PNG")
            Me.GeneralSmallImageCollection.Images.SetKeyName(2, "norma.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(3, "CatalogPage.PNG")
            '
            'GridFaltantes
            '
            Me.GridFaltantes.Controls.Add(Me.lblFaltantes)
            Me.GridFaltantes.Controls.Add(Me.GrupoDatosFaltantes)
            Me.GridFaltantes.Controls.Add(Me.lblAdvertencia)
            Me.GridFaltantes.Controls.Add(Me.GrupoPagina)
            Me.GridFaltantes.Controls.Add(Me.lstPaginas)
            Me.GridFaltantes.Dock = System.Windows.Forms.DockStyle.Fill
            Me.GridFaltantes.Location = New System.Drawing.Point(0, 0)
            Me.GridFaltantes.Name = "GridFaltantes"
            Me.GridFaltantes.Size = New System.Drawing.Size(782, 417)
            Me.GridFaltantes.TabIndex = 60
            '
            'lblFaltantes
            '
            Me.lblFaltantes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.lblFaltantes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblFaltantes.Location = New System.Drawing.Point(5, 0)
            Me.lblFaltantes.Name = "lblFaltantes"
            Me.lblFaltantes.Size = New System.Drawing.Size(766, 24)
            Me.lblFaltantes.TabIndex = 67
            Me.lblFaltantes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'GrupoDatosFaltantes
            '
            Me.GrupoDatosFaltantes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.GrupoDatosFaltantes.Controls.Add(Me.GridControl1)
            Me.GrupoDatosFaltantes.Location = New System.Drawing.Point(3, 27)
            Me.GrupoDatosFaltantes.Name = "GrupoDatosFaltantes"
            Me.GrupoDatosFaltantes.Size = New System.Drawing.Size(782, 307)
            Me.GrupoDatosFaltantes.TabIndex = 66
            '
            'GridControl1
            '
            Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
            GridLevelNode1.RelationName = "Level1"
            Me.GridControl1.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
            Me.GridControl1.Location = New System.Drawing.Point(2, 21)
            Me.GridControl1.MainView = Me.GridView1
            Me.GridControl1.MenuManager = Me.RibbonControl
            Me.GridControl1.Name = "GridControl1"
            Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.btnEditarFaltantes, Me.memoDescripcion, Me.btnPartidaSustituye, Me.cheLibreUsoFaltante, Me.btnVerPrecio, Me.txtUnidadMedidaVer, Me.txtCantidadVer})
            Me.GridControl1.Size = New System.Drawing.Size(778, 284)
            Me.GridControl1.TabIndex = 0
            Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
            '
            'GridView1
            '
            Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ClaveFaltante, Me.claveEliminaSustituye, Me.descripcionFaltante, Me.codigoSustituto, Me.libreUsoFaltante, Me.ubicacionRepositorio, Me.precio, Me.unidadMedida, Me.origen, Me.conexionNodo})
            Me.GridView1.GridControl = Me.GridControl1
            Me.GridView1.Name = "GridView1"
            Me.GridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
            Me.GridView1.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
            Me.GridView1.OptionsView.ColumnAutoWidth = False
            Me.GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
            Me.GridView1.OptionsView.ShowFooter = True
            Me.GridView1.OptionsView.ShowGroupPanel = False
            '
            'ClaveFaltante
            '
            Me.ClaveFaltante.Caption = "Clave"
            Me.ClaveFaltante.ColumnEdit = Me.btnEditarFaltantes
            Me.ClaveFaltante.FieldName = "CLAVE"
            Me.ClaveFaltante.Name = "ClaveFaltante"
            Me.ClaveFaltante.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
            Me.ClaveFaltante.OptionsColumn.AllowIncrementalSearch = False
            Me.ClaveFaltante.OptionsColumn.AllowMove = False
            Me.ClaveFaltante.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
            Me.ClaveFaltante.OptionsFilter.AllowAutoFilter = False
            Me.ClaveFaltante.OptionsFilter.AllowFilter = False
            Me.ClaveFaltante.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "CLAVE", "Total={0}")})
            Me.ClaveFaltante.Visible = True
            Me.ClaveFaltante.VisibleIndex = 1
            Me.ClaveFaltante.Width = 300
            '
            'btnEditarFaltantes
            '
            Me.btnEditarFaltantes.AutoHeight = False
            Me.btnEditarFaltantes.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
            Me.btnEditarFaltantes.MaxLength = 300
            Me.btnEditarFaltantes.Name = "btnEditarFaltantes"
            '
            'claveEliminaSustituye
            '
            Me.claveEliminaSustituye.Caption = "Nombre"
            Me.claveEliminaSustituye.FieldName = "NOMBRE"
            Me.claveEliminaSustituye.Name = "claveEliminaSustituye"
            Me.claveEliminaSustituye.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
            Me.claveEliminaSustituye.OptionsColumn.AllowIncrementalSearch = False
            Me.claveEliminaSustituye.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
            Me.claveEliminaSustituye.OptionsColumn.AllowMove = False
            Me.claveEliminaSustituye.OptionsColumn.AllowShowHide = False
            Me.claveEliminaSustituye.OptionsColumn.AllowSize = False
            Me.claveEliminaSustituye.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
            Me.claveEliminaSustituye.OptionsFilter.AllowAutoFilter = False
            Me.claveEliminaSustituye.OptionsFilter.AllowFilter = False
            Me.claveEliminaSustituye.Visible = True
            Me.claveEliminaSustituye.VisibleIndex = 2
            Me.claveEliminaSustituye.Width = 200
            '
            'descripcionFaltante
            '
            Me.descripcionFaltante.Caption = "Descripción"
            Me.descripcionFaltante.ColumnEdit = Me.memoDescripcion
            Me.descripcionFaltante.FieldName = "DESCRIPCION"
            Me.descripcionFaltante.Name = "descripcionFaltante"
            Me.descripcionFaltante.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
            Me.descripcionFaltante.OptionsColumn.AllowIncrementalSearch = False
            Me.descripcionFaltante.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
            Me.descripcionFaltante.OptionsColumn.AllowMove = False
            Me.descripcionFaltante.OptionsColumn.AllowShowHide = False
            Me.descripcionFaltante.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
            Me.descripcionFaltante.OptionsFilter.AllowAutoFilter = False
            Me.descripcionFaltante.OptionsFilter.AllowFilter = False
            Me.descripcionFaltante.Visible = True
            Me.descripcionFaltante.VisibleIndex = 3
            Me.descripcionFaltante.Width = 100
            '
            'memoDescripcion
            '
            Me.memoDescripcion.AutoHeight = False
            Me.memoDescripcion.MaxLength = 50
            Me.memoDescripcion.Name = "memoDescripcion"
            '
            'codigoSustituto
            '
            Me.codigoSustituto.Caption = "Sustituto"
            Me.codigoSustituto.ColumnEdit = Me.btnPartidaSustituye
            Me.codigoSustituto.FieldName = "SUSTITUTO"
            Me.codigoSustituto.Name = "codigoSustituto"
            Me.codigoSustituto.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
            Me.codigoSustituto.OptionsColumn.AllowIncrementalSearch = False
            Me.codigoSustituto.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
            Me.codigoSustituto.OptionsColumn.AllowMove = False
            Me.codigoSustituto.OptionsColumn.AllowShowHide = False
            Me.codigoSustituto.OptionsColumn.AllowSize = False
            Me.codigoSustituto.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
            Me.codigoSustituto.OptionsFilter.AllowAutoFilter = False
            Me.codigoSustituto.OptionsFilter.AllowFilter = False
            Me.codigoSustituto.Visible = True
            Me.codigoSustituto.VisibleIndex = 4
            Me.codigoSustituto.Width = 70
            '
            'btnPartidaSustituye
            '
            Me.btnPartidaSustituye.AutoHeight = False
            Me.btnPartidaSustituye.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
            Me.btnPartidaSustituye.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.btnPartidaSustituye.MaxLength = 1
            Me.btnPartidaSustituye.Name = "btnPartidaSustituye"
            '
            'libreUsoFaltante
            '
            Me.libreUsoFaltante.Caption = "Brevedad"
            Me.libreUsoFaltante.ColumnEdit = Me.cheLibreUsoFaltante
            Me.libreUsoFaltante.FieldName = "LIBRE_USO"
            Me.libreUsoFaltante.Name = "libreUsoFaltante"
            Me.libreUsoFaltante.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
            Me.libreUsoFaltante.OptionsColumn.AllowIncrementalSearch = False
            Me.libreUsoFaltante.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
            Me.libreUsoFaltante.OptionsColumn.AllowMove = False
            Me.libreUsoFaltante.OptionsColumn.AllowShowHide = False
            Me.libreUsoFaltante.OptionsColumn.AllowSize = False
            Me.libreUsoFaltante.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
            Me.libreUsoFaltante.OptionsFilter.AllowAutoFilter = False
            Me.libreUsoFaltante.OptionsFilter.AllowFilter = False
            Me.libreUsoFaltante.Visible = True
            Me.libreUsoFaltante.VisibleIndex = 5
            Me.libreUsoFaltante.Width = 70
            '
            'cheLibreUsoFaltante
            '
            Me.cheLibreUsoFaltante.AutoHeight = False
            Me.cheLibreUsoFaltante.Name = "cheLibreUsoFaltante"
            '
            'ubicacionRepositorio
            '
            Me.ubicacionRepositorio.Caption = "Repositorio"
            Me.ubicacionRepositorio.ColumnEdit = Me.btnVerPrecio
            Me.ubicacionRepositorio.FieldName = "PRECIO"
            Me.ubicacionRepositorio.Name = "ubicacionRepositorio"
            Me.ubicacionRepositorio.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
            Me.ubicacionRepositorio.OptionsColumn.AllowIncrementalSearch = False
            Me.ubicacionRepositorio.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
            Me.ubicacionRepositorio.OptionsColumn.AllowMove = False
            Me.ubicacionRepositorio.OptionsColumn.AllowShowHide = False
            Me.ubicacionRepositorio.OptionsColumn.AllowSize = False
            Me.ubicacionRepositorio.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
            Me.ubicacionRepositorio.OptionsFilter.AllowAutoFilter = False
            Me.ubicacionRepositorio.OptionsFilter.AllowFilter = False
            Me.ubicacionRepositorio.Visible = True
            Me.ubicacionRepositorio.VisibleIndex = 6
            Me.ubicacionRepositorio.Width = 300
            '
            'btnVerPrecio
            '
            Me.btnVerPrecio.AutoHeight = False
            Me.btnVerPrecio.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
            Me.btnVerPrecio.MaxLength = 300
            Me.btnVerPrecio.Name = "btnVerPrecio"
            '
            'precio
            '
            Me.precio.Caption = "Nomenclatura"
            Me.precio.ColumnEdit = Me.txtUnidadMedidaVer
            Me.precio.FieldName = "NOMENCLATURA"
            Me.precio.Name = "precio"
            Me.precio.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
            Me.precio.OptionsColumn.AllowIncrementalSearch = False
            Me.precio.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
            Me.precio.OptionsColumn.AllowMove = False
            Me.precio.OptionsColumn.AllowShowHide = False
            Me.precio.OptionsColumn.AllowSize = False
            Me.precio.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
            Me.precio.OptionsFilter.AllowAutoFilter = False
            Me.precio.OptionsFilter.AllowFilter = False
            Me.precio.Visible = True
            Me.precio.VisibleIndex = 7
            Me.precio.Width = 60
            '
            'txtUnidadMedidaVer
            '
            Me.txtUnidadMedidaVer.AutoHeight = False
            Me.txtUnidadMedidaVer.MaxLength = 3
            Me.txtUnidadMedidaVer.Name = "txtUnidadMedidaVer"
            '
            'unidadMedida
            '
            Me.unidadMedida.Caption = "Unidad de Medida"
            Me.unidadMedida.ColumnEdit = Me.txtCantidadVer
            Me.unidadMedida.FieldName = "UNIDAD_MEDIDA"
            Me.unidadMedida.Name = "unidadMedida"
            Me.unidadMedida.OptionsColumn.AllowIncrementalSearch = False
            Me.unidadMedida.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
            Me.unidadMedida.OptionsColumn.AllowMove = False
            Me.unidadMedida.OptionsColumn.AllowShowHide = False
            Me.unidadMedida.OptionsColumn.AllowSize = False
            Me.unidadMedida.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
            Me.unidadMedida.OptionsFilter.AllowAutoFilter = False
            Me.unidadMedida.OptionsFilter.AllowFilter = False
            Me.unidadMedida.Visible = True
            Me.unidadMedida.VisibleIndex = 8
            Me.unidadMedida.Width = 100
            '
            'txtCantidadVer
            '
            Me.txtCantidadVer.AutoHeight = False
            Me.txtCantidadVer.MaxLength = 49
            Me.txtCantidadVer.Name = "txtCantidadVer"
            '
            'origen
            '
            Me.origen.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Me.origen.AppearanceCell.Options.UseBackColor = True
            Me.origen.Caption = "No. "
            Me.origen.FieldName = "ORIGEN"
            Me.origen.Name = "origen"
            Me.origen.OptionsColumn.AllowEdit = False
            Me.origen.OptionsColumn.AllowFocus = False
            Me.origen.OptionsColumn.ReadOnly = True
            Me.origen.Visible = True
            Me.origen.VisibleIndex = 0
            Me.origen.Width = 50
            '
            'conexionNodo
            '
            Me.conexionNodo.Caption = "Empaque"
            Me.conexionNodo.FieldName = "CONEXION_NODO"
            Me.conexionNodo.Name = "conexionNodo"
            Me.conexionNodo.Visible = True
            Me.conexionNodo.VisibleIndex = 9
            '
            'lblAdvertencia
            '
            Me.lblAdvertencia.AutoSize = True
            Me.lblAdvertencia.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblAdvertencia.Location = New System.Drawing.Point(16, 40)
            Me.lblAdvertencia.Name = "lblAdvertencia"
            Me.lblAdvertencia.Size = New System.Drawing.Size(0, 18)
            Me.lblAdvertencia.TabIndex = 46
            '
            'GrupoPagina
            '
            Me.GrupoPagina.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.GrupoPagina.Controls.Add(Me.chbResaltar)
            Me.GrupoPagina.Controls.Add(Me.lblPagina)
            Me.GrupoPagina.Controls.Add(Me.barProgreso)
            Me.GrupoPagina.Controls.Add(Me.lstVistaPrevia)
            Me.GrupoPagina.Location = New System.Drawing.Point(0, 340)
            Me.GrupoPagina.Name = "GrupoPagina"
            Me.GrupoPagina.Size = New System.Drawing.Size(782, 77)
            Me.GrupoPagina.TabIndex = 43
            '
            'chbResaltar
            '
            Me.chbResaltar.Checked = True
            Me.chbResaltar.CheckState = System.Windows.Forms.CheckState.Checked
            Me.chbResaltar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.chbResaltar.Location = New System.Drawing.Point(8, 31)
            Me.chbResaltar.Name = "chbResaltar"
            Me.chbResaltar.Size = New System.Drawing.Size(104, 24)
            Me.chbResaltar.TabIndex = 74
            Me.chbResaltar.Text = "Resaltar Código"
            '
            'lblPagina
            '
            Me.lblPagina.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.lblPagina.ForeColor = System.Drawing.Color.Navy
            Me.lblPagina.Location = New System.Drawing.Point(248, 61)
            Me.lblPagina.Name = "lblPagina"
            Me.lblPagina.Size = New System.Drawing.Size(254, 16)
            Me.lblPagina.TabIndex = 73
            Me.lblPagina.TextAlign = System.Drawing.ContentAlignment.TopCenter
            Me.lblPagina.Visible = False
            '
            'barProgreso
            '
            Me.barProgreso.Location = New System.Drawing.Point(232, 39)
            Me.barProgreso.Name = "barProgreso"
            Me.barProgreso.Size = New System.Drawing.Size(248, 16)
            Me.barProgreso.TabIndex = 70
            Me.barProgreso.Visible = False
            '
            'lstVistaPrevia
            '
            Me.lstVistaPrevia.Items.AddRange(New Object() {"0", "0", "0", "TEXTO CLAVE", "0", "0", "0", "TEXTO ITEM", "0", "0", "TEXTO SECUNDARIO", "0", "0", "0"})
            Me.lstVistaPrevia.Location = New System.Drawing.Point(8, 32)
            Me.lstVistaPrevia.Name = "lstVistaPrevia"
            Me.lstVistaPrevia.Size = New System.Drawing.Size(56, 17)
            Me.lstVistaPrevia.TabIndex = 68
            Me.lstVistaPrevia.Visible = False
            '
            'lstPaginas
            '
            Me.lstPaginas.Items.AddRange(New Object() {"0", "0", "0", "TEXTO CLAVE", "0", "0", "0", "TEXTO ITEM", "0", "0", "TEXTO SECUNDARIO", "0", "0", "0"})
            Me.lstPaginas.Location = New System.Drawing.Point(8, 440)
            Me.lstPaginas.Name = "lstPaginas"
            Me.lstPaginas.Size = New System.Drawing.Size(56, 17)
            Me.lstPaginas.TabIndex = 56
            Me.lstPaginas.Visible = False
            '
            'RibbonPage1
            '
            Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup4, Me.RibbonPageGroupRibbonActions})
            Me.RibbonPage1.Name = "RibbonPage1"
            Me.RibbonPage1.Text = "Acciones"
            '
            'RibbonPageGroup4
            '
            Me.RibbonPageGroup4.ItemLinks.Add(Me.BarButtonItem9)
            Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
            Me.RibbonPageGroup4.Text = "Archivo"
            '
            'BarButtonItem9
            '
            Me.BarButtonItem9.Caption = "Regresar"
            Me.BarButtonItem9.Id = 8
            Me.BarButtonItem9.LargeImageIndex = 1
            Me.BarButtonItem9.Name = "BarButtonItem9"
            '
            'RibbonPageGroupRibbonActions
            '
            Me.RibbonPageGroupRibbonActions.ItemLinks.Add(Me.BarButtonItemRibbonHelp)
            Me.RibbonPageGroupRibbonActions.ItemLinks.Add(Me.btnExportar)
            Me.RibbonPageGroupRibbonActions.ItemLinks.Add(Me.btnCompExternos)
            Me.RibbonPageGroupRibbonActions.Name = "RibbonPageGroupRibbonActions"
            Me.RibbonPageGroupRibbonActions.Text = "Acciones"
            '
            'BarButtonItemRibbonHelp
            '
            Me.BarButtonItemRibbonHelp.Caption = "Exportar a CSV"
            Me.BarButtonItemRibbonHelp.Id = 9
            Me.BarButtonItemRibbonHelp.LargeImageIndex = 2
            Me.BarButtonItemRibbonHelp.Name = "BarButtonItemRibbonHelp"
            ToolTipTitleItem1.Text = "Exportar a CSV"
            ToolTipItem1.LeftIndent = 6
            ToolTipItem1.Text = "Se inicia proceso para exportar listado de clave y nomenclatura."
            ToolTipTitleItem2.LeftIndent = 6
            ToolTipTitleItem2.Text = "Invoke F1 for more help"
            SuperToolTip1.Items.Add(ToolTipTitleItem1)
            SuperToolTip1.Items.Add(ToolTipItem1)
            SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
            SuperToolTip1.Items.Add(ToolTipTitleItem2)
            Me.BarButtonItemRibbonHelp.SuperTip = SuperToolTip1
            '
            'btnExportar
            '
            Me.btnExportar.Caption = "Exportar a CSV"
            Me.btnExportar.Enabled = False
            Me.btnExportar.Id = 10
            Me.btnExportar.LargeImageIndex = 3
            Me.btnExportar.Name = "btnExportar"
            ToolTipTitleItem3.Text = "Exportar a CSV"
            ToolTipItem2.LeftIndent = 6
            ToolTipItem2.Text = "Se inicia proceso para exportar listado de clave y nomenclatura."
            ToolTipTitleItem4.LeftIndent = 6
            ToolTipTitleItem4.Text = "Invoke F1 for more help"
            SuperToolTip2.Items.Add(ToolTipTitleItem3)
            SuperToolTip2.Items.Add(ToolTipItem2)
            SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
            SuperToolTip2.Items.Add(ToolTipTitleItem4)
            Me.btnExportar.SuperTip = SuperToolTip2
            '
            'btnCompExternos
            '
            Me.btnCompExternos.Caption = "Regresar"
            Me.btnCompExternos.Id = 11
            Me.btnCompExternos.LargeImageIndex = 4
            Me.btnCompExternos.Name = "btnCompExternos"
            '
            'RibbonImageCollection
            '
            Me.RibbonImageCollection.ImageSize = New System.Drawing.Size(32, 32)
            Me.RibbonImageCollection.ImageStream = CType(resources.GetObject("RibbonImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.RibbonImageCollection.Images.SetKeyName(0, "Save")
            Me.RibbonImageCollection.Images.SetKeyName(1, "Back")
            Me.RibbonImageCollection.Images.SetKeyName(2, "Export2Dest.png")
            Me.RibbonImageCollection.Images.SetKeyName(3, "Export.png")
            Me.RibbonImageCollection.Images.SetKeyName(4, "Device.png")
            Me.RibbonImageCollection.Images.SetKeyName(5, "Cancel.png")
            '
            'ContextMenuStrip1
            '
            Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
            Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
            '
            'xEBC320011
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(782, 579)
            Me.Name = "xEBC320011"
            Me.Text = "eBook Entidad Factible"
            Me.UrlDocumentation = "Catalogos/EntidadesFactibles.htm"
            Me.Controls.SetChildIndex(Me.RibbonControl, 0)
            Me.Controls.SetChildIndex(Me.ClientPanel, 0)
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ClientPanel.ResumeLayout(False)
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.GridFaltantes.ResumeLayout(False)
            Me.GridFaltantes.PerformLayout()
            CType(Me.GrupoDatosFaltantes, System.ComponentModel.ISupportInitialize).EndInit()
            Me.GrupoDatosFaltantes.ResumeLayout(False)
            CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.btnEditarFaltantes, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.memoDescripcion, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.btnPartidaSustituye, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.cheLibreUsoFaltante, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.btnVerPrecio, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.txtUnidadMedidaVer, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.txtCantidadVer, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.GrupoPagina, System.ComponentModel.ISupportInitialize).EndInit()
            Me.GrupoPagina.ResumeLayout(False)
            CType(Me.RibbonImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
    Friend WithEvents GridFaltantes As System.Windows.Forms.Panel
    Friend WithEvents lblFaltantes As System.Windows.Forms.Label
    Friend WithEvents GrupoDatosFaltantes As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ClaveFaltante As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnEditarFaltantes As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents claveEliminaSustituye As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents descripcionFaltante As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents memoDescripcion As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents codigoSustituto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnPartidaSustituye As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents libreUsoFaltante As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cheLibreUsoFaltante As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ubicacionRepositorio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnVerPrecio As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents precio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtUnidadMedidaVer As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents unidadMedida As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtCantidadVer As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents origen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents conexionNodo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lblAdvertencia As System.Windows.Forms.Label
    Friend WithEvents GrupoPagina As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chbResaltar As System.Windows.Forms.CheckBox
    Friend WithEvents lblPagina As System.Windows.Forms.Label
    Friend WithEvents barProgreso As System.Windows.Forms.ProgressBar
    Friend WithEvents lstVistaPrevia As System.Windows.Forms.ListBox
    Friend WithEvents lstPaginas As System.Windows.Forms.ListBox
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupRibbonActions As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItemRibbonHelp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnExportar As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCompExternos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    End Class
End Namespace
