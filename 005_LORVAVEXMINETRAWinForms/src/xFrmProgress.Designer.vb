<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xFrmProgress
    Inherits DevExpress.XtraEditors.XtraForm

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ProgressBarControl1 = New DevExpress.XtraEditors.ProgressBarControl
        Me.lblMessage = New DevExpress.XtraEditors.LabelControl
        Me.lblProgress = New DevExpress.XtraEditors.LabelControl
        Me.lblInformation1 = New DevExpress.XtraEditors.LabelControl
        CType(Me.ProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBarControl1
        '
        Me.ProgressBarControl1.Location = New System.Drawing.Point(12, 27)
        Me.ProgressBarControl1.Name = "ProgressBarControl1"
        Me.ProgressBarControl1.Size = New System.Drawing.Size(434, 18)
        Me.ProgressBarControl1.TabIndex = 0
        '
        'lblMessage
        '
        Me.lblMessage.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblMessage.Appearance.Options.UseFont = True
        Me.lblMessage.Appearance.Options.UseForeColor = True
        Me.lblMessage.Appearance.Options.UseTextOptions = True
        Me.lblMessage.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblMessage.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblMessage.Location = New System.Drawing.Point(12, 51)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(434, 17)
        Me.lblMessage.TabIndex = 1
        '
        'lblProgress
        '
        Me.lblProgress.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblProgress.Appearance.Options.UseFont = True
        Me.lblProgress.Appearance.Options.UseForeColor = True
        Me.lblProgress.Location = New System.Drawing.Point(12, 8)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(17, 13)
        Me.lblProgress.TabIndex = 2
        Me.lblProgress.Text = "0%"
        '
        'lblInformation1
        '
        Me.lblInformation1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInformation1.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblInformation1.Appearance.Options.UseFont = True
        Me.lblInformation1.Appearance.Options.UseForeColor = True
        Me.lblInformation1.Location = New System.Drawing.Point(417, 8)
        Me.lblInformation1.Name = "lblInformation1"
        Me.lblInformation1.Size = New System.Drawing.Size(29, 13)
        Me.lblInformation1.TabIndex = 3
        Me.lblInformation1.Text = "N/A"
        '
        'xFrmProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(462, 74)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblInformation1)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.ProgressBarControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "xFrmProgress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Progress"
        CType(Me.ProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblProgress As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblInformation1 As DevExpress.XtraEditors.LabelControl
    Public WithEvents ProgressBarControl1 As DevExpress.XtraEditors.ProgressBarControl

End Class
