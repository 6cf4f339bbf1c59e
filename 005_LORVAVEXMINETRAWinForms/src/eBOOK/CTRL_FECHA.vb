' CTRL_FECHA: a date field of a book document's header (field type DAT), used by BookHeaderXtraUserControl,
' BookHeaderDetail_CapturaControl and CTRL_BookCapture. It inherits CTRL_BASE and, as CTRL_MEMO swaps in its
' memo, a date editor takes the place of the base text editor.
Namespace eBook
Public Class CTRL_FECHA
    Inherits CTRL_BASE

    Protected WithEvents dteField As DevExpress.XtraEditors.DateEdit

    Public Sub New(ByVal Field As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields, ByVal DocumentUI As CLS_Book_Document)
        MyBase.New(Field, DocumentUI)
        dteField = New DevExpress.XtraEditors.DateEdit With {.Location = txtField.Location, .Width = txtField.Width}
        txtField.Enabled = False
        txtField.Visible = False
        Controls.Add(dteField)
        m_Editor = dteField
    End Sub

    Public Overrides Property EditValue() As Object
        Get
            Return dteField.EditValue
        End Get
        Set(ByVal value As Object)
            dteField.EditValue = value
        End Set
    End Property

    Protected Overrides Sub CTRL_BASE_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.CTRL_BASE_Load(sender, e)
        If m_objField Is Nothing Then Return
        If m_objField.Width > 0 Then dteField.Width = m_objField.Width
        dteField.TabIndex = m_objField.TabIndex
        dteField.Properties.ReadOnly = m_objField.Read_Only
        dteField.TabStop = Not m_objField.Read_Only
    End Sub

    Private Sub dteField_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dteField.KeyDown
        txtField_KeyDown(sender, e)
    End Sub
End Class
End Namespace
