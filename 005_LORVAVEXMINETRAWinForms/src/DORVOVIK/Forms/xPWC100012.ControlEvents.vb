' Handles the control events of the user-maintenance form: per-system permission editing through a
' dialog, F1/F4 help, showing and hiding the password with a strength indicator, opening the
' position, group, access and password-reset dialogs, and filling the user fields from Active
' Directory. Most handlers share the bEnableEvents flag as a reentrancy guard. They run only when
' it is True, clear it while working, and restore it in Finally along with the cursor and the
' status message. Several keys, buttons and focus changes lead into showAllUser_ or into the
' Usuario button-edit click, so they all reach the same lookups. The Active Directory user list is
' fetched once and cached in Ha.
#Region "Imports"

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab
Imports DevExpress.XtraTreeList
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Welravia.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.EntityObjects

#End Region

Namespace DORVOVIK.Forms


    Partial Public Class xPWC100012
        Inherits eBookGeneralRibbonForm

        ''' <summary>
        ''' Base list for the group combo, read only through Copy in the group handler, so each
        ''' rebuild starts from the same rows.
        ''' </summary>
        Private ln As DataTable
        ''' <summary>
        ''' Cache of Active Directory users, Nothing until the first Usuario lookup fills it. Its
        ''' columns come from the resource names Enabled, User, Login, Employee and ID. Nothing here
        ''' resets it, so later lookups reuse the first result.
        ''' </summary>
        Private Ha As DataTable

#Region "Events"

#Region "Xtra Tab Page Permisos"

        ''' <summary>
        ''' The button's Tag holds the system ID. The permission object is taken from Ca when that
        ''' ID is already there. Otherwise, when Aa is set it is loaded with the Tag and Aa.ID, and
        ''' when Aa is not set a new one is made. After the dialog the same object is written back
        ''' to Ca.
        ''' </summary>
        Private Sub bbi_item_PermisosModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim obPermiso As CLS_PERMISOS
            Dim i As Integer
            Dim xForm As xPWC110011
            ' A sender that is not a Button throws here, and the Catch below reports it.
            Dim xBtn As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)

            Try
                ' A negative index means Ca has no entry for this system ID yet.
                i = Ca.GetIndexByID_(CInt(xBtn.Tag))

                If Not Aa Is Nothing Then
                    ' Modificar
                    If (i >= 0) Then
                        obPermiso = Ca(i)
                    Else
                        obPermiso = CLS_PERMISOS.GetPermisosByUserAndSystem_(CInt(xBtn.Tag), Aa.ID)
                    End If

                    ' Both branches build the dialog the same way; only the source of obPermiso
                    ' differs.
                    xForm = New xPWC110011(CInt(xBtn.Tag), obPermiso)

                Else
                    ' Insertar
                    If (i >= 0) Then
                        obPermiso = Ca(i)
                    Else
                        obPermiso = New CLS_PERMISOS
                    End If

                    xForm = New xPWC110011(CInt(xBtn.Tag), obPermiso)
                End If

                ' What is stored afterwards is the obPermiso reference passed in, so Ca receives
                ' it whatever way the dialog was closed.
                xForm.ShowDialog(Me)
                xForm.Dispose()

                ' The index is looked up again after the dialog. A system ID already present is
                ' replaced instead of being added a second time.
                i = Ca.GetIndexByID_(CInt(xBtn.Tag))
                If (i >= 0) Then
                    Ca(i) = obPermiso
                Else
                    Ca.Add(obPermiso)
                End If

            Catch ex As Exception
                MessageBox.Show("Error al modificar el permiso..." & ex.Message)
            End Try

        End Sub

#End Region

#Region "Metodos"

#Region "Display Help"

        ''' <summary>
        ''' F1 passes the control that raised the event and the global current user to ayudaF1_. F4
        ''' always opens the user search for the login box, whichever control had the key.
        ''' </summary>
        Private Sub xtbl_seguridad_pwc100012_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            Dim xCtrl As System.Windows.Forms.Control
            Dim x As CLS_USUARIO

            Try
                If e.KeyCode = Keys.F1 Then
                    ' Display HTML Help according active control
                    xCtrl = CType(sender, System.Windows.Forms.Control)
                    x = LORVAVEX.EVRERA.[GLOBAL].gUsuario
                    Call Funciones.ayudaF1_(xCtrl, x)
                ElseIf e.KeyCode = Keys.F4 Then
                    Call Me.showAllUser_(Me.xtxt_login_pwc100012)
                End If
            Catch ex As Exception
                MessageBox.Show("Error al visualizar la ayuda en línea" & ex.Message)
            End Try
        End Sub

#End Region

#Region "Manejo de Contraseñas"

        ' Mostrar Contraseña
        Private Sub btn_show_pwd_pwc100012_MouseDown(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' ChrW(0) turns masking off while the mouse button is held; the MouseUp handler puts
            ' the asterisk back.
            Me.xtxt_password_pwc100012.PasswordChar = ChrW(0)
        End Sub

        ' Ocultar Contraseña
        Private Sub btn_show_pwd_pwc100012_MouseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.xtxt_password_pwc100012.PasswordChar = "*"c
        End Sub

        Private Sub xtxt_password_pwc100012_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Setear mensaje en el formulario
            SetProgramMessage(WinForms.Welravia.Forms.Recursos.str_Initializing)
        End Sub

        ''' <summary>
        ''' Runs only under the bEnableEvents guard and never sets e.Cancel, so focus can always
        ''' leave the login box.
        ''' </summary>
        Private Sub xtxt_login_pwc100012_Validating(ByVal sender As Object, ByVal e As CancelEventArgs)
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                Try

                    ' Trim makes a whitespace-only login count as empty, which calls
                    ' Lock_Unlock_Fields with False.
                    If Me.xtxt_login_pwc100012.Text.Trim <> String.Empty Then
                        Me.Lock_Unlock_Fields(True)
                    Else
                        Me.Lock_Unlock_Fields(False)
                    End If

                Catch ex As Exception
                    MessageBox.Show(String.Format(Recursos.Error_OccurredValidatingPassword, ex.Message))
                Finally
                    ' Finally clears the status text and restores the cursor and the guard flag
                    ' even when locking fails.
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

#End Region

#Region "Manejo de Entrada al Formulario "

        ''' <summary>
        ''' Same search that F4 opens from the help key handler.
        ''' </summary>
        Private Sub xbtn_validar_pwc100012_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.showAllUser_(Me.xtxt_login_pwc100012)
        End Sub

