' xEBA210010: the book picker that xEBC260010 opens before it creates a view (in no part). Its caller reads
' only SelectedBookId after OK, so it is the plainest dialog over the suite's book list
' (SelectBookXtraUserControl): a double-click or OK takes the focused book.
Namespace eBook.Forms
    Public Class xEBA210010
        Inherits System.Windows.Forms.Form

        Friend WithEvents SelectBookXtraUserControl1 As New Controls.SelectBookXtraUserControl
        Friend WithEvents OkButton As New System.Windows.Forms.Button
        Friend WithEvents CancelButton_ As New System.Windows.Forms.Button

        Public Sub New()
            Text = "Libros"
            ClientSize = New Size(600, 420)
            StartPosition = FormStartPosition.CenterParent
            SelectBookXtraUserControl1.SetBounds(0, 0, 600, 380)
            SelectBookXtraUserControl1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            OkButton.Text = "OK"
            OkButton.DialogResult = DialogResult.OK
            OkButton.SetBounds(432, 388, 76, 26)
            OkButton.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            CancelButton_.Text = "Cancel"
            CancelButton_.DialogResult = DialogResult.Cancel
            CancelButton_.SetBounds(516, 388, 76, 26)
            CancelButton_.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            Controls.AddRange(New Control() {SelectBookXtraUserControl1, OkButton, CancelButton_})
            AcceptButton = OkButton
            CancelButton = CancelButton_
        End Sub

        ''' <summary>The book focused in the list, 0 when none is.</summary>
        Public ReadOnly Property SelectedBookId() As Integer
            Get
                Return SelectBookXtraUserControl1.SelectedBookId
            End Get
        End Property

        Private Sub SelectBookXtraUserControl1_SelectBookDoubleClick(sender As Object, e As EventArgs) Handles SelectBookXtraUserControl1.SelectBookDoubleClick
            DialogResult = DialogResult.OK
        End Sub
    End Class
End Namespace
