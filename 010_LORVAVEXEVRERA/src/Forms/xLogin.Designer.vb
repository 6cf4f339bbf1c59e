Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xLogin
    Inherits DevExpress.XtraEditors.XtraForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xLogin))
        Me.pnlSup = New DevExpress.XtraEditors.PanelControl()
        Me.lblTituloSup = New DevExpress.XtraEditors.LabelControl()
        Me.txtUsuario = New DevExpress.XtraEditors.TextEdit()
        Me.lblUsuario = New DevExpress.XtraEditors.LabelControl()
        Me.lblContraseña = New DevExpress.XtraEditors.LabelControl()
        Me.txtContraseña = New DevExpress.XtraEditors.TextEdit()
        Me.btnCancelar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAceptar = New DevExpress.XtraEditors.SimpleButton()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblDerechosReservados = New DevExpress.XtraEditors.LabelControl()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        CType(Me.pnlSup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSup.SuspendLayout()
        CType(Me.txtUsuario.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContraseña.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlSup
        '
        Me.pnlSup.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlSup.Appearance.Options.UseBackColor = True
        Me.pnlSup.Controls.Add(Me.lblTituloSup)
        Me.pnlSup.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSup.Location = New System.Drawing.Point(0, 0)
        Me.pnlSup.Name = "pnlSup"
        Me.pnlSup.Size = New System.Drawing.Size(336, 34)
        Me.pnlSup.TabIndex = 0
        '
        'lblTituloSup
        '
        Me.lblTituloSup.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloSup.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTituloSup.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTituloSup.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblTituloSup.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTituloSup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTituloSup.Location = New System.Drawing.Point(2, 2)
        Me.lblTituloSup.Name = "lblTituloSup"
        Me.lblTituloSup.Size = New System.Drawing.Size(332, 30)
        Me.lblTituloSup.TabIndex = 0
        Me.lblTituloSup.Text = "    Sistema Syvolor"
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(177, 70)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsuario.Properties.Appearance.Options.UseFont = True
        Me.txtUsuario.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUsuario.Properties.MaxLength = 10
        Me.txtUsuario.Size = New System.Drawing.Size(138, 22)
        Me.txtUsuario.TabIndex = 2
        '
        'lblUsuario
        '
        Me.lblUsuario.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsuario.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblUsuario.Location = New System.Drawing.Point(113, 73)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(56, 16)
        Me.lblUsuario.TabIndex = 3
        Me.lblUsuario.Text = "Usuario"
        '
        'lblContraseña
        '
        Me.lblContraseña.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContraseña.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblContraseña.Location = New System.Drawing.Point(91, 103)
        Me.lblContraseña.Name = "lblContraseña"
        Me.lblContraseña.Size = New System.Drawing.Size(80, 16)
        Me.lblContraseña.TabIndex = 4
        Me.lblContraseña.Text = "Contraseña"
        '
        'txtContraseña
        '
        Me.txtContraseña.Location = New System.Drawing.Point(177, 100)
        Me.txtContraseña.Name = "txtContraseña"
        Me.txtContraseña.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContraseña.Properties.Appearance.Options.UseFont = True
        Me.txtContraseña.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContraseña.Properties.MaxLength = 10
        Me.txtContraseña.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtContraseña.Size = New System.Drawing.Size(138, 22)
        Me.txtContraseña.TabIndex = 5
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Image = Global.LORVAVEX.EVRERA.My.Resources.Resources._1425951140_085588_39_keyCodes
        Me.btnCancelar.Location = New System.Drawing.Point(221, 135)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(94, 26)
        Me.btnCancelar.TabIndex = 7
        Me.btnCancelar.Text = "&Cancelar"
        '
        'btnAceptar
        '
        Me.btnAceptar.Image = Global.LORVAVEX.EVRERA.My.Resources.Resources._519340118932260974
        Me.btnAceptar.Location = New System.Drawing.Point(123, 135)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(92, 26)
        Me.btnAceptar.TabIndex = 6
        Me.btnAceptar.Text = "&Aceptar"
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.Image = Global.LORVAVEX.EVRERA.My.Resources.Resources._1383120352_14
        Me.picLogo.Location = New System.Drawing.Point(12, 28)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(62, 62)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 1
        Me.picLogo.TabStop = False
        '
        'lblDerechosReservados
        '
        Me.lblDerechosReservados.Appearance.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblDerechosReservados.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblDerechosReservados.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblDerechosReservados.Location = New System.Drawing.Point(80, 35)
        Me.lblDerechosReservados.Name = "lblDerechosReservados"
        Me.lblDerechosReservados.Size = New System.Drawing.Size(207, 13)
        Me.lblDerechosReservados.TabIndex = 8
        Me.lblDerechosReservados.Text = "DERECHOSRESERVADOS"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(290, 35)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(46, 13)
        Me.LinkLabel1.TabIndex = 9
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Generar"
        Me.LinkLabel1.Visible = False
        '
        'xLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(336, 174)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblDerechosReservados)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.txtContraseña)
        Me.Controls.Add(Me.lblContraseña)
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.txtUsuario)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.pnlSup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.LookAndFeel.SkinName = "Sharp"
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "xLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Iniciar sesión"
        CType(Me.pnlSup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSup.ResumeLayout(False)
        CType(Me.txtUsuario.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContraseña.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlSup As DevExpress.XtraEditors.PanelControl
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents txtUsuario As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblUsuario As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblContraseña As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtContraseña As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnAceptar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancelar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblTituloSup As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDerechosReservados As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

End Class
End Namespace
