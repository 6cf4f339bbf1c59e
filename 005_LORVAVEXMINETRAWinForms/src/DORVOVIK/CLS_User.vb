
Namespace DORVOVIK.Classes
''' <summary>
''' The re-login prompt of the main windows (007's main window on close
''' and after a refused project switch): shows the base library's login (xLogin) for the given user,
''' which loads the signed-in user into that same object. Mandatory keeps the prompt open on wrong
''' credentials; the project name, when given, titles the prompt. Returns False when the user leaves
''' the prompt.
''' </summary>
Public Class CLS_User

    Public Function Login(ByVal User As CLS_USUARIO, ByVal Owner As Form, ByVal Mandatory As Boolean, ByVal Config As CLS_Config99, ByVal ProjectName As String) As Boolean
        Using prompt As New LORVAVEX.EVRERA.Forms.xLogin(If(User, New CLS_USUARIO))
            prompt.Obligatorio = Mandatory
            If Not String.IsNullOrEmpty(ProjectName) Then prompt.Text = ProjectName
            prompt.ShowDialog(Owner)
            Return Not prompt.bSalir
        End Using
    End Function

End Class
End Namespace
