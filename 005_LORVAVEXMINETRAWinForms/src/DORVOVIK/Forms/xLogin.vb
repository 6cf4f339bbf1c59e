Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.BusinessLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK
Imports System.Text
Imports DevExpress.Data.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.DORVOVIK.BusinessLayer
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.EncryptString
Imports LORVAVEX.MINETRA.WinForms.Welravia.Forms
Namespace DORVOVIK.Forms
''' <summary>
''' Login dialog that checks the typed credentials against the user store and can first switch the
''' active project connection. It then applies each user's day, weekday and hour access windows and
''' counts failed attempts per machine in a lock table. After it closes, callers read Usuario and
''' DialogResult, and bSalir tells an explicit cancel apart from other closes.
''' </summary>
Public Class xLogin

    ''' <summary>
    ''' On success the user's data is copied into this same object, so a caller that passed its own
    ''' CLS_USUARIO through the constructor sees the logged-in user on that instance.
    ''' </summary>
    Private _Usuario As CLS_USUARIO
    Public bSalir As Boolean = False
    ''' <summary>
    ''' When True, a failed attempt keeps the dialog open and shows an error. When False, a failed
    ''' attempt closes the dialog.
    ''' </summary>
    Private _Obligatorio As Boolean
    ''' <summary>
    ''' Set by btn_ChangeProject_Click. While it is True and newConn is set, the next accept
    ''' switches to newConn before checking credentials. It is cleared only after that switch
    ''' succeeds.
    ''' </summary>
    Public _ChangeProject As Boolean
    Public newConn As CLS_Config99
    ''' <summary>
    ''' Receives CONFIG as it was just before setConnectString replaces it with newConn.
    ''' </summary>
    Public newConnTMP As CLS_Config99
    ''' <summary>
    ''' Connection supplied by the caller. Accept applies it only while _ChangeProjectF9 is True,
    ''' following the same steps as the newConn path.
    ''' </summary>
    Public _ConnF9 As CLS_Config99
    Public _ChangeProjectF9 As Boolean
    Public _ProjectName As String = String.Empty
    ''' <summary>
    ''' Failure count at which input is locked. With 3 failures recorded, verifyRetries_ shows 5 - 3
    ''' = 2 attempts remaining.
    ''' </summary>
    Private MAX_LOGIN_RETRIES As Integer = 5
    ''' <summary>
    ''' Keys into the lock table for this machine. They stay empty unless Load finds that the table
    ''' exists.
    ''' </summary>
    Private CONST_MACADDRESS As String = String.Empty
    Private CONST_PCINFO As String = String.Empty
    Private _objProductInfo As CLS_WelraviaConfigurationInfo
    ''' <summary>
    ''' True when the lock table exists. Every increment, reset and retry check in the form is
    ''' skipped when it is False.
    ''' </summary>
    Private u_Exists As Boolean = False

    Public AllowChangeProject As Boolean = True

    ''' <summary>
    ''' Starts from a fresh user object, so the result is only reachable through Usuario.
    ''' </summary>
    Sub New()
        InitializeComponent()
        _Usuario = New CLS_USUARIO
        _Obligatorio = True
    End Sub

    ''' <summary>
    ''' Writes the login result into the caller's object and clears both pending project switches.
    ''' </summary>
    Sub New(ByVal usr As CLS_USUARIO)
        InitializeComponent()
        _Usuario = usr
        _Obligatorio = True
        _ConnF9 = Nothing
        _ChangeProjectF9 = False
        _ChangeProject = False
    End Sub

    Public ReadOnly Property Usuario() As CLS_Usuario
        Get
            Return _Usuario
        End Get
    End Property


    Public Property Obligatorio() As Boolean
        Get
            Return _Obligatorio
        End Get
        Set(ByVal Value As Boolean)
            _Obligatorio = Value
        End Set
    End Property

    Public Property ConnF9() As CLS_Config99
        Get
            Return _ConnF9
        End Get
        Set(ByVal Value As CLS_Config99)
            _ConnF9 = Value
        End Set
    End Property
    Public Property ChangeProyectF9() As Boolean
        Get
            Return _ChangeProjectF9
        End Get
        Set(ByVal value As Boolean)
            _ChangeProjectF9 = value
        End Set
    End Property
    Public Property ProjectName() As String
        Get
            Return _ProjectName
        End Get
        Set(ByVal value As String)
            _ProjectName = value
        End Set
    End Property
    ''' <summary>
    ''' Does nothing unless both boxes hold non-blank text. Any pending project switch runs first,
    ''' because setConnectString replaces CONFIG and the credential check must run against the
    ''' chosen databases. Then come the credential check, the superuser rule, the copy into _Usuario
    ''' and the schedule checks in validaUsuario_.
    ''' </summary>
    Private Sub btn_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Aceptar.Click
        Dim bValidado As Boolean
        If Not String.IsNullOrWhiteSpace(txt_Usr.Text) AndAlso Not String.IsNullOrWhiteSpace(txt_Password.Text) Then
            ' If setConnectString fails, the flag stays True and newConn stays set, so the same
            ' switch is tried again on the next click.
            If _ChangeProject AndAlso newConn IsNot Nothing Then
                newConnTMP = CONFIG
                If (setConnectString(newConn) = False) Then
                    Exit Sub
                End If
                _ChangeProject = False
            End If

            ' Can run in the same click as the newConn switch. When it does, this connection is
            ' applied last and is the one left in CONFIG.
            If _ChangeProjectF9 AndAlso _ConnF9 IsNot Nothing Then
                If setConnectString(_ConnF9) = False Then
                    Exit Sub
                End If
                _ChangeProjectF9 = False
            End If
            ' Credentials are checked against whichever configuration is active after the switches
            ' above.
            If (CLS_USUARIO.ExistUsuario_(txt_Usr.Text, txt_Password.Text)) Then
                Dim userTMP As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByLogin_(txt_Usr.Text)
                ' Si el proyecto se comparte con mas de una empresa, condicionará que solo sea el superusuario del sistema quien entre
                If String.IsNullOrWhiteSpace(CONFIG_CORP.DbMinetraServer) = False Then
                    ' Only when a corporate server is configured and the system key equals
                    ' "DORVOVIK" (case-insensitive) are users who are not superusers refused.
                    ' Otherwise any user with valid credentials goes on to the schedule checks.
                    If Not String.IsNullOrWhiteSpace(CONFIG_CORP.CLAVE_SISTEMA) AndAlso CONFIG_CORP.CLAVE_SISTEMA.Equals("DORVOVIK", StringComparison.OrdinalIgnoreCase) Then
                        If userTMP.IsSuperUser = False Then
                            MessageBox.Show(String.Format("El usuario {0} no se encuentra autorizado para acceder a este módulo.", userTMP.Login), "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            txt_Usr.Focus()
                            Exit Sub
                        End If
                    End If
                End If

                ' Each property is copied separately instead of replacing the reference, so
                ' holders of _Usuario see the update. A property added to CLS_USUARIO is not
                ' carried over unless it is added here.
                Me._Usuario.ID = userTMP.ID
                Me._Usuario.Nombre = userTMP.Nombre
                Me._Usuario.Iniciales = userTMP.Iniciales
                Me._Usuario.Login = userTMP.Login
                Me._Usuario.Password = userTMP.Password
                Me._Usuario.Nivel = userTMP.Nivel
                Me._Usuario.Puesto = userTMP.Puesto
                Me._Usuario.Correo = userTMP.Correo
                Me._Usuario.DiaInicio = userTMP.DiaInicio
                Me._Usuario.DiaFin = userTMP.DiaFin
                Me._Usuario.HoraInicial = userTMP.HoraInicial
                Me._Usuario.HoraFinal = userTMP.HoraFinal
                Me._Usuario.MinutoInicial = userTMP.MinutoInicial
                Me._Usuario.MinutoFinal = userTMP.MinutoFinal
                Me._Usuario.Domingo = userTMP.Domingo
                Me._Usuario.Lunes = userTMP.Lunes
                Me._Usuario.Martes = userTMP.Martes
                Me._Usuario.Miercoles = userTMP.Miercoles
                Me._Usuario.Jueves = userTMP.Jueves
                Me._Usuario.Viernes = userTMP.Viernes
                Me._Usuario.Sabado = userTMP.Sabado
                ' Set directly rather than copied from userTMP.
                Me._Usuario.Existe = True
                Me._Usuario.Permisos = userTMP.Permisos
                'Identificadores Azure (ACTIVE DIRECTORY)
                Me._Usuario.GroupId = userTMP.GroupId
                Me._Usuario.GroupCode = userTMP.GroupCode
                Me._Usuario.PositionCode = userTMP.PositionCode
                Me._Usuario.ADUserGUID = userTMP.ADUserGUID
                Me._Usuario.IsSuperUser = userTMP.IsSuperUser

                ' Valid credentials can still be refused by the access schedule. In that case the
                ' dialog stays open and the retry count is neither increased nor reset.
                bValidado = validaUsuario_(Me._Usuario)
                If bValidado Then
                    ' A full success clears this machine's failure count.
                    If u_Exists Then CLS_LockTable.ResetLoginRetries(CONST_MACADDRESS, CONST_PCINFO)
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
                Exit Sub
            Else
                ' Keeps the typed values with level 99, the level validaUsuario_ refuses when
                ' administrator permissions are required.
                Me._Usuario.Login = txt_Usr.Text
                Me._Usuario.Password = txt_Password.Text
                Me._Usuario.Nivel = 99
                Me._Usuario.Existe = False

                ' Increments the count, then refreshes the label and possibly locks the form
                ' before the message is built. The message therefore includes the updated
                ' remaining-attempts text, uppercased, even when the label is hidden.
                If u_Exists Then
                    CLS_LockTable.IncreaseLoginRetries(CONST_MACADDRESS, CONST_PCINFO)
                    verifyRetries_()
                End If

                If Obligatorio Then
                    MessageBox.Show(String.Format(c_ErrorMessages.E2013, "Ingreso al Sistema", lblLoginRetries.Text.ToUpper), "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txt_Password.Focus()
                Else
                    Me.Close()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' bSalir marks an explicit cancel. FormClosed still ends the application, because no user ID
    ''' has been set at this point.
    ''' </summary>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.bSalir = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Selects all text when either box gains focus. The call on sender is late-bound.
    ''' </summary>
    Private Sub xLogin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Usr.GotFocus, txt_Password.GotFocus
        sender.SelectAll()
    End Sub

    ''' <summary>
    ''' F1 in the user box opens ayudaF1_ with a user object whose Nivel is 1.
    ''' </summary>
    Private Sub xLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Usr.KeyDown
        Dim elem As New CLS_USUARIO
        elem.Nivel = 1
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(txt_Usr, elem)
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Enter behaves like Tab and moves to the next control. It does not submit by itself.
    ''' </summary>
    Private Sub xLogin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_Usr.KeyPress, txt_Password.KeyPress
        If e.KeyChar = Chr(13) Then
            Me.ProcessTabKey(True)
        End If
        Exit Sub
    End Sub

    Private Sub txt_Password_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Password.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(txt_Password, "")
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Checks an already loaded user in this order: level, day of month, weekday, time window, then
    ''' Azure AD link. At the first failed check it shows a message and returns False, and it
    ''' returns True only after every check passes. It is Shared, so it reads no state of the form.
    ''' </summary>
    Public Shared Function validaUsuario_(ByVal mUSER As CLS_USUARIO) As Boolean
        Try

            Dim dateTimeValue As Date
            Dim dayValue As DayOfWeek
            Dim cadHoraInicial As String
            Dim cadHoraFinal As String
            Dim strCurHoraInicial As String
            Dim curDateTime As DateTime

            Dim SiExiste As Boolean = True
            validaUsuario_ = SiExiste
            ' Level 99 is the level the failed-login path assigns, so that user is refused here
            ' when administrator permissions are required.
            If ModFunciones.REQUIRED_ADMINISTRATOR_PERMISSIONS AndAlso mUSER.Nivel = 99 Then
                MessageBox.Show(c_MessageBox.msgAdministradorPermisos, "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            curDateTime = Now

            ' The day of the month must lie between DiaInicio and DiaFin, inclusive. With 1 and
            ' 15, the 20th is refused.
            If curDateTime.Day < mUSER.DiaInicio Or curDateTime.Day > mUSER.DiaFin Then
                MessageBox.Show(c_MessageBox.msgDiaAcceso, "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                dateTimeValue = Now
                dayValue = dateTimeValue.DayOfWeek
                ' Each weekday is checked against its own Boolean flag on the user.
                Select Case dayValue
                    Case DayOfWeek.Sunday
                        If mUSER.Domingo = False Then
                            MessageBox.Show(c_MessageBox.msgHorarioAcceso, "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If
                    Case DayOfWeek.Monday
                        If mUSER.Lunes = False Then
                            MessageBox.Show(c_MessageBox.msgHorarioAcceso, "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If
                    Case DayOfWeek.Tuesday
                        If mUSER.Martes = False Then
                            MessageBox.Show(c_MessageBox.msgHorarioAcceso, "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If
                    Case DayOfWeek.Wednesday
                        If mUSER.Miercoles = False Then
                            MessageBox.Show(c_MessageBox.msgHorarioAcceso, "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If
                    Case DayOfWeek.Thursday
                        If mUSER.Jueves = False Then
                            MessageBox.Show(c_MessageBox.msgHorarioAcceso, "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If
                    Case DayOfWeek.Friday
                        If mUSER.Viernes = False Then
                            MessageBox.Show(c_MessageBox.msgHorarioAcceso, "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If
                    Case DayOfWeek.Saturday
                        If mUSER.Sabado = False Then
                            MessageBox.Show(c_MessageBox.msgHorarioAcceso, "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If
                End Select
                'Si existe el Usuario y el Password Entonces valida la Hora
                strCurHoraInicial = Format(Now, "HH:mm")
                ' Times are compared as "HH:mm" strings, and zero padding makes string order match
                ' clock order. With 8:05 to 17:30 the bounds are "08:05" and "17:30". At 18:00,
                ' "18:00" > "17:30" refuses access, and both bounds are inclusive.
                cadHoraInicial = Format(mUSER.HoraInicial, "00") + ":" + Format(mUSER.MinutoInicial, "00")
                cadHoraFinal = Format(mUSER.HoraFinal, "00") + ":" + Format(mUSER.MinutoFinal, "00")
                If strCurHoraInicial < cadHoraInicial Or strCurHoraInicial > cadHoraFinal Then
                    MessageBox.Show(c_MessageBox.msgHoraAcceso, "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
                ' A user with a non-blank Azure AD GUID is refused here, with a message about
                ' Azure AD login.
                If Not String.IsNullOrWhiteSpace(mUSER.ADUserGUID) Then
                    MessageBox.Show(c_MessageBox.msgAzureADLogin, "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Else
                    Return True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error al iniciar sesion " & ex.Message)
        End Try
    End Function

    Private Sub xLogin_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Clears the ID so that FormClosed treats the dialog as not logged in until a success
        ' copies in a real ID.
        Me._Usuario.ID = Nothing

        ' The label is bound to CONFIG.LicenseSerial. A non-empty ProjectName set by the caller
        ' then replaces its text.
        lblProjectName.DataBindings.Add("Text", CONFIG, "LicenseSerial")

        If CONFIG.LicenseSerial = "FOX" Then
            Me.lblProjectName.Visible = False
        End If
        If Not String.IsNullOrEmpty(ProjectName) Then
            Me.lblProjectName.Text = ProjectName
        End If

        ' Project switching is hidden when data is loaded from DbMinetra.
        If LoadFromDbMinetra Then
            btn_ChangeProject.Visible = False
        End If

        ' Validar si han existido intentos previos
        u_Exists = CLS_LockTable.ExitsTable()
        ' Loads the stored count on opening, so a machine that is already locked opens with its
        ' inputs disabled.
        If u_Exists Then
            CONST_MACADDRESS = Funciones.PhysicalAddress()
            CONST_PCINFO = GetPCInfo()
            verifyRetries_()
        End If

    End Sub

    ''' <summary>
    ''' Clears the global user's login, password and initials, then opens the project chooser. If
    ''' newConn is Nothing afterwards and no ProjectName is set, reading newConn.ProjectName throws.
    ''' The catch then resets _ChangeProject, so accept performs no switch.
    ''' </summary>
    Private Sub btn_ChangeProject_Click(sender As Object, e As EventArgs) Handles btn_ChangeProject.Click
        Try
            gUsuario.Login = String.Empty
            gUsuario.Password = String.Empty
            gUsuario.Iniciales = String.Empty
            _ChangeProject = True
            ExecuteProjectSwitchForm()
            If String.IsNullOrEmpty(ProjectName) Then
                Me.lblProjectName.Text = newConn.ProjectName
            Else
                Me.lblProjectName.Text = ProjectName
            End If
        Catch ex As Exception
            _ChangeProject = False
        End Try
    End Sub

    ''' <summary>
    ''' Closing without a positive user ID ends the whole application. This covers cancel, the
    ''' window's close box and a failed attempt when Obligatorio is False.
    ''' </summary>
    Private Sub xLogin_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            If _Usuario IsNot Nothing Then
                If _Usuario.ID <= 0 Then Application.Exit()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Shown only while input is locked. When the authentication wait dialog reports EndWait, the
    ''' failure count is cleared and verifyRetries_ enables the inputs again.
    ''' </summary>
    Private Sub lblCreateUser_Click(sender As Object, e As EventArgs) Handles lblCreateUser.Click

        Try
            Using WaitDialogForm As New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), False, False)
                ' Validar intentos de login
                If Not u_Exists Then Exit Sub
                ' Mostrar mensaje de verificación positiva de datos, indicar reinicio de intentos
                Dim f As New xAuthenticationWait
                f.ShowDialog()
                If f.EndWait Then
                    If CLS_LockTable.ResetLoginRetries(CONST_MACADDRESS, CONST_PCINFO) Then verifyRetries_()
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(c_ErrorMessages.E2023 & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Password recovery takes five steps. It collects an email and login, mails a short code, asks
    ''' for that code in xAuthenticationCode, takes a new password in xResetPassword, and stores the
    ''' password only if every dialog returns OK.
    ''' </summary>
    Private Sub lbl_ForgetPassword_Click(sender As Object, e As EventArgs) Handles lbl_ForgetPassword.Click
        Try
            Using WaitDialogForm As New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), False, False)
                Using f As New xGetEmail
                f.RecuperarPas = True
                If f.ShowDialog() = DialogResult.OK Then
                    WaitDialogForm.ShowWaitForm()
                    WaitDialogForm.SetWaitFormCaption("Espere por favor")
                    WaitDialogForm.SetWaitFormDescription("Enviando codigo de autorizacion...")

                    ' GENERAR CODIGO Y ENVIAR AL EMAIL.
                    Dim guid As Guid = Guid.NewGuid()
                    ' The first five characters of a GUID string are hex digits, so the code looks
                    ' like "3f9a0".
                    Dim Code As String = guid.ToString.Substring(0, 5)
                    Dim message As New StringBuilder("Código de autorización para recuperar contraseña:")
                    message.AppendLine()
                    message.AppendFormat("Código {0}" & vbCrLf, Code)
                    message.AppendLine("No lo comparta con nadie.")
                    message.AppendLine("Este es un mensaje generado automaticamente no responda al mismo.")

                    ' The mail goes out before the code dialog opens. The code itself is kept only
                    ' on the fAuth form for comparison.
                    Functions.SendEmailMessage(Nothing, EmailAccounts.MailAutomatico, New String() {f.Email}, "Solicitud de recuperación de contraseña (Books)", message.ToString, False, True, Nothing)

                    Using fAuth As New xAuthenticationCode
                    fAuth.Email = f.Email
                    fAuth.Code = Code
                    ' Each wait form is closed before a modal dialog opens, so it does not stay on
                    ' screen over that dialog.
                    WaitDialogForm.CloseWaitForm()
                    If fAuth.ShowDialog() = DialogResult.OK Then

                        WaitDialogForm.ShowWaitForm()
                        WaitDialogForm.SetWaitFormCaption("Espere por favor")
                        WaitDialogForm.SetWaitFormDescription("Recuperando contraseña...")

                        Using frmPass As New xResetPassword
                        frmPass.UserLogin = f.Login
                        WaitDialogForm.CloseWaitForm()
                        Dim DialogR = frmPass.ShowDialog
                        If DialogR = Windows.Forms.DialogResult.OK Then
                            ' The reset is keyed by the email and login entered in xGetEmail.
                            CLS_USUARIO.ResetUserPassword(f.Email, f.Login, frmPass.NewPassword)

                            MessageBox.Show(c_MessageBox.msgResetPassword & f.Email, "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        End Using
                    End If
                    End Using
                End If
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(c_ErrorMessages.E2024 & ex.Message)
        End Try
    End Sub

    Private Sub txt_Password_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txt_Password.ButtonClick
        ' Only the Glyph-kind button reacts. Masking and the button image change together so the
        ' icon always matches the current state.
        If e.Button.Kind = ButtonPredefines.Glyph Then
            If txt_Password.Properties.UseSystemPasswordChar Then
                ' hide password: 0 and show password: 1   
                txt_Password.Properties.UseSystemPasswordChar = False
                CType(e.Button.ImageOptions, SimpleButtonImageOptions).ImageIndex = 1

            Else
                txt_Password.Properties.UseSystemPasswordChar = True
                CType(e.Button.ImageOptions, SimpleButtonImageOptions).ImageIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the chooser from the deserialized project list and swallows a load failure, so the
    ''' dialog still opens. On OK with a selection, newConn is built from that selection even if its
    ''' databases cannot be reached. If they can be reached and the stored Welravia version is lower
    ''' than this product's version, the user is asked to continue, and answering No clears newConn.
    ''' </summary>
    Public Sub ExecuteProjectSwitchForm()
        Try
            Using frmProjectSwitch = New xESP110011()
                Try
                    Dim projectBuss As New CLS_Project
                    frmProjectSwitch.Projects = projectBuss.DeserializeProjects()
                Catch ex As Exception
                End Try

                If frmProjectSwitch.ShowDialog() = DialogResult.OK Then
                    If frmProjectSwitch.SelectedProject IsNot Nothing Then
                        Dim _projectBuss As New CLS_Project
                        newConn = _projectBuss.GetConnectionStringsObject(frmProjectSwitch.SelectedProject)
                        If _projectBuss.VerifyConnectionToProjectDatabases(frmProjectSwitch.SelectedProject) Then
                            ' Reads the product info through a business object pointed at the
                            ' selected project's Welravia database, not the current one.
                            Dim _objProductInfo As LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_ProductInfo = (New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ProductInfo With {.ConnectionString = newConn.WelraviaConnectionString}).GetEntityObject()
                            If _objProductInfo.WelraviaVersion < Me.ProductVersion Then
                                If MessageBox.Show(String.Format(c_MessageBox.MsgVersionWelraviaDifetente, Me.ProductVersion, _objProductInfo.WelraviaVersion, "DORVOVIK"), c_MessageBox.msgWelraviadoParaResponsables, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                    newConn = Nothing
                                End If
                            End If
                        End If
                    End If
                End If
                frmProjectSwitch = Nothing

            End Using

        Catch ex As Exception
            MessageBox.Show(String.Format(c_ErrorMessages.E0901, ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Makes objConfig the global CONFIG only if the typed credentials exist in that project's
    ''' password database. Before the lookup, CONFIG's connection strings are pointed at objConfig's
    ''' databases. On success it saves and re-reads CONFIG, rebuilds the CONN_STRING values and
    ''' replaces gUsuario. On failure it clears both boxes, shows the project name and returns
    ''' False.
    ''' </summary>
    Private Function setConnectString(objConfig As CLS_Config99) As Boolean
        Dim objUser As CLS_USUARIO
        ' Applies only to the caller-supplied connection. The previous global login inside the
        ' config file name is replaced by the typed login, so "proj_userA" becomes "proj_userB".
        If objConfig.ConfigFileName.Contains(gUsuario.Login) AndAlso ChangeProyectF9 AndAlso _ConnF9 IsNot Nothing Then
            objConfig.ConfigFileName = objConfig.ConfigFileName.Replace(gUsuario.Login, txt_Usr.Text)
        End If

        CONFIG.SystemConnectionString = objConfig.SystemConnectionString
        CONFIG.CONN_STRING_PASS = objConfig.PassConnectionString
        CONFIG.CONN_STRING_SIST = objConfig.WelraviaConnectionString

        If CLS_USUARIO.ExistUsuario_(txt_Usr.Text, txt_Password.Text, objConfig.PassConnectionString) Then
            objUser = CLS_USUARIO.GetUsuaurioByLogin_(txt_Usr.Text)
        End If

        If objUser IsNot Nothing Then

            ' The schema is loaded before objConfig becomes CONFIG and is saved.
            objConfig.LoadXMLSchema()

            CONFIG = objConfig
            CONFIG.Save()
            CONFIG.Read()

            CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
            CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
            CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
            gUsuario = objUser
            Return True
        Else
            ' The connection strings are rebuilt from CONFIG's own properties. At this point
            ' SystemConnectionString already holds objConfig's value from the assignment above.
            CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
            CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
            CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString

            txt_Password.Text = String.Empty
            txt_Usr.Text = String.Empty
            MessageBox.Show(c_ErrorMessages.E2008, "Control de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txt_Password.Focus()
            If String.IsNullOrEmpty(ProjectName) Then
                Me.lblProjectName.Text = objConfig.ProjectName
            Else
                Me.lblProjectName.Text = ProjectName
            End If
            Return False
        End If
    End Function
    Private Sub verifyRetries_()
        ' Reads the count by MAC address only, while increments and resets also pass the PC
        ' information.
        Dim Retries As Integer = CLS_LockTable.GetLoginRetries(CONST_MACADDRESS)

        ' The label shows only for counts from 1 to 4, as "remaining = 5 - count". At 0 it is
        ' hidden, and at 5 or more it is hidden while the form is locked.
        If Retries > 0 AndAlso Retries < MAX_LOGIN_RETRIES Then
            lblLoginRetries.Visible = True
            lblLoginRetries.Text = String.Format(c_MessageBox.MsgRetriesRemaining, MAX_LOGIN_RETRIES - Retries)
        Else
            lblLoginRetries.Visible = False
        End If

        ' At the limit, typing, accept and project switching are disabled and the unlock link
        ' appears. Below the limit, everything is enabled and the link is hidden.
        If Retries >= MAX_LOGIN_RETRIES Then
            txt_Usr.Enabled = False
            txt_Password.Enabled = False
            btn_ChangeProject.Enabled = False
            Me.btn_Aceptar.Enabled = False
            lblCreateUser.Visible = True
        Else
            txt_Usr.Enabled = True
            txt_Password.Enabled = True
            btn_ChangeProject.Enabled = True
            Me.btn_Aceptar.Enabled = True
            lblCreateUser.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Obtinene informacion general del equipo
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetPCInfo() As String
        ' Joins machine name, Windows user name, OS name and OS version, each written as "|<TAG>
        ' value|" with tags MCH, USR, OSN and OSV. Any failure is rethrown wrapped in the E2025
        ' message.
        Try
            Dim sbInformation As New StringBuilder
            Dim myComputer As New Microsoft.VisualBasic.Devices.Computer
            sbInformation.AppendFormat("|<{0}> {1}|", "MCH", Environment.MachineName)
            sbInformation.AppendFormat("|<{0}> {1}|", "USR", Environment.UserName)
            sbInformation.AppendFormat("|<{0}> {1}|", "OSN", myComputer.Info.OSFullName)
            sbInformation.AppendFormat("|<{0}> {1}|", "OSV", myComputer.Info.OSVersion)
            Return sbInformation.ToString
        Catch ex As Exception
            Throw New Exception(String.Format(c_ErrorMessages.E2025, ex.Message))
        End Try
    End Function
End Class
End Namespace
