' Opened by the CRM client window xCRC150011 (txtRFC_Validating): the clients already
' held under the RFC being typed, listed in DuplicateClientsGridControl (the caller sets its DataSource to a
' List(Of CLS_ClientInfo)). OK takes the focused client: its Id comes back as ClientId with DialogResult OK.
Namespace CRM.Forms
Public Class xCRC180010
    Inherits System.Windows.Forms.Form

    Public Property ClientId As Integer

    Friend WithEvents DuplicateClientsGridControl As New DevExpress.XtraGrid.GridControl With {.Name = "DuplicateClientsGridControl", .Dock = DockStyle.Fill}
    Friend WithEvents DuplicateClientsGridView As New DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ButtonOK As New Button With {.Name = "ButtonOK", .Text = "Aceptar"}
    Friend WithEvents ButtonCancel As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Clientes con el mismo RFC"
        Size = New Drawing.Size(640, 360)
        StartPosition = FormStartPosition.CenterParent
        DuplicateClientsGridControl.MainView = DuplicateClientsGridView
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        buttons.Controls.Add(ButtonCancel) : buttons.Controls.Add(ButtonOK)
        Controls.Add(DuplicateClientsGridControl)
        Controls.Add(buttons)
        AcceptButton = ButtonOK
        CancelButton = ButtonCancel
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim Client = TryCast(DuplicateClientsGridView.GetFocusedRow(), CoreFoundation.eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo)
        If Client Is Nothing Then Return
        ClientId = Client.Id
        DialogResult = DialogResult.OK
    End Sub

End Class
End Namespace
