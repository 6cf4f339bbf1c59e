Imports DevExpress.XtraGrid
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.GLOBAL.BALICES_ASIGNACION_NOTIFICACIONES
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraRichEdit.Import.Html
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.EVRERA.GLOBAL.ENVIRONMENT
Imports LORVAVEX.EVRERA.GLOBAL.CONFIG
Imports LORVAVEX.EVRERA.Classes.ReportData
Imports LORVAVEX.EVRERA.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.Data.OracleClient
Imports LORVAVEX.EVRERA.Dialogs
Imports System.Net.Mail
Imports DevExpress.XtraCharts
Imports System.IO
Imports LORVAVEX.EVRERA.Classes.EventClasses
Imports LORVAVEX.CORE.WorkWith
Imports LORVAVEX.EXCEL
Imports bcParser
Imports LORVAVEX.EVRERA.GLOBAL.ConstantesEvreraBC3

Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Namespace DORVOVIK.Forms
    Partial Public Class xPWC100012
        Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

        ''' <summary>
        ''' Drives a form that edits user records. On first load it fills the day, hour and minute
        ''' combos, binds the job-title and group lists and, when UserInitialsParm is given, loads
        ''' that user; leaving the initials field loads a user through CargaDatosUsuario. Saving
        ''' either writes the form values into Aa and updates it, or copies them into Ba and inserts
        ''' it; either way it then saves every permission in Ca under the resulting ID, and a new
        ''' record also triggers a mail through CLS_Email. Deleting removes the record in Aa after
        ''' confirmation. Every handler clears bEnableEvents on entry and restores it in Finally, so
        ''' events fired while one handler runs are ignored.
        ''' </summary>
        Private y As System.Windows.Forms.Button
        Friend WithEvents za As System.Windows.Forms.Label

        ''' <summary>
        ''' _SetUsers
        ''' </summary>
        ''' <remarks></remarks>
        Dim Aa As CLS_USUARIO
        ''' <summary>
        ''' In the insert branch of the save handler it receives the form values. After either save
        ''' branch its ID is the value tested for success, so the update branch copies Aa.ID into
        ''' it.
        ''' </summary>
        Dim Ba As CLS_USUARIO
        ''' <summary>
        ''' Each CLS_PERMISOS in this collection is saved with the user ID after both an update and
        ''' a successful insert.
        ''' </summary>
        Dim Ca As CLS_PERMISOS_COLLECTION

        ''' <summary>
        ''' _Initials
        ''' </summary>
        ''' <remarks></remarks>
        Public UserInitialsParm As String

        ''' <summary>
        ''' At load its copy is merged into lm, and the merged table feeds the group combo.
        ''' </summary>
        Dim kz As DataTable
        ''' <summary>
        ''' Bound to GroupComboBoxEdit after kz is merged in and the rows are sorted through its
        ''' DefaultView.
        ''' </summary>
        Dim lm As DataTable
        ''' <summary>
        ''' Filled by CLS_ClientConfiguration.GetConfig during an insert; its SMTP server, port,
        ''' login and password are passed to the mail call.
        ''' </summary>
        Dim Ga As CLS_WelraviaConfigurationInfo

        ''' <summary>
        ''' LOAD FORM
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub xPWC100012_Load(ByVal sender As Object, ByVal e As System.EventArgs)
            ' bStart makes the setup run only on the first Load. bEnableEvents keeps the combo and
            ' edit events raised while the controls are filled from running their handlers.
            If bStart Then
                bStart = False
                If bEnableEvents Then
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    FormNameBarStaticItem.Caption = Me.Name
                    Try

                        ' Day combos start at 1 and hour and minute combos start at 0. The save
                        ' handler relies on this: it stores day index + 1, but stores hour and
                        ' minute indexes unchanged.
                        fillComboBoxRange(DiaInicioComboBox, 1, 31)
                        fillComboBoxRange(DiaFinComboBox, 1, 31)

                        fillComboBoxRange(HoraInicioComboBox, 0, 23)
                        fillComboBoxRange(HoraFinComboBox, 0, 23)

                        fillComboBoxRange(MinutoInicioComboBox, 0, 59)
                        fillComboBoxRange(MinutoFinComboBox, 0, 59)

                        ' The defaults select the first and last items, giving a full window. Day
                        ' index 0 to 30 saves as day 1 to 31, and hour/minute 0:0 to 23:59 saves
                        ' unchanged.
                        DiaInicioComboBox.SelectedIndex = 0
                        DiaFinComboBox.SelectedIndex = (DiaFinComboBox.Items.Count - 1)

                        HoraInicioComboBox.SelectedIndex = 0
                        MinutoInicioComboBox.SelectedIndex = 0
                        HoraFinComboBox.SelectedIndex = (HoraFinComboBox.Items.Count - 1)
                        MinutoFinComboBox.SelectedIndex = (MinutoFinComboBox.Items.Count - 1)

                        ' The picture box and ADUserTextEdit are only ever made visible here, when
                        ' the file exists. Otherwise they keep their designer visibility.
                        If System.IO.File.Exists(LORVAVEX.EVRERA.GLOBAL.CONFIG.PicturesDirectory + Cifrado.EncryptString("C1sOzEw0Vvcj1uQpoNyoTebEc7dhzMACtjoMvynrgL7=")) = True Then
                            PictureBoxDG.Visible = True
                            ADUserTextEdit.Visible = True
                        End If

                        'comboBox JOBTITLE
                        Dim datatable As DataTable
                        ' Rows are bound only when the lookup returns a table. The sort is applied
                        ' through DefaultView, so the combo shows the rows in sorted order.
                        datatable = CLS_PUESTO.GetAllPuestos_
                        If Not datatable Is Nothing Then
                            datatable.DefaultView.Sort = Cifrado.EncryptString("C1sODeQ0IYcjtOs0")
                            JobTitleComboBoxEdit.DataSource = datatable
                            JobTitleComboBoxEdit.DisplayMember = Cifrado.EncryptString("C1sODeQ0IYcjtOs0")
                            JobTitleComboBoxEdit.ValueMember = Cifrado.EncryptString("C1sODQgwKrcdABDs0")
                        End If

                        'comboBox SECTION
                        lm.Merge(kz.Copy())
                        If Not datatable Is Nothing Then
                            lm.DefaultView.Sort = Cifrado.EncryptString("C1sOEegglosABDs0")
                            GroupComboBoxEdit.DataSource = lm
                            GroupComboBoxEdit.DisplayMember = Cifrado.EncryptString("C1sOEegglosABDs0")
                            GroupComboBoxEdit.ValueMember = Cifrado.EncryptString("C1sODQgwKrcdABDs0")
                            ' Preselects the group whose value is 1, so a new record has a group
                            ' even if the combo is never touched.
                            GroupComboBoxEdit.SelectedValue = 1
                        End If

                        ' CleanFields and Lock_Unlock_Fields(False) run before any user is loaded,
                        ' so a preloaded user's data is written over a blank form.
                        CleanFields()

                        Lock_Unlock_Fields(False)

                        ' UserInitialsParm must be assigned before Load. Reading Length on Nothing
                        ' throws, and the outer Catch then shows the error message.
                        If Me.UserInitialsParm.Length > 0 Then
                            Try

                                InitialsTextEdit.Text = Me.UserInitialsParm

                                ' The Leave handler is called while bEnableEvents is still False,
                                ' so its guard skips its body. The direct CargaDatosUsuario call
                                ' that follows is what loads the data. Any failure in this block
                                ' is swallowed, leaving the cleaned form in place.
                                If CLS_USUARIO.GetUsuaurioByIniciales_(InitialsTextEdit.Text) IsNot Nothing Then
                                    InitialsTextEdit_Leave(InitialsTextEdit, Nothing)
                                    CargaDatosUsuario()
                                End If

                            Catch
                            End Try
                        End If

                    Catch ex As Exception
                        ' Finally still runs after this message, so the cursor and the event flag
                        ' are always restored.
                        MessageBox.Show(String.Format(Cifrado.EncryptString("CQQst2pErqn36XrKLbUUmR64YoDP47FcQ/pc="), ex.Message))
                    Finally
                        SetProgramMessage(String.Empty)
                        Cursor = Cursors.Default
                        bEnableEvents = True
                    End Try
                End If
            End If
        End Sub


        ''' <summary>
        ''' KEY PRESS INITIALSTEXTEDIT
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub InitialsTextEdit_KeyDown(sender As Object, e As KeyEventArgs)
            ' Enter moves focus to the next control as Tab would. Focus leaving InitialsTextEdit
            ' then raises its Leave handler, which loads the user.
            Select Case e.KeyData
                Case Keys.Enter
                    Me.ProcessTabKey(True)
            End Select
        End Sub

        ''' <summary>
        ''' LEAVE INITIALSTEXTEDIT
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub InitialsTextEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
            ' The guard stops a Leave raised during another handler's work from reloading the
            ' user. Such a handler holds bEnableEvents False, as Load does while it fills the
            ' fields.
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try

                    CargaDatosUsuario()

                Catch ex As Exception
                    MessageBox.Show(String.Format(Cifrado.EncryptString("UJeZUVW0/zhDPwOO5n6TSujm4Ko7tSPNtu5X5pEwZP9novdcWy3G29eKqg6sIE7UAY4Ov1k2PayI"), ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Save and update user.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub SaveUserButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)

            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try
                    Dim IdUsuario_ As Integer
                    Dim sMsg As String

                    ' Exit Sub inside the Try still passes through Finally, so bEnableEvents and
                    ' the cursor are reset even when validation fails.
                    If ValidaCamposObligatorios() = False Then
                        Exit Sub
                    End If

                    If InitialsTextEdit.Text.Trim <> String.Empty Then

                        ' Aa not being Nothing selects the update path; otherwise a new record is
                        ' built in Ba and inserted.
                        If Not Aa Is Nothing Then
                            Aa.Nombre = fullNameTextEdit.Text
                            Aa.Login = UserTextEdit.Text
                            Aa.Password = PasswordTextEdit.Text
                            Aa.Correo = EmailTextEdit.Text
                            Aa.Telefono = PhoneTextEdit.Text
                            Aa.Puesto = JobTitleComboBoxEdit.SelectedValue
                            Aa.GroupId = GroupComboBoxEdit.SelectedValue

                            ' The group list is rebuilt only when it holds zero or one entry. For
                            ' example, a record with groups 3 and 5 keeps both, while GroupId
                            ' still takes the combo value.
                            If Aa.GroupsIds.Count <= 1 Then
                                Aa.GroupsIds.Clear()
                                Aa.GroupsIds.Add(GroupComboBoxEdit.SelectedValue)
                            End If

                            Aa.Codigo = CodeTextEdit.Text
                            Aa.ADUserGUID = ADUserTextEdit.Tag

                            ' Nivel is 1 when EstadoRadioButton is checked and 99 otherwise; no
                            ' other value is written.
                            If EstadoRadioButton.Checked Then
                                Aa.Nivel = 1
                            Else
                                Aa.Nivel = 99
                            End If

                            ' Day values are index + 1, because the day combos start at 1. Hours
                            ' and minutes start at 0, so their index is the value: selecting index
                            ' 14 for the hour saves 14.
                            Aa.DiaInicio = DiaInicioComboBox.SelectedIndex + 1
                            Aa.DiaFin = DiaFinComboBox.SelectedIndex + 1
                            Aa.HoraInicial = HoraInicioComboBox.SelectedIndex
                            Aa.MinutoInicial = MinutoInicioComboBox.SelectedIndex
                            Aa.HoraFinal = HoraFinComboBox.SelectedIndex
                            Aa.MinutoFinal = MinutoFinComboBox.SelectedIndex

                            ' UseEmail is stored as 1 or 0 rather than a Boolean.
                            Aa.UseEmail = IIf(EnableEmailCheckBox.Checked = True, 1, 0)

                            Aa.Lunes = CheckBoxLunes.Checked
                            Aa.Martes = CheckBoxMartes.Checked
                            Aa.Miercoles = CheckBoxMiercoles.Checked
                            Aa.Jueves = CheckBoxJueves.Checked
                            Aa.Viernes = CheckBoxViernes.Checked
                            Aa.Sabado = CheckBoxSabado.Checked
                            Aa.Domingo = CheckBoxDomingo.Checked

                            ' Boss initials are optional. If given, they must resolve to an
                            ' existing user, or the save stops before anything is written and
                            ' focus returns to the boss field.
                            If InitialsBossTextEdit.Text.Trim.Length > 0 Then
                                Dim bossUser As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(InitialsBossTextEdit.Text.Trim)

                                If bossUser Is Nothing Then
                                    MessageBox.Show(Cifrado.EncryptString("UJeZUVW0/zhxqx2wW7oN854LKPRMbLRaEq1p83IW/HqDZWQbwCXum7ayzF8m5wkd"), Cifrado.EncryptString("QsPQXXR8y4Du2JLCobh+yA=="), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    InitialsBossTextEdit.Focus()
                                    Exit Sub
                                Else
                                    Aa.IdJefe = bossUser.ID
                                End If
                            End If

                            'al actualizar el perfil del usuario primero se borran los permisos despues se insertan de nuevo
                            'luego se asigna el id del registro
                            Aa.Update()

                            ' Permissions are saved only after Update, so they are written against
                            ' the record's ID.
                            For Each Permiso As CLS_PERMISOS In Ca
                                Permiso.Save(Aa.ID)
                            Next
                            ' Copying the ID into Ba lets the shared success check below treat an
                            ' update like an insert.
                            Ba.ID = Aa.ID

                        Else

                            ' IdUsuario_ starts at 0. When the check fails, the message shows
                            ' IdUsuario_ if it is 0 or more; otherwise the save just stops.
                            If ValidaUsuarioNoExistente(IdUsuario_) = False Then

                                If IdUsuario_ >= 0 Then
                                    MessageBox.Show(Cifrado.EncryptString("fPEbc1qVimHBYZjKwQKhEr8fiKPiOzYQ4zM9vdN5BS74v+04wH8UGDSTpSlXuKSJ4W2Z/1FavwJh2nd2") & CStr(IdUsuario_), Cifrado.EncryptString("QsPQXXR8y4Du2JLCobh+yA=="), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End If
                                Exit Sub
                            End If

                            ' The same field mapping as the update branch, plus Iniciales, which
                            ' the update branch never changes.
                            Ba.Iniciales = InitialsTextEdit.Text
                            Ba.Nombre = fullNameTextEdit.Text
                            Ba.Login = UserTextEdit.Text
                            Ba.Password = PasswordTextEdit.Text
                            Ba.Correo = EmailTextEdit.Text
                            Ba.Telefono = PhoneTextEdit.Text
                            Ba.Puesto = JobTitleComboBoxEdit.SelectedValue
                            Ba.GroupId = GroupComboBoxEdit.SelectedValue
                            If Ba.GroupsIds.Count <= 1 Then
                                Ba.GroupsIds.Clear()
                                Ba.GroupsIds.Add(GroupComboBoxEdit.SelectedValue)
                            End If
                            Ba.Codigo = CodeTextEdit.Text
                            Ba.ADUserGUID = ADUserTextEdit.Tag

                            If EstadoRadioButton.Checked Then
                                Ba.Nivel = 1
                            Else
                                Ba.Nivel = 99
                            End If

                            Ba.DiaInicio = DiaInicioComboBox.SelectedIndex + 1
                            Ba.DiaFin = DiaFinComboBox.SelectedIndex + 1
                            Ba.HoraInicial = HoraInicioComboBox.SelectedIndex
                            Ba.MinutoInicial = MinutoInicioComboBox.SelectedIndex
                            Ba.HoraFinal = HoraFinComboBox.SelectedIndex
                            Ba.MinutoFinal = MinutoFinComboBox.SelectedIndex

                            Ba.UseEmail = IIf(EnableEmailCheckBox.Checked = True, 1, 0)

                            Ba.Lunes = CheckBoxLunes.Checked
                            Ba.Martes = CheckBoxMartes.Checked
                            Ba.Miercoles = CheckBoxMiercoles.Checked
                            Ba.Jueves = CheckBoxJueves.Checked
                            Ba.Viernes = CheckBoxViernes.Checked
                            Ba.Sabado = CheckBoxSabado.Checked
                            Ba.Domingo = CheckBoxDomingo.Checked


                            ' The boss lookup runs after all other fields are copied but before
                            ' Insert, so an unknown boss leaves nothing written.
                            If InitialsBossTextEdit.Text.Trim.Length > 0 Then
                                Dim bossUser As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(InitialsBossTextEdit.Text.Trim)

                                If bossUser Is Nothing Then
                                    MessageBox.Show(Cifrado.EncryptString("UJeZUVW0/zhxqx2wW7oN854LKPRMbLRaEq1p83IW/HqDZWQbwCXum7ayzF8m5wkd"), Cifrado.EncryptString("QsPQXXR8y4Du2JLCobh+yA=="), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    InitialsBossTextEdit.Focus()
                                    Exit Sub
                                Else
                                    Ba.IdJefe = bossUser.ID
                                End If
                            End If

                            ' Insert's return value becomes the ID. A value of 0 or less counts as
                            ' failure: permissions are skipped, no mail is sent, and the error
                            ' message below is shown.
                            Ba.ID = Ba.Insert()

                            If Ba.ID > 0 Then
                                'luego insertamos los permisos
                                For Each Permiso As CLS_PERMISOS In Ca
                                    Permiso.Save(Ba.ID)
                                Next
                            End If


                            ' ************************************************************************************
                            ' Se envía notificación de alta de usuario, 04/2019
                            ' ************************************************************************************
                            Dim ConfiguracionSMPT As New CLS_ClientConfiguration
                            ' The SMTP settings are read fresh on each insert, not cached from
                            ' Load.
                            Ga = ConfiguracionSMPT.GetConfig()

                            sMsg = String.Empty

                            sMsg = Cifrado.EncryptString("pX0XeEUwXmsnc6Y9D867RA==")

                            ' Each String.Format gets the previous sMsg as its first argument, so
                            ' the body is built up step by step. It takes the project name, the
                            ' new record's name, and its login and password.
                            sMsg = String.Format(Cifrado.EncryptString("SOc97DypGv9sR9PK1dG2MtwYNGz3Wu1+jcaocoG0PnUUDoY8ZhcpHV6yOt8GWCLA0rhWnLmvPl62/BCbsbsybpehWckO+03YckYMJJ62+aU="), sMsg, Cifrado.EncryptString("ScCncP6OLYU="), LORVAVEX.EVRERA.GLOBAL.CONFIG.ProjectName)
                            sMsg = String.Format(Cifrado.EncryptString("SOc97DypGv9sR9PK1dG2MtwYNGz3Wu1+jcaoJdXbJQxdfaSKx7s648wBHaHgMCV+uOyZofA7Q+8pTWBRcgZuaVidIQ/PWo/Cn8huoUAndtQ="), sMsg, Cifrado.EncryptString("ScCncP6OLYU="), Ba.Nombre)
                            sMsg = String.Format(Cifrado.EncryptString("SOc97DypIo2eF6GJ0mA8UebYKAs3Rw5+aifjiP9lsVer6EAb3A+3u4m+UBP6+jJCd4iVdo02s3eWq2Jn48D/k1f/24nTSMhpBXN1t8aZNmpR19SeuWwAFyNPjnFnuSrsHmeVXCj910HhQgvdXub8HTfhiClOyNWI8jNDvA64K3C="), sMsg, Cifrado.EncryptString("ScCncP6OLYU="), Ba.Login, Ba.Password)

                            If Ba.ID > 0 Then
                            ' A mail failure is swallowed, so the insert and the permissions
                            ' already saved stand and the success message still appears. The SMTP
                            ' login is passed both as the account and in the sender position.
                            Try
                                CLS_Email.SendEmailMessage(Ga.SmtpServer, Ga.SmtpPort, Ga.SmtpLogin, Ga.SmtpPass, Ga.SmtpLogin, Cifrado.EncryptString("bnrg5gx1gQWQxHMfNsWSA3/yyeqJtZ24YhcU5IdAEO8="), Ba.Correo, Cifrado.EncryptString("7kDK/emis6EteNqk8JcwOw=="), sMsg, False, False)
                            Catch
                            End Try
                            End If
                        End If

                        ' Ba.ID is the success signal for both branches: the insert result or the
                        ' copied Aa.ID.
                        If Ba.ID > 0 Then

                            MessageBox.Show(Cifrado.EncryptString("sywXJP94sJvZOa5VcA2Eer/ZX9aYWJfYsiRg9LZsZDpSSXWl38FRvLUifrTU7XBnf8Gzc+8X2cuZaopQi83BNw=="), Cifrado.EncryptString("QsPQXXR8y4Du2JLCobh+yA=="), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' The flag is restored before PerformClick, so any handler behind that
                            ' item that checks bEnableEvents runs instead of being skipped.
                            bEnableEvents = True
                            ParentPermissionBarCheckItem.PerformClick()
                            ' Clearing and locking the fields prepares the form for the next set
                            ' of initials.
                            CleanFields()
                            Lock_Unlock_Fields(False)
                            InitialsTextEdit.Focus()

                        Else
                            ' Also reached from the update branch when Aa.ID is 0 or less, because
                            ' that ID was copied into Ba.
                            MessageBox.Show(Cifrado.EncryptString("MhV+gXz4mE17nuGJNo6iaVs4PiNC3CUd1YqjylH/At0meh+Y1f8Z7mCid5oFR8LaUShS0RGupp3VCHUDVRaHuA=="), Cifrado.EncryptString("QsPQXXR8y4Du2JLCobh+yA=="), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        End If

                    Else

                        MessageBox.Show(Cifrado.EncryptString("Ka6rKcS/bCD6uPg7IMh1Pk2gsBHLXuE+NX6th5vAzC8ubGv/Wsb6K67toi3MpytC"), Cifrado.EncryptString("QsPQXXR8y4Du2JLCobh+yA=="), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        InitialsTextEdit.Focus()

                    End If

                Catch ex As Exception
                    MessageBox.Show(String.Format(Cifrado.EncryptString("CQQst2pErqmxQPXMyN2J1xPy02qiLcPmI19HHbCYUS6sfU2ZYwjEg0KMKg0kEa6K8Etv5AvDON0="), ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub


        ''' <summary>
        ''' Delete user.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub CancelUserButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try

                    ' Delete needs three things: non-empty initials, initials that differ from one
                    ' reserved value, and a record in Aa. When Aa is Nothing the handler does
                    ' nothing and shows no message.
                    If InitialsTextEdit.Text.Trim <> String.Empty Then

                        If InitialsTextEdit.Text.Trim <> Cifrado.EncryptString("IFzxPY7wlK26KUkop7c9HA==") Then

                            If Not Aa Is Nothing Then
                                ' Choosing Cancel exits before Delete. Finally still restores the
                                ' cursor and the event flag.
                                If MessageBox.Show(String.Format(Cifrado.EncryptString("KhpE/rURvcHidGodOteAAhAXNS9abnfWfBN3e2St4zZt36hx96KURhQ0jd1Fkrj0um7uA3LOXeiZa7+YNdzt5w=="), Aa.Nombre), Cifrado.EncryptString("NwdvmJH97OwjduIFVT+ANVr2Gm3zfMMWmZllByRYvHY="), MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.Cancel Then
                                    Exit Sub
                                End If

                                ' The form is cleared and locked only after Delete returns. If it
                                ' throws, the Catch shows the error and the fields keep their
                                ' values.
                                Aa.Delete()

                                MessageBox.Show(Cifrado.EncryptString("Sv9UBdPIeDT4lLs/hko6HYFqq5Fz/v7ZIXOjwJcmEPc="), Cifrado.EncryptString("QsPQXXR8y4Du2JLCobh+yA=="), MessageBoxButtons.OK, MessageBoxIcon.Information)

                                CleanFields()
                                Lock_Unlock_Fields(False)
                                InitialsTextEdit.Focus()
                            End If
                        Else
                            ' Shown when the initials equal the reserved value, which cannot be
                            ' deleted from this form.
                            MessageBox.Show(Cifrado.EncryptString("Ml0d9+GV/Bh9t6TR+lf+pHwOBJIKW03SD35GzSRu9LUMSQBnit3LLRZvCJTTy558"), Cifrado.EncryptString("QsPQXXR8y4Du2JLCobh+yA=="), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If

                    Else
                        MessageBox.Show(Cifrado.EncryptString("Ka6rKcS/bCD6uPg7IMh1Pk2gsBHLXuE+NX6th5vAzC8ubGv/Wsb6K67toi3MpytC"), Cifrado.EncryptString("QsPQXXR8y4Du2JLCobh+yA=="), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        InitialsTextEdit.Focus()
                    End If

                Catch ex As Exception
                    ' Any exception from Delete or the dialogs ends here, and Finally then
                    ' re-enables events.
                    MessageBox.Show(String.Format(Cifrado.EncryptString("IPNR2x174h/rO0eo2lul5HoH43ci+TppXD5GBUGOblIqHlVETo7uCs01MHIPRa6v/KxwUAX7hQU="), ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub


    End Class
End Namespace
