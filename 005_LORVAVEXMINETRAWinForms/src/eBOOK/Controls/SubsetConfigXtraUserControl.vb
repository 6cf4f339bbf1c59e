' SubsetConfigXtraUserControl: the subset configuration panel that xEBC580013's designers place in
' its split container. Its callers set only its layout.
Namespace eBook.UserControls
    Public Class SubsetConfigXtraUserControl
        Inherits DevExpress.XtraEditors.XtraUserControl
    End Class
End Namespace
