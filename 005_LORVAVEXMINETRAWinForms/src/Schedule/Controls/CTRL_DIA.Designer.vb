Namespace Schedule.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_DIA
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl_dia_ = New System.Windows.Forms.Label()
        Me.lstv_fecha_ = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        Me.lbl_dia_.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_dia_.Name = "lbl_dia_"
        Me.lbl_dia_.Size = New System.Drawing.Size(150, 18)
        Me.lbl_dia_.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lstv_fecha_.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstv_fecha_.FullRowSelect = True
        Me.lstv_fecha_.Name = "lstv_fecha_"
        Me.lstv_fecha_.View = System.Windows.Forms.View.List
        Me.Controls.Add(Me.lstv_fecha_)
        Me.Controls.Add(Me.lbl_dia_)
        Me.Name = "CTRL_DIA"
        Me.Size = New System.Drawing.Size(150, 100)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lbl_dia_ As System.Windows.Forms.Label
    Friend WithEvents lstv_fecha_ As System.Windows.Forms.ListView
End Class
End Namespace
