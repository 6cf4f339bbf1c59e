' xEBC830010: the window of an integrator configuration's positions, opened by xEBC820010 (its AsignarCargos button)
' with the configuration's Id. Its caller only sets
' idConfiguracion and reloads its list on OK; the form itself shows nothing.
Namespace eBook.Forms
Public Class xEBC830010
    Inherits System.Windows.Forms.Form

    Public Property idConfiguracion As Integer

    Public Sub New()
        Name = "xEBC830010"
        ClientSize = New Size(600, 400)
    End Sub
End Class
End Namespace
