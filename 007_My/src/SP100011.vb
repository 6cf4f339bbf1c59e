' The console's start-up splash (ClientApplication's Startup shows it while it checks the
' configuration, the connections and the licence, and writes each step in lblInfo).
Namespace LORVAVEX.MINETRA.WinForms

    Public Class SP100011
        Inherits System.Windows.Forms.Form

        Friend WithEvents lblInfo As System.Windows.Forms.Label

        Public Sub New()
            Me.lblInfo = New System.Windows.Forms.Label()
            Me.SuspendLayout()
            Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.lblInfo.Height = 28
            Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.lblInfo.Name = "lblInfo"
            Me.ClientSize = New System.Drawing.Size(420, 180)
            Me.Controls.Add(Me.lblInfo)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.ShowInTaskbar = False
            Me.Name = "SP100011"
            Me.Text = "Welravia"
            Me.ResumeLayout(False)
        End Sub

    End Class

End Namespace
