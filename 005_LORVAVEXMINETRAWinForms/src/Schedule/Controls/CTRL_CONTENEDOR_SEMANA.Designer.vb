Namespace Schedule.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_CONTENEDOR_SEMANA
    Inherits System.Windows.Forms.UserControl

    'UserControl remplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PNL_DIASDESEMANA As System.Windows.Forms.Panel
	Friend WithEvents PnlSemana2 As Panel
	Friend WithEvents PnlSemana1 As Panel
	Friend WithEvents Panel5 As Panel
	Friend WithEvents Panel6 As Panel
	Friend WithEvents Panel7 As Panel
	Friend WithEvents Panel4 As Panel
	Friend WithEvents Panel1 As Panel
	Friend WithEvents Panel2 As Panel
	'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
	'Se puede modificar usando el Diseñador de Windows Forms.  
	'No lo modifique con el editor de código.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.PNL_DIASDESEMANA = New System.Windows.Forms.Panel()
		Me.Panel5 = New System.Windows.Forms.Panel()
		Me.PnlSemana1 = New System.Windows.Forms.Panel()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.PnlSemana2 = New System.Windows.Forms.Panel()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.Panel4 = New System.Windows.Forms.Panel()
		Me.Panel7 = New System.Windows.Forms.Panel()
		Me.Panel6 = New System.Windows.Forms.Panel()
		Me.PNL_DIASDESEMANA.SuspendLayout()
		Me.PnlSemana2.SuspendLayout()
		Me.SuspendLayout()
		'
		'PNL_DIASDESEMANA
		'
		Me.PNL_DIASDESEMANA.BackColor = System.Drawing.Color.RosyBrown
		Me.PNL_DIASDESEMANA.Controls.Add(Me.Panel5)
		Me.PNL_DIASDESEMANA.Controls.Add(Me.PnlSemana1)
		Me.PNL_DIASDESEMANA.Controls.Add(Me.Panel2)
		Me.PNL_DIASDESEMANA.Dock = System.Windows.Forms.DockStyle.Left
		Me.PNL_DIASDESEMANA.Location = New System.Drawing.Point(0, 0)
		Me.PNL_DIASDESEMANA.Name = "PNL_DIASDESEMANA"
		Me.PNL_DIASDESEMANA.Size = New System.Drawing.Size(352, 360)
		Me.PNL_DIASDESEMANA.TabIndex = 0
		'
		'Panel5
		'
		Me.Panel5.BackColor = System.Drawing.Color.Silver
		Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel5.Location = New System.Drawing.Point(0, 240)
		Me.Panel5.Name = "Panel5"
		Me.Panel5.Size = New System.Drawing.Size(352, 120)
		Me.Panel5.TabIndex = 2
		'
		'PnlSemana1
		'
		Me.PnlSemana1.BackColor = System.Drawing.Color.Silver
		Me.PnlSemana1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PnlSemana1.Dock = System.Windows.Forms.DockStyle.Top
		Me.PnlSemana1.Location = New System.Drawing.Point(0, 120)
		Me.PnlSemana1.Name = "PnlSemana1"
		Me.PnlSemana1.Size = New System.Drawing.Size(352, 120)
		Me.PnlSemana1.TabIndex = 1
		'
		'Panel2
		'
		Me.Panel2.BackColor = System.Drawing.Color.Silver
		Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel2.Location = New System.Drawing.Point(0, 0)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(352, 120)
		Me.Panel2.TabIndex = 0
		'
		'PnlSemana2
		'
		Me.PnlSemana2.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.PnlSemana2.Controls.Add(Me.Panel1)
		Me.PnlSemana2.Controls.Add(Me.Panel4)
		Me.PnlSemana2.Controls.Add(Me.Panel7)
		Me.PnlSemana2.Controls.Add(Me.Panel6)
		Me.PnlSemana2.Dock = System.Windows.Forms.DockStyle.Right
		Me.PnlSemana2.Location = New System.Drawing.Point(352, 0)
		Me.PnlSemana2.Name = "PnlSemana2"
		Me.PnlSemana2.Size = New System.Drawing.Size(352, 360)
		Me.PnlSemana2.TabIndex = 1
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.Silver
		Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel1.Location = New System.Drawing.Point(0, 300)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(352, 60)
		Me.Panel1.TabIndex = 3
		'
		'Panel4
		'
		Me.Panel4.BackColor = System.Drawing.Color.Silver
		Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel4.Location = New System.Drawing.Point(0, 240)
		Me.Panel4.Name = "Panel4"
		Me.Panel4.Size = New System.Drawing.Size(352, 60)
		Me.Panel4.TabIndex = 2
		'
		'Panel7
		'
		Me.Panel7.BackColor = System.Drawing.Color.Silver
		Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel7.Location = New System.Drawing.Point(0, 120)
		Me.Panel7.Name = "Panel7"
		Me.Panel7.Size = New System.Drawing.Size(352, 120)
		Me.Panel7.TabIndex = 1
		'
		'Panel6
		'
		Me.Panel6.BackColor = System.Drawing.Color.Silver
		Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel6.Location = New System.Drawing.Point(0, 0)
		Me.Panel6.Name = "Panel6"
		Me.Panel6.Size = New System.Drawing.Size(352, 120)
		Me.Panel6.TabIndex = 0
		'
		'CTRL_CONTENEDOR_SEMANA
		'
		Me.Controls.Add(Me.PnlSemana2)
		Me.Controls.Add(Me.PNL_DIASDESEMANA)
		Me.Name = "CTRL_CONTENEDOR_SEMANA"
		Me.Size = New System.Drawing.Size(704, 360)
		Me.PNL_DIASDESEMANA.ResumeLayout(False)
		Me.PnlSemana2.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
End Namespace
