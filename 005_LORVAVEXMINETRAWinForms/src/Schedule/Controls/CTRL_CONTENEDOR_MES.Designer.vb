Imports LORVAVEX.MINETRA.WinForms.Schedule.Controls

Namespace Schedule.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_CONTENEDOR_MES
    Inherits System.Windows.Forms.UserControl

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

    Friend WithEvents Panel_diam As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_diasSemana As System.Windows.Forms.Panel
    Friend WithEvents lbl_diaDeLaSemana_7 As System.Windows.Forms.Label
    Friend WithEvents lbl_diaDeLaSemana_6 As System.Windows.Forms.Label
    Friend WithEvents lbl_diaDeLaSemana_5 As System.Windows.Forms.Label
    Friend WithEvents lbl_diaDeLaSemana_4 As System.Windows.Forms.Label
    Friend WithEvents lbl_diaDeLaSemana_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_diaDeLaSemana_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_diaDeLaSemana_1 As System.Windows.Forms.Label

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel_diam = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel_diasSemana = New System.Windows.Forms.Panel()
        Me.lbl_diaDeLaSemana_7 = New System.Windows.Forms.Label()
        Me.lbl_diaDeLaSemana_6 = New System.Windows.Forms.Label()
        Me.lbl_diaDeLaSemana_5 = New System.Windows.Forms.Label()
        Me.lbl_diaDeLaSemana_4 = New System.Windows.Forms.Label()
        Me.lbl_diaDeLaSemana_3 = New System.Windows.Forms.Label()
        Me.lbl_diaDeLaSemana_2 = New System.Windows.Forms.Label()
        Me.lbl_diaDeLaSemana_1 = New System.Windows.Forms.Label()
        Me.Panel_diam.SuspendLayout()
        Me.Panel_diasSemana.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_diam
        '
        Me.Panel_diam.BackColor = System.Drawing.Color.Silver
        Me.Panel_diam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_diam.Controls.Add(Me.Panel7)
        Me.Panel_diam.Controls.Add(Me.Panel6)
        Me.Panel_diam.Controls.Add(Me.Panel5)
        Me.Panel_diam.Controls.Add(Me.Panel4)
        Me.Panel_diam.Controls.Add(Me.Panel3)
        Me.Panel_diam.Controls.Add(Me.Panel2)
        Me.Panel_diam.Controls.Add(Me.Panel1)
        Me.Panel_diam.Location = New System.Drawing.Point(0, 24)
        Me.Panel_diam.Name = "Panel_diam"
        Me.Panel_diam.Size = New System.Drawing.Size(704, 360)
        Me.Panel_diam.TabIndex = 1
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Silver
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(600, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(100, 358)
        Me.Panel7.TabIndex = 6
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Silver
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(500, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(100, 358)
        Me.Panel6.TabIndex = 5
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Silver
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(400, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(100, 358)
        Me.Panel5.TabIndex = 4
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Silver
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(300, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(100, 358)
        Me.Panel4.TabIndex = 3
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(200, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(100, 358)
        Me.Panel3.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(100, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(100, 358)
        Me.Panel2.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(100, 358)
        Me.Panel1.TabIndex = 0
        '
        'Panel_diasSemana
        '
        Me.Panel_diasSemana.BackColor = System.Drawing.Color.Silver
        Me.Panel_diasSemana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_diasSemana.Controls.Add(Me.lbl_diaDeLaSemana_7)
        Me.Panel_diasSemana.Controls.Add(Me.lbl_diaDeLaSemana_6)
        Me.Panel_diasSemana.Controls.Add(Me.lbl_diaDeLaSemana_5)
        Me.Panel_diasSemana.Controls.Add(Me.lbl_diaDeLaSemana_4)
        Me.Panel_diasSemana.Controls.Add(Me.lbl_diaDeLaSemana_3)
        Me.Panel_diasSemana.Controls.Add(Me.lbl_diaDeLaSemana_2)
        Me.Panel_diasSemana.Controls.Add(Me.lbl_diaDeLaSemana_1)
        Me.Panel_diasSemana.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_diasSemana.Location = New System.Drawing.Point(0, 0)
        Me.Panel_diasSemana.Name = "Panel_diasSemana"
        Me.Panel_diasSemana.Size = New System.Drawing.Size(704, 24)
        Me.Panel_diasSemana.TabIndex = 8
        '
        'lbl_diaDeLaSemana_7
        '
        Me.lbl_diaDeLaSemana_7.BackColor = System.Drawing.Color.Blue
        Me.lbl_diaDeLaSemana_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_diaDeLaSemana_7.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_diaDeLaSemana_7.ForeColor = System.Drawing.Color.White
        Me.lbl_diaDeLaSemana_7.Location = New System.Drawing.Point(600, 0)
        Me.lbl_diaDeLaSemana_7.Name = "lbl_diaDeLaSemana_7"
        Me.lbl_diaDeLaSemana_7.Size = New System.Drawing.Size(100, 22)
        Me.lbl_diaDeLaSemana_7.TabIndex = 6
        Me.lbl_diaDeLaSemana_7.Text = "Domingo"
        Me.lbl_diaDeLaSemana_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_diaDeLaSemana_6
        '
        Me.lbl_diaDeLaSemana_6.BackColor = System.Drawing.Color.Blue
        Me.lbl_diaDeLaSemana_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_diaDeLaSemana_6.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_diaDeLaSemana_6.ForeColor = System.Drawing.Color.White
        Me.lbl_diaDeLaSemana_6.Location = New System.Drawing.Point(500, 0)
        Me.lbl_diaDeLaSemana_6.Name = "lbl_diaDeLaSemana_6"
        Me.lbl_diaDeLaSemana_6.Size = New System.Drawing.Size(100, 22)
        Me.lbl_diaDeLaSemana_6.TabIndex = 5
        Me.lbl_diaDeLaSemana_6.Text = "Sabado"
        Me.lbl_diaDeLaSemana_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_diaDeLaSemana_5
        '
        Me.lbl_diaDeLaSemana_5.BackColor = System.Drawing.Color.Blue
        Me.lbl_diaDeLaSemana_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_diaDeLaSemana_5.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_diaDeLaSemana_5.ForeColor = System.Drawing.Color.White
        Me.lbl_diaDeLaSemana_5.Location = New System.Drawing.Point(400, 0)
        Me.lbl_diaDeLaSemana_5.Name = "lbl_diaDeLaSemana_5"
        Me.lbl_diaDeLaSemana_5.Size = New System.Drawing.Size(100, 22)
        Me.lbl_diaDeLaSemana_5.TabIndex = 4
        Me.lbl_diaDeLaSemana_5.Text = "Viernes"
        Me.lbl_diaDeLaSemana_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_diaDeLaSemana_4
        '
        Me.lbl_diaDeLaSemana_4.BackColor = System.Drawing.Color.Blue
        Me.lbl_diaDeLaSemana_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_diaDeLaSemana_4.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_diaDeLaSemana_4.ForeColor = System.Drawing.Color.White
        Me.lbl_diaDeLaSemana_4.Location = New System.Drawing.Point(300, 0)
        Me.lbl_diaDeLaSemana_4.Name = "lbl_diaDeLaSemana_4"
        Me.lbl_diaDeLaSemana_4.Size = New System.Drawing.Size(100, 22)
        Me.lbl_diaDeLaSemana_4.TabIndex = 3
        Me.lbl_diaDeLaSemana_4.Text = "Jueves"
        Me.lbl_diaDeLaSemana_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_diaDeLaSemana_3
        '
        Me.lbl_diaDeLaSemana_3.BackColor = System.Drawing.Color.Blue
        Me.lbl_diaDeLaSemana_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_diaDeLaSemana_3.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_diaDeLaSemana_3.ForeColor = System.Drawing.Color.White
        Me.lbl_diaDeLaSemana_3.Location = New System.Drawing.Point(200, 0)
        Me.lbl_diaDeLaSemana_3.Name = "lbl_diaDeLaSemana_3"
        Me.lbl_diaDeLaSemana_3.Size = New System.Drawing.Size(100, 22)
        Me.lbl_diaDeLaSemana_3.TabIndex = 2
        Me.lbl_diaDeLaSemana_3.Text = "Miercoles"
        Me.lbl_diaDeLaSemana_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_diaDeLaSemana_2
        '
        Me.lbl_diaDeLaSemana_2.BackColor = System.Drawing.Color.Blue
        Me.lbl_diaDeLaSemana_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_diaDeLaSemana_2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_diaDeLaSemana_2.ForeColor = System.Drawing.Color.White
        Me.lbl_diaDeLaSemana_2.Location = New System.Drawing.Point(100, 0)
        Me.lbl_diaDeLaSemana_2.Name = "lbl_diaDeLaSemana_2"
        Me.lbl_diaDeLaSemana_2.Size = New System.Drawing.Size(100, 22)
        Me.lbl_diaDeLaSemana_2.TabIndex = 1
        Me.lbl_diaDeLaSemana_2.Text = "Martes"
        Me.lbl_diaDeLaSemana_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_diaDeLaSemana_1
        '
        Me.lbl_diaDeLaSemana_1.BackColor = System.Drawing.Color.Blue
        Me.lbl_diaDeLaSemana_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_diaDeLaSemana_1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbl_diaDeLaSemana_1.ForeColor = System.Drawing.Color.White
        Me.lbl_diaDeLaSemana_1.Location = New System.Drawing.Point(0, 0)
        Me.lbl_diaDeLaSemana_1.Name = "lbl_diaDeLaSemana_1"
        Me.lbl_diaDeLaSemana_1.Size = New System.Drawing.Size(100, 22)
        Me.lbl_diaDeLaSemana_1.TabIndex = 0
        Me.lbl_diaDeLaSemana_1.Text = "Lunes"
        Me.lbl_diaDeLaSemana_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CTRL_CONTENEDOR_MES
        '
        Me.Controls.Add(Me.Panel_diasSemana)
        Me.Controls.Add(Me.Panel_diam)
        Me.Name = "CTRL_CONTENEDOR_MES"
        Me.Size = New System.Drawing.Size(704, 384)
        Me.Panel_diam.ResumeLayout(False)
        Me.Panel_diasSemana.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
