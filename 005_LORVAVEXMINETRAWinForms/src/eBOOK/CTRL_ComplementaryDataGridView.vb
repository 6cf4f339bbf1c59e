' A template's complementary grid, used by the capture screen xEBC110014, BookHeaderXtraUserControl and the template
' designer xEBC100013. It carries its configuration (ControlConfig: caption, size,
' page, source) and the capture document it belongs to (DocumentUI); in the designer (edit mode) it only stands as a
' placeholder that can be moved and saved.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Namespace eBook
Public Class CTRL_ComplementaryDataGridView
    Inherits System.Windows.Forms.UserControl

    Public ReadOnly lbl_Caption As System.Windows.Forms.Label
    Public ReadOnly dgvData As System.Windows.Forms.DataGridView

    Public Property ControlConfig As CLS_ComplementaryTemplateControlInfo
    Public Property DocumentUI As CLS_Book_Document
    Public Property IsInEditMode As Boolean

    Public Sub New(ByVal Config As CLS_ComplementaryTemplateControlInfo)
        Me.New(Config, False)
    End Sub

    Public Sub New(ByVal Config As CLS_ComplementaryTemplateControlInfo, ByVal EditMode As Boolean)
        lbl_Caption = New System.Windows.Forms.Label With {.Name = "lbl_Caption", .Dock = DockStyle.Top, .Height = 20}
        dgvData = New System.Windows.Forms.DataGridView With {.Name = "dgvData", .Dock = DockStyle.Fill, .AllowUserToAddRows = Not EditMode, .ReadOnly = EditMode}
        Controls.Add(dgvData)
        Controls.Add(lbl_Caption)
        ControlConfig = If(Config, New CLS_ComplementaryTemplateControlInfo)
        IsInEditMode = EditMode
        If ControlConfig.Name <> String.Empty Then Name = ControlConfig.Name
        lbl_Caption.Text = ControlConfig.Caption
        Size = New Size(Math.Max(100, CInt(ControlConfig.Width)), Math.Max(112, CInt(ControlConfig.Height)))
    End Sub
End Class
End Namespace