#End Region

#Region "Busqueda General"

        Private Sub txt_buscar_iniciales_pwc100012_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            Try
                ' Only F4 is handled; other keys pass through.
                If e.KeyCode = Keys.F4 Then Call Me.showAllUser_(Me.txt_buscar_iniciales_pwc100012)
            Catch z As Exception
                MessageBox.Show("Error al hacer la ayuda de busqueda de iniciales..." & vbNewLine & z.Message)
            End Try
        End Sub

        Private Sub btn_buscar_iniciales_pwc100012_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.showAllUser_(Me.txt_buscar_iniciales_pwc100012)
        End Sub

        ''' <summary>
        ''' The status text is set on focus and cleared again on LostFocus below.
        ''' </summary>
        Private Sub btn_buscar_iniciales_pwc100012_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Setear mensaje en el formulario
            SetProgramMessage(WinForms.Welravia.Forms.Recursos.str_Initializing)
        End Sub

        Private Sub btn_buscar_iniciales_pwc100012_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Setear mensaje en el formulario
            SetProgramMessage(String.Empty)
        End Sub


#End Region

#End Region

#Region "Usuarios, Puestos y Grupos"

        ''' <summary>
        ''' Requires a non-empty login whose user, looked up on the PassConnectionString database,
        ''' has initials. Only then does it open the reset dialog with the trimmed login as the
        ''' suggested user. The check does not trim, so a login of spaces passes here but then finds
        ''' no user with initials.
        ''' </summary>
        Private Sub xbtn_resetear_pwd_pwc100012_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim xUserInfo As CLS_UserInfo

            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                Try
                    If Not String.IsNullOrEmpty(Me.xtxt_login_pwc100012.Text) Then
                        Dim xUser As New CLS_User(LORVAVEX.EVRERA.[GLOBAL].CONFIG.PassConnectionString)
                        xUserInfo = New CLS_UserInfo
                        xUserInfo = xUser.GetUser(Me.xtxt_login_pwc100012.Text)

                        ' A user that is missing or has empty initials falls through to the thrown
                        ' message.
                        If Not xUserInfo Is Nothing AndAlso Not String.IsNullOrEmpty(xUserInfo.Initials) Then
                            LORVAVEX.EVRERA.[GLOBAL].CONFIG = LORVAVEX.EVRERA.[GLOBAL].CONFIG
                            Dim xForm As New xESC120011 With {.suggestedUser = Me.xtxt_login_pwc100012.Text.Trim}
                            xForm.ShowDialog()
                            xForm.Dispose()
                        Else
                            ' Both validation failures are thrown so that the single Catch shows
                            ' them as an information box titled Usuarios.
                            Throw New Exception(String.Format("El usuario no tiene iniciales registradas."))
                        End If
                    Else
                        Throw New Exception("Debe ingresar el usuario.")
                    End If

                Catch ex As Exception
                    MessageBox.Show(String.Format("Ocurrió un error: {0}", ex.Message), "Usuarios",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Passes the selected position code to the position dialog. Using disposes it even if
        ''' ShowDialog throws.
        ''' </summary>
        Private Sub xlnk_puesto_pwc100012_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                Try
                    Using xForm As New xPWC120011 With {.PositionCodeParm = CStr(Me.cbo_puesto_pwc100012.SelectedValue)}
                        xForm.ShowDialog()
                    End Using

                Catch ex As Exception
                    MessageBox.Show(String.Format("Error al mostrar los puestos: {0}", ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Unlike the position link, this handler has no bEnableEvents guard and no Try block.
        ''' </summary>
        Private Sub xlnk_grupo_pwc100012_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            Dim xForm As New xPWC170011 With {.GroupCodeParm = CStr(Me.cbo_grupo_pwc100012.SelectedValue)}
            xForm.ShowDialog()
            xForm.Dispose()
        End Sub

        ''' <summary>
        ''' Same user and initials check as the password reset, but it checks Length without
        ''' trimming. An empty login gets a direct message instead of a thrown one. The dialog
        ''' receives the login text untrimmed.
        ''' </summary>
        Private Sub xbtn_accesos_pwc100012_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim xUserInfo As CLS_UserInfo

            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                Try
                    If Me.xtxt_login_pwc100012.Text.Length > 0 Then
                        Dim xUser As New CLS_User(LORVAVEX.EVRERA.[GLOBAL].CONFIG.PassConnectionString)
                        xUserInfo = New CLS_UserInfo
                        xUserInfo = xUser.GetUser(Me.xtxt_login_pwc100012.Text)

                        If Not xUserInfo Is Nothing AndAlso Not String.IsNullOrEmpty(xUserInfo.Initials) Then
                            Using xForm As New xPWC180011 With {.userInitials = Me.xtxt_login_pwc100012.Text}
                                xForm.ShowDialog()
                            End Using
                        Else
                            Throw New Exception(String.Format("El usuario no tiene iniciales registradas."))
                        End If
                    Else
                        MessageBox.Show("Debe ingresar las iniciales del usuario.", "Usuarios")
                    End If

                Catch ex As Exception
                    MessageBox.Show(String.Format("Ocurrió un error: {0}", ex.Message), "Usuarios",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Acts only when the selected row's second column is "Múltiple". It then edits the group
        ''' IDs of Aa when set, otherwise of Ba, and rebuilds the combo from the result.
        ''' </summary>
        Private Sub cbo_grupo_pwc100012_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim xForm As xPWC320010

            Try
                ' SelectedItem is read late-bound. With no selection this throws, and the Catch
                ' below shows a warning.
                If Me.cbo_grupo_pwc100012.SelectedItem.Item(1) = "Múltiple" Then
                    Dim xUser As New CLS_User(LORVAVEX.EVRERA.[GLOBAL].CONFIG.PassConnectionString)
                    Dim xUserInfo As New CLS_UserInfo
                    xForm = New xPWC320010

                    If Not Aa Is Nothing Then
                        ' The dialog starts from the current group IDs, and whatever it holds on
                        ' close replaces them.
                        xForm.GroupsIds = Aa.GroupsIds
                        xForm.ShowDialog()
                        Aa.GroupsIds = xForm.GroupsIds
                        xForm.Dispose()

                        ' With two or more groups, the combo shows a fresh copy of ln and selects
                        ' value 0. With fewer, kz is merged in and the single group is selected.
                        ' For example, picking 3 and 5 selects 0, while picking only 3 selects 3.
                        If Aa.GroupsIds.Count >= 2 Then
                            lm.Clear()
                            ' lm is replaced by a new copy of ln each time, so rows merged on an
                            ' earlier pass do not pile up.
                            lm = ln.Copy
                            Me.cbo_grupo_pwc100012.DataSource = lm
                            Me.cbo_grupo_pwc100012.SelectedValue = 0
                        Else
                            lm.Clear()
                            lm = ln.Copy
                            lm.Merge(kz)
                            Me.cbo_grupo_pwc100012.DataSource = lm
                            ' If the dialog leaves no group, First throws, and the Catch shows the
                            ' exclamation box.
                            Me.cbo_grupo_pwc100012.SelectedValue = Aa.GroupsIds.First
                        End If
                    Else
                        xForm.GroupsIds = Ba.GroupsIds
                        xForm.ShowDialog()
                        Ba.GroupsIds = xForm.GroupsIds
                        xForm.Dispose()

                        If Ba.GroupsIds.Count >= 2 Then
                            lm.Clear()
                            lm = ln.Copy
                            Me.cbo_grupo_pwc100012.DataSource = lm
                            Me.cbo_grupo_pwc100012.SelectedValue = 0
                        Else
                            lm.Clear()
                            lm = ln.Copy
                            lm.Merge(kz)
                            Me.cbo_grupo_pwc100012.DataSource = lm
                            Me.cbo_grupo_pwc100012.SelectedValue = Ba.GroupsIds.First
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Error al seleccionar los grupos del usuario: {0}", ex.Message), "Precaución",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End Sub

        ''' <summary>
        ''' Hint shown while the group combo has focus, cleared on Leave.
        ''' </summary>
        Private Sub cbo_grupo_pwc100012_Enter(ByVal sender As Object, ByVal e As EventArgs)
            ' Setear mensaje en el formulario
            SetProgramMessage("Seleccione el grupo del usuario")
        End Sub

        Private Sub cbo_grupo_pwc100012_Leave(ByVal sender As Object, ByVal e As EventArgs)
            ' Setear mensaje en el formulario
            SetProgramMessage(String.Empty)
        End Sub

