' xEBC960011: the sources window that the toolbar's sources button (XtraMinetraToolBar) opens as a dialog. No file
' holds it, and what it shows can't be known: the toolbar's only text for it is a hidden string (y.a). It is a plain
' form titled with its name that the toolbar can open and close.
Namespace eBook.Forms

    Public Class xEBC960011
        Inherits System.Windows.Forms.Form

        Public Sub New()
            Me.Name = "xEBC960011"
            Me.Text = Me.Name
            Me.StartPosition = FormStartPosition.CenterParent
        End Sub

    End Class

End Namespace
