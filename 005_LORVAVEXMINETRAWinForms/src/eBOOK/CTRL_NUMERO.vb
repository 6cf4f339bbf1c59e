' CTRL_NUMERO: a number field of a book document's header (field type NUM), used by BookHeaderXtraUserControl,
' BookHeaderDetail_CapturaControl and CTRL_BookCapture. It inherits CTRL_BASE; its text editor
' takes a numeric mask, so only numbers are typed.
Namespace eBook
Public Class CTRL_NUMERO
    Inherits CTRL_BASE

    Public Sub New(ByVal Field As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields, ByVal DocumentUI As CLS_Book_Document)
        MyBase.New(Field, DocumentUI)
        txtField.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        txtField.RightToLeft = RightToLeft.No
    End Sub

    Protected Overrides Sub CTRL_BASE_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.CTRL_BASE_Load(sender, e)
        If m_objField Is Nothing Then Return
        txtField.Properties.ReadOnly = m_objField.Read_Only
        txtField.TabStop = Not m_objField.Read_Only
    End Sub
End Class
End Namespace
