Namespace DORVOVIK.Forms
Partial Public Class xPWC100011
    Inherits eBookGeneralRibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC100011))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdNIF = New DevExpress.XtraEditors.TextEdit()
        Me.TextBox9 = New System.Windows.Forms.LinkLabel()
        Me.SelectETE = New System.Windows.Forms.LinkLabel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.cmbAgencia = New System.Windows.Forms.CheckBox()
        Me.cmbRegiao = New System.Windows.Forms.Label()
        Me.txtCodigo3 = New System.Windows.Forms.TextBox()
        Me.txtCodigo2 = New System.Windows.Forms.TextBox()
        Me.cmbAgencia1 = New System.Windows.Forms.Label()
        Me.RegTextBox8 = New System.Windows.Forms.TextBox()
        Me.RegTextBox3 = New System.Windows.Forms.Label()
        Me.RegCombo8 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.RegCombo4 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.CmbNsRef1 = New System.Windows.Forms.TextBox()
        Me.CmbNsRef = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.ComboBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.ComboBox()
        Me.ComboBox8 = New System.Windows.Forms.CheckBox()
        Me.ComboBox7 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.ComboBox()
        Me.CheckBox11 = New System.Windows.Forms.ComboBox()
        Me.ComboBox13 = New System.Windows.Forms.CheckBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.ComboBox14 = New System.Windows.Forms.ComboBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Page = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bbiImport = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bbiExportExcel = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSearch = New DevExpress.XtraBars.BarButtonItem()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.cmdNIF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationIcon = My.Resources.Resources.SISPRINT1
        CType(Me.RibbonControl.ExpandCollapseItem, DevExpress.XtraBars.BarItem).Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiImport, Me.bbiDelete, Me.bbiExportExcel, Me.bbiSearch})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.Page})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.Panel1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "Terminar Actividad.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "Consultar solicitación.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "soporteconsulta.ico")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Consultar.ico")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(782, 417)
        Me.Panel1.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.Button9)
        Me.GroupBox1.Controls.Add(Me.Button10)
        Me.GroupBox1.Controls.Add(Me.Button11)
        Me.GroupBox1.Controls.Add(Me.Button12)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 139)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(782, 182)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(8, 17)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 48)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(152, 16)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(136, 48)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Button1"
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(296, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(136, 48)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Button1"
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Location = New System.Drawing.Point(440, 16)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(136, 48)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Button1"
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Location = New System.Drawing.Point(582, 16)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(136, 48)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "Button1"
        Me.Button5.Visible = False
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Location = New System.Drawing.Point(8, 67)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(136, 48)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "Button1"
        Me.Button6.Visible = False
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Location = New System.Drawing.Point(152, 67)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(136, 48)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "Button1"
        Me.Button7.Visible = False
        '
        'Button8
        '
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Location = New System.Drawing.Point(296, 67)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(136, 48)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "Button1"
        Me.Button8.Visible = False
        '
        'Button9
        '
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Location = New System.Drawing.Point(440, 67)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(136, 48)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "Button1"
        Me.Button9.Visible = False
        '
        'Button10
        '
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Location = New System.Drawing.Point(582, 66)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(136, 48)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "Button1"
        Me.Button10.Visible = False
        '
        'Button11
        '
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Location = New System.Drawing.Point(8, 121)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(136, 48)
        Me.Button11.TabIndex = 10
        Me.Button11.Text = "Button1"
        Me.Button11.Visible = False
        '
        'Button12
        '
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Location = New System.Drawing.Point(152, 121)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(136, 48)
        Me.Button12.TabIndex = 11
        Me.Button12.Text = "Button1"
        Me.Button12.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdNIF)
        Me.GroupBox3.Controls.Add(Me.TextBox9)
        Me.GroupBox3.Controls.Add(Me.SelectETE)
        Me.GroupBox3.Controls.Add(Me.ComboBox1)
        Me.GroupBox3.Controls.Add(Me.cmbAgencia)
        Me.GroupBox3.Controls.Add(Me.cmbRegiao)
        Me.GroupBox3.Controls.Add(Me.txtCodigo3)
        Me.GroupBox3.Controls.Add(Me.txtCodigo2)
        Me.GroupBox3.Controls.Add(Me.cmbAgencia1)
        Me.GroupBox3.Controls.Add(Me.RegTextBox8)
        Me.GroupBox3.Controls.Add(Me.RegTextBox3)
        Me.GroupBox3.Controls.Add(Me.RegCombo8)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.RegCombo4)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.CmbNsRef1)
        Me.GroupBox3.Controls.Add(Me.CmbNsRef)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(782, 139)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        '
        'cmdNIF
        '
        Me.cmdNIF.Location = New System.Drawing.Point(81, 20)
        Me.cmdNIF.MenuManager = Me.RibbonControl
        Me.cmdNIF.Name = "cmdNIF"
        Me.cmdNIF.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmdNIF.Properties.MaxLength = 4
        Me.cmdNIF.Size = New System.Drawing.Size(53, 20)
        Me.cmdNIF.TabIndex = 0
        '
        'TextBox9
        '
        Me.TextBox9.AutoSize = True
        Me.TextBox9.Location = New System.Drawing.Point(344, 117)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(40, 13)
        Me.TextBox9.TabIndex = 10
        Me.TextBox9.TabStop = True
        Me.TextBox9.Text = "Verificar"
        '
        'SelectETE
        '
        Me.SelectETE.AutoSize = True
        Me.SelectETE.Location = New System.Drawing.Point(344, 68)
        Me.SelectETE.Name = "SelectETE"
        Me.SelectETE.Size = New System.Drawing.Size(44, 13)
        Me.SelectETE.TabIndex = 7
        Me.SelectETE.TabStop = True
        Me.SelectETE.Text = "Procurar"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(424, 114)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(156, 21)
        Me.ComboBox1.TabIndex = 11
        '
        'cmbAgencia
        '
        Me.cmbAgencia.Location = New System.Drawing.Point(82, 90)
        Me.cmbAgencia.Name = "cmbAgencia"
        Me.cmbAgencia.Size = New System.Drawing.Size(258, 18)
        Me.cmbAgencia.TabIndex = 3
        Me.cmbAgencia.Text = "Marque esta opção caso não possua Voz  sobre banda larga"
        '
        'cmbRegiao
        '
        Me.cmbRegiao.AutoSize = True
        Me.cmbRegiao.Location = New System.Drawing.Point(344, 93)
        Me.cmbRegiao.Name = "cmbRegiao"
        Me.cmbRegiao.Size = New System.Drawing.Size(32, 13)
        Me.cmbRegiao.TabIndex = 15
        Me.cmbRegiao.Text = "Email"
        '
        'txtCodigo3
        '
        Me.txtCodigo3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigo3.Location = New System.Drawing.Point(424, 91)
        Me.txtCodigo3.MaxLength = 4
        Me.txtCodigo3.Name = "txtCodigo3"
        Me.txtCodigo3.Size = New System.Drawing.Size(88, 21)
        Me.txtCodigo3.TabIndex = 9
        '
        'txtCodigo2
        '
        Me.txtCodigo2.Location = New System.Drawing.Point(81, 108)
        Me.txtCodigo2.MaxLength = 20
        Me.txtCodigo2.Name = "txtCodigo2"
        Me.txtCodigo2.Size = New System.Drawing.Size(256, 21)
        Me.txtCodigo2.TabIndex = 4
        '
        'cmbAgencia1
        '
        Me.cmbAgencia1.AutoSize = True
        Me.cmbAgencia1.Location = New System.Drawing.Point(11, 110)
        Me.cmbAgencia1.Name = "cmbAgencia1"
        Me.cmbAgencia1.Size = New System.Drawing.Size(47, 13)
        Me.cmbAgencia1.TabIndex = 13
        Me.cmbAgencia1.Text = "Telefone"
        '
        'RegTextBox8
        '
        Me.RegTextBox8.Location = New System.Drawing.Point(81, 68)
        Me.RegTextBox8.MaxLength = 100
        Me.RegTextBox8.Name = "RegTextBox8"
        Me.RegTextBox8.Size = New System.Drawing.Size(256, 21)
        Me.RegTextBox8.TabIndex = 2
        '
        'RegTextBox3
        '
        Me.RegTextBox3.AutoSize = True
        Me.RegTextBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.RegTextBox3.ForeColor = System.Drawing.Color.Red
        Me.RegTextBox3.Location = New System.Drawing.Point(11, 69)
        Me.RegTextBox3.Name = "RegTextBox3"
        Me.RegTextBox3.Size = New System.Drawing.Size(51, 13)
        Me.RegTextBox3.TabIndex = 12
        Me.RegTextBox3.Text = "Emails:"
        '
        'RegCombo8
        '
        Me.RegCombo8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RegCombo8.Location = New System.Drawing.Point(424, 20)
        Me.RegCombo8.MaxLength = 10
        Me.RegCombo8.Name = "RegCombo8"
        Me.RegCombo8.Size = New System.Drawing.Size(88, 21)
        Me.RegCombo8.TabIndex = 5
        '
        'Label37
        '
        Me.Label37.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Label37.Location = New System.Drawing.Point(424, 66)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(156, 21)
        Me.Label37.TabIndex = 8
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label38.ForeColor = System.Drawing.Color.Red
        Me.Label38.Location = New System.Drawing.Point(344, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(56, 13)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Registro N°"
        '
        'RegCombo4
        '
        Me.RegCombo4.AutoSize = True
        Me.RegCombo4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.RegCombo4.ForeColor = System.Drawing.Color.Red
        Me.RegCombo4.Location = New System.Drawing.Point(11, 20)
        Me.RegCombo4.Name = "RegCombo4"
        Me.RegCombo4.Size = New System.Drawing.Size(60, 13)
        Me.RegCombo4.TabIndex = 2
        Me.RegCombo4.Text = "Reg INCM:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label39.ForeColor = System.Drawing.Color.Red
        Me.Label39.Location = New System.Drawing.Point(344, 45)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(75, 13)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "NS Referencia"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label40.ForeColor = System.Drawing.Color.Red
        Me.Label40.Location = New System.Drawing.Point(11, 44)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(57, 13)
        Me.Label40.TabIndex = 1
        Me.Label40.Text = "Label40"
        '
        'CmbNsRef1
        '
        Me.CmbNsRef1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CmbNsRef1.Location = New System.Drawing.Point(424, 43)
        Me.CmbNsRef1.MaxLength = 10
        Me.CmbNsRef1.Name = "CmbNsRef1"
        Me.CmbNsRef1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.CmbNsRef1.Size = New System.Drawing.Size(88, 21)
        Me.CmbNsRef1.TabIndex = 6
        '
        'CmbNsRef
        '
        Me.CmbNsRef.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CmbNsRef.Location = New System.Drawing.Point(81, 44)
        Me.CmbNsRef.MaxLength = 50
        Me.CmbNsRef.Name = "CmbNsRef"
        Me.CmbNsRef.Size = New System.Drawing.Size(256, 21)
        Me.CmbNsRef.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox3)
        Me.GroupBox2.Controls.Add(Me.Label93)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.ComboBox11)
        Me.GroupBox2.Controls.Add(Me.ComboBox10)
        Me.GroupBox2.Controls.Add(Me.CheckBox5)
        Me.GroupBox2.Controls.Add(Me.Label69)
        Me.GroupBox2.Controls.Add(Me.ComboBox9)
        Me.GroupBox2.Controls.Add(Me.CheckBox4)
        Me.GroupBox2.Controls.Add(Me.Label73)
        Me.GroupBox2.Controls.Add(Me.CheckBox13)
        Me.GroupBox2.Controls.Add(Me.Label90)
        Me.GroupBox2.Controls.Add(Me.Label87)
        Me.GroupBox2.Controls.Add(Me.Label91)
        Me.GroupBox2.Controls.Add(Me.ComboBox8)
        Me.GroupBox2.Controls.Add(Me.ComboBox7)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.Label57)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.CheckBox11)
        Me.GroupBox2.Controls.Add(Me.ComboBox13)
        Me.GroupBox2.Controls.Add(Me.Label75)
        Me.GroupBox2.Controls.Add(Me.Label94)
        Me.GroupBox2.Controls.Add(Me.CheckBox14)
        Me.GroupBox2.Controls.Add(Me.ComboBox14)
        Me.GroupBox2.Controls.Add(Me.Label95)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox2.Location = New System.Drawing.Point(0, 321)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(782, 96)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(16, 22)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(206, 24)
        Me.CheckBox3.TabIndex = 28
        Me.CheckBox3.Text = "Opção Internet"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(512, 56)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(11, 13)
        Me.Label93.TabIndex = 27
        Me.Label93.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(384, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 13)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(336, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "PPI"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(280, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Ethernet"
        '
        'ComboBox11
        '
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.Location = New System.Drawing.Point(464, 56)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(48, 21)
        Me.ComboBox11.TabIndex = 24
        '
        'ComboBox10
        '
        Me.ComboBox10.Checked = True
        Me.ComboBox10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ComboBox10.Location = New System.Drawing.Point(400, 32)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox10.TabIndex = 17
        '
        'CheckBox5
        '
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Location = New System.Drawing.Point(491, 31)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox5.TabIndex = 20
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(520, 16)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(28, 13)
        Me.Label69.TabIndex = 21
        Me.Label69.Text = "MTA"
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.Location = New System.Drawing.Point(336, 56)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(48, 21)
        Me.ComboBox9.TabIndex = 22
        '
        'CheckBox4
        '
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Location = New System.Drawing.Point(368, 32)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox4.TabIndex = 16
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(400, 16)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(17, 13)
        Me.Label73.TabIndex = 17
        Me.Label73.Text = "LL"
        '
        'CheckBox13
        '
        Me.CheckBox13.Checked = True
        Me.CheckBox13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox13.Location = New System.Drawing.Point(336, 32)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox13.TabIndex = 15
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(16, 59)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(61, 13)
        Me.Label90.TabIndex = 1
        Me.Label90.Text = "Capacidade"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(152, 59)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(15, 13)
        Me.Label87.TabIndex = 3
        Me.Label87.Text = "SL"
        '
        'Label91
        '
        Me.Label91.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Label91.Location = New System.Drawing.Point(396, 56)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(48, 21)
        Me.Label91.TabIndex = 23
        '
        'ComboBox8
        '
        Me.ComboBox8.Checked = True
        Me.ComboBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ComboBox8.Location = New System.Drawing.Point(432, 32)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox8.TabIndex = 18
        '
        'ComboBox7
        '
        Me.ComboBox7.AutoSize = True
        Me.ComboBox7.Location = New System.Drawing.Point(432, 16)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(18, 13)
        Me.ComboBox7.TabIndex = 18
        Me.ComboBox7.Text = "TV"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(448, 59)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(13, 13)
        Me.CheckBox1.TabIndex = 24
        Me.CheckBox1.Text = "0"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(464, 16)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(15, 13)
        Me.Label57.TabIndex = 19
        Me.Label57.Text = "% E"
        '
        'Label58
        '
        Me.Label58.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Label58.Location = New System.Drawing.Point(524, 56)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(48, 21)
        Me.Label58.TabIndex = 25
        '
        'CheckBox11
        '
        Me.CheckBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CheckBox11.Location = New System.Drawing.Point(176, 56)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(48, 21)
        Me.CheckBox11.TabIndex = 14
        '
        'ComboBox13
        '
        Me.ComboBox13.Checked = True
        Me.ComboBox13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ComboBox13.Location = New System.Drawing.Point(464, 31)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(16, 16)
        Me.ComboBox13.TabIndex = 19
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(488, 16)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(25, 13)
        Me.Label75.TabIndex = 20
        Me.Label75.Text = "BE/s"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(280, 32)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(34, 13)
        Me.Label94.TabIndex = 6
        Me.Label94.Text = "Label94"
        '
        'CheckBox14
        '
        Me.CheckBox14.Checked = True
        Me.CheckBox14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox14.Location = New System.Drawing.Point(520, 31)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(16, 16)
        Me.CheckBox14.TabIndex = 21
        '
        'ComboBox14
        '
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.Location = New System.Drawing.Point(96, 56)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(48, 21)
        Me.ComboBox14.TabIndex = 13
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(368, 16)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(21, 13)
        Me.Label95.TabIndex = 16
        Me.Label95.Text = "Label95"
        '
        'Page
        '
        Me.Page.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup5})
        Me.Page.Name = "Page"
        Me.Page.Text = "Acção"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiImport)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bbiDelete)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Operações"
        '
        'bbiImport
        '
        Me.bbiImport.Caption = "Guardar"
        Me.bbiImport.Description = "Guardar Dados Gerais do Distrito"
        Me.bbiImport.Id = 8
        Me.bbiImport.LargeImageIndex = 8
        Me.bbiImport.Name = "bbiImport"
        ToolTipTitleItem14.Text = "Guardar"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Guardar Informações incluídas na tela aberta"
        ToolTipTitleItem15.LeftIndent = 6
        ToolTipTitleItem15.Text = "Teclas de atalho: Ctrl+S"
        SuperToolTip4.Items.Add(ToolTipTitleItem14)
        SuperToolTip4.Items.Add(ToolTipItem14)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip4.Items.Add(ToolTipTitleItem15)
        Me.bbiImport.SuperTip = SuperToolTip4
        '
        'bbiDelete
        '
        Me.bbiDelete.Caption = "Ano letivo"
        Me.bbiDelete.Description = "Seleccionar um ano letivo"
        Me.bbiDelete.Enabled = False
        Me.bbiDelete.Id = 9
        Me.bbiDelete.LargeImageIndex = 0
        Me.bbiDelete.Name = "bbiDelete"
        ToolTipTitleItem16.Text = "Ano letivo"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "Seleccionar um novo ano de trabalho, caso não tena o ano na lista terá que adicio" &
    "nar no menu definições "
        ToolTipTitleItem17.LeftIndent = 6
        ToolTipTitleItem17.Text = "Teclas de atalho: Ctrl+S"
        SuperToolTip5.Items.Add(ToolTipTitleItem16)
        SuperToolTip5.Items.Add(ToolTipItem15)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip5.Items.Add(ToolTipTitleItem17)
        Me.bbiDelete.SuperTip = SuperToolTip5
        Me.bbiDelete.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.ItemLinks.Add(Me.bbiExportExcel)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.bbiSearch)
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.Text = "Impressão"
        '
        'bbiExportExcel
        '
        Me.bbiExportExcel.Caption = "Cancelar"
        Me.bbiExportExcel.Description = "Cancelar actual operação"
        Me.bbiExportExcel.Id = 10
        Me.bbiExportExcel.LargeImageIndex = 6
        Me.bbiExportExcel.Name = "bbiExportExcel"
        ToolTipTitleItem18.Text = "Cancelar"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = "Cancela as actuais acções em curso e retorna à tela inicial do template"
        ToolTipTitleItem19.LeftIndent = 6
        ToolTipTitleItem19.Text = "Teclas de atalho: Ctrl+S"
        SuperToolTip6.Items.Add(ToolTipTitleItem18)
        SuperToolTip6.Items.Add(ToolTipItem16)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip6.Items.Add(ToolTipTitleItem19)
        Me.bbiExportExcel.SuperTip = SuperToolTip6
        '
        'bbiSearch
        '
        Me.bbiSearch.Caption = "Pesquisar"
        Me.bbiSearch.Description = "Pesquisar dados do distrito"
        Me.bbiSearch.Id = 11
        Me.bbiSearch.LargeImageIndex = 7
        Me.bbiSearch.Name = "bbiSearch"
        ToolTipTitleItem20.Text = "Pesquisar"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = "Consultar os dados em tabela"
        ToolTipTitleItem21.LeftIndent = 6
        ToolTipTitleItem21.Text = "Teclas de atalho: Ctrl+S"
        SuperToolTip7.Items.Add(ToolTipTitleItem20)
        SuperToolTip7.Items.Add(ToolTipItem17)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip7.Items.Add(ToolTipTitleItem21)
        Me.bbiSearch.SuperTip = SuperToolTip7
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "accept_32.png")
        Me.ImageCollection1.Images.SetKeyName(1, "if_preferences_white_and_black_49_black_15864.png")
        Me.ImageCollection1.Images.SetKeyName(2, "id8qoC86i_thumb.png")
        Me.ImageCollection1.Images.SetKeyName(3, "if_picon_32_110681.png")
        Me.ImageCollection1.Images.SetKeyName(4, "0082c1c35038231.4cf66d36076fd.png")
        Me.ImageCollection1.Images.SetKeyName(5, "1272290305_273 -  Clock.png")
        Me.ImageCollection1.Images.SetKeyName(6, "if_picon_32_110681.png")
        Me.ImageCollection1.Images.SetKeyName(7, "Edit_Properties_icon.png")
        Me.ImageCollection1.Images.SetKeyName(8, "save_32x32.gif")
        '
        'xPWC100011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xPWC100011"
        Me.Text = "Registo Técnico"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.cmdNIF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdNIF As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextBox9 As System.Windows.Forms.LinkLabel
    Friend WithEvents SelectETE As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAgencia As System.Windows.Forms.CheckBox
    Friend WithEvents cmbRegiao As System.Windows.Forms.Label
    Friend WithEvents txtCodigo3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo2 As System.Windows.Forms.TextBox
    Friend WithEvents cmbAgencia1 As System.Windows.Forms.Label
    Friend WithEvents RegTextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents RegTextBox3 As System.Windows.Forms.Label
    Friend WithEvents RegCombo8 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents RegCombo4 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents CmbNsRef1 As System.Windows.Forms.TextBox
    Friend WithEvents CmbNsRef As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Page As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bbiImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup5 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiExportExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
End Class
End Namespace
