' CTRL_FILE: a file field of a book document's header (field type FIL): the value is a file's path, picked with the
' editor's button. Used by BookHeaderXtraUserControl and CTRL_BookCapture. It inherits CTRL_BASE and,
' as CTRL_MEMO swaps in its memo, a button editor takes the place of the base text editor.
Namespace eBook
Public Class CTRL_FILE
    Inherits CTRL_BASE

    Protected WithEvents btnField As DevExpress.XtraEditors.ButtonEdit

    Public Sub New(ByVal Field As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields, ByVal DocumentUI As CLS_Book_Document)
        MyBase.New(Field, DocumentUI)
        btnField = New DevExpress.XtraEditors.ButtonEdit With {.Location = txtField.Location, .Width = txtField.Width}
        txtField.Enabled = False
        txtField.Visible = False
        Controls.Add(btnField)
        m_Editor = btnField
    End Sub

    Public Overrides Property EditValue() As Object
        Get
            Return btnField.EditValue
        End Get
        Set(ByVal value As Object)
            btnField.EditValue = value
        End Set
    End Property

    Protected Overrides Sub CTRL_BASE_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.CTRL_BASE_Load(sender, e)
        If m_objField Is Nothing Then Return
        If m_objField.Width > 0 Then btnField.Width = m_objField.Width
        btnField.TabIndex = m_objField.TabIndex
        btnField.Properties.ReadOnly = m_objField.Read_Only
    End Sub

    Private Sub btnField_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnField.ButtonClick
        If m_objField IsNot Nothing AndAlso m_objField.Read_Only Then Return
        Using dlg As New OpenFileDialog()
            If dlg.ShowDialog(Me) = DialogResult.OK Then btnField.EditValue = dlg.FileName
        End Using
    End Sub
End Class
End Namespace
