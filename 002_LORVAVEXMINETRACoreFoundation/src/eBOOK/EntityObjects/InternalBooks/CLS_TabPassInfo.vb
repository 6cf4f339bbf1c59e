Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' One user of the passwords book (LBPasswords), as CLS_PasswordsTable copies it from the
    ''' users table. FieldName holds the book's columns (CLS_PasswordsTable's template).
    ''' </summary>
    Public Class CLS_TabPassInfo
        Public Class FieldName
            Public Const TabPass_Id As String = "Tabpass_Id"
            Public Const InicPw As String = "Usuario_Id"
            Public Const NombreUsuario As String = "NombreUsuario"
            Public Const Nivel As String = "Nivel"
            Public Const IdJefe As String = "IdJefe"
            Public Const Login As String = "Login"
            Public Const NombrePw As String = "NombrePw"
            Public Const Email As String = "Email"
            Public Const Usar_Email As String = "Usar_Email"
        End Class

        Public Property TabPass_Id As String
        Public Property Codigo As String
        Public Property InicPw As String
        Public Property NombrePw As String
        Public Property Nivel As String
        Public Property IdJefe As String
        Public Property Login As String
        Public Property Email As String
        Public Property Usar_Email As String
        Public Property Puesto As String
    End Class
End Namespace
