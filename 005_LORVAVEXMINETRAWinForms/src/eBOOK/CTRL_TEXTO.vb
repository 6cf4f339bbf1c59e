' CTRL_TEXTO: a one-line text field of a book document's header (field type CFG when not MultiLine), used by
' BookHeaderXtraUserControl, BookHeaderDetail_CapturaControl and CTRL_BookCapture. It inherits
' CTRL_BASE, whose text editor it keeps, limited to the field's length and read-only flag.
Namespace eBook
Public Class CTRL_TEXTO
    Inherits CTRL_BASE

    Public Sub New(ByVal Field As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields, ByVal DocumentUI As CLS_Book_Document)
        MyBase.New(Field, DocumentUI)
    End Sub

    Protected Overrides Sub CTRL_BASE_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.CTRL_BASE_Load(sender, e)
        If m_objField Is Nothing Then Return
        If m_objField.Length > 0 Then txtField.Properties.MaxLength = m_objField.Length
        txtField.Properties.ReadOnly = m_objField.Read_Only
        txtField.TabStop = Not m_objField.Read_Only
    End Sub
End Class
End Namespace
