' Reads project records from the Minetra database and turns each row into a decrypted
' CLS_ProjectInfo through CLS_Project.GetEntityObjectDecrypt. GetProjects and the one-argument
' GetProject first call HasConnectionDbMinetra, which may load, fetch and save the corporate
' connection settings, and they throw if it returns False. The two-argument GetProject uses the
' caller's connection string instead. All three return Nothing, not an empty result, when no row
' comes back.
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Corp.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer

Namespace Corp.BusinessLayer
    Public Class CLS_Projects_BAL

        Public Shared Function GetProjects() As List(Of CLS_ProjectInfo)

            Try
                If Not CLS_MinetraCorpWebService_BAL.HasConnectionDbMinetra Then
                    Throw New Exception("No se encontró conexión con el servidor de Minetra")
                End If

                Dim _projects As DataTable = CLS_Projects_DAL.GetProjects(Nothing)

                ' An empty table yields Nothing rather than an empty list, so callers must check
                ' for Nothing.
                If Not IsNothing(_projects) AndAlso _projects.Rows.Count > 0 Then
                    Dim gw As New CLS_Project

                    Dim result As New List(Of CLS_ProjectInfo)
                    For Each row As DataRow In _projects.Rows
                        Dim obj As CLS_ProjectInfo = gw.GetEntityObjectDecrypt(row)
                        result.Add(obj)
                    Next

                    Return result
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                ' The new exception carries only the original message, not the original as inner
                ' exception. The no-connection exception above is caught and wrapped the same way.
                Throw New Exception($"Ocurrió un error al recuperar los proyectos. {ex.Message}")
            End Try
        End Function

        Public Overloads Shared Function GetProject(ByVal IdProject As Integer) As CLS_ProjectInfo
            Try
                If Not CLS_MinetraCorpWebService_BAL.HasConnectionDbMinetra Then
                    Throw New Exception("No se encontró conexión con el servidor de Minetra")
                End If

                Dim _Project As DataTable = CLS_Projects_DAL.GetProject(IdProject)

                If Not IsNothing(_Project) AndAlso _Project.Rows.Count > 0 Then
                    Dim gw As New CLS_Project
                    ' Only the first row is used if the query returns more than one.
                    Dim obj As CLS_ProjectInfo = gw.GetEntityObjectDecrypt(_Project.Rows(0))
                    Return obj
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("Ocurrió un error al tratar de comunicarse al servidor Minetra. [{0}]", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Uses the given connection string and skips the HasConnectionDbMinetra check and its
        ''' configuration side effects.
        ''' </summary>
        Public Overloads Shared Function GetProject(ByVal IdProject As Integer, ByVal ConnectionString As String) As CLS_ProjectInfo
            Try
                Dim _Project As DataTable = CLS_Projects_DAL.GetProject(IdProject, ConnectionString)

                If Not IsNothing(_Project) AndAlso _Project.Rows.Count > 0 Then
                    Dim gw As New CLS_Project
                    Dim obj As CLS_ProjectInfo = gw.GetEntityObjectDecrypt(_Project.Rows(0))
                    Return obj
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("Ocurrió un error al tratar de comunicarse al servidor Minetra. [{0}]", ex.Message))
            End Try
        End Function

    End Class

End Namespace
