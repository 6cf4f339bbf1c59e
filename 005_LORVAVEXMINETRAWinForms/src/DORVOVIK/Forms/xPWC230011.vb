Namespace DORVOVIK.Forms
''' <summary>
''' Project backup, opened by the quick-key panel's lbl_PWC_Click (xfrm_Teclas) and the main
''' windows' toolbar. Backs up the project's databases
''' through CLS_Backup, which asks for confirmation and reports where the backup went.
''' </summary>
Public Class xPWC230011
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub BackupButton_Click(sender As Object, e As EventArgs) Handles BackupButton.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim backup As New Common.Classes.CLS_Backup
            backup.ExecuteBackUp()
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub InitializeComponent()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.BackupButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CloseButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.MessageLabel.Location = New System.Drawing.Point(12, 12)
        Me.MessageLabel.Size = New System.Drawing.Size(360, 40)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Text = "Respalda las bases de datos del proyecto actual."
        Me.BackupButton.Location = New System.Drawing.Point(216, 60)
        Me.BackupButton.Name = "BackupButton"
        Me.BackupButton.Text = "Respaldar"
        Me.CloseButton.Location = New System.Drawing.Point(297, 60)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Text = "Cerrar"
        Me.ClientSize = New System.Drawing.Size(384, 95)
        Me.Controls.AddRange(New Control() {Me.MessageLabel, Me.BackupButton, Me.CloseButton})
        Me.Name = "xPWC230011"
        Me.Text = "Respaldo del proyecto"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents BackupButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CloseButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
