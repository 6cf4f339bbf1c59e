Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BookHeaderXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.scrollableControlBody = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.SuspendLayout()
        '
        'scrollableControlBody
        '
        Me.scrollableControlBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scrollableControlBody.Location = New System.Drawing.Point(0, 0)
        Me.scrollableControlBody.Name = "scrollableControlBody"
        Me.scrollableControlBody.Size = New System.Drawing.Size(578, 170)
        Me.scrollableControlBody.TabIndex = 1
        '
        'BookHeaderXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.scrollableControlBody)
        Me.Name = "BookHeaderXtraUserControl"
        Me.Size = New System.Drawing.Size(578, 170)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents scrollableControlBody As DevExpress.XtraEditors.XtraScrollableControl
End Class
End Namespace
