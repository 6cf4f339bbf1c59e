' The dialog that xEBC110014's documentation button opens: it shows the
' documentation address of a form (UrlDocumentation) and opens it in the system's browser on request.
Namespace eBook
Public Class EA100020
    Inherits System.Windows.Forms.Form

    Private WithEvents lnkUrl As System.Windows.Forms.LinkLabel
    Private WithEvents btnClose As System.Windows.Forms.Button

    Public Property UrlDocumentation As String = String.Empty

    Public Sub New()
        lnkUrl = New System.Windows.Forms.LinkLabel With {.Name = "lnkUrl", .Location = New Point(12, 15), .Size = New Size(420, 40), .AutoEllipsis = True}
        btnClose = New System.Windows.Forms.Button With {.Name = "btnClose", .Text = "Cerrar", .Location = New Point(357, 65), .DialogResult = DialogResult.Cancel}
        Controls.AddRange(New Control() {lnkUrl, btnClose})
        CancelButton = btnClose
        ClientSize = New Size(444, 100)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Name = "EA100020"
        Text = "Documentación"
    End Sub

    Private Sub EA100020_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lnkUrl.Text = If(String.IsNullOrEmpty(UrlDocumentation), "No hay documentación registrada para esta opción.", UrlDocumentation)
        lnkUrl.Enabled = Not String.IsNullOrEmpty(UrlDocumentation)
    End Sub

    Private Sub lnkUrl_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkUrl.LinkClicked
        Process.Start(UrlDocumentation)
    End Sub
End Class
End Namespace
