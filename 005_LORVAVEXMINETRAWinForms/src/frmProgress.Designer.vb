<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgress
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents pbAction As System.Windows.Forms.ProgressBar
    Friend WithEvents btnViewActionLog As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblViewErrorLog As System.Windows.Forms.Label
    Friend WithEvents btnViewErrorLog As System.Windows.Forms.Button
    Friend WithEvents lblViewActionLog As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgress))
        Me.lblAction = New System.Windows.Forms.Label()
        Me.pbAction = New System.Windows.Forms.ProgressBar()
        Me.btnViewActionLog = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblViewErrorLog = New System.Windows.Forms.Label()
        Me.btnViewErrorLog = New System.Windows.Forms.Button()
        Me.lblViewActionLog = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAction
        '
        Me.lblAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAction.Font = New System.Drawing.Font(y.a(183252349), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAction.Location = New System.Drawing.Point(12, 25)
        Me.lblAction.Name = y.a(182724238)
        Me.lblAction.Size = New System.Drawing.Size(551, 19)
        Me.lblAction.TabIndex = 0
        Me.lblAction.Text = y.a(182724238)
        Me.lblAction.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbAction
        '
        Me.pbAction.Location = New System.Drawing.Point(15, 56)
        Me.pbAction.Name = y.a(182724254)
        Me.pbAction.Size = New System.Drawing.Size(548, 15)
        Me.pbAction.TabIndex = 1
        '
        'btnViewActionLog
        '
        Me.btnViewActionLog.Font = New System.Drawing.Font(y.a(183252349), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewActionLog.Location = New System.Drawing.Point(15, 14)
        Me.btnViewActionLog.Name = y.a(182724335)
        Me.btnViewActionLog.Size = New System.Drawing.Size(20, 22)
        Me.btnViewActionLog.TabIndex = 2
        Me.btnViewActionLog.Text = y.a(183084258)
        Me.btnViewActionLog.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnViewActionLog.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.lblViewErrorLog)
        Me.Panel1.Controls.Add(Me.btnViewErrorLog)
        Me.Panel1.Controls.Add(Me.lblViewActionLog)
        Me.Panel1.Controls.Add(Me.btnViewActionLog)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 77)
        Me.Panel1.Name = y.a(183334429)
        Me.Panel1.Size = New System.Drawing.Size(575, 48)
        Me.Panel1.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font(y.a(183252349), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(468, 14)
        Me.btnOK.Name = y.a(183307735)
        Me.btnOK.Size = New System.Drawing.Size(95, 22)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = y.a(183238710)
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblViewErrorLog
        '
        Me.lblViewErrorLog.AutoSize = True
        Me.lblViewErrorLog.Location = New System.Drawing.Point(197, 18)
        Me.lblViewErrorLog.Name = y.a(182724293)
        Me.lblViewErrorLog.Size = New System.Drawing.Size(52, 14)
        Me.lblViewErrorLog.TabIndex = 5
        Me.lblViewErrorLog.Text = y.a(182724315)
        '
        'btnViewErrorLog
        '
        Me.btnViewErrorLog.Font = New System.Drawing.Font(y.a(183252349), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewErrorLog.Location = New System.Drawing.Point(171, 14)
        Me.btnViewErrorLog.Name = y.a(182724395)
        Me.btnViewErrorLog.Size = New System.Drawing.Size(20, 22)
        Me.btnViewErrorLog.TabIndex = 4
        Me.btnViewErrorLog.Text = y.a(183084258)
        Me.btnViewErrorLog.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnViewErrorLog.UseVisualStyleBackColor = True
        '
        'lblViewActionLog
        '
        Me.lblViewActionLog.AutoSize = True
        Me.lblViewActionLog.Location = New System.Drawing.Point(41, 18)
        Me.lblViewActionLog.Name = y.a(182724409)
        Me.lblViewActionLog.Size = New System.Drawing.Size(114, 14)
        Me.lblViewActionLog.TabIndex = 3
        Me.lblViewActionLog.Text = y.a(182724369)
        '
        'frmProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(575, 125)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pbAction)
        Me.Controls.Add(Me.lblAction)
        Me.Font = New System.Drawing.Font(y.a(183252349), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(y.a(183316055)), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = y.a(182724461)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = y.a(183248952)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
