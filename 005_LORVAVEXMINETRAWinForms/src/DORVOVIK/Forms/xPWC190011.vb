Namespace DORVOVIK.Forms
''' <summary>
''' xPWC190011: the dialog for a position's specifications, opened by its only caller,
''' xPWC280010 (the position list's Specifications button), with three values set: it shows the PosId, PosName
''' and PosDesc it is handed, and closes.
''' </summary>
Public Class xPWC190011
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property PosId As String
    Public Property PosName As String
    Public Property PosDesc As String

    Private ReadOnly InfoLabel As New Label With {.Dock = DockStyle.Fill, .Name = "InfoLabel", .Padding = New Padding(12)}
    Private WithEvents CloseButton As New Button With {.Dock = DockStyle.Bottom, .Name = "CloseButton", .Text = "Cerrar"}

    Public Sub New()
        Me.Name = "xPWC190011"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(420, 160)
        Me.Controls.Add(InfoLabel)
        Me.Controls.Add(CloseButton)
        Me.CancelButton = CloseButton
    End Sub

    Private Sub xPWC190011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = PosName
        InfoLabel.Text = String.Format("{0}{1}{2}{1}{3}", PosId, Environment.NewLine, PosName, PosDesc)
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
End Class
End Namespace
