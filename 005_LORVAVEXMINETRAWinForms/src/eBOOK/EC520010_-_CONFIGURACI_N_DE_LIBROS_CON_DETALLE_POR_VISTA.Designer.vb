Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC520010
    Inherits LORVAVEX.EVRERA.Forms.Generic.FRM_EBook_Grl1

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

    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents lblVista As System.Windows.Forms.Label
    Friend WithEvents txtVista As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(EC520010))
        Me.lblCodigo = New System.Windows.Forms.Label
        Me.txtCodigo = New System.Windows.Forms.TextBox
        Me.txtDescripcion = New System.Windows.Forms.TextBox
        Me.lblDescripcion = New System.Windows.Forms.Label
        Me.txtVista = New System.Windows.Forms.TextBox
        Me.lblVista = New System.Windows.Forms.Label
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.pnlPantalla.SuspendLayout()
        Me.grpBotones.SuspendLayout()
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAreaTrabajo.SuspendLayout()
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StaBar
        '
        Me.StaBar.Location = New System.Drawing.Point(0, 252)
        Me.StaBar.Name = ""
        Me.StaBar.Size = New System.Drawing.Size(456, 24)
        '
        'btnCancelar
        '
        Me.btnCancelar.CausesValidation = False
        Me.btnCancelar.Location = New System.Drawing.Point(330, 16)
        Me.btnCancelar.Name = ""
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Name = ""
        Me.pnlPantalla.Size = New System.Drawing.Size(442, 244)
        '
        'grpBotones
        '
        Me.grpBotones.Controls.Add(Me.btnAceptar)
        Me.grpBotones.Location = New System.Drawing.Point(0, 188)
        Me.grpBotones.Name = ""
        Me.grpBotones.Size = New System.Drawing.Size(442, 56)
        Me.grpBotones.Controls.SetChildIndex(Me.btnAceptar, 0)
        Me.grpBotones.Controls.SetChildIndex(Me.btnCancelar, 0)
        '
        'lblTitulo
        '
        Me.lblTitulo.Name = ""
        Me.lblTitulo.Size = New System.Drawing.Size(440, 30)
        Me.lblTitulo.Text = ""
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Controls.Add(Me.txtVista)
        Me.grpAreaTrabajo.Controls.Add(Me.lblVista)
        Me.grpAreaTrabajo.Controls.Add(Me.txtDescripcion)
        Me.grpAreaTrabajo.Controls.Add(Me.lblDescripcion)
        Me.grpAreaTrabajo.Controls.Add(Me.txtCodigo)
        Me.grpAreaTrabajo.Controls.Add(Me.lblCodigo)
        Me.grpAreaTrabajo.Name = ""
        Me.grpAreaTrabajo.Size = New System.Drawing.Size(442, 156)
        '
        'StbpnlMensaje
        '
        Me.StbpnlMensaje.Width = 290
        '
        'lblCodigo
        '
        Me.lblCodigo.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodigo.Location = New System.Drawing.Point(56, 32)
        Me.lblCodigo.Name = ""
        Me.lblCodigo.Size = New System.Drawing.Size(144, 16)
        Me.lblCodigo.TabIndex = 0
        Me.lblCodigo.Text = ""
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(184, 32)
        Me.txtCodigo.MaxLength = 50
        Me.txtCodigo.Name = ""
        Me.txtCodigo.Size = New System.Drawing.Size(192, 20)
        Me.txtCodigo.TabIndex = 1
        Me.txtCodigo.Text = ""
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(184, 64)
        Me.txtDescripcion.MaxLength = 50
        Me.txtDescripcion.Name = ""
        Me.txtDescripcion.Size = New System.Drawing.Size(192, 20)
        Me.txtDescripcion.TabIndex = 3
        Me.txtDescripcion.Text = ""
        '
        'lblDescripcion
        '
        Me.lblDescripcion.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcion.Location = New System.Drawing.Point(80, 64)
        Me.lblDescripcion.Name = ""
        Me.lblDescripcion.Size = New System.Drawing.Size(144, 16)
        Me.lblDescripcion.TabIndex = 2
        Me.lblDescripcion.Text = ""
        '
        'txtVista
        '
        Me.txtVista.Location = New System.Drawing.Point(184, 96)
        Me.txtVista.MaxLength = 50
        Me.txtVista.Name = ""
        Me.txtVista.Size = New System.Drawing.Size(192, 20)
        Me.txtVista.TabIndex = 5
        Me.txtVista.Text = ""
        '
        'lblVista
        '
        Me.lblVista.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVista.Location = New System.Drawing.Point(80, 96)
        Me.lblVista.Name = ""
        Me.lblVista.Size = New System.Drawing.Size(144, 16)
        Me.lblVista.TabIndex = 4
        Me.lblVista.Text = ""
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(216, 16)
        Me.btnAceptar.Name = ""
        Me.btnAceptar.Size = New System.Drawing.Size(104, 32)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = ""
        '
        'EC520010
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(456, 276)
        Me.Name = ""
        Me.pnlPantalla.ResumeLayout(False)
        Me.grpBotones.ResumeLayout(False)
        CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAreaTrabajo.ResumeLayout(False)
        CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
