Imports DevExpress.XtraBars.Ribbon
Namespace CRM.Forms
Partial Public Class xCRC150011
    Inherits eBookGeneralRibbonForm

    '**************************************************************
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRC150011))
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
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.UcMotivoDefecto = New DevExpress.XtraEditors.LookUpEdit()
        Me.UcTipoComponente = New DevExpress.XtraEditors.LookUpEdit()
        Me.UcSistema = New DevExpress.XtraEditors.LookUpEdit()
        Me.UcAsunto = New DevExpress.XtraEditors.LookUpEdit()
        Me.NumeroRef = New DevExpress.XtraEditors.TextEdit()
        Me.UcUsuarioAtencion = New DevExpress.XtraEditors.LookUpEdit()
        Me.UcMoneda = New DevExpress.XtraEditors.LookUpEdit()
        Me.UcOperador = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ButtonGrabar = New System.Windows.Forms.ToolStripButton()
        Me.ButtonEliminar = New System.Windows.Forms.ToolStripButton()
        Me.BtnImprimir = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.UcFase = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.UcFechaOut = New DevExpress.XtraEditors.TextEdit()
        Me.UcFechaIng = New DevExpress.XtraEditors.TextEdit()
        Me.BtnBuscar = New DevExpress.XtraEditors.TextEdit()
        Me.UcNotas = New DevExpress.XtraEditors.TextEdit()
        Me.UcNumeroHist = New DevExpress.XtraEditors.TextEdit()
        Me.UcCantidad = New DevExpress.XtraEditors.TextEdit()
        Me.UcTituloDefecto = New DevExpress.XtraEditors.TextEdit()
        Me.UcDefect = New DevExpress.XtraEditors.TextEdit()
        Me.UcFechaEndTV = New DevExpress.XtraEditors.TextEdit()
        Me.UcEstado = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit3 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit4 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit5 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit6 = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7B = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.Grid = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tcEstado = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tcAgencia = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tcFecha = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tcHora = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tcDescripcion = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tcPedido = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tcPedidoEnviado = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SplitterControl2 = New DevExpress.XtraEditors.SplitterControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.UcProveedorCode = New DevExpress.XtraEditors.TextEdit()
        Me.UcProveedorEnviar = New DevExpress.XtraEditors.CheckEdit()
        Me.UcFechaFinMerma = New DevExpress.XtraEditors.TextEdit()
        Me.UcFechaMerma = New DevExpress.XtraEditors.TextEdit()
        Me.UcNumeroFormatoMerma = New DevExpress.XtraEditors.TextEdit()
        Me.UcMotivoMerma = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit7 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit8 = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup2B = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem164 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem161 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem163 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem165 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem166 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem160 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem167 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem168 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ButtonAtender = New System.Windows.Forms.ToolStripButton()
        Me.ButtonCerrar = New System.Windows.Forms.ToolStripButton()
        Me.GeneralImageCollection = New DevExpress.Utils.ImageCollection()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BotonImportExcelShipment = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.ButtonDeleteImportation = New DevExpress.XtraBars.BarButtonItem()
        Me.BotonStopImportShipment = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.UcMotivoDefecto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcTipoComponente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcSistema.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcAsunto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumeroRef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcUsuarioAtencion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcMoneda.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcOperador.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl3.SuspendLayout()
        CType(Me.UcFase.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcFechaOut.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcFechaIng.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnBuscar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcNotas.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcNumeroHist.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcCantidad.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcTituloDefecto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcDefect.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcFechaEndTV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcEstado.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.UcProveedorCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcProveedorEnviar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcFechaFinMerma.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcFechaMerma.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcNumeroFormatoMerma.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UcMotivoMerma.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem164, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem161, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem163, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem165, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem166, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem160, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem167, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem168, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.GeneralImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BotonImportExcelShipment, Me.BarButtonItem1, Me.ButtonDeleteImportation, Me.BotonStopImportShipment})
        Me.RibbonControl.LargeImages = Me.GeneralImageCollection
        Me.RibbonControl.MaxItemId = 11
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SplitContainerControl1)
        Me.ClientPanel.Controls.Add(Me.SplitterControl1)
        Me.ClientPanel.Controls.Add(Me.LayoutControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Character_32x32")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "stopwatch.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "arrow_small_right.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "flag1_small.png")
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.SplitterControl1.Location = New System.Drawing.Point(494, 0)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(5, 417)
        Me.SplitterControl1.TabIndex = 8
        Me.SplitterControl1.TabStop = False
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.UcMotivoDefecto)
        Me.LayoutControl1.Controls.Add(Me.UcTipoComponente)
        Me.LayoutControl1.Controls.Add(Me.UcSistema)
        Me.LayoutControl1.Controls.Add(Me.UcAsunto)
        Me.LayoutControl1.Controls.Add(Me.NumeroRef)
        Me.LayoutControl1.Controls.Add(Me.UcUsuarioAtencion)
        Me.LayoutControl1.Controls.Add(Me.UcMoneda)
        Me.LayoutControl1.Controls.Add(Me.UcOperador)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.LayoutControl1.Location = New System.Drawing.Point(499, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(283, 417)
        Me.LayoutControl1.TabIndex = 7
        Me.LayoutControl1.Text = "xxx"
        '
        'UcMotivoDefecto
        '
        Me.UcMotivoDefecto.Location = New System.Drawing.Point(103, 91)
        Me.UcMotivoDefecto.Name = "UcMotivoDefecto"
        Me.UcMotivoDefecto.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.UcMotivoDefecto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.UcMotivoDefecto.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", "Código"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Titulo", "Titulo")})
        Me.UcMotivoDefecto.Properties.NullText = "Seleccione Motivo de Defecto"
        Me.UcMotivoDefecto.Size = New System.Drawing.Size(156, 20)
        Me.UcMotivoDefecto.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Text = "Titulo"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Haga click aqui para desplegar las opciones..."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Procnasa"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.UcMotivoDefecto.SuperTip = SuperToolTip1
        Me.UcMotivoDefecto.TabIndex = 24
        '
        'UcTipoComponente
        '
        Me.UcTipoComponente.Location = New System.Drawing.Point(103, 187)
        Me.UcTipoComponente.Name = "UcTipoComponente"
        Me.UcTipoComponente.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.UcTipoComponente.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.UcTipoComponente.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Código", 50, "Código"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", 200, "Nombre")})
        Me.UcTipoComponente.Properties.NullText = "Seleccione T.Componente"
        Me.UcTipoComponente.Size = New System.Drawing.Size(156, 20)
        Me.UcTipoComponente.StyleController = Me.LayoutControl1
        Me.UcTipoComponente.TabIndex = 23
        '
        'UcSistema
        '
        Me.UcSistema.Location = New System.Drawing.Point(103, 163)
        Me.UcSistema.Name = "UcSistema"
        Me.UcSistema.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.UcSistema.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.UcSistema.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", "Código"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Nombre")})
        Me.UcSistema.Properties.NullText = "Seleccione Sistema"
        Me.UcSistema.Size = New System.Drawing.Size(156, 20)
        Me.UcSistema.StyleController = Me.LayoutControl1
        Me.UcSistema.TabIndex = 20
        '
        'UcAsunto
        '
        Me.UcAsunto.Location = New System.Drawing.Point(103, 67)
        Me.UcAsunto.Name = "UcAsunto"
        Me.UcAsunto.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.UcAsunto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.UcAsunto.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CategoryCode", "Código"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CategoryName", "CategoryName"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Nombre")})
        Me.UcAsunto.Properties.NullText = "Seleccione Asunto"
        Me.UcAsunto.Size = New System.Drawing.Size(156, 20)
        Me.UcAsunto.StyleController = Me.LayoutControl1
        ToolTipTitleItem3.Text = "Asunto"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Seleccione El Asunto..."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Procnasa"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.UcAsunto.SuperTip = SuperToolTip2
        Me.UcAsunto.TabIndex = 22
        '
        'NumeroRef
        '
        Me.NumeroRef.Location = New System.Drawing.Point(103, 43)
        Me.NumeroRef.Name = "NumeroRef"
        Me.NumeroRef.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.NumeroRef.Properties.MaxLength = 4
        Me.NumeroRef.Properties.ReadOnly = True
        Me.NumeroRef.Size = New System.Drawing.Size(156, 20)
        Me.NumeroRef.StyleController = Me.LayoutControl1
        Me.NumeroRef.TabIndex = 19
        '
        'UcUsuarioAtencion
        '
        Me.UcUsuarioAtencion.Location = New System.Drawing.Point(103, 115)
        Me.UcUsuarioAtencion.Name = "UcUsuarioAtencion"
        Me.UcUsuarioAtencion.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.UcUsuarioAtencion.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.UcUsuarioAtencion.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", 50, "Código"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", 200, "Nombre")})
        Me.UcUsuarioAtencion.Properties.NullText = "Seleccione Usuario"
        Me.UcUsuarioAtencion.Size = New System.Drawing.Size(156, 20)
        Me.UcUsuarioAtencion.StyleController = Me.LayoutControl1
        Me.UcUsuarioAtencion.TabIndex = 4
        '
        'UcMoneda
        '
        Me.UcMoneda.Location = New System.Drawing.Point(103, 139)
        Me.UcMoneda.Name = "UcMoneda"
        Me.UcMoneda.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.UcMoneda.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.UcMoneda.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", "Código"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Nombre")})
        Me.UcMoneda.Properties.NullText = "Seleccione Moneda"
        Me.UcMoneda.Size = New System.Drawing.Size(156, 20)
        Me.UcMoneda.StyleController = Me.LayoutControl1
        Me.UcMoneda.TabIndex = 12
        '
        'UcOperador
        '
        Me.UcOperador.Location = New System.Drawing.Point(103, 211)
        Me.UcOperador.Name = "UcOperador"
        Me.UcOperador.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.UcOperador.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.UcOperador.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", "Código"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Nombre")})
        Me.UcOperador.Properties.NullText = "Seleccione Operador"
        Me.UcOperador.Size = New System.Drawing.Size(156, 20)
        Me.UcOperador.StyleController = Me.LayoutControl1
        Me.UcOperador.TabIndex = 13
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "xxx"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "xxx"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(283, 417)
        Me.LayoutControlGroup1.Text = "xxx"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "layoutControlGroup5"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem18, Me.LayoutControlItem22, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem10})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "layoutControlGroup5"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(263, 397)
        Me.LayoutControlGroup2.Text = "layoutControlGroup5"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem3.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem3.Control = Me.UcUsuarioAtencion
        Me.LayoutControlItem3.CustomizationFormText = "Sistema"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem3.Text = "Sistema"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(76, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem5.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem5.Control = Me.UcMoneda
        Me.LayoutControlItem5.CustomizationFormText = "Motivo de Defecto"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem5.Text = "Motivo de Defecto"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(76, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.UcOperador
        Me.LayoutControlItem18.CustomizationFormText = "Operador"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(239, 186)
        Me.LayoutControlItem18.Text = "Operador"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(76, 13)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem22.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.LayoutControlItem22.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem22.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem22.Control = Me.UcAsunto
        Me.LayoutControlItem22.CustomizationFormText = "Tipo de Componente"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem22.Text = "Tipo de Componente"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(76, 13)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.NumeroRef
        Me.LayoutControlItem14.CustomizationFormText = "Numero Ref."
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem14.Text = "Numero Ref."
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(76, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.UcSistema
        Me.LayoutControlItem15.CustomizationFormText = "Asunto"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem15.Text = "Asunto"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(76, 13)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.UcTipoComponente
        Me.LayoutControlItem16.CustomizationFormText = "Moneda"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem16.Text = "Moneda"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(76, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.UcMotivoDefecto
        Me.LayoutControlItem10.CustomizationFormText = "Usuario de Atencion"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem10.Text = "Usuario de Atencion"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(76, 13)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonGrabar, Me.ButtonEliminar, Me.BtnImprimir})
        Me.ToolStrip1.Location = New System.Drawing.Point(457, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(29, 55)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "Parametros"
        '
        'ButtonGrabar
        '
        Me.ButtonGrabar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonGrabar.Image = CType(resources.GetObject("ButtonGrabar.Image"), System.Drawing.Image)
        Me.ButtonGrabar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonGrabar.Name = "ButtonGrabar"
        Me.ButtonGrabar.Size = New System.Drawing.Size(26, 28)
        Me.ButtonGrabar.Text = "Guardar"
        '
        'ButtonEliminar
        '
        Me.ButtonEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonEliminar.Image = CType(resources.GetObject("ButtonEliminar.Image"), System.Drawing.Image)
        Me.ButtonEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonEliminar.Name = "ButtonEliminar"
        Me.ButtonEliminar.Size = New System.Drawing.Size(28, 28)
        Me.ButtonEliminar.Text = "Cancelar"
        '
        'BtnImprimir
        '
        Me.BtnImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BtnImprimir.Image = CType(resources.GetObject("BtnImprimir.Image"), System.Drawing.Image)
        Me.BtnImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(28, 28)
        Me.BtnImprimir.Text = "Imprimir"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LayoutControl3)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.XtraTabControl1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(494, 417)
        Me.SplitContainerControl1.SplitterPosition = 230
        Me.SplitContainerControl1.TabIndex = 9
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Controls.Add(Me.UcFase)
        Me.LayoutControl3.Controls.Add(Me.UcFechaOut)
        Me.LayoutControl3.Controls.Add(Me.UcFechaIng)
        Me.LayoutControl3.Controls.Add(Me.BtnBuscar)
        Me.LayoutControl3.Controls.Add(Me.UcNotas)
        Me.LayoutControl3.Controls.Add(Me.UcNumeroHist)
        Me.LayoutControl3.Controls.Add(Me.UcCantidad)
        Me.LayoutControl3.Controls.Add(Me.UcTituloDefecto)
        Me.LayoutControl3.Controls.Add(Me.UcDefect)
        Me.LayoutControl3.Controls.Add(Me.UcFechaEndTV)
        Me.LayoutControl3.Controls.Add(Me.UcEstado)
        Me.LayoutControl3.Controls.Add(Me.TextEdit1)
        Me.LayoutControl3.Controls.Add(Me.TextEdit2)
        Me.LayoutControl3.Controls.Add(Me.TextEdit3)
        Me.LayoutControl3.Controls.Add(Me.TextEdit4)
        Me.LayoutControl3.Controls.Add(Me.TextEdit5)
        Me.LayoutControl3.Controls.Add(Me.TextEdit6)
        Me.LayoutControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl3.Root = Me.LayoutControlGroup3
        Me.LayoutControl3.Size = New System.Drawing.Size(494, 230)
        Me.LayoutControl3.TabIndex = 0
        Me.LayoutControl3.Text = "LayoutControl3"
        '
        'UcFase
        '
        Me.UcFase.Location = New System.Drawing.Point(121, 12)
        Me.UcFase.Name = "UcFase"
        Me.UcFase.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.UcFase.Properties.Items.AddRange(New Object() {"TV S/AVISO", "TV ENTREGADA"})
        Me.UcFase.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.UcFase.Size = New System.Drawing.Size(131, 20)
        Me.UcFase.StyleController = Me.LayoutControl3
        ToolTipTitleItem5.Text = "Estado"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Seleccione el Estado del defecto..."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Procnasa"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.UcFase.SuperTip = SuperToolTip3
        Me.UcFase.TabIndex = 21
        '
        'UcFechaOut
        '
        Me.UcFechaOut.Location = New System.Drawing.Point(365, 12)
        Me.UcFechaOut.Name = "UcFechaOut"
        Me.UcFechaOut.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.UcFechaOut.Properties.MaxLength = 50
        Me.UcFechaOut.Size = New System.Drawing.Size(132, 20)
        Me.UcFechaOut.StyleController = Me.LayoutControl3
        Me.UcFechaOut.TabIndex = 9
        '
        'UcFechaIng
        '
        Me.UcFechaIng.Location = New System.Drawing.Point(447, 156)
        Me.UcFechaIng.Name = "UcFechaIng"
        Me.UcFechaIng.Size = New System.Drawing.Size(50, 20)
        Me.UcFechaIng.StyleController = Me.LayoutControl3
        Me.UcFechaIng.TabIndex = 22
        '
        'BtnBuscar
        '
        Me.BtnBuscar.Location = New System.Drawing.Point(121, 156)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(50, 20)
        Me.BtnBuscar.StyleController = Me.LayoutControl3
        Me.BtnBuscar.TabIndex = 23
        '
        'UcNotas
        '
        Me.UcNotas.Location = New System.Drawing.Point(284, 156)
        Me.UcNotas.Name = "UcNotas"
        Me.UcNotas.Properties.MaxLength = 50
        Me.UcNotas.Size = New System.Drawing.Size(50, 20)
        Me.UcNotas.StyleController = Me.LayoutControl3
        Me.UcNotas.TabIndex = 21
        '
        'UcNumeroHist
        '
        Me.UcNumeroHist.Location = New System.Drawing.Point(121, 36)
        Me.UcNumeroHist.Name = "UcNumeroHist"
        Me.UcNumeroHist.Properties.MaxLength = 150
        Me.UcNumeroHist.Size = New System.Drawing.Size(376, 20)
        Me.UcNumeroHist.StyleController = Me.LayoutControl3
        Me.UcNumeroHist.TabIndex = 11
        '
        'UcCantidad
        '
        Me.UcCantidad.Location = New System.Drawing.Point(447, 180)
        Me.UcCantidad.Name = "UcCantidad"
        Me.UcCantidad.Properties.MaxLength = 50
        Me.UcCantidad.Size = New System.Drawing.Size(50, 20)
        Me.UcCantidad.StyleController = Me.LayoutControl3
        Me.UcCantidad.TabIndex = 16
        '
        'UcTituloDefecto
        '
        Me.UcTituloDefecto.Location = New System.Drawing.Point(447, 132)
        Me.UcTituloDefecto.Name = "UcTituloDefecto"
        Me.UcTituloDefecto.Properties.MaxLength = 50
        Me.UcTituloDefecto.Size = New System.Drawing.Size(50, 20)
        Me.UcTituloDefecto.StyleController = Me.LayoutControl3
        Me.UcTituloDefecto.TabIndex = 19
        '
        'UcDefect
        '
        Me.UcDefect.Location = New System.Drawing.Point(284, 180)
        Me.UcDefect.Name = "UcDefect"
        Me.UcDefect.Properties.MaxLength = 50
        Me.UcDefect.Size = New System.Drawing.Size(50, 20)
        Me.UcDefect.StyleController = Me.LayoutControl3
        Me.UcDefect.TabIndex = 14
        '
        'UcFechaEndTV
        '
        Me.UcFechaEndTV.Location = New System.Drawing.Point(121, 180)
        Me.UcFechaEndTV.Name = "UcFechaEndTV"
        Me.UcFechaEndTV.Properties.MaxLength = 100
        Me.UcFechaEndTV.Size = New System.Drawing.Size(50, 20)
        Me.UcFechaEndTV.StyleController = Me.LayoutControl3
        Me.UcFechaEndTV.TabIndex = 15
        '
        'UcEstado
        '
        Me.UcEstado.Location = New System.Drawing.Point(284, 132)
        Me.UcEstado.Name = "UcEstado"
        Me.UcEstado.Properties.MaxLength = 50
        Me.UcEstado.Size = New System.Drawing.Size(50, 20)
        Me.UcEstado.StyleController = Me.LayoutControl3
        Me.UcEstado.TabIndex = 18
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(284, 108)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.MaxLength = 50
        Me.TextEdit1.Size = New System.Drawing.Size(50, 20)
        Me.TextEdit1.StyleController = Me.LayoutControl3
        Me.TextEdit1.TabIndex = 15
        '
        'TextEdit2
        '
        Me.TextEdit2.Location = New System.Drawing.Point(447, 108)
        Me.TextEdit2.Name = "TextEdit2"
        Me.TextEdit2.Properties.MaxLength = 50
        Me.TextEdit2.Size = New System.Drawing.Size(50, 20)
        Me.TextEdit2.StyleController = Me.LayoutControl3
        Me.TextEdit2.TabIndex = 16
        '
        'TextEdit3
        '
        Me.TextEdit3.Location = New System.Drawing.Point(121, 108)
        Me.TextEdit3.Name = "TextEdit3"
        Me.TextEdit3.Properties.MaxLength = 50
        Me.TextEdit3.Size = New System.Drawing.Size(50, 20)
        Me.TextEdit3.StyleController = Me.LayoutControl3
        Me.TextEdit3.TabIndex = 14
        '
        'TextEdit4
        '
        Me.TextEdit4.Location = New System.Drawing.Point(121, 60)
        Me.TextEdit4.Name = "TextEdit4"
        Me.TextEdit4.Properties.MaxLength = 150
        Me.TextEdit4.Size = New System.Drawing.Size(376, 20)
        Me.TextEdit4.StyleController = Me.LayoutControl3
        Me.TextEdit4.TabIndex = 12
        '
        'TextEdit5
        '
        Me.TextEdit5.Location = New System.Drawing.Point(121, 84)
        Me.TextEdit5.Name = "TextEdit5"
        Me.TextEdit5.Properties.MaxLength = 150
        Me.TextEdit5.Size = New System.Drawing.Size(376, 20)
        Me.TextEdit5.StyleController = Me.LayoutControl3
        Me.TextEdit5.TabIndex = 13
        '
        'TextEdit6
        '
        Me.TextEdit6.Location = New System.Drawing.Point(121, 132)
        Me.TextEdit6.Name = "TextEdit6"
        Me.TextEdit6.Properties.MaxLength = 100
        Me.TextEdit6.Size = New System.Drawing.Size(50, 20)
        Me.TextEdit6.StyleController = Me.LayoutControl3
        Me.TextEdit6.TabIndex = 17
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "Root"
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem23, Me.LayoutControlItem4, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem24, Me.LayoutControlItem13, Me.LayoutControlItem12, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem17, Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem7B, Me.LayoutControlItem9})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "Root"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(509, 214)
        Me.LayoutControlGroup3.Text = "Root"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem11.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem11.Control = Me.UcNumeroHist
        Me.LayoutControlItem11.CustomizationFormText = "Historial"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(489, 24)
        Me.LayoutControlItem11.Text = "Historial"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.TextEdit4
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(489, 24)
        Me.LayoutControlItem23.Text = "LayoutControlItem23"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.TextEdit5
        Me.LayoutControlItem4.CustomizationFormText = "Notas"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(489, 24)
        Me.LayoutControlItem4.Text = "Notas"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.TextEdit3
        Me.LayoutControlItem6.CustomizationFormText = "Buscar"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(163, 24)
        Me.LayoutControlItem6.Text = "Buscar"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.TextEdit1
        Me.LayoutControlItem7.CustomizationFormText = "Fecha Fin Tv"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(163, 96)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(163, 24)
        Me.LayoutControlItem7.Text = "Fecha Fin Tv"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.TextEdit2
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem20"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(326, 96)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(163, 24)
        Me.LayoutControlItem8.Text = "Fecha Out"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.TextEdit6
        Me.LayoutControlItem24.CustomizationFormText = "LayoutControlItem24"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(163, 24)
        Me.LayoutControlItem24.Text = "LayoutControlItem24"
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.UcEstado
        Me.LayoutControlItem13.CustomizationFormText = "Rpta. Responsable"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(163, 120)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(163, 24)
        Me.LayoutControlItem13.Text = "Rpta. Responsable"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.UcTituloDefecto
        Me.LayoutControlItem12.CustomizationFormText = "Rpta. Representante"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(326, 120)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(163, 24)
        Me.LayoutControlItem12.Text = "Rpta. Representante"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.BtnBuscar
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem20"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(163, 24)
        Me.LayoutControlItem19.Text = "Operador"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.UcNotas
        Me.LayoutControlItem20.CustomizationFormText = "Accion en Sitio"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(163, 144)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(163, 24)
        Me.LayoutControlItem20.Text = "Accion en Sitio"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.UcFechaIng
        Me.LayoutControlItem21.CustomizationFormText = "Rpta. Proveedor"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(326, 144)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(163, 24)
        Me.LayoutControlItem21.Text = "Rpta. Proveedor"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.UcFechaEndTV
        Me.LayoutControlItem17.CustomizationFormText = "Cantidad"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(163, 26)
        Me.LayoutControlItem17.Text = "Cantidad"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.UcDefect
        Me.LayoutControlItem1.CustomizationFormText = "Defecto"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(163, 168)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(163, 26)
        Me.LayoutControlItem1.Text = "Defecto"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.UcCantidad
        Me.LayoutControlItem2.CustomizationFormText = "Fecha Ingreso"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(326, 168)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(163, 26)
        Me.LayoutControlItem2.Text = "Fecha Ingreso"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem7B
        '
        Me.LayoutControlItem7B.Control = Me.UcFechaOut
        Me.LayoutControlItem7B.CustomizationFormText = "Fecha Salida"
        Me.LayoutControlItem7B.Location = New System.Drawing.Point(244, 0)
        Me.LayoutControlItem7B.Name = "LayoutControlItem7B"
        Me.LayoutControlItem7B.Size = New System.Drawing.Size(245, 24)
        Me.LayoutControlItem7B.Text = "Fecha Salida"
        Me.LayoutControlItem7B.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem9.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem9.Control = Me.UcFase
        Me.LayoutControlItem9.CustomizationFormText = "Estado"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(244, 24)
        Me.LayoutControlItem9.Text = "Estado"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(106, 13)
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(494, 182)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.PanelControl1)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(488, 154)
        Me.XtraTabPage1.Text = "Historial"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.Grid)
        Me.PanelControl1.Controls.Add(Me.ToolStrip1)
        Me.PanelControl1.Controls.Add(Me.SplitterControl2)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(488, 154)
        Me.PanelControl1.TabIndex = 2
        '
        'Grid
        '
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.Location = New System.Drawing.Point(2, 2)
        Me.Grid.MainView = Me.GridView
        Me.Grid.Name = "Grid"
        Me.Grid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemLookUpEdit1, Me.RepositoryItemCheckEdit1})
        Me.Grid.Size = New System.Drawing.Size(455, 55)
        Me.Grid.TabIndex = 6
        Me.Grid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView})
        '
        'GridView
        '
        Me.GridView.ActiveFilterEnabled = False
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.tcEstado, Me.tcAgencia, Me.tcFecha, Me.tcHora, Me.tcDescripcion, Me.tcPedido, Me.tcPedidoEnviado})
        Me.GridView.GridControl = Me.Grid
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView.OptionsBehavior.Editable = False
        Me.GridView.OptionsCustomization.AllowFilter = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsCustomization.AllowSort = False
        Me.GridView.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView.OptionsView.ShowGroupPanel = False
        '
        'tcEstado
        '
        Me.tcEstado.Caption = "Nombre"
        Me.tcEstado.FieldName = "Description"
        Me.tcEstado.Name = "tcEstado"
        Me.tcEstado.Visible = True
        Me.tcEstado.VisibleIndex = 0
        '
        'tcAgencia
        '
        Me.tcAgencia.Caption = "Proveedor"
        Me.tcAgencia.FieldName = "Proveedor"
        Me.tcAgencia.Name = "tcAgencia"
        Me.tcAgencia.Visible = True
        Me.tcAgencia.VisibleIndex = 1
        '
        'tcFecha
        '
        Me.tcFecha.Caption = "ContactoRpta"
        Me.tcFecha.FieldName = "ContactoRpta"
        Me.tcFecha.Name = "tcFecha"
        Me.tcFecha.Visible = True
        Me.tcFecha.VisibleIndex = 2
        '
        'tcHora
        '
        Me.tcHora.Caption = "Fecha"
        Me.tcHora.FieldName = "FechaMovimiento"
        Me.tcHora.Name = "tcHora"
        Me.tcHora.Visible = True
        Me.tcHora.VisibleIndex = 3
        '
        'tcDescripcion
        '
        Me.tcDescripcion.Caption = "Accion / Comentario"
        Me.tcDescripcion.FieldName = "AccionComentario"
        Me.tcDescripcion.Name = "tcDescripcion"
        Me.tcDescripcion.Visible = True
        Me.tcDescripcion.VisibleIndex = 4
        '
        'tcPedido
        '
        Me.tcPedido.Caption = "Pedido"
        Me.tcPedido.FieldName = "Pedido"
        Me.tcPedido.Name = "tcPedido"
        '
        'tcPedidoEnviado
        '
        Me.tcPedidoEnviado.Caption = "Pedido"
        Me.tcPedidoEnviado.FieldName = "PedidoEnviado"
        Me.tcPedidoEnviado.Name = "tcPedidoEnviado"
        Me.tcPedidoEnviado.OptionsColumn.AllowEdit = False
        Me.tcPedidoEnviado.OptionsColumn.AllowFocus = False
        Me.tcPedidoEnviado.OptionsColumn.ReadOnly = True
        Me.tcPedidoEnviado.ToolTip = "Pedido"
        Me.tcPedidoEnviado.UnboundExpression = ""
        Me.tcPedidoEnviado.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.tcPedidoEnviado.Visible = True
        Me.tcPedidoEnviado.VisibleIndex = 5
        '
        'RepositoryItemLookUpEdit1
        '
        Me.RepositoryItemLookUpEdit1.AllowFocused = False
        Me.RepositoryItemLookUpEdit1.AutoHeight = False
        Me.RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit1.DisplayMember = "GuiaSalida"
        Me.RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        Me.RepositoryItemLookUpEdit1.ValueMember = "Código"
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.DisplayValueChecked = "CONTADO"
        Me.RepositoryItemCheckEdit1.DisplayValueUnchecked = "CREDITO"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'SplitterControl2
        '
        Me.SplitterControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitterControl2.Location = New System.Drawing.Point(2, 57)
        Me.SplitterControl2.Name = "SplitterControl2"
        Me.SplitterControl2.Size = New System.Drawing.Size(484, 5)
        Me.SplitterControl2.TabIndex = 8
        Me.SplitterControl2.TabStop = False
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.LayoutControl2)
        Me.PanelControl2.Controls.Add(Me.ToolStrip2)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(2, 62)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(484, 90)
        Me.PanelControl2.TabIndex = 7
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.UcProveedorCode)
        Me.LayoutControl2.Controls.Add(Me.UcProveedorEnviar)
        Me.LayoutControl2.Controls.Add(Me.UcFechaFinMerma)
        Me.LayoutControl2.Controls.Add(Me.UcFechaMerma)
        Me.LayoutControl2.Controls.Add(Me.UcNumeroFormatoMerma)
        Me.LayoutControl2.Controls.Add(Me.UcMotivoMerma)
        Me.LayoutControl2.Controls.Add(Me.TextEdit7)
        Me.LayoutControl2.Controls.Add(Me.TextEdit8)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl2.Root = Me.LayoutControlGroup2B
        Me.LayoutControl2.Size = New System.Drawing.Size(451, 86)
        Me.LayoutControl2.TabIndex = 22
        Me.LayoutControl2.Text = "xxx"
        '
        'UcProveedorCode
        '
        Me.UcProveedorCode.Location = New System.Drawing.Point(66, 12)
        Me.UcProveedorCode.Name = "UcProveedorCode"
        Me.UcProveedorCode.Properties.MaxLength = 150
        Me.UcProveedorCode.Size = New System.Drawing.Size(83, 20)
        Me.UcProveedorCode.StyleController = Me.LayoutControl2
        Me.UcProveedorCode.TabIndex = 7
        '
        'UcProveedorEnviar
        '
        Me.UcProveedorEnviar.Location = New System.Drawing.Point(153, 60)
        Me.UcProveedorEnviar.Name = "UcProveedorEnviar"
        Me.UcProveedorEnviar.Properties.Caption = "Pedido"
        Me.UcProveedorEnviar.Size = New System.Drawing.Size(132, 19)
        Me.UcProveedorEnviar.StyleController = Me.LayoutControl2
        Me.UcProveedorEnviar.TabIndex = 21
        '
        'UcFechaFinMerma
        '
        Me.UcFechaFinMerma.Location = New System.Drawing.Point(207, 12)
        Me.UcFechaFinMerma.Name = "UcFechaFinMerma"
        Me.UcFechaFinMerma.Properties.MaxLength = 150
        Me.UcFechaFinMerma.Size = New System.Drawing.Size(78, 20)
        Me.UcFechaFinMerma.StyleController = Me.LayoutControl2
        Me.UcFechaFinMerma.TabIndex = 13
        '
        'UcFechaMerma
        '
        Me.UcFechaMerma.Location = New System.Drawing.Point(66, 60)
        Me.UcFechaMerma.Name = "UcFechaMerma"
        Me.UcFechaMerma.Properties.MaxLength = 150
        Me.UcFechaMerma.Size = New System.Drawing.Size(83, 20)
        Me.UcFechaMerma.StyleController = Me.LayoutControl2
        Me.UcFechaMerma.TabIndex = 11
        '
        'UcNumeroFormatoMerma
        '
        Me.UcNumeroFormatoMerma.Location = New System.Drawing.Point(343, 36)
        Me.UcNumeroFormatoMerma.Name = "UcNumeroFormatoMerma"
        Me.UcNumeroFormatoMerma.Properties.MaxLength = 150
        Me.UcNumeroFormatoMerma.Size = New System.Drawing.Size(80, 20)
        Me.UcNumeroFormatoMerma.StyleController = Me.LayoutControl2
        Me.UcNumeroFormatoMerma.TabIndex = 19
        '
        'UcMotivoMerma
        '
        Me.UcMotivoMerma.Location = New System.Drawing.Point(343, 12)
        Me.UcMotivoMerma.Name = "UcMotivoMerma"
        Me.UcMotivoMerma.Properties.MaxLength = 150
        Me.UcMotivoMerma.Size = New System.Drawing.Size(80, 20)
        Me.UcMotivoMerma.StyleController = Me.LayoutControl2
        Me.UcMotivoMerma.TabIndex = 15
        '
        'TextEdit7
        '
        Me.TextEdit7.Location = New System.Drawing.Point(66, 36)
        Me.TextEdit7.Name = "TextEdit7"
        Me.TextEdit7.Properties.MaxLength = 150
        Me.TextEdit7.Size = New System.Drawing.Size(83, 20)
        Me.TextEdit7.StyleController = Me.LayoutControl2
        Me.TextEdit7.TabIndex = 9
        '
        'TextEdit8
        '
        Me.TextEdit8.Location = New System.Drawing.Point(207, 36)
        Me.TextEdit8.Name = "TextEdit8"
        Me.TextEdit8.Properties.MaxLength = 150
        Me.TextEdit8.Size = New System.Drawing.Size(78, 20)
        Me.TextEdit8.StyleController = Me.LayoutControl2
        Me.TextEdit8.TabIndex = 17
        '
        'LayoutControlGroup2B
        '
        Me.LayoutControlGroup2B.CustomizationFormText = "xxx"
        Me.LayoutControlGroup2B.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2B.GroupBordersVisible = False
        Me.LayoutControlGroup2B.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem164, Me.LayoutControlItem161, Me.LayoutControlItem163, Me.LayoutControlItem165, Me.LayoutControlItem166, Me.LayoutControlItem160, Me.LayoutControlItem167, Me.LayoutControlItem168})
        Me.LayoutControlGroup2B.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2B.Name = "xxx"
        Me.LayoutControlGroup2B.Size = New System.Drawing.Size(435, 92)
        Me.LayoutControlGroup2B.Text = "xxx"
        Me.LayoutControlGroup2B.TextVisible = False
        '
        'LayoutControlItem164
        '
        Me.LayoutControlItem164.Control = Me.UcProveedorCode
        Me.LayoutControlItem164.CustomizationFormText = "Cod. Proveedor"
        Me.LayoutControlItem164.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem164.Name = "LayoutControlItem164"
        Me.LayoutControlItem164.Size = New System.Drawing.Size(141, 24)
        Me.LayoutControlItem164.Text = "Cod. Proveedor"
        Me.LayoutControlItem164.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem161
        '
        Me.LayoutControlItem161.Control = Me.UcFechaFinMerma
        Me.LayoutControlItem161.CustomizationFormText = "Fecha Pedido"
        Me.LayoutControlItem161.Location = New System.Drawing.Point(141, 0)
        Me.LayoutControlItem161.Name = "LayoutControlItem161"
        Me.LayoutControlItem161.Size = New System.Drawing.Size(136, 24)
        Me.LayoutControlItem161.Text = "Fecha Pedido"
        Me.LayoutControlItem161.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem163
        '
        Me.LayoutControlItem163.Control = Me.UcMotivoMerma
        Me.LayoutControlItem163.CustomizationFormText = "Motivo Merma"
        Me.LayoutControlItem163.Location = New System.Drawing.Point(277, 0)
        Me.LayoutControlItem163.Name = "LayoutControlItem163"
        Me.LayoutControlItem163.Size = New System.Drawing.Size(138, 24)
        Me.LayoutControlItem163.Text = "Motivo Merma"
        Me.LayoutControlItem163.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem165
        '
        Me.LayoutControlItem165.Control = Me.TextEdit7
        Me.LayoutControlItem165.CustomizationFormText = "LayoutControlItem165"
        Me.LayoutControlItem165.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem165.Name = "LayoutControlItem165"
        Me.LayoutControlItem165.Size = New System.Drawing.Size(141, 24)
        Me.LayoutControlItem165.Text = "LayoutControlItem165"
        Me.LayoutControlItem165.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem166
        '
        Me.LayoutControlItem166.Control = Me.TextEdit8
        Me.LayoutControlItem166.CustomizationFormText = "Fecha Ingreso"
        Me.LayoutControlItem166.Location = New System.Drawing.Point(141, 24)
        Me.LayoutControlItem166.Name = "LayoutControlItem166"
        Me.LayoutControlItem166.Size = New System.Drawing.Size(136, 24)
        Me.LayoutControlItem166.Text = "Fecha Ingreso"
        Me.LayoutControlItem166.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem160
        '
        Me.LayoutControlItem160.Control = Me.UcNumeroFormatoMerma
        Me.LayoutControlItem160.CustomizationFormText = "Motivo Merma"
        Me.LayoutControlItem160.Location = New System.Drawing.Point(277, 24)
        Me.LayoutControlItem160.Name = "LayoutControlItem160"
        Me.LayoutControlItem160.Size = New System.Drawing.Size(138, 48)
        Me.LayoutControlItem160.Text = "Motivo Merma"
        Me.LayoutControlItem160.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem167
        '
        Me.LayoutControlItem167.Control = Me.UcFechaMerma
        Me.LayoutControlItem167.CustomizationFormText = "Cantidad"
        Me.LayoutControlItem167.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem167.Name = "LayoutControlItem167"
        Me.LayoutControlItem167.Size = New System.Drawing.Size(141, 24)
        Me.LayoutControlItem167.Text = "Cantidad"
        Me.LayoutControlItem167.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem168
        '
        Me.LayoutControlItem168.Control = Me.UcProveedorEnviar
        Me.LayoutControlItem168.CustomizationFormText = "LayoutControlItem168"
        Me.LayoutControlItem168.Location = New System.Drawing.Point(141, 48)
        Me.LayoutControlItem168.Name = "LayoutControlItem168"
        Me.LayoutControlItem168.Size = New System.Drawing.Size(136, 24)
        Me.LayoutControlItem168.Text = "LayoutControlItem168"
        Me.LayoutControlItem168.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem168.TextToControlDistance = 0
        Me.LayoutControlItem168.TextVisible = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonAtender, Me.ButtonCerrar})
        Me.ToolStrip2.Location = New System.Drawing.Point(453, 2)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(29, 86)
        Me.ToolStrip2.TabIndex = 3
        Me.ToolStrip2.Text = "Parametros"
        '
        'ButtonAtender
        '
        Me.ButtonAtender.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonAtender.Image = CType(resources.GetObject("ButtonAtender.Image"), System.Drawing.Image)
        Me.ButtonAtender.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonAtender.Name = "ButtonAtender"
        Me.ButtonAtender.Size = New System.Drawing.Size(26, 28)
        Me.ButtonAtender.Text = "Atender"
        '
        'ButtonCerrar
        '
        Me.ButtonCerrar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonCerrar.Image = My.Resources.Resources.Forbidden_special
        Me.ButtonCerrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonCerrar.Name = "ButtonCerrar"
        Me.ButtonCerrar.Size = New System.Drawing.Size(26, 28)
        Me.ButtonCerrar.Text = "Cerrar"
        '
        'GeneralImageCollection
        '
        Me.GeneralImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GeneralImageCollection.ImageStream = CType(resources.GetObject("GeneralImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralImageCollection.Images.SetKeyName(0, "test.png")
        Me.GeneralImageCollection.Images.SetKeyName(1, "truck_add.png")
        Me.GeneralImageCollection.Images.SetKeyName(2, "truck_add.png")
        Me.GeneralImageCollection.Images.SetKeyName(3, "truck_add.png")
        Me.GeneralImageCollection.Images.SetKeyName(4, "icon.png")
        Me.GeneralImageCollection.Images.SetKeyName(5, "ico_proformaResult32x32.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2, Me.RibbonPageGroup3})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Ayuda"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BotonImportExcelShipment)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Seleccionar"
        '
        'BotonImportExcelShipment
        '
        Me.BotonImportExcelShipment.Caption = "Nuevo"
        Me.BotonImportExcelShipment.Description = "Establece criterios para emitir un BOOK..."
        Me.BotonImportExcelShipment.Id = 7
        Me.BotonImportExcelShipment.LargeImageIndex = 0
        Me.BotonImportExcelShipment.Name = "BotonImportExcelShipment"
        ToolTipTitleItem7.Text = "Nuevo"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Establece criterios para emitir un BOOK..."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Procnasa"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.BotonImportExcelShipment.SuperTip = SuperToolTip4
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarButtonItem1)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.ButtonDeleteImportation)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BotonStopImportShipment)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Arrival Notice"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Exportar"
        Me.BarButtonItem1.Description = "Exportar a Excel..."
        Me.BarButtonItem1.Id = 8
        Me.BarButtonItem1.LargeImageIndex = 1
        Me.BarButtonItem1.Name = "BarButtonItem1"
        ToolTipTitleItem9.Text = "Exportar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Exportar a Excel..."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Procnasa"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.BarButtonItem1.SuperTip = SuperToolTip5
        '
        'ButtonDeleteImportation
        '
        Me.ButtonDeleteImportation.Caption = "Mover"
        Me.ButtonDeleteImportation.Description = "Cambio de fases..."
        Me.ButtonDeleteImportation.Id = 9
        Me.ButtonDeleteImportation.LargeImageIndex = 2
        Me.ButtonDeleteImportation.Name = "ButtonDeleteImportation"
        ToolTipTitleItem11.Text = "Mover"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Cambio de fases..."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Procnasa"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.ButtonDeleteImportation.SuperTip = SuperToolTip6
        '
        'BotonStopImportShipment
        '
        Me.BotonStopImportShipment.Caption = "Historial"
        Me.BotonStopImportShipment.Description = "Agregar comentario al seguimiento"
        Me.BotonStopImportShipment.Id = 10
        Me.BotonStopImportShipment.LargeImageIndex = 3
        Me.BotonStopImportShipment.Name = "BotonStopImportShipment"
        ToolTipTitleItem13.Text = "Historial"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Agregar comentario al seguimiento"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Procnasa"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.BotonStopImportShipment.SuperTip = SuperToolTip7
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Vista"
        '
        'xCRC150011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xCRC150011"
        Me.Text = "Solicitar Información"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.UcMotivoDefecto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcTipoComponente.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcSistema.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcAsunto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumeroRef.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcUsuarioAtencion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcMoneda.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcOperador.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl3.ResumeLayout(False)
        CType(Me.UcFase.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcFechaOut.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcFechaIng.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnBuscar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcNotas.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcNumeroHist.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcCantidad.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcTituloDefecto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcDefect.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcFechaEndTV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcEstado.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.UcProveedorCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcProveedorEnviar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcFechaFinMerma.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcFechaMerma.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcNumeroFormatoMerma.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UcMotivoMerma.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem164, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem161, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem163, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem165, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem166, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem160, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem167, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem168, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.GeneralImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        ' The controls that the code files (xCRC150011.vb, .ButtonEvents.vb, .BindingAndValidation.vb, .BooksAndReplication.vb) use, created as
        ' they use them. The client's fields stand on the first page of CtrlTabLr, in the layout CtrlLytPanel whose root
        ' group lciClient the checks walk; the additional books' pages follow it (CreateAdditionalBooks).
        Me.txtClave = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtClave"}
        Me.txtName = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtName"}
        Me.txtAddress = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtAddress"}
        Me.txtBusiness = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtBusiness"}
        Me.txtEmail = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtEmail"}
        Me.neDocument = New DevExpress.XtraEditors.SpinEdit() With {.Name = "neDocument"}
        Me.cboDocumentType = New DevExpress.XtraEditors.ComboBoxEdit() With {.Name = "cboDocumentType"}
        Me.lkpCoreBusiness = New DevExpress.XtraEditors.LookUpEdit() With {.Name = "lkpCoreBusiness"}
        Me.lkpResponsible = New DevExpress.XtraEditors.LookUpEdit() With {.Name = "lkpResponsible"}
        Me.lkpExecutives = New DevExpress.XtraEditors.LookUpEdit() With {.Name = "lkpExecutives"}
        Me.lkpMarketSegment = New DevExpress.XtraEditors.LookUpEdit() With {.Name = "lkpMarketSegment"}
        Me.lkpStatus = New DevExpress.XtraEditors.LookUpEdit() With {.Name = "lkpStatus"}
        Me.neCLMNumber = New DevExpress.XtraEditors.SpinEdit() With {.Name = "neCLMNumber"}
        Me.lkpCity = New DevExpress.XtraEditors.LookUpEdit() With {.Name = "lkpCity"}
        Me.lkpState = New DevExpress.XtraEditors.LookUpEdit() With {.Name = "lkpState"}
        Me.txtWebSite = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtWebSite"}
        Me.txtTag1 = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtTag1"}
        Me.neCompetitors = New DevExpress.XtraEditors.SpinEdit() With {.Name = "neCompetitors"}
        Me.neClientValue = New DevExpress.XtraEditors.SpinEdit() With {.Name = "neClientValue"}
        Me.neTaxValue = New DevExpress.XtraEditors.SpinEdit() With {.Name = "neTaxValue"}
        Me.neLEOptions = New DevExpress.XtraEditors.SpinEdit() With {.Name = "neLEOptions"}
        Me.txtProjectUsers = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtProjectUsers"}
        Me.neProjectValue = New DevExpress.XtraEditors.SpinEdit() With {.Name = "neProjectValue"}
        Me.txtDataBase = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtDataBase"}
        Me.neDatabaseSize = New DevExpress.XtraEditors.SpinEdit() With {.Name = "neDatabaseSize"}
        Me.deCLM = New DevExpress.XtraEditors.DateEdit() With {.Name = "deCLM"}
        Me.cmbProyecto = New DevExpress.XtraEditors.ComboBoxEdit() With {.Name = "cmbProyecto"}
        Me.grxEllaboration1 = New DevExpress.XtraGrid.GridControl() With {.Name = "grxEllaboration1"}
        Me.txtCompilation = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtCompilation"}
        Me.txtReviewNotes = New DevExpress.XtraEditors.MemoEdit() With {.Name = "txtReviewNotes"}
        Me.txtCustomer = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtCustomer"}
        Me.neEquipmentNumber = New DevExpress.XtraEditors.SpinEdit() With {.Name = "neEquipmentNumber"}
        Me.neNumberLECustomersGIS = New DevExpress.XtraEditors.SpinEdit() With {.Name = "neNumberLECustomersGIS"}
        Me.txtContactEmail = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtContactEmail"}
        Me.deStartDate = New DevExpress.XtraEditors.DateEdit() With {.Name = "deStartDate"}
        Me.prilazaCheck = New DevExpress.XtraEditors.CheckEdit() With {.Name = "prilazaCheck"}
        Me.grdProviders = New DevExpress.XtraGrid.GridControl() With {.Name = "grdProviders"}
        Me.cmbProveedor = New DevExpress.XtraEditors.LookUpEdit() With {.Name = "cmbProveedor"}
        Me.cmbProviderName = New DevExpress.XtraEditors.LookUpEdit() With {.Name = "cmbProviderName"}
        Me.txtNumDocto = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtNumDocto"}
        Me.txtRFC = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtRFC"}
        Me.deCreated = New DevExpress.XtraEditors.DateEdit() With {.Name = "deCreated"}
        Me.txtRegistrationDate = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtRegistrationDate"}
        Me.txtGCName = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtGCName"}
        Me.txtGCRFC = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtGCRFC"}
        Me.deGCdeCreated = New DevExpress.XtraEditors.DateEdit() With {.Name = "deGCdeCreated"}
        Me.txtGCAmount = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtGCAmount"}
        Me.prilazaActive = New DevExpress.XtraEditors.CheckEdit() With {.Name = "prilazaActive"}
        Me.prilazaFilePass = New DevExpress.XtraEditors.RadioGroup() With {.Name = "prilazaFilePass"}
        Me.TxCiaCVE = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaCVE"}
        Me.TxCiaNomF = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaNomF"}
        Me.TxCiaNom = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaNom"}
        Me.TxCiaRFC = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaRFC"}
        Me.TxCiaDir = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaDir"}
        Me.TxCiaNoExt = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaNoExt"}
        Me.TxCiaNoInt = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaNoInt"}
        Me.TxCiaCol = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaCol"}
        Me.TxCiaCiu = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaCiu"}
        Me.TxCiaCP = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaCP"}
        Me.TxCiaEst = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaEst"}
        Me.TxCiaPai = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaPai"}
        Me.TxCiaTel = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaTel"}
        Me.TxCiaFax = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaFax"}
        Me.TxCiaEma = New DevExpress.XtraEditors.TextEdit() With {.Name = "TxCiaEma"}
        Me.CmbCiaSeme = New DevExpress.XtraEditors.ComboBoxEdit() With {.Name = "CmbCiaSeme"}
        Me.CmbOriEmp = New DevExpress.XtraEditors.ComboBoxEdit() With {.Name = "CmbOriEmp"}
        Me.grvProviders = New DevExpress.XtraGrid.Views.Grid.GridView() With {.Name = "grvProviders"}
        Me.dvEncabezado = New DevExpress.XtraEditors.PanelControl() With {.Name = "dvEncabezado"}
        Me.CtrlTabLr = New DevExpress.XtraTab.XtraTabControl() With {.Name = "CtrlTabLr"}
        Me.CtrlTabLrMainPage = New DevExpress.XtraTab.XtraTabPage()
        Me.CtrlLytPanel = New DevExpress.XtraLayout.LayoutControl() With {.Name = "CtrlLytPanel"}
        Me.lciClient = Me.CtrlLytPanel.Root
        Me.lcPdfPassword = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tsbtnCopyClient = New System.Windows.Forms.ToolStripButton() With {.Name = "tsbtnCopyClient"}
        Me.ImageCollectionButtons = New DevExpress.Utils.ImageCollection()
        Me.rbPgr_Actions = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.barCreateClientBarButtonItem = New DevExpress.XtraBars.BarButtonItem() With {.Name = "barCreateClientBarButtonItem", .Caption = "Guardar"}
        Me.btnShowTasks = New DevExpress.XtraBars.BarButtonItem() With {.Name = "btnShowTasks"}
        Me.btnNewSchedule = New DevExpress.XtraBars.BarButtonItem() With {.Name = "btnNewSchedule"}
        Me.btnNewTask = New DevExpress.XtraBars.BarButtonItem() With {.Name = "btnNewTask"}
        Me.grdProviders.MainView = Me.grvProviders
        Me.CtrlLytPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtrlTabLrMainPage.Controls.Add(Me.CtrlLytPanel)
        Me.CtrlTabLr.TabPages.Add(Me.CtrlTabLrMainPage)
        Me.CtrlTabLr.Dock = System.Windows.Forms.DockStyle.Fill
        For Each Editor As System.Windows.Forms.Control In New System.Windows.Forms.Control() {Me.txtClave, Me.txtName, Me.txtAddress, Me.txtBusiness, Me.txtEmail, Me.neDocument, Me.cboDocumentType, Me.lkpCoreBusiness, Me.lkpResponsible, Me.lkpExecutives, Me.lkpMarketSegment, Me.lkpStatus, Me.neCLMNumber, Me.lkpCity, Me.lkpState, Me.txtWebSite, Me.txtTag1, Me.neCompetitors, Me.neClientValue, Me.neTaxValue, Me.neLEOptions, Me.txtProjectUsers, Me.neProjectValue, Me.txtDataBase, Me.neDatabaseSize, Me.deCLM, Me.cmbProyecto, Me.grxEllaboration1, Me.txtCompilation, Me.txtReviewNotes, Me.txtCustomer, Me.neEquipmentNumber, Me.neNumberLECustomersGIS, Me.txtContactEmail, Me.deStartDate, Me.prilazaCheck, Me.grdProviders, Me.cmbProveedor, Me.cmbProviderName, Me.txtNumDocto, Me.txtRFC, Me.deCreated, Me.txtRegistrationDate, Me.txtGCName, Me.txtGCRFC, Me.deGCdeCreated, Me.txtGCAmount, Me.prilazaActive, Me.prilazaFilePass, Me.TxCiaCVE, Me.TxCiaNomF, Me.TxCiaNom, Me.TxCiaRFC, Me.TxCiaDir, Me.TxCiaNoExt, Me.TxCiaNoInt, Me.TxCiaCol, Me.TxCiaCiu, Me.TxCiaCP, Me.TxCiaEst, Me.TxCiaPai, Me.TxCiaTel, Me.TxCiaFax, Me.TxCiaEma, Me.CmbCiaSeme, Me.CmbOriEmp}
            Me.CtrlLytPanel.Controls.Add(Editor)
            Me.lciClient.AddItem(Editor.Name, Editor)
        Next
        Me.CtrlLytPanel.Controls.Add(Me.dvEncabezado)
        Me.ClientPanel.Controls.Add(Me.CtrlTabLr)
        Me.CtrlTabLr.BringToFront()
        Me.ToolStrip1.Items.Add(Me.tsbtnCopyClient)
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barCreateClientBarButtonItem, Me.btnShowTasks, Me.btnNewSchedule, Me.btnNewTask})
        Me.btnShowTasks.Caption = "Tareas" : Me.btnNewSchedule.Caption = "Nueva cita" : Me.btnNewTask.Caption = "Nueva tarea"
        Me.RibbonPageGroup3.ItemLinks.Add(Me.barCreateClientBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.btnShowTasks) : Me.RibbonPageGroup3.ItemLinks.Add(Me.btnNewSchedule) : Me.RibbonPageGroup3.ItemLinks.Add(Me.btnNewTask)
        Me.RibbonPage1.Groups.Add(Me.rbPgr_Actions)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcMotivoDefecto As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents UcTipoComponente As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents UcSistema As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents UcAsunto As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents NumeroRef As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UcUsuarioAtencion As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents UcMoneda As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents UcOperador As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ButtonGrabar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents UcFase As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents UcFechaOut As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UcFechaIng As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BtnBuscar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UcNotas As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UcNumeroHist As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UcCantidad As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UcTituloDefecto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UcDefect As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UcFechaEndTV As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UcEstado As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem7B As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Grid As DevExpress.XtraGrid.GridControl
    Friend WithEvents tcEstado As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tcAgencia As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tcFecha As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tcHora As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tcDescripcion As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tcPedido As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tcPedidoEnviado As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SplitterControl2 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents UcProveedorCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UcProveedorEnviar As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents UcFechaFinMerma As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UcFechaMerma As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UcNumeroFormatoMerma As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UcMotivoMerma As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup2B As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem164 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem161 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem163 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem165 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem166 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem160 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem167 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem168 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ButtonAtender As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonCerrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents GeneralImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents BotonImportExcelShipment As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ButtonDeleteImportation As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BotonStopImportShipment As DevExpress.XtraBars.BarButtonItem
    ' The controls the code files use (see InitializeComponent).
    Friend WithEvents txtClave As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtBusiness As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents neDocument As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents cboDocumentType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lkpCoreBusiness As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lkpResponsible As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lkpExecutives As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lkpMarketSegment As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lkpStatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents neCLMNumber As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lkpCity As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lkpState As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtWebSite As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTag1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents neCompetitors As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents neClientValue As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents neTaxValue As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents neLEOptions As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtProjectUsers As DevExpress.XtraEditors.TextEdit
    Friend WithEvents neProjectValue As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtDataBase As DevExpress.XtraEditors.TextEdit
    Friend WithEvents neDatabaseSize As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents deCLM As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cmbProyecto As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents grxEllaboration1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents txtCompilation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReviewNotes As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtCustomer As DevExpress.XtraEditors.TextEdit
    Friend WithEvents neEquipmentNumber As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents neNumberLECustomersGIS As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtContactEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents deStartDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents prilazaCheck As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grdProviders As DevExpress.XtraGrid.GridControl
    Friend WithEvents cmbProveedor As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmbProviderName As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtNumDocto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtRFC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents deCreated As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtRegistrationDate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGCName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtGCRFC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents deGCdeCreated As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtGCAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents prilazaActive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents prilazaFilePass As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents TxCiaCVE As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxCiaNomF As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxCiaNom As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxCiaRFC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxCiaDir As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxCiaNoExt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxCiaNoInt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxCiaCol As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxCiaCiu As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxCiaCP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxCiaEst As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxCiaPai As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxCiaTel As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxCiaFax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TxCiaEma As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CmbCiaSeme As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CmbOriEmp As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents grvProviders As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dvEncabezado As DevExpress.XtraEditors.PanelControl
    Friend WithEvents CtrlTabLr As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents CtrlTabLrMainPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents CtrlLytPanel As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents lciClient As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lcPdfPassword As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tsbtnCopyClient As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageCollectionButtons As DevExpress.Utils.ImageCollection
    Friend WithEvents rbPgr_Actions As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnShowTasks As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnNewSchedule As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnNewTask As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
