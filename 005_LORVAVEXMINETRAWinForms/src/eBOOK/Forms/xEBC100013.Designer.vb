Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Namespace eBook.Forms
Partial Class xEBC100013
    Inherits eBookGeneralRibbonForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC100013))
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
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.DataGrid1 = New ECsoft.Windows.Forms.DataGridEx
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.Splitter8 = New System.Windows.Forms.ListBox
        Me.ListBox3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Panel2 = New System.Windows.Forms.TabControl
        Me.ImageList1 = New System.Windows.Forms.TabPage
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Splitter7 = New System.Windows.Forms.Splitter
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.ToolBarButtonNewEstimate = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonDeleteOI = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonApplyOI = New System.Windows.Forms.ToolBarButton
        Me.ToolStripOI = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.lblOIEstimado = New System.Windows.Forms.Label
        Me.ToolBarButtonOpen = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonSave = New System.Windows.Forms.ToolBarButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtJulioInicio = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAlcance = New System.Windows.Forms.TextBox
        Me.txtObjetivo = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButtonApplyDates = New System.Windows.Forms.ToolBarButton
        Me.ImageList4 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RibbonPage3 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BarButtonItem39 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem_RegOI = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem_GEO = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem16 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem_OI_AUTHORIZED = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem_OI_UNDER_EXEC = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem23 = New DevExpress.XtraBars.BarButtonItem()
        Me.tsbNavigationFirst = New DevExpress.XtraBars.BarButtonItem()
        Me.tsbNavigationLast = New DevExpress.XtraBars.BarButtonItem()
        Me.tsbNavigationQ = New DevExpress.XtraBars.BarButtonItem()
        Me.TableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.tspProgres = New System.Windows.Forms.ToolStripProgressBar
        Me.tspMessage = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsbStopWork = New System.Windows.Forms.ToolStripButton
        Me.tsbAssistant = New System.Windows.Forms.ToolStripButton
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.xeBc10084 = New System.Windows.Forms.ToolBar
        Me.BtnNom = New System.Windows.Forms.ToolBarButton
        Me.BtnTa = New System.Windows.Forms.ToolBarButton
        Me.BtnIns = New System.Windows.Forms.ToolBarButton
        Me.BtnMat = New System.Windows.Forms.ToolBarButton
        Me.BtnMon = New System.Windows.Forms.ToolBarButton
        Me.ToolBarEB = New System.Windows.Forms.ToolStrip
        Me.tabCONTROLES = New System.Windows.Forms.TabControl
        Me.lvCampos = New System.Windows.Forms.ListView
        Me.eTextBoxX1 = New System.Windows.Forms.TextBox
        Me.P_WRN = New System.Windows.Forms.Label
        Me.btnHorizontal2 = New System.Windows.Forms.ToolStripButton
        Me.btng_Columnas = New System.Windows.Forms.ToolStripButton
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.ToolStripOI.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem39, Me.BarButtonItem_RegOI, Me.BarButtonItem_GEO, Me.BarButtonItem16, Me.BarButtonItem_OI_AUTHORIZED, Me.BarButtonItem_OI_UNDER_EXEC, Me.BarButtonItem23, Me.tsbNavigationFirst, Me.tsbNavigationLast, Me.tsbNavigationQ})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 15
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage3})
        Me.RibbonControl.Size = New System.Drawing.Size(814, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.Splitter1)
        Me.ClientPanel.Controls.Add(Me.Panel3)
        Me.ClientPanel.Controls.Add(Me.Panel2)
        Me.ClientPanel.Controls.Add(Me.Splitter7)
        Me.ClientPanel.Controls.Add(Me.ListView1)
        Me.ClientPanel.Controls.Add(Me.Panel4)
        Me.ClientPanel.Controls.Add(Me.Panel1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(814, 512)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "link.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "edit.png")
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(222, 314)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(592, 3)
        Me.Splitter1.TabIndex = 52
        Me.Splitter1.TabStop = False
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        Me.ColumnHeader2.Width = 39
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        Me.ImageList2.Images.SetKeyName(4, "")
        Me.ImageList2.Images.SetKeyName(5, "")
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItem6, Me.MenuItem7})
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 0
        Me.MenuItem5.Text = "Borrar respuesta"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.Text = "Link"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 2
        Me.MenuItem7.Text = "Archivo"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Description"
        Me.ColumnHeader1.Width = 143
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.DataGrid1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(222, 314)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(592, 198)
        Me.Panel3.TabIndex = 53
        '
        'DataGrid1
        '
        Me.DataGrid1.AllowDrop = True
        Me.DataGrid1.AllowSorting = False
        Me.DataGrid1.AllowUserToOrderColumns = True
        Me.DataGrid1.AlternatingBackColor = System.Drawing.Color.GhostWhite
        Me.DataGrid1.BackColor = System.Drawing.Color.GhostWhite
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.White
        Me.DataGrid1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid1.CaptionBackColor = System.Drawing.Color.DarkSlateBlue
        Me.DataGrid1.CaptionForeColor = System.Drawing.Color.White
        Me.DataGrid1.CaptionText = "Indicación de avance de la Orden Inicial"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid1.FlatMode = True
        Me.DataGrid1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.DataGrid1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid1.GridLineColor = System.Drawing.Color.RoyalBlue
        Me.DataGrid1.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid1.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.DataGrid1.HeaderForeColor = System.Drawing.Color.Lavender
        Me.DataGrid1.LinkColor = System.Drawing.Color.Teal
        Me.DataGrid1.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ParentRowsBackColor = System.Drawing.Color.Lavender
        Me.DataGrid1.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.SelectionBackColor = System.Drawing.Color.Teal
        Me.DataGrid1.SelectionForeColor = System.Drawing.Color.PaleGreen
        Me.DataGrid1.Size = New System.Drawing.Size(590, 196)
        Me.DataGrid1.TabIndex = 0
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "")
        Me.ImageList3.Images.SetKeyName(1, "")
        Me.ImageList3.Images.SetKeyName(2, "")
        Me.ImageList3.Images.SetKeyName(3, "")
        Me.ImageList3.Images.SetKeyName(4, "")
        Me.ImageList3.Images.SetKeyName(5, "")
        Me.ImageList3.Images.SetKeyName(6, "")
        Me.ImageList3.Images.SetKeyName(7, "")
        Me.ImageList3.Images.SetKeyName(8, "")
        '
        'btnAceptar
        '
        Me.btnAceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAceptar.Location = New System.Drawing.Point(143, 9)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(72, 24)
        Me.btnAceptar.TabIndex = 3
        Me.btnAceptar.Text = "Aceptar"
        '
        'Splitter8
        '
        Me.Splitter8.Items.AddRange(New Object() {"Splitter8.Items", "Splitter8.Items1", "Splitter8.Items2", "Splitter8.Items3", "Splitter8.Items4", "Splitter8.Items5", "Splitter8.Items6", "Splitter8.Items7", "Splitter8.Items8", "Splitter8.Items9", "Splitter8.Items10", "Splitter8.Items11", "Splitter8.Items12", "Splitter8.Items13"})
        Me.Splitter8.Location = New System.Drawing.Point(638, 16)
        Me.Splitter8.Name = "Splitter8"
        Me.Splitter8.Size = New System.Drawing.Size(56, 17)
        Me.Splitter8.TabIndex = 48
        Me.Splitter8.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ListBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ListBox3.Location = New System.Drawing.Point(0, 152)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(24, 152)
        Me.ListBox3.TabIndex = 4
        Me.ListBox3.Text = "ESA"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 152)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "PA"
        '
        'ListView1
        '
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HoverSelection = True
        Me.ListView1.Location = New System.Drawing.Point(24, 58)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(192, 454)
        Me.ListView1.SmallImageList = Me.ImageList2
        Me.ListView1.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.ListView1, "Doble click para distintas opciones y a su lado una caja de texto para tipear el " & _
                "informe final si así convenga, ya que ésta lo sustituirá en el reporte.")
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Visible = False
        '
        'Panel2
        '
        Me.Panel2.AllowDrop = True
        Me.Panel2.Controls.Add(Me.ImageList1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(222, 58)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.SelectedIndex = 0
        Me.Panel2.ShowToolTips = True
        Me.Panel2.Size = New System.Drawing.Size(592, 256)
        Me.Panel2.TabIndex = 56
        '
        'ImageList1
        '
        Me.ImageList1.AllowDrop = True
        Me.ImageList1.AutoScroll = True
        Me.ImageList1.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ImageList1.ContextMenu = Me.ContextMenu2
        Me.ImageList1.Location = New System.Drawing.Point(4, 23)
        Me.ImageList1.Name = "ImageList1"
        Me.ImageList1.Size = New System.Drawing.Size(584, 229)
        Me.ImageList1.TabIndex = 0
        Me.ImageList1.Text = "Rechazado"
        Me.ImageList1.ToolTipText = "Doble click para modificar dia de reunión"
        '
        'Splitter7
        '
        Me.Splitter7.BackColor = System.Drawing.SystemColors.Control
        Me.Splitter7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Splitter7.Location = New System.Drawing.Point(216, 58)
        Me.Splitter7.Name = "Splitter7"
        Me.Splitter7.Size = New System.Drawing.Size(6, 454)
        Me.Splitter7.TabIndex = 55
        Me.Splitter7.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ListBox3)
        Me.Panel4.Controls.Add(Me.Button1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 58)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(24, 454)
        Me.Panel4.TabIndex = 50
        '
        'ToolBarButtonNewEstimate
        '
        Me.ToolBarButtonNewEstimate.ImageIndex = 3
        Me.ToolBarButtonNewEstimate.Name = "ToolBarButtonNewEstimate"
        Me.ToolBarButtonNewEstimate.Text = "Editar"
        Me.ToolBarButtonNewEstimate.ToolTipText = "Permite crear un nuevo estimado de la OI"
        '
        'ToolBarButtonDeleteOI
        '
        Me.ToolBarButtonDeleteOI.ImageIndex = 2
        Me.ToolBarButtonDeleteOI.Name = "ToolBarButtonDeleteOI"
        Me.ToolBarButtonDeleteOI.Text = "Borrar"
        Me.ToolBarButtonDeleteOI.ToolTipText = "Borra el estimado de la obra."
        '
        'ToolBarButtonApplyOI
        '
        Me.ToolBarButtonApplyOI.ImageIndex = 4
        Me.ToolBarButtonApplyOI.Name = "ToolBarButtonApplyOI"
        Me.ToolBarButtonApplyOI.Text = "Aplicar"
        Me.ToolBarButtonApplyOI.ToolTipText = "Aplicar..."
        '
        'ToolStripOI
        '
        Me.ToolStripOI.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripOI.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripOI.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStripOI.Location = New System.Drawing.Point(282, 1)
        Me.ToolStripOI.Name = "ToolStripOI"
        Me.ToolStripOI.Size = New System.Drawing.Size(123, 54)
        Me.ToolStripOI.TabIndex = 49
        Me.ToolStripOI.Text = "ToolStripOI"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(54, 51)
        Me.ToolStripButton1.Text = "Estimado"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(57, 51)
        Me.ToolStripButton2.Text = "Aplicar"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lblOIEstimado
        '
        Me.lblOIEstimado.AutoSize = True
        Me.lblOIEstimado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOIEstimado.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblOIEstimado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOIEstimado.Location = New System.Drawing.Point(662, 22)
        Me.lblOIEstimado.Name = "lblOIEstimado"
        Me.lblOIEstimado.Size = New System.Drawing.Size(244, 18)
        Me.lblOIEstimado.TabIndex = 4
        Me.lblOIEstimado.Text = "Justificado Técnicamente"
        Me.lblOIEstimado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOIEstimado.Visible = False
        '
        'ToolBarButtonOpen
        '
        Me.ToolBarButtonOpen.ImageIndex = 1
        Me.ToolBarButtonOpen.Name = "ToolBarButtonOpen"
        Me.ToolBarButtonOpen.Text = "Abrir"
        Me.ToolBarButtonOpen.ToolTipText = "Registra nueva obra, haciendo copia de obra plantilla"
        '
        'ToolBarButtonSave
        '
        Me.ToolBarButtonSave.ImageIndex = 0
        Me.ToolBarButtonSave.Name = "ToolBarButtonSave"
        Me.ToolBarButtonSave.Text = "Guardar"
        Me.ToolBarButtonSave.ToolTipText = "Guarda datos"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtJulioInicio)
        Me.Panel1.Controls.Add(Me.ToolStripOI)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtAlcance)
        Me.Panel1.Controls.Add(Me.lblOIEstimado)
        Me.Panel1.Controls.Add(Me.txtObjetivo)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.ToolBar1)
        Me.Panel1.Controls.Add(Me.btnAceptar)
        Me.Panel1.Controls.Add(Me.Splitter8)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(814, 58)
        Me.Panel1.TabIndex = 51
        '
        'txtJulioInicio
        '
        Me.txtJulioInicio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtJulioInicio.Location = New System.Drawing.Point(403, 25)
        Me.txtJulioInicio.MaxLength = 3
        Me.txtJulioInicio.Name = "txtJulioInicio"
        Me.txtJulioInicio.Size = New System.Drawing.Size(78, 21)
        Me.txtJulioInicio.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(403, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Vigencia del Plazo"
        '
        'txtAlcance
        '
        Me.txtAlcance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAlcance.Location = New System.Drawing.Point(491, 25)
        Me.txtAlcance.MaxLength = 20
        Me.txtAlcance.Name = "txtAlcance"
        Me.txtAlcance.Size = New System.Drawing.Size(160, 21)
        Me.txtAlcance.TabIndex = 2
        '
        'txtObjetivo
        '
        Me.txtObjetivo.Location = New System.Drawing.Point(491, 9)
        Me.txtObjetivo.Name = "txtObjetivo"
        Me.txtObjetivo.Size = New System.Drawing.Size(80, 16)
        Me.txtObjetivo.TabIndex = 3
        Me.txtObjetivo.Text = "Objetivo"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(663, 3)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(248, 16)
        Me.ProgressBar1.TabIndex = 2
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonSave, Me.ToolBarButtonOpen, Me.ToolBarButtonDeleteOI, Me.ToolBarButtonNewEstimate, Me.ToolBarButtonApplyOI, Me.ToolBarButtonApplyDates})
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar1.ImageList = Me.ImageList4
        Me.ToolBar1.Location = New System.Drawing.Point(0, -1)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(290, 59)
        Me.ToolBar1.TabIndex = 1
        '
        'ToolBarButtonApplyDates
        '
        Me.ToolBarButtonApplyDates.ImageIndex = 5
        Me.ToolBarButtonApplyDates.Name = "ToolBarButtonApplyDates"
        Me.ToolBarButtonApplyDates.Text = "Cambiar Fechas"
        '
        'ImageList4
        '
        Me.ImageList4.ImageStream = CType(resources.GetObject("ImageList4.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList4.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList4.Images.SetKeyName(0, "")
        Me.ImageList4.Images.SetKeyName(1, "")
        Me.ImageList4.Images.SetKeyName(2, "")
        Me.ImageList4.Images.SetKeyName(3, "")
        Me.ImageList4.Images.SetKeyName(4, "")
        Me.ImageList4.Images.SetKeyName(5, "")
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "")
        Me.ImageCollection1.Images.SetKeyName(1, "")
        Me.ImageCollection1.Images.SetKeyName(2, "")
        Me.ImageCollection1.Images.SetKeyName(3, "")
        Me.ImageCollection1.Images.SetKeyName(4, "")
        Me.ImageCollection1.Images.SetKeyName(5, "")
        Me.ImageCollection1.Images.SetKeyName(6, "")
        Me.ImageCollection1.Images.SetKeyName(7, "")
        '
        'RibbonPage3
        '
        Me.RibbonPage3.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup3})
        Me.RibbonPage3.Name = "RibbonPage3"
        Me.RibbonPage3.Text = "Consulta"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem39)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem_RegOI)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem_GEO)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem16)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem_OI_AUTHORIZED)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem_OI_UNDER_EXEC)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.BarButtonItem23)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Consulta"
        '
        'BarButtonItem39
        '
        Me.BarButtonItem39.Caption = "Registro General"
        Me.BarButtonItem39.Id = 8
        Me.BarButtonItem39.ImageOptions.LargeImageIndex = 0
        Me.BarButtonItem39.Name = "BarButtonItem39"
        ToolTipTitleItem1.Text = "Registro General"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Consulta general de el historial de la OI"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "CTRL + G"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.BarButtonItem39.SuperTip = SuperToolTip1
        '
        'BarButtonItem_RegOI
        '
        Me.BarButtonItem_RegOI.Caption = "Ver OI"
        Me.BarButtonItem_RegOI.Id = 9
        Me.BarButtonItem_RegOI.ImageOptions.LargeImageIndex = 4
        Me.BarButtonItem_RegOI.Name = "BarButtonItem_RegOI"
        ToolTipTitleItem3.Text = "Ver OI"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Consulta de la imagen de la OI cargada"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "CTRL + G"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.BarButtonItem_RegOI.SuperTip = SuperToolTip2
        '
        'BarButtonItem_GEO
        '
        Me.BarButtonItem_GEO.Caption = "GEO"
        Me.BarButtonItem_GEO.Id = 10
        Me.BarButtonItem_GEO.ImageOptions.LargeImageIndex = 5
        Me.BarButtonItem_GEO.Name = "BarButtonItem_GEO"
        ToolTipTitleItem5.Text = "GEO"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Navegación directamente en mapa digital"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "CTRL + G"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.BarButtonItem_GEO.SuperTip = SuperToolTip3
        '
        'BarButtonItem16
        '
        Me.BarButtonItem16.Caption = "Historial"
        Me.BarButtonItem16.Id = 11
        Me.BarButtonItem16.ImageOptions.LargeImageIndex = 1
        Me.BarButtonItem16.Name = "BarButtonItem16"
        ToolTipTitleItem7.Text = "Historial"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Consulta general de el historial de la OI"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "CTRL + G"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.BarButtonItem16.SuperTip = SuperToolTip4
        '
        'BarButtonItem_OI_AUTHORIZED
        '
        Me.BarButtonItem_OI_AUTHORIZED.Caption = "OI Autorizada"
        Me.BarButtonItem_OI_AUTHORIZED.Id = 12
        Me.BarButtonItem_OI_AUTHORIZED.ImageOptions.LargeImageIndex = 2
        Me.BarButtonItem_OI_AUTHORIZED.Name = "BarButtonItem_OI_AUTHORIZED"
        ToolTipTitleItem9.Text = "OI Autorizada"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Consulta de la OI Autorizada"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "CTRL + G"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.BarButtonItem_OI_AUTHORIZED.SuperTip = SuperToolTip5
        '
        'BarButtonItem_OI_UNDER_EXEC
        '
        Me.BarButtonItem_OI_UNDER_EXEC.Caption = "OI en Ejecución"
        Me.BarButtonItem_OI_UNDER_EXEC.Id = 13
        Me.BarButtonItem_OI_UNDER_EXEC.ImageOptions.LargeImageIndex = 7
        Me.BarButtonItem_OI_UNDER_EXEC.Name = "BarButtonItem_OI_UNDER_EXEC"
        ToolTipTitleItem11.Text = "OI en Ejecución"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Consulta de la OI Autorizada"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "CTRL + G"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.BarButtonItem_OI_UNDER_EXEC.SuperTip = SuperToolTip6
        '
        'BarButtonItem23
        '
        Me.BarButtonItem23.Caption = "OIRT"
        Me.BarButtonItem23.Id = 14
        Me.BarButtonItem23.ImageOptions.LargeImageIndex = 6
        Me.BarButtonItem23.Name = "BarButtonItem23"
        ToolTipTitleItem13.Text = "OIRT"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Ficha Técnica"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "CTRL + G"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.BarButtonItem23.SuperTip = SuperToolTip7
        '
        'tsbNavigationFirst, tsbNavigationLast, tsbNavigationQ: record navigation, enabled by Load
        '
        Me.tsbNavigationFirst.Enabled = False
        Me.tsbNavigationFirst.Name = "tsbNavigationFirst"
        Me.tsbNavigationLast.Enabled = False
        Me.tsbNavigationLast.Name = "tsbNavigationLast"
        Me.tsbNavigationQ.Enabled = False
        Me.tsbNavigationQ.Name = "tsbNavigationQ"
        '
        'TableStyle1: the style of the template's columns in DataGrid1
        '
        Me.DataGrid1.TableStyles.Add(Me.TableStyle1)
        '
        'tspProgres, tspMessage, tsbStopWork, tsbAssistant: on ToolStripOI
        '
        Me.tspProgres.Name = "tspProgres"
        Me.tspMessage.Name = "tspMessage"
        Me.tspMessage.Visible = False
        Me.tsbStopWork.Name = "tsbStopWork"
        Me.tsbAssistant.Name = "tsbAssistant"
        Me.ToolStripOI.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAssistant, Me.tsbStopWork, Me.tspProgres, Me.tspMessage})
        '
        'txtSearch, txtStatus: the template key and its status, on Panel1
        '
        Me.txtSearch.Location = New System.Drawing.Point(403, 25)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(78, 21)
        Me.txtStatus.Location = New System.Drawing.Point(491, 25)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(160, 21)
        Me.Panel1.Controls.Add(Me.txtSearch)
        Me.Panel1.Controls.Add(Me.txtStatus)
        '
        'xeBc10084: the search-command buttons dragged onto the template, on Panel4
        '
        Me.xeBc10084.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.xeBc10084.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.BtnNom, Me.BtnTa, Me.BtnIns, Me.BtnMat, Me.BtnMon})
        Me.xeBc10084.Dock = System.Windows.Forms.DockStyle.None
        Me.xeBc10084.Name = "xeBc10084"
        Me.BtnNom.Name = "BtnNom"
        Me.BtnTa.Name = "BtnTa"
        Me.BtnIns.Name = "BtnIns"
        Me.BtnMat.Name = "BtnMat"
        Me.BtnMon.Name = "BtnMon"
        Me.Panel1.Controls.Add(Me.xeBc10084)
        '
        'ToolBarEB: the strip of complementary controls (label, grid) dragged onto a page, on Panel1
        '
        Me.ToolBarEB.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBarEB.Name = "ToolBarEB"
        Me.Panel1.Controls.Add(Me.ToolBarEB)
        '
        'tabCONTROLES: the pages that hold the template's fields, on Panel3 above DataGrid1
        '
        Me.tabCONTROLES.AllowDrop = True
        Me.tabCONTROLES.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabCONTROLES.Name = "tabCONTROLES"
        Me.tabCONTROLES.Size = New System.Drawing.Size(590, 120)
        Me.Panel3.Controls.Add(Me.tabCONTROLES)
        '
        'lvCampos: the template's field list, on Panel4
        '
        Me.lvCampos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvCampos.Name = "lvCampos"
        Me.lvCampos.View = System.Windows.Forms.View.Details
        Me.Panel4.Controls.Add(Me.lvCampos)
        '
        'eTextBoxX1: the template's name, on Panel1 beside its id (txtSearch)
        '
        Me.eTextBoxX1.Location = New System.Drawing.Point(491, 3)
        Me.eTextBoxX1.Name = "eTextBoxX1"
        Me.eTextBoxX1.Size = New System.Drawing.Size(160, 21)
        Me.Panel1.Controls.Add(Me.eTextBoxX1)
        '
        'btnHorizontal2 (the rotated view, mirrors VerMateria) and btng_Columnas (the grid's columns): on ToolStripOI
        '
        Me.btnHorizontal2.CheckOnClick = True
        Me.btnHorizontal2.Name = "btnHorizontal2"
        Me.btng_Columnas.Name = "btng_Columnas"
        Me.ToolStripOI.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnHorizontal2, Me.btng_Columnas})
        '
        'P_WRN: the progress of a save, on Panel1
        '
        Me.P_WRN.AutoSize = True
        Me.P_WRN.Location = New System.Drawing.Point(663, 40)
        Me.P_WRN.Name = "P_WRN"
        Me.P_WRN.Visible = False
        Me.Panel1.Controls.Add(Me.P_WRN)
        '
        'xEBC100013
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(814, 673)
        Me.Name = "xEBC100013"
        Me.Text = "Consulta"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ToolStripOI.ResumeLayout(False)
        Me.ToolStripOI.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents DataGrid1 As ECsoft.Windows.Forms.DataGridEx
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents Splitter8 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Panel2 As System.Windows.Forms.TabControl
    Friend WithEvents Splitter7 As System.Windows.Forms.Splitter
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ToolBarButtonNewEstimate As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonDeleteOI As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonApplyOI As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolStripOI As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblOIEstimado As System.Windows.Forms.Label
    Friend WithEvents ToolBarButtonOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtJulioInicio As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAlcance As System.Windows.Forms.TextBox
    Friend WithEvents txtObjetivo As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButtonApplyDates As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList4 As System.Windows.Forms.ImageList
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents RibbonPage3 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem39 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem_RegOI As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem_GEO As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem16 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem_OI_AUTHORIZED As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem_OI_UNDER_EXEC As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem23 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tsbNavigationQ As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolBarEB As System.Windows.Forms.ToolStrip
    Friend WithEvents tabCONTROLES As System.Windows.Forms.TabControl
    Friend WithEvents lvCampos As System.Windows.Forms.ListView
    Friend WithEvents eTextBoxX1 As System.Windows.Forms.TextBox
    Friend WithEvents P_WRN As System.Windows.Forms.Label
    Friend WithEvents btnHorizontal2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btng_Columnas As System.Windows.Forms.ToolStripButton
    Friend WithEvents tspProgres As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tspMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbStopWork As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAssistant As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents xeBc10084 As System.Windows.Forms.ToolBar
    Friend WithEvents BtnNom As System.Windows.Forms.ToolBarButton
    Friend WithEvents BtnTa As System.Windows.Forms.ToolBarButton
    Friend WithEvents BtnIns As System.Windows.Forms.ToolBarButton
    Friend WithEvents BtnMat As System.Windows.Forms.ToolBarButton
    Friend WithEvents BtnMon As System.Windows.Forms.ToolBarButton
End Class
End Namespace
