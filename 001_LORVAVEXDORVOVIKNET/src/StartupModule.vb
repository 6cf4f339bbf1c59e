' Serves as the program entry. It validates configuration, license and database access, optionally
' signs in a user from the command line, and then either runs a single menu option and ends or
' shows the main menu form modally. m_ValidarLocation fills the shared CONFIG connection strings
' that sign-in and the option code rely on, so it runs first. m_CerrarAplicacion starts setup.exe
' when the license is missing or expired.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes

Module StartupModule

    Public Sub Main(ByVal args() As String)
        Dim FORMA_LOGIN As Form
        Dim loginName As String = String.Empty
        Dim password As String = String.Empty
        Try
            ' A False result, including the default one left when an exception is caught inside
            ' the check, ends the process before any sign-in.
            If Not m_ValidarLocation() Then
                End
            End If

            CONFIG.CLAVE_SISTEMA = TextLookup.LookupText


            ' The first two arguments are login and password; a failed check ends the process,
            ' while fewer than two arguments skip sign-in.
            If args.Length > 1 Then
                loginName = args(0)
                password = args(1)

                If CLS_USUARIO.ExistUsuario_(loginName, password) Then
                    gUsuario = CLS_USUARIO.GetUsuaurioByLogin_(loginName)

                Else
                    MessageBox.Show("No se encontró un nombre de usuario con esa clave de acceso. Pruebe de nuevo con ambos campos. ", "DORVOVIK", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End
                End If

            End If

            'VALIDA que haya sido invocada desde la aplicación que la inincia y pasó como parámetro la clave del módulo invocado
            If args.Length > 2 Then
                ' The third argument is the option key; after the option runs, the process ends
                ' without showing the main menu.
                Dim c As String = args(2)
                Dim opt As New MenuOptionRouter(c)

                If args.Length > 3 Then
                    ' Each element of args, from index 0 onward, is added to ParameterList.
                    For Each param As String In args
                        opt.ParameterList.Add(param)
                    Next
                End If

                opt.PerformOption()
                End
            End If

            If loginName.Trim <> String.Empty And password.Trim <> String.Empty Then
                FORMA_LOGIN = New MainMenuForm()
            Else
                FORMA_LOGIN = New MainMenuForm()
            End If
            ' ShowDialog blocks until the menu closes, after which Main returns.
            FORMA_LOGIN.ShowDialog()

        Catch ex As Exception
            MessageBox.Show(String.Format("Error al cargar la información de inicio: {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only after the license checks pass and both databases open; license failures do
    ''' not return but end the process after launching setup.
    ''' </summary>
    Private Function m_ValidarLocation() As Boolean
        Dim sqlConn As SqlClient.SqlConnection = Nothing
        Dim codError As String = String.Empty
        Dim txtError As String = String.Empty
        Dim codLicenciaEnt As Integer
        Try
            'Valida en base de datos que toda la información que se utilizará sea obtenida

            CONFIG.Read()
            ' Copies the read connection strings into the CONN_STRING fields used elsewhere; the
            ' system string also serves the license lookup below.
            CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
            CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
            CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
            CONFIG.CLAVE_SISTEMA = TextLookup.LookupText
            CONFIG = CONFIG
            CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
            CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
            CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
            CONFIG.CLAVE_SISTEMA = TextLookup.LookupText

            Dim objLic As New CLS_LIC_LOCAL
            objLic.ConnectionString = CONFIG.CONN_STRING_BOOK
            ' When no license data can be read, the setup program is launched and the process
            ' ends.
            If Not objLic.ReadLicInfo(CONFIG.LicenseObjectId) Then
                MessageBox.Show("No existe una licencia registrada y por tanto no es posible usar el sistema." & vbCrLf & "Contacte al administrador del sistema", "DORVOVIK", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                m_CerrarAplicacion()
                End
            Else
                Dim r As Integer = objLic.ValidateLicInfo
                ' For example, r = 2 with LicenciaValida returning 0 warns of expiry and
                ' continues; r = 3 with the same result reports expiry, launches setup and ends; r
                ' below 1 or a nonzero LicenciaValida result shows nothing.
                If r >= 1 Then
                    If CLS_LIC_LOCAL.LicenciaValida(CONFIG, TextLookup.LookupText, CInt(CONFIG.LicenseCode), codError, txtError, codLicenciaEnt) = 0 Then
                        If r = 1 Or r = 2 Then
                            MessageBox.Show("La licencia se encuentra por expirar. " & vbCrLf & "Contacte al administrador del sistema.", "DORVOVIK", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            MessageBox.Show("La licencia del sistema ha expirado." & vbCrLf & "Contacte al administrador del sistema.", "DORVOVIK", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            m_CerrarAplicacion()
                            End
                        End If
                    End If
                End If
            End If

            Try
                ' Opening and closing at once only proves the pass database is reachable; a
                ' failure returns False, so Main ends.
                sqlConn = New SqlClient.SqlConnection(CONFIG.PassConnectionString)
                sqlConn.Open()
                sqlConn.Close()
            Catch ex As Exception
                MessageBox.Show("No se pueden verificar los permisos de usuario: ", "DORVOVIK", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                If sqlConn IsNot Nothing Then
                    sqlConn.Dispose()
                End If
            End Try

            Try
                ' Runs the same reachability test against the system database.
                sqlConn = New SqlClient.SqlConnection(CONFIG.SystemConnectionString)
                sqlConn.Open()
                sqlConn.Close()
            Catch ex As Exception
                MessageBox.Show("No se puede acceder a la base de datos del sistema: ", "DORVOVIK", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                sqlConn.Close()
            End Try
            Return True
        Catch ex As Exception
            MessageBox.Show("Error durante la validación del acceso al sistema: " & ex.Message)
        End Try

    End Function
    Private Sub m_CerrarAplicacion()
        Dim processInfo As New ProcessStartInfo()
        Dim process As New Process()
        Dim currentPath As String = Application.StartupPath
        ' The installer path comes from Funciones.mod_path_ applied to the startup folder, the
        ' working directory is the current one, and the process starts without waiting for it.
        Dim startInfo As New ProcessStartInfo(Funciones.mod_path_(currentPath) & "\setup.exe")
        processInfo = startInfo
        processInfo.WorkingDirectory = Environment.CurrentDirectory
        process.StartInfo = processInfo
        process.Start()
    End Sub
End Module
