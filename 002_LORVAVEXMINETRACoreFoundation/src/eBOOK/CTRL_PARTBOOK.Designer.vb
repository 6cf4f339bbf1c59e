Namespace eBook
Partial Class CTRL_PARTBOOK
	Inherits System.Windows.Forms.UserControl

	'Control requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer

	'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
	'Se puede modificar utilizando el Diseñador de Windows Forms.  
	'No lo modifique con el editor de código.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then components.Dispose()
		MyBase.Dispose(disposing)
	End Sub
	Public WithEvents lblPrompt As System.Windows.Forms.Label
	Public WithEvents txtSeleccion As System.Windows.Forms.TextBox
	Public WithEvents prilazaPreguntar As System.Windows.Forms.CheckBox
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.lblPrompt = New System.Windows.Forms.Label
		Me.txtSeleccion = New System.Windows.Forms.TextBox
		Me.prilazaPreguntar = New System.Windows.Forms.CheckBox
		Me.SuspendLayout()
		'
		'lblPrompt
		'
		Me.lblPrompt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPrompt.Location = New System.Drawing.Point(8, 8)
		Me.lblPrompt.Name = "lblPrompt"
		Me.lblPrompt.Size = New System.Drawing.Size(136, 16)
		Me.lblPrompt.TabIndex = 0
		Me.lblPrompt.Text = "lblPrompt"
		'
		'txtSeleccion
		'
		Me.txtSeleccion.Location = New System.Drawing.Point(152, 8)
		Me.txtSeleccion.Name = "txtSeleccion"
		Me.txtSeleccion.Size = New System.Drawing.Size(176, 20)
		Me.txtSeleccion.TabIndex = 1
		Me.txtSeleccion.Text = ""
		Me.txtSeleccion.Visible = False
		'
		'prilazaPreguntar
		'
		Me.prilazaPreguntar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.prilazaPreguntar.Location = New System.Drawing.Point(160, 8)
		Me.prilazaPreguntar.Name = "prilazaPreguntar"
		Me.prilazaPreguntar.Size = New System.Drawing.Size(144, 16)
		Me.prilazaPreguntar.TabIndex = 2
		Me.prilazaPreguntar.Text = "Incluir esta pregunta"
		'
		'CTRL_PARTBOOK
		'
		Me.Controls.Add(Me.prilazaPreguntar)
		Me.Controls.Add(Me.txtSeleccion)
		Me.Controls.Add(Me.lblPrompt)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Name = "CTRL_PARTBOOK"
		Me.Size = New System.Drawing.Size(336, 32)
		Me.ResumeLayout(False)

	End Sub

End Class
End Namespace
