Namespace DORVOVIK.Forms
''' <summary>
''' xPWC200011: the dialog for a group's type, opened by its only caller,
''' xPWC290010 (the group list's Change group type button), with three values set: it shows the GroupId, GroupName
''' and GroupDesc it is handed, and closes.
''' </summary>
Public Class xPWC200011
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property GroupId As Integer
    Public Property GroupName As String
    Public Property GroupDesc As String

    Private ReadOnly InfoLabel As New Label With {.Dock = DockStyle.Fill, .Name = "InfoLabel", .Padding = New Padding(12)}
    Private WithEvents CloseButton As New Button With {.Dock = DockStyle.Bottom, .Name = "CloseButton", .Text = "Cerrar"}

    Public Sub New()
        Me.Name = "xPWC200011"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(420, 160)
        Me.Controls.Add(InfoLabel)
        Me.Controls.Add(CloseButton)
        Me.CancelButton = CloseButton
    End Sub

    Private Sub xPWC200011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = GroupName
        InfoLabel.Text = String.Format("{0}{1}{2}{1}{3}", GroupId, Environment.NewLine, GroupName, GroupDesc)
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
End Class
End Namespace
