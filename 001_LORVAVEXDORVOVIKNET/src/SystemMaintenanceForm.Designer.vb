Partial Class SystemMaintenanceForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblSistema As System.Windows.Forms.Label
    Friend WithEvents lblEstacion As System.Windows.Forms.Label
    Friend WithEvents lblC_ciclico As System.Windows.Forms.Label
    Friend WithEvents cmbSistema As System.Windows.Forms.ComboBox
    Friend WithEvents txtC_ciclico As System.Windows.Forms.TextBox
    Friend WithEvents txtEstacion As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnEditar As System.Windows.Forms.Button
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents btnQuitar As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SystemMaintenanceForm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtEstacion = New System.Windows.Forms.TextBox
        Me.txtC_ciclico = New System.Windows.Forms.TextBox
        Me.cmbSistema = New System.Windows.Forms.ComboBox
        Me.lblC_ciclico = New System.Windows.Forms.Label
        Me.lblEstacion = New System.Windows.Forms.Label
        Me.lblSistema = New System.Windows.Forms.Label
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnQuitar = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnEditar = New System.Windows.Forms.Button
        Me.btnAgregar = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtEstacion)
        Me.GroupBox1.Controls.Add(Me.txtC_ciclico)
        Me.GroupBox1.Controls.Add(Me.cmbSistema)
        Me.GroupBox1.Controls.Add(Me.lblC_ciclico)
        Me.GroupBox1.Controls.Add(Me.lblEstacion)
        Me.GroupBox1.Controls.Add(Me.lblSistema)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(432, 112)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtEstacion
        '
        Me.txtEstacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEstacion.Location = New System.Drawing.Point(112, 72)
        Me.txtEstacion.MaxLength = 30
        Me.txtEstacion.Name = "txtEstacion"
        Me.txtEstacion.Size = New System.Drawing.Size(304, 21)
        Me.txtEstacion.TabIndex = 5
        Me.txtEstacion.Text = ""
        '
        'txtC_ciclico
        '
        Me.txtC_ciclico.Location = New System.Drawing.Point(112, 47)
        Me.txtC_ciclico.MaxLength = 2
        Me.txtC_ciclico.Name = "txtC_ciclico"
        Me.txtC_ciclico.Size = New System.Drawing.Size(40, 21)
        Me.txtC_ciclico.TabIndex = 3
        Me.txtC_ciclico.Text = ""
        Me.txtC_ciclico.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbSistema
        '
        Me.cmbSistema.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSistema.Location = New System.Drawing.Point(112, 21)
        Me.cmbSistema.Name = "cmbSistema"
        Me.cmbSistema.Size = New System.Drawing.Size(120, 23)
        Me.cmbSistema.TabIndex = 1
        '
        'lblC_ciclico
        '
        Me.lblC_ciclico.AutoSize = True
        Me.lblC_ciclico.Location = New System.Drawing.Point(16, 72)
        Me.lblC_ciclico.Name = "lblC_ciclico"
        Me.lblC_ciclico.Size = New System.Drawing.Size(83, 17)
        Me.lblC_ciclico.TabIndex = 4
        Me.lblC_ciclico.Text = "Estación C.I."
        '
        'lblEstacion
        '
        Me.lblEstacion.AutoSize = True
        Me.lblEstacion.Location = New System.Drawing.Point(16, 48)
        Me.lblEstacion.Name = "lblEstacion"
        Me.lblEstacion.Size = New System.Drawing.Size(61, 17)
        Me.lblEstacion.TabIndex = 2
        Me.lblEstacion.Text = "Estación"
        '
        'lblSistema
        '
        Me.lblSistema.AutoSize = True
        Me.lblSistema.Location = New System.Drawing.Point(16, 24)
        Me.lblSistema.Name = "lblSistema"
        Me.lblSistema.Size = New System.Drawing.Size(59, 17)
        Me.lblSistema.TabIndex = 0
        Me.lblSistema.Text = "Sistema"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 174)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(448, 24)
        Me.StatusBar1.SizingGrip = False
        Me.StatusBar1.TabIndex = 1
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanel1.Text = "Estatus"
        Me.StatusBarPanel1.Width = 136
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel2.Width = 312
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnQuitar)
        Me.GroupBox2.Controls.Add(Me.btnCancelar)
        Me.GroupBox2.Controls.Add(Me.btnEditar)
        Me.GroupBox2.Controls.Add(Me.btnAgregar)
        Me.GroupBox2.Location = New System.Drawing.Point(80, 120)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(360, 48)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'btnQuitar
        '
        Me.btnQuitar.Location = New System.Drawing.Point(96, 16)
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.Size = New System.Drawing.Size(80, 24)
        Me.btnQuitar.TabIndex = 6
        Me.btnQuitar.Text = "&Quitar"
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(272, 16)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 24)
        Me.btnCancelar.TabIndex = 8
        Me.btnCancelar.Text = "&Cancelar"
        '
        'btnEditar
        '
        Me.btnEditar.Location = New System.Drawing.Point(184, 16)
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Size = New System.Drawing.Size(80, 24)
        Me.btnEditar.TabIndex = 7
        Me.btnEditar.Text = "Editar"
        '
        'btnAgregar
        '
        Me.btnAgregar.Location = New System.Drawing.Point(8, 17)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(80, 24)
        Me.btnAgregar.TabIndex = 5
        Me.btnAgregar.Text = "&Agregar"
        '
        'SystemMaintenanceForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(448, 198)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SystemMaintenanceForm"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Prevenir Control en Línea"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
