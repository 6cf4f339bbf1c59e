Namespace eBook.Forms
    ''' <summary>
    ''' Notes of a book document: opened from a capture form's notes button on the header table and the document
    ''' number (0 for a document not saved yet); closed with OK, the capture form stamps the saved document's number
    ''' and calls SaveNote, which writes the note to the notes table (CoreFoundation's CLS_NOTAS). Its
    ''' callers are xEBC850010, xEBC110014 and BookHeaderXtraUserControl.
    ''' </summary>
    Public Class xEBN180021
        Inherits DevExpress.XtraEditors.XtraForm

        Private ReadOnly m_Note As CoreFoundation.eBook.DataLayer.CLS_NOTAS
        Private ReadOnly NoteMemoEdit As New DevExpress.XtraEditors.MemoEdit With {.Dock = DockStyle.Fill}

        Public Property Num_Doc As Integer

        Public Sub New(ByVal TableName As String, ByVal Num_Doc As Integer)
            Me.Num_Doc = Num_Doc
            If Num_Doc > 0 Then m_Note = New CoreFoundation.eBook.DataLayer.CLS_NOTAS(TableName, Num_Doc)
            If m_Note Is Nothing OrElse m_Note.Id <= 0 Then m_Note = New CoreFoundation.eBook.DataLayer.CLS_NOTAS With {.TabName = TableName}
            NoteMemoEdit.Text = m_Note.Nota
            Dim okButton As New Button With {.Text = "Aceptar", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right}
            Dim cancelButton As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right}
            Dim buttons As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
            buttons.Controls.Add(okButton)
            buttons.Controls.Add(cancelButton)
            Controls.Add(NoteMemoEdit)
            Controls.Add(buttons)
            Text = "Notas"
            Size = New Size(420, 300)
            StartPosition = FormStartPosition.CenterParent
            CancelButton = cancelButton
        End Sub

        ''' <summary>Saves the note under the header table and Num_Doc: updates the stored note, or inserts a new one.</summary>
        Public Function SaveNote() As Integer
            m_Note.Nota = NoteMemoEdit.Text
            If m_Note.Id > 0 Then Return m_Note.Update()
            m_Note.Num_Doc = Num_Doc
            m_Note.Id = m_Note.Insert()
            Return m_Note.Id
        End Function

    End Class
End Namespace
