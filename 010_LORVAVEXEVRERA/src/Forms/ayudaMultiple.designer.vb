Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ayudaMultiple
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents clcRegistros As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnTodos As System.Windows.Forms.Button
    Friend WithEvents btnNinguno As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnMas As System.Windows.Forms.Button
    Friend WithEvents btnMenos As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnTodos = New System.Windows.Forms.Button
        Me.btnNinguno = New System.Windows.Forms.Button
        Me.clcRegistros = New System.Windows.Forms.CheckedListBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnMas = New System.Windows.Forms.Button
        Me.btnMenos = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnTodos
        '
        Me.btnTodos.Location = New System.Drawing.Point(8, 8)
        Me.btnTodos.Name = "btnTodos"
        Me.btnTodos.Size = New System.Drawing.Size(88, 24)
        Me.btnTodos.TabIndex = 1
        Me.btnTodos.Text = "Todos"
        '
        'btnNinguno
        '
        Me.btnNinguno.Location = New System.Drawing.Point(104, 8)
        Me.btnNinguno.Name = "btnNinguno"
        Me.btnNinguno.Size = New System.Drawing.Size(88, 24)
        Me.btnNinguno.TabIndex = 2
        Me.btnNinguno.Text = "Ninguno"
        '
        'clcRegistros
        '
        Me.clcRegistros.CheckOnClick = True
        Me.clcRegistros.Location = New System.Drawing.Point(8, 8)
        Me.clcRegistros.Name = "clcRegistros"
        Me.clcRegistros.Size = New System.Drawing.Size(272, 228)
        Me.clcRegistros.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnTodos)
        Me.Panel1.Controls.Add(Me.btnNinguno)
        Me.Panel1.Location = New System.Drawing.Point(80, 269)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 40)
        Me.Panel1.TabIndex = 4
        '
        'btnMas
        '
        Me.btnMas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMas.Location = New System.Drawing.Point(8, 237)
        Me.btnMas.Name = "btnMas"
        Me.btnMas.Size = New System.Drawing.Size(136, 24)
        Me.btnMas.TabIndex = 5
        Me.btnMas.Text = "Expandir"
        '
        'btnMenos
        '
        Me.btnMenos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenos.Location = New System.Drawing.Point(144, 237)
        Me.btnMenos.Name = "btnMenos"
        Me.btnMenos.Size = New System.Drawing.Size(136, 24)
        Me.btnMenos.TabIndex = 6
        Me.btnMenos.Text = "Contraer"
        '
        'ayudaMultiple
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(288, 318)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnMenos)
        Me.Controls.Add(Me.btnMas)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.clcRegistros)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ayudaMultiple"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lista de Datos Múltiple"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
