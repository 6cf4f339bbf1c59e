' The dialog that xEBC110014's document button opens: it copies or moves the open
' document of a book (SourceBookId, DocumentId, BookDocument) to another book through CoreFoundation's
' CLS_Book_Document.CopyDocumentTo / MoveDocumentTo. After a move the document has left the source book, so
' ClearScreen tells the capture screen to clear itself.
Namespace eBook
Public Class xEBP190010
    Inherits System.Windows.Forms.Form

    Private ReadOnly lblInfo As System.Windows.Forms.Label
    Private ReadOnly txtDestinationBook As System.Windows.Forms.NumericUpDown
    Private ReadOnly rbCopy As System.Windows.Forms.RadioButton
    Private ReadOnly rbMove As System.Windows.Forms.RadioButton
    Private WithEvents btnOK As System.Windows.Forms.Button
    Private ReadOnly btnCancel As System.Windows.Forms.Button

    Public Property SourceBookId As Integer
    Public Property DocumentId As Integer
    Public Property BookDocument As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
    ''' <summary>True once the document was moved out of the source book.</summary>
    Public Property ClearScreen As Boolean
    ''' <summary>Number of the document in the destination book.</summary>
    Public Property NewDocumentId As Integer

    Public Sub New()
        lblInfo = New System.Windows.Forms.Label With {.Location = New Point(12, 12), .Size = New Size(360, 20)}
        Dim lblBook As New System.Windows.Forms.Label With {.Text = "Libro destino:", .Location = New Point(12, 42), .Size = New Size(100, 20)}
        txtDestinationBook = New System.Windows.Forms.NumericUpDown With {.Name = "txtDestinationBook", .Location = New Point(115, 40), .Width = 100, .Maximum = Integer.MaxValue}
        rbCopy = New System.Windows.Forms.RadioButton With {.Name = "rbCopy", .Text = "Copiar", .Location = New Point(115, 70), .Checked = True}
        rbMove = New System.Windows.Forms.RadioButton With {.Name = "rbMove", .Text = "Mover", .Location = New Point(230, 70)}
        btnOK = New System.Windows.Forms.Button With {.Name = "btnOK", .Text = "Aceptar", .Location = New Point(216, 105)}
        btnCancel = New System.Windows.Forms.Button With {.Name = "btnCancel", .Text = "Cancelar", .Location = New Point(297, 105), .DialogResult = DialogResult.Cancel}
        Controls.AddRange(New Control() {lblInfo, lblBook, txtDestinationBook, rbCopy, rbMove, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
        ClientSize = New Size(384, 140)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Name = "xEBP190010"
        Text = "Copiar o mover documento"
    End Sub

    Private Sub xEBP190010_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lblInfo.Text = String.Format("Libro {0}, documento {1}", SourceBookId, DocumentId)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim destination As Integer = CInt(txtDestinationBook.Value)
        If BookDocument Is Nothing OrElse destination <= 0 OrElse destination = SourceBookId Then
            MessageBox.Show("Indique un libro destino distinto del libro del documento.", Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If rbMove.Checked Then
            NewDocumentId = BookDocument.MoveDocumentTo(destination)
            ClearScreen = True
        Else
            NewDocumentId = BookDocument.CopyDocumentTo(destination)
        End If
        MessageBox.Show(String.Format("Documento {0} creado en el libro {1}.", NewDocumentId, destination), Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        DialogResult = DialogResult.OK
    End Sub
End Class
End Namespace
