Namespace Forms
Partial Public Class Agenda
    Inherits System.Windows.Forms.Form

    'Dispose invalida el método Dispose de la clase base para limpiar el código de administración de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Método necesario para que funcione el diseñador.
    ''' No se puede modificar
    ''' el contenido de este método con el editor de código.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Agenda))
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.txtObservacion = New System.Windows.Forms.TextBox
        Me.txtTelefono2 = New System.Windows.Forms.TextBox
        Me.txtTelefono1 = New System.Windows.Forms.TextBox
        Me.txtDireccion = New System.Windows.Forms.TextBox
        Me.txtCiudad = New System.Windows.Forms.TextBox
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.txtCodigo = New System.Windows.Forms.TextBox
        Me.lblContacto = New System.Windows.Forms.Label
        Me.lblObservacion = New System.Windows.Forms.Label
        Me.lblFax = New System.Windows.Forms.Label
        Me.lblTelefono2 = New System.Windows.Forms.Label
        Me.lblTelefono1 = New System.Windows.Forms.Label
        Me.lblDireccion = New System.Windows.Forms.Label
        Me.lblCiudad = New System.Windows.Forms.Label
        Me.pnlbotones = New System.Windows.Forms.Panel
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnEliminar = New System.Windows.Forms.Button
        Me.btnGrabar = New System.Windows.Forms.Button
        Me.stbnotificacion = New System.Windows.Forms.StatusBar
        Me.miInfo = New System.Windows.Forms.StatusBarPanel
        Me.mpFiller_ = New System.Windows.Forms.StatusBarPanel
        Me.txtMail = New System.Windows.Forms.TextBox
        Me.Labell10 = New System.Windows.Forms.Label
        Me.pnlMain.SuspendLayout()
        Me.pnlbotones.SuspendLayout()
        CType(Me.miInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mpFiller_, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain.Controls.Add(Me.txtMail)
        Me.pnlMain.Controls.Add(Me.Labell10)
        Me.pnlMain.Controls.Add(Me.txtObservacion)
        Me.pnlMain.Controls.Add(Me.txtTelefono2)
        Me.pnlMain.Controls.Add(Me.txtTelefono1)
        Me.pnlMain.Controls.Add(Me.txtDireccion)
        Me.pnlMain.Controls.Add(Me.txtCiudad)
        Me.pnlMain.Controls.Add(Me.txtNombre)
        Me.pnlMain.Controls.Add(Me.txtCodigo)
        Me.pnlMain.Controls.Add(Me.lblContacto)
        Me.pnlMain.Controls.Add(Me.lblObservacion)
        Me.pnlMain.Controls.Add(Me.lblFax)
        Me.pnlMain.Controls.Add(Me.lblTelefono2)
        Me.pnlMain.Controls.Add(Me.lblTelefono1)
        Me.pnlMain.Controls.Add(Me.lblDireccion)
        Me.pnlMain.Controls.Add(Me.lblCiudad)
        Me.pnlMain.Location = New System.Drawing.Point(8, 8)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(488, 280)
        Me.pnlMain.TabIndex = 0
        '
        'txtObservacion
        '
        Me.txtObservacion.AcceptsReturn = True
        Me.txtObservacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObservacion.Location = New System.Drawing.Point(16, 208)
        Me.txtObservacion.MaxLength = 500
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacion.Size = New System.Drawing.Size(456, 56)
        Me.txtObservacion.TabIndex = 7
        Me.txtObservacion.Text = ""
        '
        'txtTelefono2
        '
        Me.txtTelefono2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTelefono2.Location = New System.Drawing.Point(112, 136)
        Me.txtTelefono2.MaxLength = 13
        Me.txtTelefono2.Name = "txtTelefono2"
        Me.txtTelefono2.Size = New System.Drawing.Size(96, 21)
        Me.txtTelefono2.TabIndex = 5
        Me.txtTelefono2.Text = ""
        '
        'txtTelefono1
        '
        Me.txtTelefono1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTelefono1.Location = New System.Drawing.Point(112, 112)
        Me.txtTelefono1.MaxLength = 13
        Me.txtTelefono1.Name = "txtTelefono1"
        Me.txtTelefono1.Size = New System.Drawing.Size(96, 21)
        Me.txtTelefono1.TabIndex = 4
        Me.txtTelefono1.Text = ""
        '
        'txtDireccion
        '
        Me.txtDireccion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDireccion.Location = New System.Drawing.Point(112, 88)
        Me.txtDireccion.MaxLength = 13
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(96, 21)
        Me.txtDireccion.TabIndex = 3
        Me.txtDireccion.Text = ""
        '
        'txtCiudad
        '
        Me.txtCiudad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCiudad.Location = New System.Drawing.Point(112, 64)
        Me.txtCiudad.MaxLength = 25
        Me.txtCiudad.Name = "txtCiudad"
        Me.txtCiudad.Size = New System.Drawing.Size(192, 21)
        Me.txtCiudad.TabIndex = 2
        Me.txtCiudad.Text = ""
        '
        'txtNombre
        '
        Me.txtNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombre.Location = New System.Drawing.Point(112, 40)
        Me.txtNombre.MaxLength = 50
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(328, 21)
        Me.txtNombre.TabIndex = 1
        Me.txtNombre.Text = ""
        '
        'txtCodigo
        '
        Me.txtCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigo.Location = New System.Drawing.Point(112, 16)
        Me.txtCodigo.MaxLength = 50
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(328, 21)
        Me.txtCodigo.TabIndex = 0
        Me.txtCodigo.Text = ""
        '
        'lblContacto
        '
        Me.lblContacto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContacto.Location = New System.Drawing.Point(16, 136)
        Me.lblContacto.Name = "lblContacto"
        Me.lblContacto.Size = New System.Drawing.Size(72, 16)
        Me.lblContacto.TabIndex = 6
        Me.lblContacto.Text = "Contacto:"
        '
        'lblObservacion
        '
        Me.lblObservacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObservacion.Location = New System.Drawing.Point(16, 187)
        Me.lblObservacion.Name = "lblObservacion"
        Me.lblObservacion.Size = New System.Drawing.Size(96, 16)
        Me.lblObservacion.TabIndex = 5
        Me.lblObservacion.Text = "Observacion:"
        '
        'lblFax
        '
        Me.lblFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFax.Location = New System.Drawing.Point(16, 112)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(72, 16)
        Me.lblFax.TabIndex = 4
        Me.lblFax.Text = "Fax:"
        '
        'lblTelefono2
        '
        Me.lblTelefono2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTelefono2.Location = New System.Drawing.Point(16, 88)
        Me.lblTelefono2.Name = "lblTelefono2"
        Me.lblTelefono2.Size = New System.Drawing.Size(72, 16)
        Me.lblTelefono2.TabIndex = 3
        Me.lblTelefono2.Text = "Telefono 2:"
        '
        'lblTelefono1
        '
        Me.lblTelefono1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTelefono1.Location = New System.Drawing.Point(16, 64)
        Me.lblTelefono1.Name = "lblTelefono1"
        Me.lblTelefono1.Size = New System.Drawing.Size(72, 16)
        Me.lblTelefono1.TabIndex = 2
        Me.lblTelefono1.Text = "Telefono 1:"
        '
        'lblDireccion
        '
        Me.lblDireccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDireccion.Location = New System.Drawing.Point(16, 40)
        Me.lblDireccion.Name = "lblDireccion"
        Me.lblDireccion.Size = New System.Drawing.Size(104, 16)
        Me.lblDireccion.TabIndex = 1
        Me.lblDireccion.Text = "Dirección:"
        '
        'lblCiudad
        '
        Me.lblCiudad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCiudad.Location = New System.Drawing.Point(16, 16)
        Me.lblCiudad.Name = "lblCiudad"
        Me.lblCiudad.Size = New System.Drawing.Size(72, 16)
        Me.lblCiudad.TabIndex = 0
        Me.lblCiudad.Text = "Ciudad:"
        '
        'pnlbotones
        '
        Me.pnlbotones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlbotones.Controls.Add(Me.btnCancelar)
        Me.pnlbotones.Controls.Add(Me.btnEliminar)
        Me.pnlbotones.Controls.Add(Me.btnGrabar)
        Me.pnlbotones.Location = New System.Drawing.Point(224, 296)
        Me.pnlbotones.Name = "pnlbotones"
        Me.pnlbotones.Size = New System.Drawing.Size(272, 40)
        Me.pnlbotones.TabIndex = 1
        '
        'btnCancelar
        '
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(185, 8)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 24)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "&Cancelar"
        '
        'btnEliminar
        '
        Me.btnEliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.Location = New System.Drawing.Point(99, 8)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(80, 24)
        Me.btnEliminar.TabIndex = 1
        Me.btnEliminar.Text = "&Eliminar"
        '
        'btnGrabar
        '
        Me.btnGrabar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrabar.Location = New System.Drawing.Point(11, 8)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(80, 24)
        Me.btnGrabar.TabIndex = 0
        Me.btnGrabar.Text = "&Grabar"
        '
        'stbnotificacion
        '
        Me.stbnotificacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stbnotificacion.Location = New System.Drawing.Point(0, 342)
        Me.stbnotificacion.Name = "stbnotificacion"
        Me.stbnotificacion.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.miInfo, Me.mpFiller_})
        Me.stbnotificacion.ShowPanels = True
        Me.stbnotificacion.Size = New System.Drawing.Size(504, 24)
        Me.stbnotificacion.SizingGrip = False
        Me.stbnotificacion.TabIndex = 2
        '
        'miInfo
        '
        Me.miInfo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.miInfo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.miInfo.Text = "Información"
        Me.miInfo.Width = 142
        '
        'mpFiller_
        '
        Me.mpFiller_.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.mpFiller_.Width = 362
        '
        'txtMail
        '
        Me.txtMail.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMail.Location = New System.Drawing.Point(111, 160)
        Me.txtMail.MaxLength = 200
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(328, 21)
        Me.txtMail.TabIndex = 6
        Me.txtMail.Text = ""
        '
        'Labell10
        '
        Me.Labell10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labell10.Location = New System.Drawing.Point(16, 162)
        Me.Labell10.Name = "Labell10"
        Me.Labell10.Size = New System.Drawing.Size(72, 16)
        Me.Labell10.TabIndex = 7
        Me.Labell10.Text = "Mail:"
        '
        'Agenda
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(504, 366)
        Me.Controls.Add(Me.stbnotificacion)
        Me.Controls.Add(Me.pnlbotones)
        Me.Controls.Add(Me.pnlMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Agenda"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Agenda"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlbotones.ResumeLayout(False)
        CType(Me.miInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mpFiller_, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblCiudad As System.Windows.Forms.Label
    Friend WithEvents lblDireccion As System.Windows.Forms.Label
    Friend WithEvents lblTelefono1 As System.Windows.Forms.Label
    Friend WithEvents lblTelefono2 As System.Windows.Forms.Label
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents lblObservacion As System.Windows.Forms.Label
    Friend WithEvents lblContacto As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents txtCiudad As System.Windows.Forms.TextBox
    Friend WithEvents txtDireccion As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefono1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefono2 As System.Windows.Forms.TextBox
    Friend WithEvents pnlbotones As System.Windows.Forms.Panel
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents btnGrabar As System.Windows.Forms.Button
    Friend WithEvents miInfo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mpFiller_ As System.Windows.Forms.StatusBarPanel
    Friend WithEvents stbnotificacion As System.Windows.Forms.StatusBar
    Friend WithEvents txtObservacion As System.Windows.Forms.TextBox
    Friend WithEvents Labell10 As System.Windows.Forms.Label
    Friend WithEvents txtMail As System.Windows.Forms.TextBox

End Class
End Namespace
