' Raises EnterDown from its key handler when F10 is pressed; other keys do nothing.
Namespace Components
Public Class txtEnterEvent : Inherits DataGridTextBoxColumn

    Public Event EnterDown()

    Private Sub _KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F10 Then
            RaiseEvent EnterDown()
        End If
    End Sub
End Class
End Namespace
