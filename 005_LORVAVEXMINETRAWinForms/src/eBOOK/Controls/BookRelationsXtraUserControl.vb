Namespace eBook.Controls
''' <summary>
''' BookRelationsXtraUserControl: a panel of the report designer xEBR120011, in no part. Only xEBR120011's designer
''' creates and places it; no code reads or calls it, so its content can't be known and this is
''' the plainest control the form can hold.
''' </summary>
Public Class BookRelationsXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl
End Class
End Namespace
