
Namespace eBook
''' <summary>
''' The capture form's save and delete buttons, and the SaveDocument and DeleteScreen that the rest of
''' the form calls. Saving runs the book's integrity check, then stores a new
''' document (Save gives its number) or updates the open one; deleting runs the book's pre- and
''' post-delete handlers around the document's Delete and clears the screen.
''' </summary>
Partial Public Class xEBC110014

    Private Sub SaveBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If Not bEnableEvents Then Return
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Me.txtNumDoc.Text = SaveDocument(True)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            SetProgramMessage(String.Empty)
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>Stores the open document and returns its number; the number shown stays when there is nothing to store or the integrity check refuses.</summary>
    Private Function SaveDocument(ByVal ShowMessage As Boolean) As String
        If m_BookDoc Is Nothing OrElse m_BookDoc.dtEnc Is Nothing OrElse m_BookDoc.dtEnc.Rows.Count = 0 Then Return Me.txtNumDoc.Text
        If Not ExecutePreInsert() Then Return Me.txtNumDoc.Text
        Dim numDoc As String = Me.txtNumDoc.Text.Trim()
        If numDoc = String.Empty Then
            numDoc = m_BookDoc.Save().ToString()
        Else
            m_BookDoc.Update()
        End If
        If ShowMessage Then MessageBox.Show(String.Format("Documento {0} almacenado.", numDoc), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return numDoc
    End Function

    Private Sub DeleteDocumentBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles DeleteDocumentBarButtonItem.ItemClick
        If Not bEnableEvents Then Return
        If m_BookDoc Is Nothing OrElse Me.txtNumDoc.Text.Trim() = String.Empty Then Return
        If MessageBox.Show(String.Format("¿Desea eliminar el documento {0}?", Me.txtNumDoc.Text.Trim()), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ExecutePreDelete()
            m_BookDoc.Delete()
            ExecutePostDelete()
            DeleteScreen()
            Me.txtNumDoc.Text = String.Empty
            Me.txtNumDoc.Enabled = True
            Me.txtNumDoc.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>Clears the open document from the screen.</summary>
    Private Sub DeleteScreen()
        ReiniciarControles()
    End Sub

End Class
End Namespace
