Namespace Common.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xWaitForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xWaitForm))
        Me.lblMensaje = New DevExpress.XtraEditors.LabelControl()
        Me.pbProgreso = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        Me.bgWorker = New System.ComponentModel.BackgroundWorker()
        CType(Me.pbProgreso.Properties,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'lblMensaje
        '
        Me.lblMensaje.Location = New System.Drawing.Point(13, 13)
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(159, 13)
        Me.lblMensaje.TabIndex = 0
        Me.lblMensaje.Text = "Cargando datos..."
        '
        'pbProgreso
        '
        Me.pbProgreso.EditValue = 0
        Me.pbProgreso.Location = New System.Drawing.Point(13, 41)
        Me.pbProgreso.Name = "pbProgreso"
        Me.pbProgreso.Size = New System.Drawing.Size(435, 18)
        Me.pbProgreso.TabIndex = 1
        '
        'bgWorker
        '
        '
        'xWaitForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 73)
        Me.ControlBox = false
        Me.Controls.Add(Me.pbProgreso)
        Me.Controls.Add(Me.lblMensaje)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "xWaitForm"
        Me.ShowInTaskbar = false
        Me.Text = "Cargando..."
        CType(Me.pbProgreso.Properties,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents lblMensaje As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pbProgreso As DevExpress.XtraEditors.MarqueeProgressBarControl
    Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
End Class
End Namespace
