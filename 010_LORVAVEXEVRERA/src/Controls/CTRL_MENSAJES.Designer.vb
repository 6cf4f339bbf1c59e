Namespace Controls
Partial Class CTRL_MENSAJES
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Content = New System.Windows.Forms.Panel()
        Me.lblAyuda = New System.Windows.Forms.Label()
        Me.Buttons = New System.Windows.Forms.Panel()
        Me.Logo = New System.Windows.Forms.PictureBox()
        Me.btnAnterior = New System.Windows.Forms.Button()
        Me.btnSiguiente = New System.Windows.Forms.Button()
        Me.MenuBar = New System.Windows.Forms.Panel()
        Me.btnRegresar = New System.Windows.Forms.Button()
        Me.btnRedactar = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnBuscarUsuario = New System.Windows.Forms.Button()
        Me.btnEnviar = New System.Windows.Forms.Button()
        Me.pnDatos = New System.Windows.Forms.Panel()
        Me.cbxUserEmail = New System.Windows.Forms.CheckBox()
        Me.pnMensaje = New System.Windows.Forms.TextBox()
        Me.prilazaConfirmacion = New System.Windows.Forms.CheckBox()
        Me.lblFechaMensaje = New System.Windows.Forms.Label()
        Me.txtOrigen = New System.Windows.Forms.TextBox()
        Me.lblOrigen = New System.Windows.Forms.Label()
        Me.txtNombreOrigen = New System.Windows.Forms.TextBox()
        Me.lblNombreOrigen = New System.Windows.Forms.Label()
        Me.txtNombreDestino = New System.Windows.Forms.TextBox()
        Me.txtDestino = New System.Windows.Forms.TextBox()
        Me.lblDestino = New System.Windows.Forms.Label()
        Me.Content.SuspendLayout()
        Me.Buttons.SuspendLayout()
        Me.MenuBar.SuspendLayout()
        Me.pnDatos.SuspendLayout()
        Me.SuspendLayout()
        '
        'Content
        '
        Me.Content.Controls.Add(Me.lblAyuda)
        Me.Content.Controls.Add(Me.Buttons)
        Me.Content.Controls.Add(Me.MenuBar)
        Me.Content.Controls.Add(Me.pnDatos)
        Me.Content.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Content.Location = New System.Drawing.Point(0, 0)
        Me.Content.Name = "Content"
        Me.Content.Size = New System.Drawing.Size(640, 300)
        Me.Content.TabIndex = 0
        '
        'lblAyuda
        '
        Me.lblAyuda.Location = New System.Drawing.Point(88, 279)
        Me.lblAyuda.Name = "lblAyuda"
        Me.lblAyuda.Size = New System.Drawing.Size(464, 16)
        Me.lblAyuda.TabIndex = 9
        Me.lblAyuda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Buttons
        '
        Me.Buttons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Buttons.Controls.Add(Me.Logo)
        Me.Buttons.Controls.Add(Me.btnAnterior)
        Me.Buttons.Controls.Add(Me.btnSiguiente)
        Me.Buttons.Location = New System.Drawing.Point(0, 232)
        Me.Buttons.Name = "Buttons"
        Me.Buttons.Size = New System.Drawing.Size(136, 40)
        Me.Buttons.TabIndex = 8
        '
        'Logo
        '
        Me.Logo.Location = New System.Drawing.Point(5, 3)
        Me.Logo.Name = "Logo"
        Me.Logo.Size = New System.Drawing.Size(32, 32)
        Me.Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Logo.TabIndex = 2
        Me.Logo.TabStop = False
        '
        'btnAnterior
        '
        Me.btnAnterior.Location = New System.Drawing.Point(40, 8)
        Me.btnAnterior.Name = "btnAnterior"
        Me.btnAnterior.Size = New System.Drawing.Size(40, 24)
        Me.btnAnterior.TabIndex = 1
        Me.btnAnterior.Text = ""
        '
        'btnSiguiente
        '
        Me.btnSiguiente.Location = New System.Drawing.Point(88, 8)
        Me.btnSiguiente.Name = "btnSiguiente"
        Me.btnSiguiente.Size = New System.Drawing.Size(40, 24)
        Me.btnSiguiente.TabIndex = 0
        Me.btnSiguiente.Text = ""
        '
        'MenuBar
        '
        Me.MenuBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MenuBar.Controls.Add(Me.btnRegresar)
        Me.MenuBar.Controls.Add(Me.btnRedactar)
        Me.MenuBar.Controls.Add(Me.btnImprimir)
        Me.MenuBar.Controls.Add(Me.btnBorrar)
        Me.MenuBar.Controls.Add(Me.btnBuscarUsuario)
        Me.MenuBar.Controls.Add(Me.btnEnviar)
        Me.MenuBar.Location = New System.Drawing.Point(144, 232)
        Me.MenuBar.Name = "MenuBar"
        Me.MenuBar.Size = New System.Drawing.Size(496, 40)
        Me.MenuBar.TabIndex = 7
        '
        'btnRegresar
        '
        Me.btnRegresar.Location = New System.Drawing.Point(408, 8)
        Me.btnRegresar.Name = "btnRegresar"
        Me.btnRegresar.Size = New System.Drawing.Size(80, 24)
        Me.btnRegresar.TabIndex = 16
        Me.btnRegresar.Text = ""
        '
        'btnRedactar
        '
        Me.btnRedactar.Location = New System.Drawing.Point(328, 8)
        Me.btnRedactar.Name = "btnRedactar"
        Me.btnRedactar.Size = New System.Drawing.Size(80, 24)
        Me.btnRedactar.TabIndex = 15
        Me.btnRedactar.Text = ""
        '
        'btnImprimir
        '
        Me.btnImprimir.Location = New System.Drawing.Point(248, 8)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(80, 24)
        Me.btnImprimir.TabIndex = 14
        Me.btnImprimir.Text = ""
        '
        'btnBorrar
        '
        Me.btnBorrar.Location = New System.Drawing.Point(168, 8)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(80, 24)
        Me.btnBorrar.TabIndex = 13
        Me.btnBorrar.Text = ""
        '
        'btnBuscarUsuario
        '
        Me.btnBuscarUsuario.Location = New System.Drawing.Point(88, 8)
        Me.btnBuscarUsuario.Name = "btnBuscarUsuario"
        Me.btnBuscarUsuario.Size = New System.Drawing.Size(80, 24)
        Me.btnBuscarUsuario.TabIndex = 12
        Me.btnBuscarUsuario.Text = ""
        '
        'btnEnviar
        '
        Me.btnEnviar.Location = New System.Drawing.Point(8, 8)
        Me.btnEnviar.Name = "btnEnviar"
        Me.btnEnviar.Size = New System.Drawing.Size(80, 24)
        Me.btnEnviar.TabIndex = 11
        Me.btnEnviar.Text = ""
        '
        'pnDatos
        '
        Me.pnDatos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnDatos.Controls.Add(Me.cbxUserEmail)
        Me.pnDatos.Controls.Add(Me.pnMensaje)
        Me.pnDatos.Controls.Add(Me.prilazaConfirmacion)
        Me.pnDatos.Controls.Add(Me.lblFechaMensaje)
        Me.pnDatos.Controls.Add(Me.txtOrigen)
        Me.pnDatos.Controls.Add(Me.lblOrigen)
        Me.pnDatos.Controls.Add(Me.txtNombreOrigen)
        Me.pnDatos.Controls.Add(Me.lblNombreOrigen)
        Me.pnDatos.Controls.Add(Me.txtNombreDestino)
        Me.pnDatos.Controls.Add(Me.txtDestino)
        Me.pnDatos.Controls.Add(Me.lblDestino)
        Me.pnDatos.Location = New System.Drawing.Point(0, 0)
        Me.pnDatos.Name = "pnDatos"
        Me.pnDatos.Size = New System.Drawing.Size(640, 224)
        Me.pnDatos.TabIndex = 6
        '
        'cbxUserEmail
        '
        Me.cbxUserEmail.Location = New System.Drawing.Point(400, 60)
        Me.cbxUserEmail.Name = "cbxUserEmail"
        Me.cbxUserEmail.Size = New System.Drawing.Size(216, 16)
        Me.cbxUserEmail.TabIndex = 6
        Me.cbxUserEmail.Text = ""
        '
        'pnMensaje
        '
        Me.pnMensaje.AcceptsReturn = True
        Me.pnMensaje.Location = New System.Drawing.Point(16, 104)
        Me.pnMensaje.MaxLength = 500
        Me.pnMensaje.Multiline = True
        Me.pnMensaje.Name = "pnMensaje"
        Me.pnMensaje.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.pnMensaje.Size = New System.Drawing.Size(608, 112)
        Me.pnMensaje.TabIndex = 7
        Me.pnMensaje.Text = ""
        '
        'prilazaConfirmacion
        '
        Me.prilazaConfirmacion.Location = New System.Drawing.Point(400, 38)
        Me.prilazaConfirmacion.Name = "prilazaConfirmacion"
        Me.prilazaConfirmacion.Size = New System.Drawing.Size(224, 16)
        Me.prilazaConfirmacion.TabIndex = 5
        Me.prilazaConfirmacion.Text = ""
        '
        'lblFechaMensaje
        '
        Me.lblFechaMensaje.Location = New System.Drawing.Point(100, 82)
        Me.lblFechaMensaje.Name = "lblFechaMensaje"
        Me.lblFechaMensaje.Size = New System.Drawing.Size(224, 16)
        Me.lblFechaMensaje.TabIndex = 12
        Me.lblFechaMensaje.Text = ""
        '
        'txtOrigen
        '
        Me.txtOrigen.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOrigen.Location = New System.Drawing.Point(100, 54)
        Me.txtOrigen.Name = "txtOrigen"
        Me.txtOrigen.Size = New System.Drawing.Size(248, 21)
        Me.txtOrigen.TabIndex = 4
        Me.txtOrigen.TabStop = False
        Me.txtOrigen.Text = ""
        '
        'lblOrigen
        '
        Me.lblOrigen.AutoSize = True
        Me.lblOrigen.Location = New System.Drawing.Point(34, 56)
        Me.lblOrigen.Name = "lblOrigen"
        Me.lblOrigen.Size = New System.Drawing.Size(59, 17)
        Me.lblOrigen.TabIndex = 5
        Me.lblOrigen.Text = ""
        '
        'txtNombreOrigen
        '
        Me.txtNombreOrigen.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreOrigen.Location = New System.Drawing.Point(400, 2)
        Me.txtNombreOrigen.Name = "txtNombreOrigen"
        Me.txtNombreOrigen.Size = New System.Drawing.Size(224, 21)
        Me.txtNombreOrigen.TabIndex = 3
        Me.txtNombreOrigen.Text = ""
        '
        'lblNombreOrigen
        '
        Me.lblNombreOrigen.AutoSize = True
        Me.lblNombreOrigen.Location = New System.Drawing.Point(368, 2)
        Me.lblNombreOrigen.Name = "lblNombreOrigen"
        Me.lblNombreOrigen.Size = New System.Drawing.Size(28, 17)
        Me.lblNombreOrigen.TabIndex = 3
        Me.lblNombreOrigen.Text = ""
        '
        'txtNombreDestino
        '
        Me.txtNombreDestino.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreDestino.Location = New System.Drawing.Point(40, 24)
        Me.txtNombreDestino.Name = "txtNombreDestino"
        Me.txtNombreDestino.Size = New System.Drawing.Size(308, 21)
        Me.txtNombreDestino.TabIndex = 2
        Me.txtNombreDestino.Text = ""
        '
        'txtDestino
        '
        Me.txtDestino.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDestino.Location = New System.Drawing.Point(40, 1)
        Me.txtDestino.Name = "txtDestino"
        Me.txtDestino.Size = New System.Drawing.Size(308, 21)
        Me.txtDestino.TabIndex = 1
        Me.txtDestino.Text = ""
        '
        'lblDestino
        '
        Me.lblDestino.AutoSize = True
        Me.lblDestino.Location = New System.Drawing.Point(16, 3)
        Me.lblDestino.Name = "lblDestino"
        Me.lblDestino.Size = New System.Drawing.Size(21, 17)
        Me.lblDestino.TabIndex = 0
        Me.lblDestino.Text = ""
        '
        'CTRL_MENSAJES
        '
        Me.Controls.Add(Me.Content)
        Me.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CTRL_MENSAJES"
        Me.Size = New System.Drawing.Size(640, 300)
        Me.Content.ResumeLayout(False)
        Me.Buttons.ResumeLayout(False)
        Me.MenuBar.ResumeLayout(False)
        Me.pnDatos.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Content As System.Windows.Forms.Panel
    Friend WithEvents Buttons As System.Windows.Forms.Panel
    Friend WithEvents Logo As System.Windows.Forms.PictureBox
    Friend WithEvents btnAnterior As System.Windows.Forms.Button
    Friend WithEvents btnSiguiente As System.Windows.Forms.Button
    Friend WithEvents MenuBar As System.Windows.Forms.Panel
    Friend WithEvents btnRedactar As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents btnBuscarUsuario As System.Windows.Forms.Button
    Friend WithEvents btnEnviar As System.Windows.Forms.Button
    Friend WithEvents pnDatos As System.Windows.Forms.Panel
    Friend WithEvents prilazaConfirmacion As System.Windows.Forms.CheckBox
    Friend WithEvents lblFechaMensaje As System.Windows.Forms.Label
    Friend WithEvents txtOrigen As System.Windows.Forms.TextBox
    Friend WithEvents lblOrigen As System.Windows.Forms.Label
    Friend WithEvents txtNombreOrigen As System.Windows.Forms.TextBox
    Friend WithEvents lblNombreOrigen As System.Windows.Forms.Label
    Friend WithEvents txtNombreDestino As System.Windows.Forms.TextBox
    Friend WithEvents txtDestino As System.Windows.Forms.TextBox
    Friend WithEvents lblDestino As System.Windows.Forms.Label
    Friend WithEvents pnMensaje As System.Windows.Forms.TextBox
    Friend WithEvents btnRegresar As System.Windows.Forms.Button
    Friend WithEvents cbxUserEmail As System.Windows.Forms.CheckBox
    Friend WithEvents lblAyuda As System.Windows.Forms.Label
End Class
End Namespace
