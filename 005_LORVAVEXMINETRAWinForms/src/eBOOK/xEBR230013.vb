' xEBR230013: the dialog in which CLS_PERFORMFILTERS.PerformFilterInputs asks the values of a
' filter's questions. That caller puts one
' FilterSelectionXtraUserControl a question into ClientPanel, sets the height and reads the answers
' back when the dialog ends with OK.
Namespace eBook
Public Class xEBR230013
    Inherits System.Windows.Forms.Form

    ''' <summary>Holds only the question controls; the buttons sit outside it.</summary>
    Public WithEvents ClientPanel As System.Windows.Forms.Panel
    Friend WithEvents pnlBotones As System.Windows.Forms.Panel
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancela As System.Windows.Forms.Button

    Public Sub New()
        Me.ClientPanel = New System.Windows.Forms.Panel()
        Me.pnlBotones = New System.Windows.Forms.Panel()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancela = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.ClientPanel.Dock = DockStyle.Fill
        Me.ClientPanel.AutoScroll = True
        Me.pnlBotones.Dock = DockStyle.Bottom
        Me.pnlBotones.Height = 40
        Me.btnOk.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(332, 8)
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.Text = "&Aceptar"
        Me.btnCancela.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Me.btnCancela.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancela.Location = New System.Drawing.Point(413, 8)
        Me.btnCancela.Size = New System.Drawing.Size(75, 23)
        Me.btnCancela.Text = "&Cancelar"
        Me.pnlBotones.Controls.Add(Me.btnOk)
        Me.pnlBotones.Controls.Add(Me.btnCancela)
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancela
        Me.ClientSize = New System.Drawing.Size(500, 200)
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.pnlBotones)
        Me.Name = "xEBR230013"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Valores del filtro"
        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace
