Namespace eBook
Partial Class xEBC110014
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC110014))
        Dim SuperToolTip118 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1048 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1107 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem680 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1049 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip119 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1050 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1108 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem681 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1051 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip120 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1052 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1109 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem682 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1053 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip121 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1054 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1110 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem683 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1055 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip122 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1056 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1111 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem684 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1057 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip123 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1058 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1112 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem685 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1059 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip124 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1060 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1113 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem686 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1061 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip125 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1062 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1114 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem687 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1063 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip126 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1064 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1115 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem688 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1065 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip127 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1066 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1116 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem689 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1067 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip128 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1068 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1117 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem690 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1069 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip129 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1070 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1118 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem691 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1071 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip130 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1072 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1119 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem692 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1073 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip131 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1074 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1120 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem693 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1075 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip132 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1076 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1121 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem694 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1077 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dgvDetail = New LORVAVEX.MINETRA.WinForms.eBook.CLS_EBOOKCAPTURA_DATAGRIDVIEW()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GeneralLargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtNumDoc = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DefaultDetailBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RefreshBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteDocumentBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EmailBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ConsultarDetalleBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ActualizarServidorBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PDFBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PrintBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SavePDFRecordBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CrearBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ActualizarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ListarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ConsultarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveLocalBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveServerBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RepositoryItemProgressBar2 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.RichEditKeyboard1 = New LORVAVEX.MINETRA.WinForms.XtraMinetraToolBar()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.BrowsersBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ReportsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnOptionalReport = New DevExpress.XtraBars.BarButtonItem()
        Me.btnComplRptProcLorvavex = New DevExpress.XtraBars.BarButtonItem()
        Me.btnTaskList = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCancelarDocumento = New DevExpress.XtraBars.BarButtonItem()
        Me.btnHistorialDocumentos = New DevExpress.XtraBars.BarButtonItem()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraScrollableControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.DefaultDetailBarButtonItem, Me.RefreshBarButtonItem, Me.SaveBarButtonItem, Me.DeleteDocumentBarButtonItem, Me.EmailBarButtonItem, Me.PDFBarButtonItem, Me.PrintBarButtonItem, Me.SavePDFRecordBarButtonItem, Me.CrearBarButtonItem, Me.ActualizarBarButtonItem, Me.ListarBarButtonItem, Me.ConsultarBarButtonItem, Me.SaveLocalBarButtonItem, Me.ActualizarServidorBarButtonItem, Me.ConsultarDetalleBarButtonItem, Me.SaveServerBarButtonItem})
        Me.RibbonControl.LargeImages = Me.GeneralLargeImageCollection
        Me.RibbonControl.MaxItemId = 24
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemProgressBar2})
        Me.RibbonControl.Size = New System.Drawing.Size(792, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.XtraScrollableControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 162)
        Me.ClientPanel.Size = New System.Drawing.Size(745, 386)
        Me.ClientPanel.TabIndex = 1
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Add_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Refresh2_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Save_16x16.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "DeleteDetail_16x16.png")
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.Controls.Add(Me.dgvDetail)
        Me.Panel4.Controls.Add(Me.DataGridView2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 193)
        Me.Panel4.MinimumSize = New System.Drawing.Size(0, 150)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(745, 193)
        Me.Panel4.TabIndex = 4
        '
        'dgvDetail
        '
        Me.dgvDetail.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.dgvDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDetail.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvDetail.Fields = Nothing
        Me.dgvDetail.GridColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.dgvDetail.Location = New System.Drawing.Point(0, 0)
        Me.dgvDetail.MinimumSize = New System.Drawing.Size(0, 70)
        Me.dgvDetail.Name = "dgvDetail"
        Me.dgvDetail.Size = New System.Drawing.Size(745, 133)
        Me.dgvDetail.TabIndex = 2
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataGridView2.GridColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.DataGridView2.Location = New System.Drawing.Point(0, 133)
        Me.DataGridView2.MinimumSize = New System.Drawing.Size(0, 50)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.ShowEditingIcon = False
        Me.DataGridView2.Size = New System.Drawing.Size(745, 60)
        Me.DataGridView2.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(745, 193)
        Me.Panel1.TabIndex = 0
        '
        'GeneralLargeImageCollection
        '
        Me.GeneralLargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.GeneralLargeImageCollection.ImageStream = CType(resources.GetObject("GeneralLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralLargeImageCollection.Images.SetKeyName(0, "adobe_pdf_icon.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(1, "Email_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(2, "Print_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(3, "New_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(4, "Save_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(5, "Delete_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(6, "modify.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(7, "Create.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(8, "Refresh_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(9, "usuario_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(10, "Refresh2_16x16.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(11, "M204.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(12, "Computer_32x32.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(13, "DetalleUsuarioSistema_32x32.jpg")
        Me.GeneralLargeImageCollection.Images.SetKeyName(14, "Save.png")
        Me.GeneralLargeImageCollection.Images.SetKeyName(15, "Cancel.png")
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.PictureBox1)
        Me.PanelControl1.Controls.Add(Me.txtNumDoc)
        Me.PanelControl1.Controls.Add(Me.Label2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 131)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(745, 31)
        Me.PanelControl1.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.AutoSize = True
        Me.LabelControl1.Location = New System.Drawing.Point(243, 3)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(0, 13)
        Me.LabelControl1.TabIndex = 7
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Preferences_16x16
        Me.PictureBox1.Location = New System.Drawing.Point(210, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(27, 25)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'txtNumDoc
        '
        Me.txtNumDoc.Location = New System.Drawing.Point(148, 7)
        Me.txtNumDoc.Name = "txtNumDoc"
        Me.txtNumDoc.Size = New System.Drawing.Size(56, 21)
        Me.txtNumDoc.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Número de documento:"
        '
        'DefaultDetailBarButtonItem
        '
        Me.DefaultDetailBarButtonItem.Caption = "Actualizar"
        Me.DefaultDetailBarButtonItem.Id = 7
        Me.DefaultDetailBarButtonItem.LargeImageIndex = 0
        Me.DefaultDetailBarButtonItem.Name = "DefaultDetailBarButtonItem"
        ToolTipTitleItem1048.Text = "Actualizar"
        ToolTipItem1107.LeftIndent = 6
        ToolTipItem1107.Text = "Creación del documento con las últimas modificaciones al usuarios."
        ToolTipTitleItem1049.LeftIndent = 6
        ToolTipTitleItem1049.Text = "Presione F1 para obtener ayuda"
        SuperToolTip118.Items.Add(ToolTipTitleItem1048)
        SuperToolTip118.Items.Add(ToolTipItem1107)
        SuperToolTip118.Items.Add(ToolTipSeparatorItem680)
        SuperToolTip118.Items.Add(ToolTipTitleItem1049)
        Me.DefaultDetailBarButtonItem.SuperTip = SuperToolTip118
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup2, Me.RibbonPageGroup3})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Consultas documentales"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.DefaultDetailBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.RefreshBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.DeleteDocumentBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.EmailBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.ConsultarDetalleBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.ActualizarServidorBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BrowsersBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.EditBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.ReportsBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarButtonItem3)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnOptionalReport)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnComplRptProcLorvavex)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnTaskList)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnCancelarDocumento)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnHistorialDocumentos)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "General"
        '
        'RefreshBarButtonItem
        '
        Me.RefreshBarButtonItem.Caption = "Actualizar"
        Me.RefreshBarButtonItem.Id = 8
        Me.RefreshBarButtonItem.LargeImageIndex = 2
        Me.RefreshBarButtonItem.Name = "RefreshBarButtonItem"
        ToolTipTitleItem1050.Text = "Actualizar"
        ToolTipItem1108.LeftIndent = 6
        ToolTipItem1108.Text = "Actualizar datos de la página"
        ToolTipTitleItem1051.LeftIndent = 6
        ToolTipTitleItem1051.Text = "Presione F1 para obtener ayuda"
        SuperToolTip119.Items.Add(ToolTipTitleItem1050)
        SuperToolTip119.Items.Add(ToolTipItem1108)
        SuperToolTip119.Items.Add(ToolTipSeparatorItem681)
        SuperToolTip119.Items.Add(ToolTipTitleItem1051)
        Me.RefreshBarButtonItem.SuperTip = SuperToolTip119
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Almacenar"
        Me.SaveBarButtonItem.Id = 9
        Me.SaveBarButtonItem.LargeImageIndex = 14
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem1052.Text = "Almacenar"
        ToolTipItem1109.LeftIndent = 6
        ToolTipItem1109.Text = "Almacena los datos."
        ToolTipTitleItem1053.LeftIndent = 6
        ToolTipTitleItem1053.Text = "Presione F1 para obtener ayuda"
        SuperToolTip120.Items.Add(ToolTipTitleItem1052)
        SuperToolTip120.Items.Add(ToolTipItem1109)
        SuperToolTip120.Items.Add(ToolTipSeparatorItem682)
        SuperToolTip120.Items.Add(ToolTipTitleItem1053)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip120
        '
        'DeleteDocumentBarButtonItem
        '
        Me.DeleteDocumentBarButtonItem.Caption = "Eliminar usuario"
        Me.DeleteDocumentBarButtonItem.Id = 10
        Me.DeleteDocumentBarButtonItem.LargeImageIndex = 1
        Me.DeleteDocumentBarButtonItem.Name = "DeleteDocumentBarButtonItem"
        ToolTipTitleItem1054.Text = "Eliminar usuario"
        ToolTipItem1110.LeftIndent = 6
        ToolTipItem1110.Text = "Eliminar el documento seleccionado"
        ToolTipTitleItem1055.LeftIndent = 6
        ToolTipTitleItem1055.Text = "Presione F1 para obtener ayuda"
        SuperToolTip121.Items.Add(ToolTipTitleItem1054)
        SuperToolTip121.Items.Add(ToolTipItem1110)
        SuperToolTip121.Items.Add(ToolTipSeparatorItem683)
        SuperToolTip121.Items.Add(ToolTipTitleItem1055)
        Me.DeleteDocumentBarButtonItem.SuperTip = SuperToolTip121
        '
        'EmailBarButtonItem
        '
        Me.EmailBarButtonItem.Caption = "Mandar por E-mail"
        Me.EmailBarButtonItem.Id = 11
        Me.EmailBarButtonItem.LargeImageIndex = 3
        Me.EmailBarButtonItem.Name = "EmailBarButtonItem"
        ToolTipTitleItem1056.Text = "Mandar por corréo"
        ToolTipItem1111.LeftIndent = 6
        ToolTipItem1111.Text = "Visualizar el documento"
        ToolTipTitleItem1057.LeftIndent = 6
        ToolTipTitleItem1057.Text = "Presione F1 para obtener ayuda"
        SuperToolTip122.Items.Add(ToolTipTitleItem1056)
        SuperToolTip122.Items.Add(ToolTipItem1111)
        SuperToolTip122.Items.Add(ToolTipSeparatorItem684)
        SuperToolTip122.Items.Add(ToolTipTitleItem1057)
        Me.EmailBarButtonItem.SuperTip = SuperToolTip122
        '
        'ConsultarDetalleBarButtonItem
        '
        Me.ConsultarDetalleBarButtonItem.Caption = "Consultar detalle"
        Me.ConsultarDetalleBarButtonItem.Id = 22
        Me.ConsultarDetalleBarButtonItem.LargeImageIndex = 13
        Me.ConsultarDetalleBarButtonItem.Name = "ConsultarDetalleBarButtonItem"
        ToolTipTitleItem1058.Text = "Consultar detalle"
        ToolTipItem1112.LeftIndent = 6
        ToolTipItem1112.Text = ""
        ToolTipTitleItem1059.LeftIndent = 6
        ToolTipTitleItem1059.Text = "Presione F1 para obtener ayuda"
        SuperToolTip123.Items.Add(ToolTipTitleItem1058)
        SuperToolTip123.Items.Add(ToolTipItem1112)
        SuperToolTip123.Items.Add(ToolTipSeparatorItem685)
        SuperToolTip123.Items.Add(ToolTipTitleItem1059)
        Me.ConsultarDetalleBarButtonItem.SuperTip = SuperToolTip123
        '
        'ActualizarServidorBarButtonItem
        '
        Me.ActualizarServidorBarButtonItem.Caption = "Actualizar servidor"
        Me.ActualizarServidorBarButtonItem.Id = 21
        Me.ActualizarServidorBarButtonItem.LargeImageIndex = 2
        Me.ActualizarServidorBarButtonItem.Name = "ActualizarServidorBarButtonItem"
        ToolTipTitleItem1060.Text = "Actualizar servidor"
        ToolTipItem1113.LeftIndent = 6
        ToolTipItem1113.Text = ""
        ToolTipTitleItem1061.LeftIndent = 6
        ToolTipTitleItem1061.Text = "Presione F1 para obtener ayuda"
        SuperToolTip124.Items.Add(ToolTipTitleItem1060)
        SuperToolTip124.Items.Add(ToolTipItem1113)
        SuperToolTip124.Items.Add(ToolTipSeparatorItem686)
        SuperToolTip124.Items.Add(ToolTipTitleItem1061)
        Me.ActualizarServidorBarButtonItem.SuperTip = SuperToolTip124
        Me.ActualizarServidorBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.PDFBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.PrintBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.SavePDFRecordBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.CrearBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.ActualizarBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.ListarBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.ConsultarBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.SaveLocalBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.SaveServerBarButtonItem)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Consultas"
        '
        'PDFBarButtonItem
        '
        Me.PDFBarButtonItem.Caption = "Ver archivo PDF"
        Me.PDFBarButtonItem.Id = 12
        Me.PDFBarButtonItem.LargeImageIndex = 15
        Me.PDFBarButtonItem.Name = "PDFBarButtonItem"
        ToolTipTitleItem1062.Text = "Ver archivo PDF"
        ToolTipItem1114.LeftIndent = 6
        ToolTipItem1114.Text = "Visualizar el documento."
        ToolTipTitleItem1063.LeftIndent = 6
        ToolTipTitleItem1063.Text = "Presione F1 para obtener ayuda"
        SuperToolTip125.Items.Add(ToolTipTitleItem1062)
        SuperToolTip125.Items.Add(ToolTipItem1114)
        SuperToolTip125.Items.Add(ToolTipSeparatorItem687)
        SuperToolTip125.Items.Add(ToolTipTitleItem1063)
        Me.PDFBarButtonItem.SuperTip = SuperToolTip125
        '
        'PrintBarButtonItem
        '
        Me.PrintBarButtonItem.Caption = "Imprimir"
        Me.PrintBarButtonItem.Id = 13
        Me.PrintBarButtonItem.LargeImageIndex = 15
        Me.PrintBarButtonItem.Name = "PrintBarButtonItem"
        ToolTipTitleItem1064.Text = "Imprimir"
        ToolTipItem1115.LeftIndent = 6
        ToolTipItem1115.Text = "Imprimir archivo PDF"
        ToolTipTitleItem1065.LeftIndent = 6
        ToolTipTitleItem1065.Text = "Presione F1 para obtener ayuda"
        SuperToolTip126.Items.Add(ToolTipTitleItem1064)
        SuperToolTip126.Items.Add(ToolTipItem1115)
        SuperToolTip126.Items.Add(ToolTipSeparatorItem688)
        SuperToolTip126.Items.Add(ToolTipTitleItem1065)
        Me.PrintBarButtonItem.SuperTip = SuperToolTip126
        '
        'SavePDFRecordBarButtonItem
        '
        Me.SavePDFRecordBarButtonItem.Caption = "Crear Bitácora"
        Me.SavePDFRecordBarButtonItem.Id = 14
        Me.SavePDFRecordBarButtonItem.LargeImageIndex = 10
        Me.SavePDFRecordBarButtonItem.Name = "SavePDFRecordBarButtonItem"
        ToolTipTitleItem1066.Text = "Crear Bitácora"
        ToolTipItem1116.LeftIndent = 6
        ToolTipItem1116.Text = "Crear la bitácora dummy"
        ToolTipTitleItem1067.LeftIndent = 6
        ToolTipTitleItem1067.Text = "Presione F1 para obtener ayuda"
        SuperToolTip127.Items.Add(ToolTipTitleItem1066)
        SuperToolTip127.Items.Add(ToolTipItem1116)
        SuperToolTip127.Items.Add(ToolTipSeparatorItem689)
        SuperToolTip127.Items.Add(ToolTipTitleItem1067)
        Me.SavePDFRecordBarButtonItem.SuperTip = SuperToolTip127
        '
        'CrearBarButtonItem
        '
        Me.CrearBarButtonItem.Caption = "Crear"
        Me.CrearBarButtonItem.Id = 15
        Me.CrearBarButtonItem.LargeImageIndex = 4
        Me.CrearBarButtonItem.Name = "CrearBarButtonItem"
        ToolTipTitleItem1068.Text = "Crear"
        ToolTipItem1117.LeftIndent = 6
        ToolTipItem1117.Text = ""
        ToolTipTitleItem1069.LeftIndent = 6
        ToolTipTitleItem1069.Text = "Presione F1 para obtener ayuda"
        SuperToolTip128.Items.Add(ToolTipTitleItem1068)
        SuperToolTip128.Items.Add(ToolTipItem1117)
        SuperToolTip128.Items.Add(ToolTipSeparatorItem690)
        SuperToolTip128.Items.Add(ToolTipTitleItem1069)
        Me.CrearBarButtonItem.SuperTip = SuperToolTip128
        '
        'ActualizarBarButtonItem
        '
        Me.ActualizarBarButtonItem.Caption = "Actualizar"
        Me.ActualizarBarButtonItem.Id = 16
        Me.ActualizarBarButtonItem.LargeImageIndex = 6
        Me.ActualizarBarButtonItem.Name = "ActualizarBarButtonItem"
        ToolTipTitleItem1070.Text = "Actualizar"
        ToolTipItem1118.LeftIndent = 6
        ToolTipItem1118.Text = ""
        ToolTipTitleItem1071.LeftIndent = 6
        ToolTipTitleItem1071.Text = "Presione F1 para obtener ayuda"
        SuperToolTip129.Items.Add(ToolTipTitleItem1070)
        SuperToolTip129.Items.Add(ToolTipItem1118)
        SuperToolTip129.Items.Add(ToolTipSeparatorItem691)
        SuperToolTip129.Items.Add(ToolTipTitleItem1071)
        Me.ActualizarBarButtonItem.SuperTip = SuperToolTip129
        '
        'ListarBarButtonItem
        '
        Me.ListarBarButtonItem.Caption = "Desplegar estructura"
        Me.ListarBarButtonItem.Id = 17
        Me.ListarBarButtonItem.LargeImageIndex = 7
        Me.ListarBarButtonItem.Name = "ListarBarButtonItem"
        ToolTipTitleItem1072.Text = "Desplegar estructura"
        ToolTipItem1119.LeftIndent = 6
        ToolTipItem1119.Text = ""
        ToolTipTitleItem1073.LeftIndent = 6
        ToolTipTitleItem1073.Text = "Presione F1 para obtener ayuda"
        SuperToolTip130.Items.Add(ToolTipTitleItem1072)
        SuperToolTip130.Items.Add(ToolTipItem1119)
        SuperToolTip130.Items.Add(ToolTipSeparatorItem692)
        SuperToolTip130.Items.Add(ToolTipTitleItem1073)
        Me.ListarBarButtonItem.SuperTip = SuperToolTip130
        '
        'ConsultarBarButtonItem
        '
        Me.ConsultarBarButtonItem.Caption = "Crear la bitácora dummy"
        Me.ConsultarBarButtonItem.Id = 18
        Me.ConsultarBarButtonItem.LargeImageIndex = 9
        Me.ConsultarBarButtonItem.Name = "ConsultarBarButtonItem"
        ToolTipTitleItem1074.Text = "Consultar"
        ToolTipItem1120.LeftIndent = 6
        ToolTipItem1120.Text = "Consultar el documento físico."
        ToolTipTitleItem1075.LeftIndent = 6
        ToolTipTitleItem1075.Text = "Presione F1 para obtener ayuda"
        SuperToolTip131.Items.Add(ToolTipTitleItem1074)
        SuperToolTip131.Items.Add(ToolTipItem1120)
        SuperToolTip131.Items.Add(ToolTipSeparatorItem693)
        SuperToolTip131.Items.Add(ToolTipTitleItem1075)
        Me.ConsultarBarButtonItem.SuperTip = SuperToolTip131
        '
        'SaveLocalBarButtonItem
        '
        Me.SaveLocalBarButtonItem.Caption = "Guardar  local"
        Me.SaveLocalBarButtonItem.Id = 19
        Me.SaveLocalBarButtonItem.LargeImageIndex = 12
        Me.SaveLocalBarButtonItem.Name = "SaveLocalBarButtonItem"
        ToolTipTitleItem1076.Text = "Guardar  local"
        ToolTipItem1121.LeftIndent = 6
        ToolTipItem1121.Text = ""
        ToolTipTitleItem1077.LeftIndent = 6
        ToolTipTitleItem1077.Text = "Presione F1 para obtener ayuda"
        SuperToolTip132.Items.Add(ToolTipTitleItem1076)
        SuperToolTip132.Items.Add(ToolTipItem1121)
        SuperToolTip132.Items.Add(ToolTipSeparatorItem694)
        SuperToolTip132.Items.Add(ToolTipTitleItem1077)
        Me.SaveLocalBarButtonItem.SuperTip = SuperToolTip132
        '
        'SaveServerBarButtonItem
        '
        Me.SaveServerBarButtonItem.Caption = "Guardar"
        Me.SaveServerBarButtonItem.Id = 23
        Me.SaveServerBarButtonItem.Name = "SaveServerBarButtonItem"
        '
        'RepositoryItemProgressBar2
        '
        Me.RepositoryItemProgressBar2.Name = "RepositoryItemProgressBar1"
        '
        'RichEditKeyboard1
        '
        Me.RichEditKeyboard1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RichEditKeyboard1.keyDescriptions = New String() {"F1", "F4", "F5", "F7", "ESC", "Enter", "CTRL+S", "CTRL+C"}
        Me.RichEditKeyboard1.keyNames = New String() {"btnayuda", "btnSalir", "btnActualizar", "btnConsultar", "btnOK", "btnDetalle", "btnAlmacenar", "btnCancelar"}
        Me.RichEditKeyboard1.Location = New System.Drawing.Point(745, 131)
        Me.RichEditKeyboard1.Name = "RichEditKeyboard1"
        Me.RichEditKeyboard1.Size = New System.Drawing.Size(47, 417)
        Me.RichEditKeyboard1.TabIndex = 5
        '
        'BrowsersBarButtonItem
        '
        Me.BrowsersBarButtonItem.Caption = "Buscar"
        Me.BrowsersBarButtonItem.Id = 30
        Me.BrowsersBarButtonItem.Name = "BrowsersBarButtonItem"
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Campos"
        Me.EditBarButtonItem.Id = 31
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        '
        'ReportsBarButtonItem
        '
        Me.ReportsBarButtonItem.Caption = "Reportes"
        Me.ReportsBarButtonItem.Id = 32
        Me.ReportsBarButtonItem.Name = "ReportsBarButtonItem"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Recargar"
        Me.BarButtonItem3.Id = 33
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'btnOptionalReport
        '
        Me.btnOptionalReport.Caption = "Reporte del libro"
        Me.btnOptionalReport.Id = 34
        Me.btnOptionalReport.Name = "btnOptionalReport"
        '
        'btnComplRptProcLorvavex
        '
        Me.btnComplRptProcLorvavex.Caption = "Proceso opcional"
        Me.btnComplRptProcLorvavex.Id = 35
        Me.btnComplRptProcLorvavex.Name = "btnComplRptProcLorvavex"
        '
        'btnTaskList
        '
        Me.btnTaskList.Caption = "Lista de tareas"
        Me.btnTaskList.Id = 36
        Me.btnTaskList.Name = "btnTaskList"
        '
        'btnCancelarDocumento
        '
        Me.btnCancelarDocumento.Caption = "Copiar o mover"
        Me.btnCancelarDocumento.Id = 37
        Me.btnCancelarDocumento.Name = "btnCancelarDocumento"
        '
        'btnHistorialDocumentos
        '
        Me.btnHistorialDocumentos.Caption = "Historial PDF"
        Me.btnHistorialDocumentos.Id = 38
        Me.btnHistorialDocumentos.Name = "btnHistorialDocumentos"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Visible = False
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BrowsersBarButtonItem, Me.EditBarButtonItem, Me.ReportsBarButtonItem, Me.BarButtonItem3, Me.btnOptionalReport, Me.btnComplRptProcLorvavex, Me.btnTaskList, Me.btnCancelarDocumento, Me.btnHistorialDocumentos})
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.Panel4)
        Me.XtraScrollableControl1.Controls.Add(Me.Panel1)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(745, 386)
        Me.XtraScrollableControl1.TabIndex = 1
        Me.XtraScrollableControl1.TabStop = False
        '
        'xEBC110014
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(792, 579)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.RichEditKeyboard1)
        Me.KeyPreview = True
        Me.Name = "xEBC110014"
        Me.Text = "EBC1-10-014 Administración de Bitácoras"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.RichEditKeyboard1, 0)
        Me.Controls.SetChildIndex(Me.PanelControl1, 0)
        Me.Controls.SetChildIndex(Me.ClientPanel, 0)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraScrollableControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GeneralLargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DefaultDetailBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RefreshBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EmailBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ConsultarDetalleBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ActualizarServidorBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PDFBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SavePDFRecordBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CrearBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ActualizarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ListarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ConsultarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SaveLocalBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SaveServerBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemProgressBar2 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents RichEditKeyboard1 As LORVAVEX.MINETRA.WinForms.XtraMinetraToolBar
    Friend WithEvents BrowsersBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ReportsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnOptionalReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnComplRptProcLorvavex As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnTaskList As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCancelarDocumento As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnHistorialDocumentos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
End Class
End Namespace
