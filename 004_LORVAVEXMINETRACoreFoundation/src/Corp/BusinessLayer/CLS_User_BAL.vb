' Thin static wrappers that pass user queries through to CLS_User_DAL. GetUserByLogin and
' GetUserByInitials declare no return type, so they return Object and callers must cast the
' result.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.Corp.DataLayer

Namespace Corp.BusinessLayer
    Public Class CLS_User_BAL

        Public Shared Function GetAllUsers() As DataTable
            Return CLS_User_DAL.GetAllUsers()
        End Function

        Public Shared Function GetUserByLogin(ByVal Login As String)
            Try
                Dim _User As Classes.CLS_USUARIO = CLS_User_DAL.GetUserByLogin(Login)
                Return _User
            Catch ex As Exception
                ' Throw ex rethrows the same exception, but its stack trace restarts here.
                Throw ex
            End Try
        End Function

        Public Shared Function GetUserByInitials(ByVal Initials As String)
            Return CLS_User_DAL.GetUserByInitials(Initials)
        End Function

        Public Shared Function GetUsersByGroup(ByVal GroupCode As String) As List(Of Classes.CLS_USUARIO)
            Return CLS_User_DAL.GetUsersByGroup(GroupCode)
        End Function

    End Class
End Namespace
