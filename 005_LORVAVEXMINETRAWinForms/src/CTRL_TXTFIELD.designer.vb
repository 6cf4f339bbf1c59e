<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_TXTFIELD
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tblFormContainer = New System.Windows.Forms.TableLayoutPanel
        Me.lblFieldDescription = New System.Windows.Forms.Label
        Me.txtFieldData = New System.Windows.Forms.TextBox
        Me.tblFormContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblFormContainer
        '
        Me.tblFormContainer.ColumnCount = 2
        Me.tblFormContainer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tblFormContainer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.tblFormContainer.Controls.Add(Me.lblFieldDescription, 0, 0)
        Me.tblFormContainer.Controls.Add(Me.txtFieldData, 1, 0)
        Me.tblFormContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblFormContainer.Location = New System.Drawing.Point(0, 0)
        Me.tblFormContainer.Name = "tblFormContainer"
        Me.tblFormContainer.RowCount = 1
        Me.tblFormContainer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblFormContainer.Size = New System.Drawing.Size(444, 26)
        Me.tblFormContainer.TabIndex = 2
        '
        'lblFieldDescription
        '
        Me.lblFieldDescription.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblFieldDescription.AutoSize = True
        Me.lblFieldDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFieldDescription.Location = New System.Drawing.Point(65, 6)
        Me.lblFieldDescription.Name = "lblFieldDescription"
        Me.lblFieldDescription.Size = New System.Drawing.Size(109, 14)
        Me.lblFieldDescription.TabIndex = 0
        Me.lblFieldDescription.Text = "lblFieldDescription"
        '
        'txtFieldData
        '
        Me.txtFieldData.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFieldData.Location = New System.Drawing.Point(180, 3)
        Me.txtFieldData.Name = "txtFieldData"
        Me.txtFieldData.Size = New System.Drawing.Size(261, 20)
        Me.txtFieldData.TabIndex = 1
        '
        'CTRL_TXTFIELD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblFormContainer)
        Me.Name = "CTRL_TXTFIELD"
        Me.Size = New System.Drawing.Size(444, 26)
        Me.tblFormContainer.ResumeLayout(False)
        Me.tblFormContainer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblFormContainer As System.Windows.Forms.TableLayoutPanel
    Public WithEvents lblFieldDescription As System.Windows.Forms.Label
    Public WithEvents txtFieldData As System.Windows.Forms.TextBox

End Class
