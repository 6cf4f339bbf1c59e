Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Classes
Imports System.IO
Imports LORVAVEX
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.EVRERA.Entityobjects
Imports LORVAVEX.EVRERA.BackgroundTask

Namespace My

Partial Friend Class MyApplication
    Inherits Global.Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase

    Dim bgTask As CLS_BackgroundCallBack

    ''' <summary>
    ''' Runs the application with Windows authentication, so the current Windows account is the
    ''' principal. It allows several copies to run at once, saves My.Settings on exit, and shuts the
    ''' application down once the main form closes.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Sub New()
        MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        Me.IsSingleInstance = False
        Me.EnableVisualStyles = True
        Me.SaveMySettingsOnExit = True
        Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
    End Sub

    ''' <summary>
    ''' The framework calls this only after the Startup handler returns without setting e.Cancel, so
    ''' the main menu is never built when any startup check fails.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
    Protected Overrides Sub OnCreateMainForm()
        Me.MainForm = My.Forms.MainMenuForm
    End Sub

    ''' <summary>
    ''' Runs the startup checks in a fixed order behind a progress window. A failing check either
    ''' sets e.Cancel, which stops the application before the main form exists, or disposes the
    ''' window and ends the process at once with End, which skips the rest of startup.
    ''' </summary>
    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        Dim bd_server As String = String.Empty
        Dim bd_catalog As String = String.Empty
        Dim bd_pwd_user As Integer
        Dim fr As Minetra.WinForms.SP100011 = Nothing

        Try
            ' The message loop is not running yet during Startup, so each DoEvents call here and
            ' below is what makes the progress window paint its current text.
            fr = New Minetra.WinForms.SP100011
            fr.Show()
            My.Application.DoEvents()

            ' True means another executable was started for the file given on the command line, so
            ' this instance cancels its own startup. When it returns False, the working directory
            ' may already point at that file's folder.
            If (MyApp_Startup(e)) Then
                e.Cancel = True
                Exit Sub
            End If

            fr.lblInfo.Text = "Cargando Configuración ..."
            My.Application.DoEvents()
            ' The INI file is looked up in the current directory, so this has to come after
            ' MyApp_Startup, which can change that directory.
            LORVAVEX.EVRERA.GLOBAL.CONFIG = New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99(LORVAVEX.EVRERA.GLOBAL.APP_CONSTANT.INI_FILENAME, System.Environment.CurrentDirectory)
            CONFIG.Read()

            ' The three connection strings are copied into the CONN_STRING fields only after Read
            ' has filled the configuration. The later checks use CONN_STRING_BOOK.
            CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
            CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
            CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
            LORVAVEX.EVRERA.GLOBAL.CONFIG = CONFIG

            ' The corporate configuration is only loaded when it is missing or its DbRalriRaBase
            ' value is blank, so a value set earlier is kept.
            If CONFIG_CORP Is Nothing OrElse String.IsNullOrWhiteSpace(CONFIG_CORP.DbRalriRaBase) Then
                LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP = New LORVAVEX.EVRERA.BusinessLayer.CLS_ConfigCorp("ConfigCorp")
                LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.Read()
            End If

            fr.lblInfo.Text = "Validando el producto ..."
            My.Application.DoEvents()

            'Validamos la licencia del Proyecto
            Dim Fecha As Date = Now()

            ' An empty project name means there is no usable configuration. CLS_PrilazaNet is run
            ' and then the process ends.
            If (CONFIG.ProjectName = String.Empty) Then
                fr.Dispose()
                Dim nc As New Minetra.WinForms.Prilaza_Net.CLS_PrilazaNet
                nc.ExecutePrilazaNet()
                End
            End If

            ' When the connection strings cannot be tested successfully, a warning is shown and
            ' the process ends before any license data is read.
            If (Not SystemHelper.TestConnectionStrings()) Then
                fr.Dispose()
                MessageBox.Show("Esta versión de software debe tener la versión de configuración S10000, Verifique por favor.", "Welravia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End
            End If

            Fecha = Now()

            fr.lblInfo.Text = "Validando libreria..."
            My.Application.DoEvents()

            ' The local license record is read through the book connection string, using the
            ' configured license object id.
            Dim t As New CLS_LIC_LOCAL
            t.ConnectionString = CONFIG.CONN_STRING_BOOK

            Fecha = Now()
            If Not t.ReadLicInfo(CONFIG.LicenseObjectId) Then
                fr.Dispose()
                MessageBox.Show("Esta versión de software es de uso específico, Verifique por favor.  Este producto debe estar vinculado a una licencia productiva., Verifique por favor.", "Welravia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Dim nc As New Minetra.WinForms.Prilaza_Net.CLS_PrilazaNet
                nc.ExecutePrilazaNet()
                End
            End If

            ' The serial becomes the default text only when isLibrary is something other than
            ' "NO". EmptyText always receives the isLibrary value, whatever it is.
            If (t.isLibrary <> "NO") Then
                AppConstants.DefaultText = CONFIG.LicenseSerial
            End If

            Fecha = Now()

            AppConstants.EmptyText = t.isLibrary
            fr.lblInfo.Text = "Validando licencia ..."
            My.Application.DoEvents()

            ' The remote check through LicenciaValida runs only when ValidateLicInfo returns 1 or
            ' more. A response of 0 or 4 is accepted. For any other response with status 1 or 2,
            ' only the message is shown and startup carries on. Any other status also runs
            ' CLS_PrilazaNet and ends the process.
            Dim EstadoLicencia As Integer = t.ValidateLicInfo()
            If (EstadoLicencia >= 1) Then
                fr.lblInfo.Text = "Validando el producto."
                My.Application.DoEvents()
                Dim Resp As Integer
                Resp = CLS_LIC_LOCAL.LicenciaValida(CONFIG, AppConstants.SystemKey, CInt(CONFIG.LicenseCode), bd_server, bd_catalog, bd_pwd_user)
                If Not (Resp = 0 Or Resp = 4) Then
                    fr.Dispose()

                    '1- Vencida 
                    '2- inválido
                    If (EstadoLicencia = 1 Or EstadoLicencia = 2) Then
                        MessageBox.Show("Esta versión de software tiene su tiempo de uso vencido mediante la intranet. Comuníquese con la Oficina de Planeación.", "Welravia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("La cantidad de puestos disponibles para este Software han sido excedidos mediante la intranet. Comuníquese con la Oficina de Planeación.", "Welravia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Dim nc As New Minetra.WinForms.Prilaza_Net.CLS_PrilazaNet
                        nc.ExecutePrilazaNet()
                        End
                    End If
                End If
            End If

            fr.lblInfo.Text = "Validación de sistema operativo ..."
            My.Application.DoEvents()

            Fecha = Now()
            ' If connection setup fails, the process ends without a message from this handler.
            If Not SystemHelper.InitializeConnections() Then
                fr.Dispose()
                End
            End If

            Fecha = Now()
            LORVAVEX.EVRERA.GLOBAL.CONFIG.CLAVE_SISTEMA = AppConstants.SystemKey

            ' Culture format and theme from the stored configuration overwrite the Customization
            ' values only when they are non-empty, so existing settings survive blanks.
            ' Customization is created only when a stored configuration was found.
            Dim WelraviaConfig As CLS_WelraviaConfigurationInfo = (New LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer.CLS_CONFIG99).GetConfig()
            If (WelraviaConfig IsNot Nothing) Then
                If (LORVAVEX.EVRERA.GLOBAL.Customization Is Nothing) Then LORVAVEX.EVRERA.GLOBAL.Customization = New CLS_Customization

                If (Not String.IsNullOrEmpty(WelraviaConfig.CultureFormat)) Then
                    LORVAVEX.EVRERA.GLOBAL.Customization.CultureFormat = WelraviaConfig.CultureFormat
                End If

                If (Not String.IsNullOrEmpty(WelraviaConfig.Theme)) Then
                    LORVAVEX.EVRERA.GLOBAL.Customization.Theme = WelraviaConfig.Theme
                End If
            End If

            'Según la cmdLine definir si sube o no
            If e.CommandLine.Count > 0 Then
                Try
                    ' With /AD, the user is found from the current Active Directory account and
                    ' signed in without the login form. An empty ADReadLog.txt is created in the
                    ' current directory if it is missing.
                    If e.CommandLine.Contains("/AD") Then
                        If (fr IsNot Nothing) Then fr.lblInfo.Text = "(Auto Inicio Microsoft Windows) Leyendo Información del Usuario con el que se seleccionó para iniciar la consola..."
                        'Log
                        If Not File.Exists("ADReadLog.txt") Then File.AppendText("ADReadLog.txt").Dispose()
                        'Leemos Credenciales
                        Dim ADUser As CLS_ADUser_Info = CLS_ActiveDirectory.GetCurrentUser
                        ' Both throws land in the inner Catch, which calls Environment.Exit(0).
                        ' That ends the process directly, so the outer handler and e.Cancel are
                        ' not reached.
                        If ADUser Is Nothing Then Throw New Exception("(Auto Inicio con Credenciales de Directorio Activo) No Existe información en el servidor del Usuario Dueño de la Consola, Si necesita más información consulte con el administrador del servidor.")
                        LORVAVEX.EVRERA.GLOBAL.gUsuario = CLS_USUARIO.GetUsuarioByActiveDirectoryGUID_(ADUser.Guid)
                        If LORVAVEX.EVRERA.GLOBAL.gUsuario Is Nothing Then Throw New Exception(String.Format("(Auto Inicio con Credenciales de Directorio Activo) El Usuario dueño de la consola [ {0} ], No se encuentra Registrado en el sistema, Por favor notificar al administrador de seguridad del sistema.", ADUser.Name))
                        'Iniciamos Sesión
                        CLS_USUARIO.ExistUsuario_(LORVAVEX.EVRERA.GLOBAL.gUsuario.Login, LORVAVEX.EVRERA.GLOBAL.gUsuario.Password)
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    System.Environment.Exit(0)
                End Try
            End If

            'Actualizamos Controles.
            fr.lblInfo.Text = "Iniciando Aplicación ..."

            My.Application.DoEvents()

            ' On success the progress window is closed here, and the framework then creates the
            ' main form.
            fr.Dispose()
        Catch ex As Exception
            ' This catches any exception not handled above, including errors from MyApp_Startup or
            ' a bad path. Setting e.Cancel stops the application, while the End statements above
            ' bypass this handler entirely.
            If (fr IsNot Nothing) Then fr.Dispose()
            MessageBox.Show(String.Format("(PersistDbException) Ha ocurrido un alerta al cargar la configuración de la consola, Si necesita más información consulte con el administrador del sistema: {0}", ex.Message))
            e.Cancel = True
        End Try

    End Sub

    ''' <summary>
    ''' //, se cargará el ejecutable que tenga en la línea y dejará que se ejecute....
    ''' </summary>
    ''' <returns>True: Se debe cerrar la instancia de consola actual,  false: Debe continuar la ejecución de la instancia de consola actual</returns>
    Private Shared Function MyApp_Startup(ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) As String
        ' The command line is joined with spaces, and every occurrence of /nochange and /AD is
        ' removed from the result. Whatever remains is treated as a file path. For example,
        ' {"C:\d\a.cfg", "/AD"} becomes "C:\d\a.cfg /AD", then "C:\d\a.cfg" after the removals and
        ' Trim.
        Dim Continuar As String = False
        If e.CommandLine.Count = 0 Then
            Continuar = False
        Else
            Dim CArgument As String = String.Join(" ", e.CommandLine).Replace("/nochange", String.Empty).Replace("/AD", String.Empty).Trim()

            If (String.IsNullOrEmpty(CArgument)) Then
                Continuar = False
            Else
                Dim finfo As New FileInfo(CArgument)

                If (finfo.Exists) Then
                    ' The first line of the given file is taken as the path of the executable that
                    ' should serve it.
                    Dim ConsoleFromRootDirectory As String = File.ReadLines(finfo.FullName)(0)

                    ' When that path differs from this executable's own path (a case-sensitive
                    ' comparison), the other program is started in the file's folder. It receives
                    ' the quoted file path, plus /AD if it was given; /nochange is not passed on.
                    ' This instance then reports True so it closes.
                    If (Not String.IsNullOrEmpty(ConsoleFromRootDirectory) AndAlso Not System.Windows.Forms.Application.ExecutablePath.Equals(ConsoleFromRootDirectory)) Then
                        'Si existe la variable y es diferente, debe ejecutar y salir
                        Dim ArgumentsToChild As String = String.Format("""{0}"" ", CArgument) & IIf(e.CommandLine.Contains("/AD"), "/AD", String.Empty)
                        Dim p As New Process
                        p.StartInfo.FileName = ConsoleFromRootDirectory
                        p.StartInfo.Arguments = ArgumentsToChild
                        p.StartInfo.WorkingDirectory = finfo.DirectoryName
                        p.Start()

                        Return True
                    End If
                End If

                ' Otherwise this instance keeps running with the file's folder as its working
                ' directory, which is where Startup then reads the INI file.
                If Not Environment.CurrentDirectory.Equals(finfo.DirectoryName) Then Environment.CurrentDirectory = finfo.DirectoryName
            End If
        End If

        Return Continuar
    End Function

    ''' <summary>
    ''' The message shows the exception text and stack trace. The {1} slot is filled with an empty
    ''' string.
    ''' </summary>
    Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        Dim Msg As String = "(PersistDbException) Ha ocurrido un error en la aplicación. (Err: {0}),Por favor comuniquese con el administrador de la seguridad del sistema." & vbCrLf & "" &
            "Ha continuacion encontrará la siguiente información adicional: {1}" & vbCrLf &
                     "{2}"

        Dim rsl As DialogResult = MessageBox.Show(String.Format(Msg, e.Exception.Message, "", e.Exception.StackTrace))
    End Sub

    Private Sub MyApplication_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
        ' Only a loss of network is reported. Regaining the network shows nothing.
        If Not e.IsNetworkAvailable Then MessageBox.Show("Error de comunicación de Red")
    End Sub

End Class

End Namespace
