' Reads user records from the Minetra database through SqlHelper and
' CONFIG_CORP.DbMinetraConnectionString, either as a raw table of initials or as CLS_USUARIO
' objects that CLS_USUARIO.GetUsuarioDbMinetra_ builds from a WHERE clause. GetUsersByGroup chains
' both styles: it lists a group's initials and then resolves each one through GetUserByInitials.
' Every failure is rethrown as a new Exception that carries only the inner message.
Imports System.Collections.Generic
Imports System.Data
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.GLOBAL

Namespace Corp.DataLayer
''' <summary>
''' Shared lookups against the user tables reached through CONFIG_CORP.DbMinetraConnectionString.
''' </summary>
Public Class CLS_User_DAL

#Region " Methods "

    ''' <summary>
    ''' Returns a single initials column with each value once, even when it appears in several group
    ''' rows.
    ''' </summary>
    Public Shared Function GetAllUsers() As System.Data.DataTable
        Try
            Return SqlHelper.ExecuteDatatable("select distinct initials from minetra_groups_users", CONFIG_CORP.DbMinetraConnectionString)
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener usuarios, {0}", ex.Message))
        End Try
    End Function

    Public Shared Function GetUserByLogin(ByVal cLOGIN As String) As CLS_USUARIO
        Dim usr As CLS_USUARIO = Nothing
        '
        Try
            ' Single quotes are doubled so the value stays inside the SQL literal, e.g. a'b
            ' becomes a''b.
            usr = CLS_USUARIO.GetUsuarioDbMinetra_(String.Format("where login = '{0}'", Replace(cLOGIN, "'", "''")))
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener usuario, {0}", ex.Message))
        End Try

        Return usr
    End Function

    Public Shared Function GetUserByInitials(ByVal Initials As String) As CLS_USUARIO
        Dim usr As CLS_USUARIO = Nothing
        '
        Try
            usr = CLS_USUARIO.GetUsuarioDbMinetra_(String.Format("where initials = '{0}'", Replace(Initials, "'", "''")))
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener usuario, {0}", ex.Message))
        End Try

        Return usr
    End Function

    Public Shared Function GetUsersByGroup(ByVal GroupCode As String) As List(Of CLS_USUARIO)
        Dim usuarios As New List(Of CLS_USUARIO)
        Dim dt As DataTable

        Try
            dt = SqlHelper.ExecuteDatatable(String.Format("select distinct initials from minetra_groups_users where group_code = '{0}'", Replace(GroupCode, "'", "''")), CONFIG_CORP.DbMinetraConnectionString)

            ' No rows or a Nothing table returns Nothing rather than an empty list, so callers
            ' must check for Nothing.
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    For Each drUsers As DataRow In dt.Rows
                        ' Costs one extra query per member; initials that resolve to Nothing are
                        ' skipped, so the list can be shorter than the row count.
                        Dim usr As CLS_USUARIO = GetUserByInitials(drUsers("initials").ToString())
                        If usr IsNot Nothing Then
                            usuarios.Add(usr)
                        End If
                    Next
                    Return usuarios
                End If
            End If

            Return Nothing
        Catch ex As Exception
            Throw New Exception(String.Format("Error al obtener usuarios por grupo, {0}", ex.Message))
        End Try
    End Function

#End Region


End Class
End Namespace
