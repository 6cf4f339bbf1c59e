' The automatic-actions settings dialog that xEBC350011 opens (AutomaticActionsButton), its one
' caller: made on the tab to show first, given the caller's
' AdvancedMode, shown as a dialog.
Namespace eBook.Forms
Public Class xEBC360011
    Inherits DevExpress.XtraEditors.XtraForm

    Public Enum Tab
        Unknown
    End Enum

    Public Property AdvancedMode As Boolean
    Public ReadOnly Property StartTab As Tab

    Public Sub New(startTab As Tab)
        Me.StartTab = startTab
        Name = "xEBC360011"
    End Sub

End Class
End Namespace
