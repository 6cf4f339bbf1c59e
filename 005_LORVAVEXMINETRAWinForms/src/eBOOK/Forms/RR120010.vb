
Namespace eBook.Forms
''' <summary>
''' Sends an exported report by mail (used by the report viewers xEBR110013 and
''' xEBR110014): FileName is the exported file, attached to a message to the address typed here.
''' IdHelpMail and SessionId are the report's mail help and session, as the viewers hand them on.
''' </summary>
Public Class RR120010
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property FileName As String
    Public Property IdHelpMail As Integer
    Public Property SessionId As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub RR120010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AttachmentLabel.Text = IO.Path.GetFileName(FileName)
        If SubjectTextEdit.Text = String.Empty Then SubjectTextEdit.Text = IO.Path.GetFileNameWithoutExtension(FileName)
    End Sub

    Private Sub SendButton_Click(sender As Object, e As EventArgs) Handles SendButton.Click
        If ToTextEdit.Text.Trim() = String.Empty Then
            MessageBox.Show("Capture la dirección de correo del destinatario.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Try
            CLS_Email.SendEmailByOutlook(SubjectTextEdit.Text, BodyMemoEdit.Text, New List(Of String) From {ToTextEdit.Text.Trim()}, New List(Of String), New List(Of String) From {FileName})
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub InitializeComponent()
        Me.ToTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SubjectTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.BodyMemoEdit = New System.Windows.Forms.TextBox()
        Me.AttachmentLabel = New System.Windows.Forms.Label()
        Me.SendButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.ToTextEdit.Location = New System.Drawing.Point(12, 12)
        Me.ToTextEdit.Name = "ToTextEdit"
        Me.ToTextEdit.Size = New System.Drawing.Size(360, 20)
        Me.SubjectTextEdit.Location = New System.Drawing.Point(12, 38)
        Me.SubjectTextEdit.Name = "SubjectTextEdit"
        Me.SubjectTextEdit.Size = New System.Drawing.Size(360, 20)
        Me.BodyMemoEdit.Location = New System.Drawing.Point(12, 64)
        Me.BodyMemoEdit.Multiline = True
        Me.BodyMemoEdit.Name = "BodyMemoEdit"
        Me.BodyMemoEdit.Size = New System.Drawing.Size(360, 100)
        Me.AttachmentLabel.Location = New System.Drawing.Point(12, 170)
        Me.AttachmentLabel.Name = "AttachmentLabel"
        Me.AttachmentLabel.Size = New System.Drawing.Size(360, 20)
        Me.SendButton.Location = New System.Drawing.Point(216, 196)
        Me.SendButton.Name = "SendButton"
        Me.SendButton.Text = "Enviar"
        Me.CancelButton1.DialogResult = DialogResult.Cancel
        Me.CancelButton1.Location = New System.Drawing.Point(297, 196)
        Me.CancelButton1.Name = "CancelButton1"
        Me.CancelButton1.Text = "Cancelar"
        Me.CancelButton = Me.CancelButton1
        Me.ClientSize = New System.Drawing.Size(384, 231)
        Me.Controls.AddRange(New Control() {Me.ToTextEdit, Me.SubjectTextEdit, Me.BodyMemoEdit, Me.AttachmentLabel, Me.SendButton, Me.CancelButton1})
        Me.Name = "RR120010"
        Me.Text = "Enviar reporte por correo"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ToTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SubjectTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BodyMemoEdit As System.Windows.Forms.TextBox
    Friend WithEvents AttachmentLabel As System.Windows.Forms.Label
    Friend WithEvents SendButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelButton1 As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
