Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopiarTablero
#Region "Windows Form Designer generated code "

	'Form reemplaza a Dispose para limpiar la lista de componentes.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (dg Is Nothing) Then
				dg.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Requerido por el Diseñador de Windows Forms
	Private dg As System.ComponentModel.IContainer

	'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
	'Puede modificarse utilizando el Diseñador de Windows Forms. 
	'No lo modifique con el editor de código.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCopiarTablero))
		Me.lblNombreNew = New System.Windows.Forms.Label()
		Me.lblDescripcionNew = New System.Windows.Forms.Label()
		Me.txtNombreTablero = New System.Windows.Forms.TextBox()
		Me.txtDescripcion = New System.Windows.Forms.TextBox()
		Me.btnConfirmar = New System.Windows.Forms.Button()
		Me.pnlPantalla.SuspendLayout()
		CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grpBotones.SuspendLayout()
		Me.grpAreaTrabajo.SuspendLayout()
		CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'lblTitulo
		'
		Me.lblTitulo.Name = "lblTitulo"
		Me.lblTitulo.Size = New System.Drawing.Size(432, 30)
		Me.lblTitulo.Text = "Copia de una tablero existente"
		'
		'btnCancelar
		'
		Me.btnCancelar.Location = New System.Drawing.Point(322, 16)
		Me.btnCancelar.Name = "btnCancelar"
		'
		'StaBar
		'
		Me.StaBar.Location = New System.Drawing.Point(0, 228)
		Me.StaBar.Name = "StaBar"
		Me.StaBar.Size = New System.Drawing.Size(448, 24)
		'
		'pnlPantalla
		'
		Me.pnlPantalla.Name = "pnlPantalla"
		Me.pnlPantalla.Size = New System.Drawing.Size(434, 220)
		'
		'StbpnlMensaje
		'
		Me.StbpnlMensaje.Width = 282
		'
		'grpBotones
		'
		Me.grpBotones.Controls.Add(Me.btnConfirmar)
		Me.grpBotones.Location = New System.Drawing.Point(0, 164)
		Me.grpBotones.Name = "grpBotones"
		Me.grpBotones.Size = New System.Drawing.Size(434, 56)
		Me.grpBotones.Controls.SetChildIndex(Me.btnConfirmar, 0)
		Me.grpBotones.Controls.SetChildIndex(Me.btnCancelar, 0)
		'
		'grpAreaTrabajo
		'
		Me.grpAreaTrabajo.Controls.Add(Me.txtDescripcion)
		Me.grpAreaTrabajo.Controls.Add(Me.txtNombreTablero)
		Me.grpAreaTrabajo.Controls.Add(Me.lblDescripcionNew)
		Me.grpAreaTrabajo.Controls.Add(Me.lblNombreNew)
		Me.grpAreaTrabajo.Name = "grpAreaTrabajo"
		Me.grpAreaTrabajo.Size = New System.Drawing.Size(434, 132)
		'
		'lblNombreNew
		'
		Me.lblNombreNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNombreNew.Location = New System.Drawing.Point(24, 32)
		Me.lblNombreNew.Name = "lblNombreNew"
		Me.lblNombreNew.Size = New System.Drawing.Size(152, 16)
		Me.lblNombreNew.TabIndex = 0
		Me.lblNombreNew.Text = "Nombre Nuevo:"
		'
		'lblDescripcionNew
		'
		Me.lblDescripcionNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDescripcionNew.Location = New System.Drawing.Point(24, 64)
		Me.lblDescripcionNew.Name = "lblDescripcionNew"
		Me.lblDescripcionNew.Size = New System.Drawing.Size(152, 16)
		Me.lblDescripcionNew.TabIndex = 1
		Me.lblDescripcionNew.Text = "Descripción Nueva:"
		'
		'txtNombreTablero
		'
		Me.txtNombreTablero.Location = New System.Drawing.Point(176, 32)
		Me.txtNombreTablero.MaxLength = 20
		Me.txtNombreTablero.Name = "txtNombreTablero"
		Me.txtNombreTablero.Size = New System.Drawing.Size(216, 20)
		Me.txtNombreTablero.TabIndex = 2
		Me.txtNombreTablero.Text = ""
		'
		'txtDescripcion
		'
		Me.txtDescripcion.Location = New System.Drawing.Point(176, 64)
		Me.txtDescripcion.MaxLength = 50
		Me.txtDescripcion.Name = "txtDescripcion"
		Me.txtDescripcion.Size = New System.Drawing.Size(216, 20)
		Me.txtDescripcion.TabIndex = 3
		Me.txtDescripcion.Text = ""
		'
		'btnConfirmar
		'
		Me.btnConfirmar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnConfirmar.Image = CType(resources.GetObject("btnConfirmar.Image"), System.Drawing.Image)
		Me.btnConfirmar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnConfirmar.Location = New System.Drawing.Point(208, 16)
		Me.btnConfirmar.Name = "btnConfirmar"
		Me.btnConfirmar.Size = New System.Drawing.Size(104, 32)
		Me.btnConfirmar.TabIndex = 1
		Me.btnConfirmar.Text = "&Confirmar"
		'
		'frmCopiarTablero
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(448, 252)
		Me.Name = "frmCopiarTablero"
		Me.pnlPantalla.ResumeLayout(False)
		CType(Me.StbpnlMensaje, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grpBotones.ResumeLayout(False)
		Me.grpAreaTrabajo.ResumeLayout(False)
		CType(Me.StbpnlEstatus, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region

	Friend WithEvents lblNombreNew As System.Windows.Forms.Label
	Friend WithEvents lblDescripcionNew As System.Windows.Forms.Label
	Friend WithEvents txtNombreTablero As System.Windows.Forms.TextBox
	Friend WithEvents btnConfirmar As System.Windows.Forms.Button
	Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
End Class
End Namespace
