Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Comment
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents grbUsuario As GroupBox
    Friend WithEvents grbReviso As GroupBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txbComentario As TextBox
    Friend WithEvents grpFechaElabora As GroupBox
    Friend WithEvents txbComment As TextBox
    Friend WithEvents btnCancel As Button
    Friend WithEvents txbElaboro As TextBox
    Friend WithEvents txbDate As TextBox
    Friend WithEvents txbProject As TextBox
    Friend WithEvents txbResp As TextBox
    Friend WithEvents txbCc As TextBox
    Friend WithEvents txbTitle As TextBox
    Friend WithEvents btnSave As Button

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txbElaboro = New System.Windows.Forms.TextBox()
        Me.txbDate = New System.Windows.Forms.TextBox()
        Me.txbProject = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.grbUsuario = New System.Windows.Forms.GroupBox()
        Me.txbComentario = New System.Windows.Forms.TextBox()
        Me.grbReviso = New System.Windows.Forms.GroupBox()
        Me.txbResp = New System.Windows.Forms.TextBox()
        Me.txbCc = New System.Windows.Forms.TextBox()
        Me.txbTitle = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpFechaElabora = New System.Windows.Forms.GroupBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txbComment = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox3.SuspendLayout()
        Me.grbUsuario.SuspendLayout()
        Me.grbReviso.SuspendLayout()
        Me.grpFechaElabora.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txbElaboro)
        Me.GroupBox3.Controls.Add(Me.txbDate)
        Me.GroupBox3.Controls.Add(Me.txbProject)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(1, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(614, 120)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = ""
        '
        'txbElaboro
        '
        Me.txbElaboro.Location = New System.Drawing.Point(117, 70)
        Me.txbElaboro.MaxLength = 1000
        Me.txbElaboro.Multiline = True
        Me.txbElaboro.Name = "txbElaboro"
        Me.txbElaboro.ReadOnly = True
        Me.txbElaboro.Size = New System.Drawing.Size(484, 45)
        Me.txbElaboro.TabIndex = 7
        Me.txbElaboro.TabStop = False
        Me.txbElaboro.Text = ""
        '
        'txbDate
        '
        Me.txbDate.Location = New System.Drawing.Point(117, 46)
        Me.txbDate.Name = "txbDate"
        Me.txbDate.ReadOnly = True
        Me.txbDate.Size = New System.Drawing.Size(484, 21)
        Me.txbDate.TabIndex = 6
        Me.txbDate.TabStop = False
        Me.txbDate.Text = ""
        '
        'txbProject
        '
        Me.txbProject.Location = New System.Drawing.Point(117, 22)
        Me.txbProject.Name = "txbProject"
        Me.txbProject.ReadOnly = True
        Me.txbProject.Size = New System.Drawing.Size(484, 21)
        Me.txbProject.TabIndex = 0
        Me.txbProject.TabStop = False
        Me.txbProject.Text = ""
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.Label10.Location = New System.Drawing.Point(12, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 20)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = ""
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.Label8.Location = New System.Drawing.Point(12, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 20)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = ""
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.Label9.Location = New System.Drawing.Point(12, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 20)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = ""
        '
        'grbUsuario
        '
        Me.grbUsuario.Controls.Add(Me.txbComentario)
        Me.grbUsuario.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbUsuario.ForeColor = System.Drawing.Color.Black
        Me.grbUsuario.Location = New System.Drawing.Point(2, 245)
        Me.grbUsuario.Name = "grbUsuario"
        Me.grbUsuario.Size = New System.Drawing.Size(614, 191)
        Me.grbUsuario.TabIndex = 5
        Me.grbUsuario.TabStop = False
        Me.grbUsuario.Text = ""
        '
        'txbComentario
        '
        Me.txbComentario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txbComentario.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbComentario.Location = New System.Drawing.Point(3, 17)
        Me.txbComentario.Multiline = True
        Me.txbComentario.Name = "txbComentario"
        Me.txbComentario.ReadOnly = True
        Me.txbComentario.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txbComentario.Size = New System.Drawing.Size(608, 171)
        Me.txbComentario.TabIndex = 0
        Me.txbComentario.TabStop = False
        Me.txbComentario.Text = ""
        '
        'grbReviso
        '
        Me.grbReviso.Controls.Add(Me.txbResp)
        Me.grbReviso.Controls.Add(Me.txbCc)
        Me.grbReviso.Controls.Add(Me.txbTitle)
        Me.grbReviso.Controls.Add(Me.Label7)
        Me.grbReviso.Controls.Add(Me.Label6)
        Me.grbReviso.Controls.Add(Me.Label5)
        Me.grbReviso.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbReviso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grbReviso.Location = New System.Drawing.Point(2, 123)
        Me.grbReviso.Name = "grbReviso"
        Me.grbReviso.Size = New System.Drawing.Size(614, 120)
        Me.grbReviso.TabIndex = 6
        Me.grbReviso.TabStop = False
        Me.grbReviso.Text = ""
        '
        'txbResp
        '
        Me.txbResp.Location = New System.Drawing.Point(117, 70)
        Me.txbResp.MaxLength = 1000
        Me.txbResp.Multiline = True
        Me.txbResp.Name = "txbResp"
        Me.txbResp.ReadOnly = True
        Me.txbResp.Size = New System.Drawing.Size(484, 45)
        Me.txbResp.TabIndex = 7
        Me.txbResp.TabStop = False
        Me.txbResp.Text = ""
        '
        'txbCc
        '
        Me.txbCc.Location = New System.Drawing.Point(117, 46)
        Me.txbCc.Name = "txbCc"
        Me.txbCc.ReadOnly = True
        Me.txbCc.Size = New System.Drawing.Size(484, 21)
        Me.txbCc.TabIndex = 6
        Me.txbCc.TabStop = False
        Me.txbCc.Text = ""
        '
        'txbTitle
        '
        Me.txbTitle.Location = New System.Drawing.Point(117, 22)
        Me.txbTitle.Name = "txbTitle"
        Me.txbTitle.ReadOnly = True
        Me.txbTitle.Size = New System.Drawing.Size(484, 21)
        Me.txbTitle.TabIndex = 0
        Me.txbTitle.TabStop = False
        Me.txbTitle.Text = ""
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.Label7.Location = New System.Drawing.Point(12, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 20)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = ""
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.Label6.Location = New System.Drawing.Point(12, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 20)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = ""
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.Label5.Location = New System.Drawing.Point(12, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = ""
        '
        'grpFechaElabora
        '
        Me.grpFechaElabora.Controls.Add(Me.btnSave)
        Me.grpFechaElabora.Controls.Add(Me.txbComment)
        Me.grpFechaElabora.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFechaElabora.ForeColor = System.Drawing.Color.Black
        Me.grpFechaElabora.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.grpFechaElabora.Location = New System.Drawing.Point(3, 438)
        Me.grpFechaElabora.Name = "grpFechaElabora"
        Me.grpFechaElabora.Size = New System.Drawing.Size(614, 74)
        Me.grpFechaElabora.TabIndex = 0
        Me.grpFechaElabora.TabStop = False
        Me.grpFechaElabora.Text = ""
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(520, 46)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(74, 22)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = ""
        '
        'txbComment
        '
        Me.txbComment.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbComment.Location = New System.Drawing.Point(20, 21)
        Me.txbComment.MaxLength = 250
        Me.txbComment.Name = "txbComment"
        Me.txbComment.Size = New System.Drawing.Size(574, 21)
        Me.txbComment.TabIndex = 0
        Me.txbComment.Text = ""
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(541, 517)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = ""
        '
        'Comment
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(620, 546)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.grpFechaElabora)
        Me.Controls.Add(Me.grbReviso)
        Me.Controls.Add(Me.grbUsuario)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "Comment"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.GroupBox3.ResumeLayout(False)
        Me.grbUsuario.ResumeLayout(False)
        Me.grbReviso.ResumeLayout(False)
        Me.grpFechaElabora.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
