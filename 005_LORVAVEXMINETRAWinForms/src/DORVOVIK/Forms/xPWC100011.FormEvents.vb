Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA.BusinessLayer



Namespace DORVOVIK.Forms

    Partial Public Class xPWC100011
        Inherits eBookGeneralRibbonForm


#Region "Variables de la forma"

        Private btnAyuda As Button
        ''' <summary>
        ''' Objeto con la información del usuario que esta siendo editado en esta forma
        ''' </summary>
        ''' <remarks></remarks>
        Private gUsuarioEditado As CLS_USUARIO
        Private gUserCopy As CLS_USUARIO
        Private gPermisos As CLS_PERMISOS_COLLECTION
        Private eDatabaseAdmin As CLS_WelraviaConfigurationInfo

#End Region

#Region "Formulario"

        Private Sub xPWC100011_Load(ByVal sender As Object, ByVal e As EventArgs)
            If Me.bEnableEvents Then
                Me.bEnableEvents = False

                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                Try
                    Me.LoadFormData()
                Catch exception As Exception
                    MessageBox.Show(String.Format("{0}", exception.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Windows.Forms.Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

#End Region

#Region "Sección Barra Principal"
        ''' <summary>
        ''' Salva la información del usuario
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs)
            If Me.bEnableEvents Then
                Me.bEnableEvents = False

                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                Try
                    Dim MailMessage As String
                    If Not ValidacionGuardado() Then
                        Exit Sub
                    End If
                    ' Entra el código para salvar un usuario
                    If Me.UsuarioIniciales.Text.Trim <> String.Empty Then
                        If gUsuarioEditado IsNot Nothing Then
                            ' Se salvan solo los valores que se permite editar
                            gUsuarioEditado.Nombre = Me.UsuarioNombre.Text
                            gUsuarioEditado.Login = Me.UsuarioLogin.Text
                            gUsuarioEditado.Password = Me.UsuarioPassword.Text
                            gUsuarioEditado.Correo = Me.UsuarioCorreo.Text
                            gUsuarioEditado.Puesto = Me.UsuarioPuesto.SelectedValue
                            gUsuarioEditado.GroupId = Me.UsuarioGrupo.SelectedValue
                            gUsuarioEditado.Codigo = Me.UsuarioCodigo.Text

                            If Me.UsuarioEstado.Checked Then
                                gUsuarioEditado.Nivel = 1
                            Else
                                gUsuarioEditado.Nivel = 99
                            End If

                            gUsuarioEditado.DiaInicio = Me.UsuarioDiaInicio.SelectedIndex() + 1
                            gUsuarioEditado.DiaFin = Me.UsuarioDiaFin.SelectedIndex() + 1

                            gUsuarioEditado.HoraInicial = Me.UsuarioHoraInicio.SelectedIndex()
                            gUsuarioEditado.MinutoInicial = Me.UsuarioMinutoInicio.SelectedIndex()

                            gUsuarioEditado.HoraFinal = Me.UsuarioHoraFin.SelectedIndex()
                            gUsuarioEditado.MinutoFinal = Me.UsuarioMinutoFin.SelectedIndex()

                            gUsuarioEditado.UseEmail = IIf(Me.UsuarioUsarEmail.Checked, 1, 0)

                            gUsuarioEditado.Lunes = Me.UsuarioLunes.Checked
                            gUsuarioEditado.Martes = Me.UsuarioMartes.Checked
                            gUsuarioEditado.Miercoles = Me.UsuarioMiercoles.Checked
                            gUsuarioEditado.Jueves = Me.UsuarioJueves.Checked
                            gUsuarioEditado.Viernes = Me.UsuarioViernes.Checked
                            gUsuarioEditado.Sabado = Me.UsuarioSabado.Checked
                            gUsuarioEditado.Domingo = Me.UsuarioDomingo.Checked

                            If Me.UsuarioJefeIniciales.Text.Trim.Length > 0 Then
                                Dim jefe As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(Me.UsuarioJefeIniciales.Text.Trim)
                                If jefe IsNot Nothing Then
                                    gUsuarioEditado.IdJefe = jefe.ID
                                Else
                                    MessageBox.Show(My.Resources.Messages.ERROR_NoSeEncontroelJefedelUsuario, My.Resources.Messages.DefaultCaption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Me.UsuarioJefeIniciales.Focus()
                                    Exit Sub
                                End If

                            End If
                            ' Sobre-Escribimos los datos del usuario
                            gUsuarioEditado.Update()

                            ' Guardamos los permisos del usuario
                            For Each permiso As CLS_PERMISOS In gPermisos
                                permiso.Save(gUsuarioEditado.ID)
                            Next

                            ' Actualiza el objeto con una copia de la informacion original
                            gUserCopy.ID = gUsuarioEditado.ID
                        Else
                            ' Validar los datos de entrada
                            Dim errorCode As Integer
                            If Not validateDataEntry(errorCode) Then
                                If errorCode >= 0 Then
                                    MessageBox.Show(My.Resources.Messages.ERROR_FallArevidandoelusuario & CStr(errorCode), My.Resources.Messages.Codigo_de_error, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                                Exit Sub
                            End If

                            gUserCopy.Iniciales = Me.UsuarioIniciales.Text
                            gUserCopy.Nombre = Me.UsuarioNombre.Text
                            gUserCopy.Login = Me.UsuarioLogin.Text
                            gUserCopy.Password = Me.UsuarioPassword.Text
                            gUserCopy.Correo = Me.UsuarioCorreo.Text
                            gUserCopy.Puesto = Me.UsuarioPuesto.SelectedValue
                            gUserCopy.GroupId = Me.UsuarioGrupo.SelectedValue
                            gUserCopy.Codigo = Me.UsuarioCodigo.Text

                            If Me.UsuarioEstado.Checked Then
                                gUserCopy.Nivel = 1
                            Else
                                gUserCopy.Nivel = 99
                            End If

                            gUserCopy.DiaInicio = Me.UsuarioDiaInicio.SelectedIndex() + 1
                            gUserCopy.DiaFin = Me.UsuarioDiaFin.SelectedIndex() + 1

                            gUserCopy.HoraInicial = Me.UsuarioHoraInicio.SelectedIndex()
                            gUserCopy.MinutoInicial = Me.UsuarioMinutoInicio.SelectedIndex()

                            gUserCopy.HoraFinal = Me.UsuarioHoraFin.SelectedIndex()
                            gUserCopy.MinutoFinal = Me.UsuarioMinutoFin.SelectedIndex()

                            gUserCopy.UseEmail = IIf(Me.UsuarioUsarEmail.Checked, 1, 0)

                            gUserCopy.Lunes = Me.UsuarioLunes.Checked
                            gUserCopy.Martes = Me.UsuarioMartes.Checked
                            gUserCopy.Miercoles = Me.UsuarioMiercoles.Checked
                            gUserCopy.Jueves = Me.UsuarioJueves.Checked
                            gUserCopy.Viernes = Me.UsuarioViernes.Checked
                            gUserCopy.Sabado = Me.UsuarioSabado.Checked
                            gUserCopy.Domingo = Me.UsuarioDomingo.Checked

                            If Me.UsuarioJefeIniciales.Text.Trim.Length > 0 Then
                                Dim jefe As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(Me.UsuarioJefeIniciales.Text.Trim)
                                If jefe IsNot Nothing Then
                                    gUserCopy.IdJefe = jefe.ID
                                Else
                                    MessageBox.Show(My.Resources.Messages.ERROR_NoSeEncontroelJefedelUsuario, My.Resources.Messages.DefaultCaption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Me.UsuarioJefeIniciales.Focus()
                                    Exit Sub
                                End If

                            End If
                            ' Guardamos los datos del usuario
                            gUserCopy.ID = gUserCopy.Insert

                            If gUserCopy.ID > 0 Then
                                ' Guardamos los permisos del usuario
                                For Each permiso As CLS_PERMISOS In gPermisos
                                    permiso.Save(gUserCopy.ID)
                                Next
                            Dim clientConfig As New CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
                            Me.eDatabaseAdmin = clientConfig.GetConfig()
                            MailMessage = String.Empty

                            MailMessage = My.Resources.Messages.MailMessageWelcomeText
                            MailMessage = String.Format(My.Resources.Messages.MailMessageTextDefault, MailMessage,
                                                        My.Resources.Messages.MailDearWelravia, CONFIG.ProjectName)
                            MailMessage = String.Format(My.Resources.Messages.MailMessageWelcomeRoute, MailMessage,
                                                        My.Resources.Messages.MailDearWelravia, gUserCopy.Nombre)
                            MailMessage = String.Format(My.Resources.Messages.MailMessageLoginInfo, MailMessage,
                                                        My.Resources.Messages.MailDearWelravia, gUserCopy.Login, gUserCopy.Password)
                            Try
                                Call CLS_Email.SendEmailMessage(eDatabaseAdmin.SmtpServer, eDatabaseAdmin.SmtpPort,
                                                                eDatabaseAdmin.SmtpLogin, eDatabaseAdmin.SmtpPass, eDatabaseAdmin.SmtpLogin,
                                                                My.Resources.Messages.MailSubject, gUserCopy.Correo,
                                                                My.Resources.Messages.DefaultCaption, MailMessage, False, False)
                            Catch e1 As Exception
                            End Try
                            End If

                        End If

                        If gUserCopy.ID > 0 Then
                            MessageBox.Show(My.Resources.Messages.MSG_ElUsuariosesalvoexitosamente,
                                            My.Resources.Messages.DefaultCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            bEnableEvents = True
                            btnNew.PerformClick()
                            InitializeForm()
                            Me.setEditMode(False)
                            Me.UsuarioIniciales.Focus()
                        Else
                            MessageBox.Show(My.Resources.Messages.MSG_ErrorSalvandoelusuario, My.Resources.Messages.DefaultCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    Else
                        MessageBox.Show(My.Resources.Messages.ADV_DebeespecificarloscodigosdeUsuario, My.Resources.Messages.DefaultCaption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.UsuarioIniciales.Focus()
                    End If
                Catch exception As Exception
                    MessageBox.Show(String.Format(My.Resources.Messages.MSG_ErrorSalvandoelusuario, exception.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Windows.Forms.Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Borra la información del usuario
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs)
            If Me.bEnableEvents Then
                Me.bEnableEvents = False

                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                Try
                    If Me.UsuarioIniciales.Text.Trim <> String.Empty Then
                        If Me.UsuarioIniciales.Text.Trim <> CLS_USUARIO.USUARIO_ADMINISTATDOR Then
                            If gUsuarioEditado IsNot Nothing Then
                                Dim r As DialogResult = MessageBox.Show(String.Format(My.Resources.Messages.QST_Estaseguroqueladepartamento, gUsuarioEditado.Nombre), My.Resources.Messages.Confirmacion, MessageBoxButtons.OKCancel)
                                If r = Windows.Forms.DialogResult.Cancel Then
                                    Exit Sub
                                End If

                                ' Borra la información del usuario
                                gUsuarioEditado.Delete()

                                MessageBox.Show(My.Resources.Messages.Msg_Elusuarioessiestadodadodebaja,
                                                My.Resources.Messages.DefaultCaption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                                InitializeForm()
                                setEditMode(False)

                                Me.UsuarioIniciales.Focus()
                            End If
                        Else
                            MessageBox.Show(My.Resources.Messages.ERROR_ElusuariodealtaNOesposibleeliminarlo, My.Resources.Messages.DefaultCaption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Else
                        MessageBox.Show(My.Resources.Messages.ADV_DebeespecificarloscodigosdeUsuario, My.Resources.Messages.DefaultCaption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.UsuarioIniciales.Focus()
                    End If
                Catch exception As Exception
                    MessageBox.Show(String.Format(My.Resources.Messages.MSG_ErrorBorrandoelusuarioYaexisteunoconestemismo, exception.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Windows.Forms.Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Permite configurar los permisos del usuario actual
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btnPermisos_Permisos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
            Dim btnSender As Button = CType(sender, Button)
            Try
                Dim index As Integer = gPermisos.GetIndexByID_(CType(btnSender.Tag, Integer))
                Dim currentPermiso As CLS_PERMISOS
                If gUsuarioEditado IsNot Nothing Then
                    If index >= 0 Then
                        currentPermiso = gPermisos(index)
                    Else
                        currentPermiso = CLS_PERMISOS.GetPermisosByUserAndSystem_(btnSender.Tag, gUsuarioEditado.ID)
                    End If
                    Dim p As New xPWC110011(btnSender.Tag, currentPermiso)
                    p.ShowDialog(Me)
                    p.Dispose()
                Else
                    If index >= 0 Then
                        currentPermiso = gPermisos(index)
                    Else
                        currentPermiso = New CLS_PERMISOS()
                    End If
                    Dim p As New xPWC110011(btnSender.Tag, currentPermiso)
                    p.ShowDialog(Me)
                    p.Dispose()
                End If
                index = gPermisos.GetIndexByID_(CType(btnSender.Tag, Integer))

                If index >= 0 Then
                    ' Remplazamos el valor de este 
                    gPermisos(index) = currentPermiso
                Else
                    gPermisos.Add(currentPermiso)
                End If
            Catch exception As Exception
                MessageBox.Show("Lbl_ErrorAbrir" + exception.Message)
            End Try
        End Sub
#End Region

#Region "Sección principal"
        ''' <summary>
        ''' Manejo de teclas
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub UsuarioIniciales_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            Try
                If e.KeyCode = Keys.F1 Then
                    LORVAVEX.EVRERA.Funciones.ayudaF1_(CType(sender, Control), gUsuario)
                ElseIf e.KeyCode = Keys.F4 Then
                    Me.getValues(Me.UsuarioIniciales)
                End If
            Catch exception As Exception
                MessageBox.Show("Lbl_ErrorTecls" + exception.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Muestra el texto de la contraseña
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub UsuarioPassword_Enter(ByVal sender As Object, ByVal e As EventArgs)
            Me.UsuarioPassword.PasswordChar = Nothing
        End Sub

        ''' <summary>
        ''' Oculta el texto de la contraseña
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub UsuarioPassword_Leave(ByVal sender As Object, ByVal e As EventArgs)
            Me.UsuarioPassword.PasswordChar = "*"c
        End Sub
#End Region

#Region "Manejo del error userProvider"
        ''' <summary>
        ''' Muestra el mensaje de ayuda del campo
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub UsuarioIniciales_Enter(ByVal sender As Object, ByVal e As EventArgs)
            SetProgramMessage(My.Resources.Messages.MSG_EscribailosUSUARIOS)
        End Sub

        ''' <summary>
        ''' Activa o desactiva el modo de edición según las iniciales
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub UsuarioIniciales_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
            If Me.bEnableEvents Then
                Me.bEnableEvents = False

                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                Try
                    If Me.UsuarioIniciales.Text.Trim <> String.Empty Then
                        Me.setEditMode(True)
                    Else
                        Me.setEditMode(False)
                    End If

                Catch exception As Exception
                    MessageBox.Show(String.Format(My.Resources.Messages.ERROR_ValidandolosdatosdelUsuario, exception.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Windows.Forms.Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Busca un usuario
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub UsuarioIniciales_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
            Me.getValues(Me.UsuarioIniciales)
        End Sub


#End Region

#Region "Manejo de la ayuda por F1"

        ''' <summary>
        ''' Manejo de teclas
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub UsuarioJefeIniciales_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            Try
                If e.KeyCode = Keys.F4 Then
                    Me.getValues(Me.UsuarioJefeIniciales)
                End If
            Catch exception As Exception
                MessageBox.Show(My.Resources.Messages.lbl_errorEnTpassword_keyDown + exception.Message)
            End Try
        End Sub

#End Region

#Region "BusquedaDeUsuarios"

        ''' <summary>
        ''' Busca un usuario
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub UsuarioJefeIniciales_Enter(ByVal sender As Object, ByVal e As EventArgs)
            Me.getValues(Me.UsuarioJefeIniciales)
        End Sub

        Private Sub UsuarioIniciales_Enter_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
            SetProgramMessage(My.Resources.Messages.MSG_EscribailosUSUARIOS)
        End Sub

        Private Sub UsuarioIniciales_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
            SetProgramMessage(String.Empty)
        End Sub

        Private Sub btnBuscarUsuario_Click(ByVal sender As Object, ByVal e As EventArgs)
            If Me.bEnableEvents Then
                Me.bEnableEvents = False

                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                Try
                    If Not String.IsNullOrEmpty(UsuarioIniciales.Text) Then
                        Dim UserBL As New BusinessLayer.CLS_User(CONFIG.PassConnectionString)
                        Dim User As New EntityObjects.CLS_UserInfo()
                        User = UserBL.GetUser(UsuarioIniciales.Text)
                        If Not User Is Nothing AndAlso Not String.IsNullOrEmpty(User.Initials) Then
                            Dim frmuser As New Welravia.Forms.xESC120011
                            frmuser.suggestedUser = UsuarioIniciales.Text.Trim
                            frmuser.ShowDialog()
                            frmuser.Dispose()
                        Else
                            Throw New Exception(String.Format(My.Resources.Messages.MSG_NOUSUARIOSENCONTRADOS))
                        End If
                    Else
                        Throw New Exception(My.Resources.Messages.ERROR_DebeingresarelnombredeUsuario)
                    End If

                Catch exception As Exception
                    MessageBox.Show(String.Format(My.Resources.Messages.MSG_errorBuscando_, exception.Message), My.Resources.Messages.MSG_BuscandoUsuarios, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Finally
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Windows.Forms.Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

#End Region
    End Class
End Namespace
