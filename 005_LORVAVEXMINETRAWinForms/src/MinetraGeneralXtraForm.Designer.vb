<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MinetraGeneralXtraForm
    Inherits DevExpress.XtraEditors.XtraForm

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
        Me.StatusMinetraXtraStatusBar = New LORVAVEX.MINETRA.WinForms.MinetraXtraStatusBar()
        Me.SuspendLayout()
        Me.StatusMinetraXtraStatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusMinetraXtraStatusBar.Name = "StatusMinetraXtraStatusBar"
        Me.Controls.Add(Me.StatusMinetraXtraStatusBar)
        Me.Name = "MinetraGeneralXtraForm"
        Me.ResumeLayout(False)
    End Sub

    Public WithEvents StatusMinetraXtraStatusBar As LORVAVEX.MINETRA.WinForms.MinetraXtraStatusBar
End Class
