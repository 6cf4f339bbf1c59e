Imports System.ComponentModel

Namespace eBook
Partial Class CTRL_REPPROMPT
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lblprompt As System.Windows.Forms.Label
    Friend WithEvents pnlPrompt As System.Windows.Forms.Panel
    Friend WithEvents lblName As System.Windows.Forms.Label

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.pnlPrompt = New System.Windows.Forms.Panel
        Me.lblName = New System.Windows.Forms.Label
        Me.Lblprompt = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pnlPrompt)
        Me.GroupBox1.Controls.Add(Me.lblName)
        Me.GroupBox1.Controls.Add(Me.Lblprompt)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(784, 72)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'pnlPrompt
        '
        Me.pnlPrompt.AutoScroll = True
        Me.pnlPrompt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPrompt.Location = New System.Drawing.Point(115, 16)
        Me.pnlPrompt.Name = "pnlPrompt"
        Me.pnlPrompt.Size = New System.Drawing.Size(666, 53)
        Me.pnlPrompt.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblName.Location = New System.Drawing.Point(3, 16)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(112, 53)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "Name"
        '
        'Lblprompt
        '
        Me.Lblprompt.Location = New System.Drawing.Point(3, 16)
        Me.Lblprompt.Name = "Lblprompt"
        Me.Lblprompt.Size = New System.Drawing.Size(112, 24)
        Me.Lblprompt.TabIndex = 0
        Me.Lblprompt.Text = "Name"
        '
        'CTRL_PLANTILLA
        '
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CTRL_PLANTILLA"
        Me.Size = New System.Drawing.Size(784, 72)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
