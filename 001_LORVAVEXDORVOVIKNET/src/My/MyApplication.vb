' Handles application startup. It loads connection settings when none are present and checks the
' connection to the pass database. When launched with credentials and an option key, it signs in
' the user, runs that one option through MenuOptionRouter and ends the process. Any exception is
' reported with the name of the method that threw it.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess


Namespace My

    Partial Friend Class MyApplication
        Private Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Try
                ' Config is rebuilt only when it is missing or its system connection string is
                ' blank, so settings that are already loaded are kept.
                If CONFIG Is Nothing OrElse CONFIG.SystemConnectionString.Trim = String.Empty Then
                    CONFIG = New CLS_Config99("<ARCHIVO_CONFIG>", Environment.CurrentDirectory)
                    With CONFIG
                        .Read()
                        .CONN_STRING_SIST = .WelraviaConnectionString
                        .CONN_STRING_PASS = .PassConnectionString
                        .CONN_STRING_BOOK = .SystemConnectionString
                        .CLAVE_SISTEMA = "<CLAVE_SISTEMA>"
                    End With
                End If

                ' If the pass database cannot be reached, the process ends without a message.
                If SqlHelper.VerifyDatabaseConnection(CONFIG.PassConnectionString) Then
                    ' Arguments are login, password, option key, then option parameters; for
                    ' example "user pwd ESC140011 A B" signs in, routes ESC140011 and adds A and B
                    ' as parameters.
                    If (gUsuario Is Nothing OrElse gUsuario.Login.Trim = String.Empty) AndAlso e.CommandLine.Count > 1 Then
                        If CLS_USUARIO.ExistUsuario_(e.CommandLine(0), e.CommandLine(1)) Then
                            gUsuario = CLS_USUARIO.GetUsuaurioByLogin_(e.CommandLine(0))
                        Else
                            MessageBox.Show("No se encontró un nombre de usuario con esa clave de acceso. Pruebe de nuevo con ambos campos. ", "DORVOVIK", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End
                        End If

                        If e.CommandLine.Count > 2 Then
                            Dim c As String = e.CommandLine(2)
                            Dim opt As New MenuOptionRouter(c)
                            If e.CommandLine.Count > 3 Then
                                For idx As Integer = 3 To e.CommandLine.Count - 1
                                    opt.ParameterList.Add(e.CommandLine(idx))
                                Next
                            End If
                            ' Ending right after the option means no main window opens on this
                            ' path.
                            opt.PerformOption()
                            End
                        End If
                    End If
                Else
                    End
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error en {0}: {1}", ex.TargetSite.Name, ex.Message))
            End Try
        End Sub
    End Class


End Namespace