#End Region

#Region "Button Edits"

        ''' <summary>
        ''' Looks up an Active Directory user and, when one is picked, fills the name, email and
        ''' local account fields and proposes login initials. Uses UseWaitCursor rather than Cursor,
        ''' under the same bEnableEvents guard.
        ''' </summary>
        Private Sub xtxt_Usuario_pwc100012_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.UseWaitCursor = True

                Try
                    Me.SetProgramMessage(Recursos.Initializing)
                    ' Active Directory is queried only on the first lookup; later lookups reuse
                    ' Ha.
                    If Me.Ha Is Nothing Then
                        Dim xTablaAD = LORVAVEX.EVRERA.BusinessLayer.CLS_ActiveDirectory.GetAllUsers
                        If Not xTablaAD Is Nothing Then

                            Me.Ha = New DataTable
                            ' Only the Enabled column is typed Boolean; the others take the
                            ' default string type.
                            Me.Ha.Columns.Add(Recursos.ColumnName_Enabled, GetType(Boolean))
                            Me.Ha.Columns.Add(Recursos.ColumnName_User)
                            Me.Ha.Columns.Add(Recursos.ColumnName_Login)
                            Me.Ha.Columns.Add(Recursos.ColumnName_Employee)
                            Me.Ha.Columns.Add(Recursos.ColumnName_ID)

                            For Each x In xTablaAD
                                ' Values follow the column order: Enabled, SamAccountName as User,
                                ' UserPrincipalName as Login, Name as Employee, and the Guid text
                                ' as ID.
                                Me.Ha.Rows.Add(x.Enabled, x.SamAccountName, x.UserPrincipalName,
                                                x.Name, x.Guid.ToString)
                                x = Nothing
                            Next
                        End If
                    End If
                    Me.SetProgramMessage(Recursos.InputData)

                    If Me.Ha IsNot Nothing Then

                        ' The help lookup is given the cached table and the current box text. A
                        ' Nothing result means no row was chosen and leaves every field as it was.
                        Dim xRow As DataRow = Funciones.ayudaF4x_(Me.Ha, xtxt_Usuario_pwc100012.Text,
                                                                 Recursos.ColumnName_User, Recursos.ColumnName_Employee,
                                                                 Recursos.ColumnName_Enabled, Recursos.ColumnName_User,
                                                                 Recursos.Width_Name_Employee, String.Empty, String.Empty, String.Empty, String.Empty)

                        If Not xRow Is Nothing Then
                            xtxt_Usuario_pwc100012.Text = xRow(Recursos.ColumnName_Employee).ToString
                            ' The Tag keeps the user's Guid text; Delete or Escape clears it
                            ' again.
                            xtxt_Usuario_pwc100012.Tag = xRow(Recursos.ColumnName_ID).ToString

                            ' Initials are generated when the login box is blank, or when no user
                            ' has the typed login yet. If the typed login already belongs to a
                            ' user, generation and the field filling below are skipped.
                            Dim bValidar_Iniciales As Boolean = True
                            Dim xUse_Iniciales As String
                            If Not String.IsNullOrWhiteSpace(xtxt_login_pwc100012.Text) Then
                                bValidar_Iniciales = (CLS_USUARIO.GetUsuaurioByIniciales_(Me.xtxt_login_pwc100012.Text) Is Nothing)
                            End If

                            If bValidar_Iniciales Then

                                ' The first choice is four initials from the employee name. A
                                ' result that is not four characters long is kept without checking
                                ' whether it is taken.
                                xUse_Iniciales = Funciones.GetNameInitials(xtxt_Usuario_pwc100012.Text, 4)
                                If Not String.IsNullOrWhiteSpace(xUse_Iniciales) Then
                                    If xUse_Iniciales.Length = 4 Then
                                        If Not CLS_USUARIO.GetUsuaurioByIniciales_(xUse_Iniciales) Is Nothing Then
                                            ' If the four-letter initials are taken, the halves
                                            ' are swapped, for example "ABCD" becomes "CDAB". If
                                            ' that is taken too, the value is cleared so the
                                            ' numeric fallback runs.
                                            xUse_Iniciales = xUse_Iniciales.Substring(2, 2) & xUse_Iniciales.Substring(0, 2)

                                            If Not CLS_USUARIO.GetUsuaurioByIniciales_(xUse_Iniciales) Is Nothing Then
                                                xUse_Iniciales = String.Empty
                                            End If
                                        End If
                                    End If
                                End If

                                ' The numeric fallback counts up from the last user's ID. If
                                ' GetLastUser returns Nothing, the initials stay empty.
                                If String.IsNullOrWhiteSpace(xUse_Iniciales) Then

                                    Dim xCurrentUSer = CLS_USUARIO.GetLastUser()

                                    If Not xCurrentUSer Is Nothing Then

                                        Dim xI As Integer = xCurrentUSer.ID
                                        Dim xI_str As String
                                        Do

                                            ' For example, last ID 57 tries "0058", then "0059"
                                            ' and so on, until an unused value is found or 9999 is
                                            ' reached.
                                            xI += 1
                                            xI_str = CStr(xI)

                                            ' Pads to four digits. IDs with more digits are not
                                            ' shortened, and since the loop stops at 9999 they get
                                            ' only one try.
                                            While xI_str.Length < 4
                                                xI_str = "0" & xI_str
                                            End While

                                            xCurrentUSer = CLS_USUARIO.GetUsuaurioByIniciales_(xI_str)

                                            If xCurrentUSer Is Nothing Then
                                                xUse_Iniciales = xI_str
                                            End If

                                        Loop Until xCurrentUSer Is Nothing OrElse xI >= 9999

                                    End If
                                End If

                                ' The login box is overwritten with the generated initials, which
                                ' can be empty.
                                Me.xtxt_login_pwc100012.Text = xUse_Iniciales

                                Me.xtxt_nombre_pwc100012.Text = xRow(Recursos.ColumnName_Employee).ToString
                                ' The email comes from UserPrincipalName and the local account
                                ' from SamAccountName.
                                Me.xtxt_email_pwc100012.Text = xRow(Recursos.ColumnName_Login).ToString
                                Me.xtxt_local_pwc100012.Text = xRow(Recursos.ColumnName_User).ToString
                            End If
                        End If
                    End If


                Catch ex As Exception
                    MessageBox.Show(String.Format(Recursos.Error_OccurredFillingTheUserScreen, ex.Message),
                                    Recursos.msgCaption_Precaucion, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    Me.SetProgramMessage(String.Empty)

                    ' Finally always clears the status text, the wait cursor and the guard, even
                    ' after an error from Active Directory or the lookup.
                    Me.UseWaitCursor = False


                    Me.bEnableEvents = True
                End Try
            End If
        End Sub

        Private Sub xbtn_validar_pwc100012_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
            ' Focusing the validate button presses the Usuario edit's first button, so tabbing
            ' onto it starts the Active Directory lookup.
            Me.xtxt_Usuario_pwc100012.PerformClick(Me.xtxt_Usuario_pwc100012.Properties.Buttons(0))
        End Sub

        Private Sub xtxt_Usuario_pwc100012_KeyDown(sender As Object, e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.F4
                    Me.xtxt_Usuario_pwc100012.PerformClick(Me.xtxt_Usuario_pwc100012.Properties.Buttons(0))
                ' Delete and Escape clear both the text and the Guid held in Tag, so no stale ID
                ' remains.
                Case Keys.Delete, Keys.Escape
                    Me.xtxt_Usuario_pwc100012.Text = String.Empty
                    Me.xtxt_Usuario_pwc100012.Tag = Nothing
            End Select
        End Sub

        ''' <summary>
        ''' Updates the strength indicator on every edit. The trimmed password is rated, and the
        ''' panel colour and label text are set by level. An Undefinide level hides both.
        ''' </summary>
        Private Sub xtxt_password_pwc100012_EditValueChanged(sender As Object, e As EventArgs)
            Me.xpnl_nivel_pwc100012.Visible = True
            Me.xlbl_text_nivel_pwc100012.Visible = True

            Dim xLabel = Me.xlbl_text_nivel_pwc100012

            Select Case LORVAVEX.EVRERA.Funciones.GetPasswordSecurityLevel(Me.xtxt_password_pwc100012.Text.Trim())
                Case CLS_ENUMERATORS.eSecurityLevel.VeryWeak
                    Me.xpnl_nivel_pwc100012.BackColor = Color.Red
                    xLabel.Text = LORVAVEX.EVRERA.Funciones.GetEnumDescription(CLS_ENUMERATORS.eSecurityLevel.VeryWeak)
                Case CLS_ENUMERATORS.eSecurityLevel.Weak
                    Me.xpnl_nivel_pwc100012.BackColor = Color.Orange
                    xLabel.Text = LORVAVEX.EVRERA.Funciones.GetEnumDescription(CLS_ENUMERATORS.eSecurityLevel.Weak)
                Case CLS_ENUMERATORS.eSecurityLevel.Normal
                    Me.xpnl_nivel_pwc100012.BackColor = Color.Yellow
                    xLabel.Text = LORVAVEX.EVRERA.Funciones.GetEnumDescription(CLS_ENUMERATORS.eSecurityLevel.Normal)
                Case CLS_ENUMERATORS.eSecurityLevel.Good
                    Me.xpnl_nivel_pwc100012.BackColor = Color.LimeGreen
                    xLabel.Text = LORVAVEX.EVRERA.Funciones.GetEnumDescription(CLS_ENUMERATORS.eSecurityLevel.Good)
                Case CLS_ENUMERATORS.eSecurityLevel.VeryStrong
                    Me.xpnl_nivel_pwc100012.BackColor = Color.Green
                    xLabel.Text = LORVAVEX.EVRERA.Funciones.GetEnumDescription(CLS_ENUMERATORS.eSecurityLevel.VeryStrong)
                Case CLS_ENUMERATORS.eSecurityLevel.Undefinide
                    xLabel.Visible = False
                    Me.xpnl_nivel_pwc100012.Visible = False
            End Select

            xLabel = Nothing
        End Sub

#End Region

#End Region

    End Class
End Namespace
