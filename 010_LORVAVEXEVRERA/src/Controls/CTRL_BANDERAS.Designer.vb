Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_BANDERAS
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.panelTOOLBAR = New System.Windows.Forms.Panel()
        Me.PanelTOOLBARBOTONES = New System.Windows.Forms.Panel()
        Me.btnLater = New System.Windows.Forms.Button()
        Me.btnNests = New System.Windows.Forms.Button()
        Me.CTRLBOTONES_Update = New System.Windows.Forms.Panel()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnNewTOOLBARBOTONES = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSaveTOOLBARBOTONES = New System.Windows.Forms.Button()
        Me.CTRLFORMAINFO = New System.Windows.Forms.Panel()
        Me.pnlClaveMensaje = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.txtOrigen = New System.Windows.Forms.TextBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMensaje = New System.Windows.Forms.TextBox()
        Me.cmbTiempo = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpFechaHoraInicio = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtUsuarioRemitente = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLinea2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.panelTOOLBAR.SuspendLayout()
        Me.PanelTOOLBARBOTONES.SuspendLayout()
        Me.CTRLBOTONES_Update.SuspendLayout()
        Me.CTRLFORMAINFO.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelTOOLBAR
        '
        Me.panelTOOLBAR.Controls.Add(Me.PanelTOOLBARBOTONES)
        Me.panelTOOLBAR.Controls.Add(Me.CTRLBOTONES_Update)
        Me.panelTOOLBAR.Controls.Add(Me.CTRLFORMAINFO)
        Me.panelTOOLBAR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelTOOLBAR.Location = New System.Drawing.Point(0, 0)
        Me.panelTOOLBAR.Name = "panelTOOLBAR"
        Me.panelTOOLBAR.Size = New System.Drawing.Size(640, 272)
        Me.panelTOOLBAR.TabIndex = 0
        '
        'PanelTOOLBARBOTONES
        '
        Me.PanelTOOLBARBOTONES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTOOLBARBOTONES.Controls.Add(Me.btnLater)
        Me.PanelTOOLBARBOTONES.Controls.Add(Me.btnNests)
        Me.PanelTOOLBARBOTONES.Location = New System.Drawing.Point(9, 232)
        Me.PanelTOOLBARBOTONES.Name = "PanelTOOLBARBOTONES"
        Me.PanelTOOLBARBOTONES.Size = New System.Drawing.Size(200, 40)
        Me.PanelTOOLBARBOTONES.TabIndex = 2
        Me.PanelTOOLBARBOTONES.Visible = False
        '
        'btnLater
        '
        Me.btnLater.Location = New System.Drawing.Point(104, 8)
        Me.btnLater.Name = "btnLater"
        Me.btnLater.Size = New System.Drawing.Size(80, 24)
        Me.btnLater.TabIndex = 3
        Me.btnLater.Text = "&Siguiente"
        '
        'btnNests
        '
        Me.btnNests.Location = New System.Drawing.Point(14, 8)
        Me.btnNests.Name = "btnNests"
        Me.btnNests.Size = New System.Drawing.Size(80, 24)
        Me.btnNests.TabIndex = 2
        Me.btnNests.Text = "<< &Anterior"
        '
        'CTRLBOTONES_Update
        '
        Me.CTRLBOTONES_Update.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CTRLBOTONES_Update.Controls.Add(Me.btnBack)
        Me.CTRLBOTONES_Update.Controls.Add(Me.btnEdit)
        Me.CTRLBOTONES_Update.Controls.Add(Me.btnNewTOOLBARBOTONES)
        Me.CTRLBOTONES_Update.Controls.Add(Me.btnDelete)
        Me.CTRLBOTONES_Update.Controls.Add(Me.btnSaveTOOLBARBOTONES)
        Me.CTRLBOTONES_Update.Location = New System.Drawing.Point(224, 232)
        Me.CTRLBOTONES_Update.Name = "CTRLBOTONES_Update"
        Me.CTRLBOTONES_Update.Size = New System.Drawing.Size(416, 40)
        Me.CTRLBOTONES_Update.TabIndex = 0
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(328, 7)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(80, 24)
        Me.btnBack.TabIndex = 0
        Me.btnBack.Text = "&Regresa"
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(248, 7)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(80, 24)
        Me.btnEdit.TabIndex = 4
        Me.btnEdit.Text = "&Editar"
        '
        'btnNewTOOLBARBOTONES
        '
        Me.btnNewTOOLBARBOTONES.Location = New System.Drawing.Point(168, 7)
        Me.btnNewTOOLBARBOTONES.Name = "btnNewTOOLBARBOTONES"
        Me.btnNewTOOLBARBOTONES.Size = New System.Drawing.Size(80, 24)
        Me.btnNewTOOLBARBOTONES.TabIndex = 3
        Me.btnNewTOOLBARBOTONES.Text = "&Nuevo"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(88, 7)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(80, 24)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "Eli&minar"
        '
        'btnSaveTOOLBARBOTONES
        '
        Me.btnSaveTOOLBARBOTONES.Location = New System.Drawing.Point(7, 7)
        Me.btnSaveTOOLBARBOTONES.Name = "btnSaveTOOLBARBOTONES"
        Me.btnSaveTOOLBARBOTONES.Size = New System.Drawing.Size(80, 24)
        Me.btnSaveTOOLBARBOTONES.TabIndex = 1
        Me.btnSaveTOOLBARBOTONES.Text = "&Guardar"
        '
        'CTRLFORMAINFO
        '
        Me.CTRLFORMAINFO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CTRLFORMAINFO.Controls.Add(Me.pnlClaveMensaje)
        Me.CTRLFORMAINFO.Controls.Add(Me.NumericUpDown2)
        Me.CTRLFORMAINFO.Controls.Add(Me.Label1)
        Me.CTRLFORMAINFO.Controls.Add(Me.NumericUpDown1)
        Me.CTRLFORMAINFO.Controls.Add(Me.txtOrigen)
        Me.CTRLFORMAINFO.Controls.Add(Me.txtID)
        Me.CTRLFORMAINFO.Controls.Add(Me.Label2)
        Me.CTRLFORMAINFO.Controls.Add(Me.txtMensaje)
        Me.CTRLFORMAINFO.Controls.Add(Me.cmbTiempo)
        Me.CTRLFORMAINFO.Controls.Add(Me.Label7)
        Me.CTRLFORMAINFO.Controls.Add(Me.dtpFechaHoraInicio)
        Me.CTRLFORMAINFO.Controls.Add(Me.Label5)
        Me.CTRLFORMAINFO.Controls.Add(Me.txtUsuarioRemitente)
        Me.CTRLFORMAINFO.Controls.Add(Me.Label3)
        Me.CTRLFORMAINFO.Controls.Add(Me.txtLinea2)
        Me.CTRLFORMAINFO.Controls.Add(Me.Label4)
        Me.CTRLFORMAINFO.Dock = System.Windows.Forms.DockStyle.Top
        Me.CTRLFORMAINFO.Location = New System.Drawing.Point(0, 0)
        Me.CTRLFORMAINFO.Name = "CTRLFORMAINFO"
        Me.CTRLFORMAINFO.Size = New System.Drawing.Size(640, 224)
        Me.CTRLFORMAINFO.TabIndex = 1
        '
        'pnlClaveMensaje
        '
        Me.pnlClaveMensaje.AutoSize = True
        Me.pnlClaveMensaje.Location = New System.Drawing.Point(305, 104)
        Me.pnlClaveMensaje.Name = "pnlClaveMensaje"
        Me.pnlClaveMensaje.Size = New System.Drawing.Size(56, 17)
        Me.pnlClaveMensaje.TabIndex = 11
        Me.pnlClaveMensaje.Text = "Minutos"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(364, 102)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(42, 21)
        Me.NumericUpDown2.TabIndex = 6
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(212, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Hora:"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(253, 102)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(42, 21)
        Me.NumericUpDown1.TabIndex = 5
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOrigen
        '
        Me.txtOrigen.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOrigen.Location = New System.Drawing.Point(168, 6)
        Me.txtOrigen.Name = "txtOrigen"
        Me.txtOrigen.Size = New System.Drawing.Size(216, 21)
        Me.txtOrigen.TabIndex = 1
        Me.txtOrigen.Text = ""
        '
        'txtID
        '
        Me.txtID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtID.Location = New System.Drawing.Point(104, 6)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(56, 21)
        Me.txtID.TabIndex = 0
        Me.txtID.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 17)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Línea:"
        '
        'txtMensaje
        '
        Me.txtMensaje.Location = New System.Drawing.Point(16, 136)
        Me.txtMensaje.MaxLength = 500
        Me.txtMensaje.Multiline = True
        Me.txtMensaje.Name = "txtMensaje"
        Me.txtMensaje.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMensaje.Size = New System.Drawing.Size(608, 80)
        Me.txtMensaje.TabIndex = 8
        Me.txtMensaje.Text = ""
        '
        'cmbTiempo
        '
        Me.cmbTiempo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTiempo.Items.AddRange(New Object() {"No borrar", "5 minutos", "30 minutos", "1 hora", "1 dia", ""})
        Me.cmbTiempo.Location = New System.Drawing.Point(520, 101)
        Me.cmbTiempo.Name = "cmbTiempo"
        Me.cmbTiempo.Size = New System.Drawing.Size(104, 23)
        Me.cmbTiempo.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(464, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 17)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Tiempo"
        '
        'dtpFechaHoraInicio
        '
        Me.dtpFechaHoraInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaHoraInicio.Location = New System.Drawing.Point(104, 101)
        Me.dtpFechaHoraInicio.Name = "dtpFechaHoraInicio"
        Me.dtpFechaHoraInicio.Size = New System.Drawing.Size(96, 21)
        Me.dtpFechaHoraInicio.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Fecha/Hora"
        '
        'txtUsuarioRemitente
        '
        Me.txtUsuarioRemitente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUsuarioRemitente.Location = New System.Drawing.Point(104, 69)
        Me.txtUsuarioRemitente.Name = "txtUsuarioRemitente"
        Me.txtUsuarioRemitente.Size = New System.Drawing.Size(328, 21)
        Me.txtUsuarioRemitente.TabIndex = 3
        Me.txtUsuarioRemitente.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Remitente"
        '
        'txtLinea2
        '
        Me.txtLinea2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLinea2.Location = New System.Drawing.Point(104, 37)
        Me.txtLinea2.Name = "txtLinea2"
        Me.txtLinea2.Size = New System.Drawing.Size(520, 21)
        Me.txtLinea2.TabIndex = 2
        Me.txtLinea2.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Línea 1:"
        '
        'CTRL_BANDERAS
        '
        Me.Controls.Add(Me.panelTOOLBAR)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CTRL_BANDERAS"
        Me.Size = New System.Drawing.Size(640, 272)
        Me.panelTOOLBAR.ResumeLayout(False)
        Me.PanelTOOLBARBOTONES.ResumeLayout(False)
        Me.CTRLBOTONES_Update.ResumeLayout(False)
        Me.CTRLFORMAINFO.ResumeLayout(False)
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelTOOLBAR As System.Windows.Forms.Panel
    Friend WithEvents PanelTOOLBARBOTONES As System.Windows.Forms.Panel
    Friend WithEvents btnLater As System.Windows.Forms.Button
    Friend WithEvents btnNests As System.Windows.Forms.Button
    Friend WithEvents CTRLBOTONES_Update As System.Windows.Forms.Panel
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnNewTOOLBARBOTONES As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSaveTOOLBARBOTONES As System.Windows.Forms.Button
    Friend WithEvents CTRLFORMAINFO As System.Windows.Forms.Panel
    Friend WithEvents cmbTiempo As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaHoraInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLinea2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtMensaje As System.Windows.Forms.TextBox
    Friend WithEvents txtOrigen As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuarioRemitente As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlClaveMensaje As System.Windows.Forms.Label
End Class
End Namespace
