' Part of a user-administration form: it fills and resets the user-detail controls, validates them
' before a save, and checks the licensed user limit. The lists, the module buttons and a role's
' default schedule load from the business layer into the controls. validateControls then reads
' those controls back. The usuario and actualSecurityLevel fields tie the methods together:
' clearAllControls resets both, and validateControls uses them to decide whether a new user is
' being created and how weak a password may be. fillControlsWithPuestoID replaces userPermissions
' with the selected role's permissions.
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports System.Text.RegularExpressions

Namespace DORVOVIK.Forms
    Partial Public Class xPWC100012
        Inherits eBookGeneralRibbonForm

        Private moduleButton As Button
        ''' <summary>
        ''' User being edited; Nothing, or an ID of zero or less, makes validateControls treat the
        ''' record as a new user.
        ''' </summary>
        Private usuario As CLS_USUARIO
        ''' <summary>
        ''' Permission set last loaded from a role by fillControlsWithPuestoID; left unchanged when
        ''' the role lookup finds nothing.
        ''' </summary>
        Private userPermissions As CLS_PERMISOS_COLLECTION
        ''' <summary>
        ''' Lowest password security level validateControls accepts; clearAllControls resets it to
        ''' Muy_Insegura, which lets any level pass that check.
        ''' </summary>
        Private actualSecurityLevel As CLS_ENUMERATORS.eSecurityLevel

#Region "Metodos Privados"
        ''' <summary>
        ''' Rellena un combobox y lo deja listo para ser usado en la interfaz
        ''' </summary>
        ''' <param name="comboBoxObject">Objeto combo box</param>
        ''' <param name="beginValue">Primer Valor disponible</param>
        ''' <param name="endValue">Ultimo Valor dispoible</param>
        Private Sub fillComboBoxRange(ByVal comboBoxObject As ComboBox, ByVal beginValue As Integer, ByVal endValue As Integer)
            ' If beginValue is greater than endValue the loop never runs and no items are added.
            For itemValue As Integer = beginValue To endValue
                ' Values below 10 get a leading zero so hours and minutes read as two digits; for
                ' example 0 to 23 gives "00" through "23", and 10 and up are added as is.
                Dim stringValue As String = CStr(IIf(itemValue < 10, "0" + itemValue.ToString(), itemValue.ToString()))
                comboBoxObject.Items.Add(stringValue)
            Next
        End Sub
        ''' <summary>
        ''' Limpia todos los controles de la informaciòn personal de la ficha tècnica
        ''' </summary>
        Private Sub clearAllControls()
            ' Dropping the loaded user makes the next validateControls treat the form as a
            ' new-user entry, which turns on the minimum password level check.
            usuario = Nothing

            textEditBoxUserCode.Text = String.Empty
            textEditBoxName.Text = String.Empty
            textEditBoxFistSurname.Text = String.Empty
            textEditBoxSecondSurname.Text = String.Empty
            textEditBoxIniciales.Text = String.Empty
            textEditBoxPassWord.Text = String.Empty

            ' Requires at least one item in the list, since index 0 on an empty combo box raises
            ' an exception.
            comboBoxPuesto.SelectedIndex = 0

            'Si se hace un binding a la cbo de sistema, en la propiedad SelectedValue se tiene que meter cualquier valor que 
            'pueda existir en la tabla de SISTEMA, de lo contrario, va a lanzar una excepciòn
            comboBoxSistema.SelectedValue = 1

            textEditBoxUserCode.Text = String.Empty

            checkEditBoxEmpleadoLorvavex.Checked = True
            checkEditBoxEmpleadoLorvavex.Text = My.Resources.Messages.EMPLOYEE_LABEL_TEXT_FROM_LORVAVEX

            textEditBoxSubstitute.Text = String.Empty
            comboBoxDiaInicio.SelectedIndex = 0
            comboBoxDiaFin.SelectedIndex = 0
            comboBoxHoraInicio.SelectedIndex = 0
            comboBoxMinutoInicio.SelectedIndex = 0
            ' Start at the first entry and end at the last, so the default working window covers
            ' the full range of hours and minutes, together with all seven days checked below.
            comboBoxHoraFinal.SelectedIndex = comboBoxHoraFinal.Items.Count - 1
            comboBoxMinutoFinal.SelectedIndex = comboBoxMinutoFinal.Items.Count - 1

            checkBoxLunes.Checked = True
            checkBoxMartes.Checked = True
            checkBoxMiercoles.Checked = True
            checkBoxJueves.Checked = True
            checkBoxViernes.Checked = True
            checkBoxSabado.Checked = True
            checkBoxDomingo.Checked = True

            checkBoxCambiarPwd.Checked = False

            DirectCast(textEditBoxRelatedEmail, TextEdit).Text = String.Empty
            ' Clearing the Tag means validateControls skips the Guid check for the related user
            ' until a new one is chosen.
            DirectCast(textEditBoxRelatedEmail, Control).Tag = Nothing

            actualSecurityLevel = CLS_ENUMERATORS.eSecurityLevel.Muy_Insegura

            'Poner invisible los labels
            labelCodigoUsuario.Visible = False 'Contador de codigos de usuario
            labelTextNivel.Visible = False 'Nivel de la contraseña

        End Sub

        Private Sub fillModulos_()
            Dim dtSistema As DataTable
            Dim indexMod As Integer = 0
            Dim drc As DataRow
            ' Upper limit on filled buttons; extra rows from the system table are ignored.
            Dim maxCode As Short = 12

            Try
                dtSistema = CLS_SISTEMA.GetAllSistemas_()
                For Each drc In dtSistema.Rows
                    If indexMod < maxCode Then
                        ' Buttons are taken by position, so the panel's first twelve controls must
                        ' be Buttons; a missing or non-Button control throws and is reported by
                        ' the catch below. Buttons beyond the number of rows keep their current
                        ' visibility.
                        Dim btn As Button = DirectCast(Me.flModulo.Controls.Item(indexMod), Button)
                        ' The button's Tag carries the system ID, so the system can be identified
                        ' without relying on the displayed text.
                        btn.Tag = drc("IDSISTEMA")
                        btn.Text = CStr(drc("DESCRIPCION"))
                        btn.Visible = True
                        indexMod = indexMod + 1
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show(MenuUsuarios.MESSAGE_TITLE_FILLING_MODULES + ex.Message)
            End Try
        End Sub

        Private Sub enableMenuButtons(ByVal flag As Boolean)
            Try
                ' Typing the loop variable as Button makes any non-Button child throw; buttons
                ' already handled keep the new state and the rest are skipped.
                For Each boton As Button In flModulo.Controls
                    boton.Enabled = flag
                Next
            Catch ex As Exception
                MessageBox.Show(MenuUsuarios.MESSAGE_TITLE_ENABLED_MENU_BUTTONS + ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Funcion que valida los campos obligatorios:
        ''' </summary>
        ''' <returns>Si todos los controles obligatorios son validos</returns>
        Private Function validateControls() As Boolean
            ' Checks run in a fixed order and stop at the first failure, which shows a warning,
            ' moves focus to the offending control and returns False, so the user sees one message
            ' at a time.
            If textEditBoxUserCode.Text.Trim() = String.Empty Then
                MessageBox.Show(User.MESSAGE_USER_CODE_CANNOT_BE_DEFINED, MenuUsuarios.MENU_ADMINISTRATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                textEditBoxUserCode.Focus()
                Return False
            End If

            If textEditBoxName.Text.Trim() = String.Empty Then
                MessageBox.Show(User.MESSAGE_NAME_CANNOT_BE_DEFINED, MenuUsuarios.MENU_ADMINISTRATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                textEditBoxName.Focus()
                Return False
            End If

            If textEditBoxFistSurname.Text.Trim() = String.Empty Then
                MessageBox.Show(User.MESSAGE_SURNAME_CANNOT_BE_DEFINED, MenuUsuarios.MENU_ADMINISTRATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                textEditBoxFistSurname.Focus()
                Return False
            End If

            If textEditBoxSecondSurname.Text.Trim() = String.Empty Then
                MessageBox.Show(User.MESSAGE_SECOND_SURNAME_CANNOT_BE_DEFINED, MenuUsuarios.MENU_ADMINISTRATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                textEditBoxSecondSurname.Focus()
                Return False
            End If

            If textEditBoxIniciales.Text.Trim() = String.Empty Then
                MessageBox.Show(User.MESSAGE_INITIALS_CANNOT_BE_DEFINED, MenuUsuarios.MENU_ADMINISTRATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                textEditBoxIniciales.Focus()
                Return False
            End If

            ' The format check uses the trimmed text from textEditBoxIniciales, so this control's
            ' text must match the email pattern.
            If Not validEmail(textEditBoxIniciales.Text.Trim()) Then
                MessageBox.Show(User.MESSAGE_THE_CORPORATE_EMAIL_MUST_BE_AN_EMAIL, MenuUsuarios.MENU_ADMINISTRATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                textEditBoxIniciales.Focus()
                Return False
            End If

            ' The Tag holds the selected related user's identifier as text; an empty Tag means
            ' none was chosen and the check is skipped.
            If Not String.IsNullOrWhiteSpace(CStr(DirectCast(textEditBoxRelatedEmail, Control).Tag)) Then
                Try
                    ' Guid.Parse throws a FormatException for text that is not a Guid, which the
                    ' catch turns into a warning.
                    Guid.Parse(CStr(DirectCast(textEditBoxRelatedEmail, Control).Tag))
                Catch ex As Exception
                    MessageBox.Show($"El valor almacenado en Tag no es Guid: { ex.Message }", MenuUsuarios.MENU_ADMINISTRATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    DirectCast(textEditBoxRelatedEmail, Control).Focus()
                    Return False
                End Try
            End If

            ' The name was already required to be non-empty, so an empty substitute never matches
            ' here.
            If textEditBoxName.Text.Trim() = textEditBoxSubstitute.Text.Trim() Then
                MessageBox.Show(User.MESSAGE_SUBSTITUTE_CANNOT_BE_SAME_AS_USERNAME, MenuUsuarios.MENU_ADMINISTRATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                textEditBoxSubstitute.Focus()
                Return False
            End If

            If textEditBoxSubstitute.Text.Trim().Length > 0 Then
                ' A substitute, when given, must resolve to an existing user by its initials.
                If CLS_USUARIO.GetUsuaurioByIniciales_(textEditBoxSubstitute.Text.Trim()) Is Nothing Then
                    MessageBox.Show(User.MESSAGE_SUBSTITUTE_NOT_EXISTS_AS_USER, MenuUsuarios.MENU_ADMINISTRATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    textEditBoxSubstitute.Focus()
                    Return False
                End If
            End If

            Dim currentControlSecurityLevel As CLS_ENUMERATORS.eSecurityLevel = CLS_ENUMERATORS.eSecurityLevel.Muy_Insegura
            ' The level is computed from the confirmation box, and both password checks below use
            ' this one value.
            currentControlSecurityLevel = Funciones.GetPasswordSecurityLevel(textEditBoxConfirmPassWord.Text.Trim())

            If usuario Is Nothing OrElse usuario.ID <= 0 Then
                'Guardemos un usuario nuevo
                If currentControlSecurityLevel < CLS_ENUMERATORS.eSecurityLevel.Insegura Then
                    MessageBox.Show(User.MESSAGE_USER_PASSWORD_INSECURE, MenuUsuarios.MENU_ADMINISTRATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    textEditBoxConfirmPassWord.Focus()
                    Return False
                End If
            End If

            ' The password may not go below the level held in actualSecurityLevel; after
            ' clearAllControls that is Muy_Insegura, so only the rule above can reject it.
            If currentControlSecurityLevel < actualSecurityLevel Then
                MessageBox.Show(User.MESSAGE_PASSWORD_OLD_SECURITY_LEVEL_LESS_THAN_NEW, MenuUsuarios.MENU_ADMINISTRATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                textEditBoxConfirmPassWord.Focus()
                Return False
            End If

            Return True
        End Function
        ''' <summary>
        ''' Rellena los controles si se da un Id de Puesto
        ''' </summary>
        ''' <param name="puestoID">ID del puesto</param>
        ''' <returns></returns>
        Private Function fillControlsWithPuestoID(ByVal puestoID As Integer) As Boolean
            Try
                Dim puesto As CLS_PUESTO = CLS_PUESTO.GetPuestoById_(puestoID)

                If puesto IsNot Nothing Then
                    ' Only level 1 marks the user as an employee; any other level clears the check
                    ' box.
                    If puesto.Nivel = 1 Then
                        checkEditBoxEmpleadoLorvavex.Checked = True
                    Else
                        checkEditBoxEmpleadoLorvavex.Checked = False
                    End If
                    ' Day values are 1-based, so day 1 selects index 0.
                    comboBoxDiaInicio.SelectedIndex = puesto.DiaInicio - 1
                    comboBoxDiaFin.SelectedIndex = puesto.DiaFin - 1
                    ' Hours and minutes are used directly as indexes, so for example hour 8 shows
                    ' "08" only when the list starts at zero.
                    comboBoxHoraInicio.SelectedIndex = puesto.HoraInicial
                    comboBoxMinutoInicio.SelectedIndex = puesto.MinutoInicial
                    comboBoxHoraFinal.SelectedIndex = puesto.HoraFinal
                    comboBoxMinutoFinal.SelectedIndex = puesto.MinutoFinal
                    checkBoxLunes.Checked = puesto.Lunes
                    checkBoxMartes.Checked = puesto.Martes
                    checkBoxMiercoles.Checked = puesto.Miercoles
                    checkBoxJueves.Checked = puesto.Jueves
                    checkBoxViernes.Checked = puesto.Viernes
                    checkBoxSabado.Checked = puesto.Sabado
                    checkBoxDomingo.Checked = puesto.Domingo

                    ' Loaded only when the role exists, replacing any permissions set earlier.
                    userPermissions = CLS_PERMISOS_COLLECTION.GetPuestoPermisosCollection_(puestoID)
                End If
            Catch ex As Exception
                MessageBox.Show(MenuUsuarios.MESSAGE_TITLE_FILLING_CONTROLS_WITH_PUESTO_ID + ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Muestra todos los usuarios para poder seleccionar uno
        ''' </summary>        
        Private Sub showAllUser_(ByVal sender As Object)
            Try
                ' The sender is late-bound, so its Text is read and written at run time. Its
                ' current text is passed as the initial search value for the user lookup.
                Dim drcRelatedUser As DataRow = Funciones.ayudaF4x_(CLS_USUARIO.GetAllUsuario_(), CStr(sender.Text.Trim()),
                                                                    MenuUsuarios.TABLE_USUARIO,
                                                                    MenuUsuarios.COLUMN_NAME_ID,
                                                                    MenuUsuarios.QUERY_NOMBRECOMPLETO,
                                                                    MenuUsuarios.COLUMN_NAME_NOMBRECOMPLETO,
                                                                    MenuUsuarios.COLUMN_NAME_NOMBRECOMPLETO,
                                                                    String.Empty, String.Empty, String.Empty, String.Empty)

                If drcRelatedUser IsNot Nothing Then
                    ' The chosen row's ID column is written back into the sender; when the lookup
                    ' returns Nothing the text is left as it was.
                    sender.Text = drcRelatedUser(MenuUsuarios.COLUMN_NAME_ID)
                End If
            Catch ex As Exception
                MessageBox.Show(MenuUsuarios.MESSAGE_TITLE_SHOW_ALL_USER + ex.Message)
            End Try
        End Sub

        Private Function validUserPermission(ByRef MaxUsers As Integer) As Boolean
            Dim CurrentLicense As LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects.CLS_LocalLicenseInfo
            CurrentLicense = New CLS_LocalLicense().GetEntityObject()

            Dim ReturnUsers As Integer
            ' MaxUsers is set before the count is taken, so the caller receives the license limit
            ' even when the result is False.
            MaxUsers = CurrentLicense.MaxUsers

            ReturnUsers = GetCountUserFromDB_()
            ' A negative count means the count query failed, and that denies the new user.
            If ReturnUsers < 0 Then Return False

            ' A new user is allowed only while the current count is below the limit; with MaxUsers
            ' 10, a count of 9 returns True and 10 returns False.
            If ReturnUsers < MaxUsers Then
                ' si es menor a los Max usuarios permitidos, crea un usuario más
                Return True
            Else
                Return False
            End If

        End Function

        Private Function GetCountUserFromDB_() As Integer
            Dim objDat As LORVAVEX.EVRERA.DataAccess.CLS_DATA = New LORVAVEX.EVRERA.DataAccess.CLS_DATA

            Dim dts As New DataSet(MenuUsuarios.TABLE_QUERY)
            Try
                CType(objDat, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).SetConnection_(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
                CType(objDat, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).SetDataAdapter_(MenuUsuarios.QUERY_CANTIDAD_DE_USUARIO)
                CType(objDat, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(dts, MenuUsuarios.TABLE_QUERY)

                ' The query's first row carries the user total; an empty result is reported as -1.
                If dts.Tables(MenuUsuarios.TABLE_QUERY).Rows.Count > 0 Then
                    Dim userCount As Integer = CInt(dts.Tables(MenuUsuarios.TABLE_QUERY).Rows(0).Item(MenuUsuarios.COLUMN_NAME_CANTIDADUSUARIO))
                    Return userCount
                Else
                    Return -1
                End If

            Catch ex As Exception
                ' Any failure while connecting or filling also returns -1, which
                ' validUserPermission treats as no room for another user.
                Return -1
            Finally
                objDat = Nothing
            End Try
        End Function

        ''' <summary>
        ''' Valida el formato de un correo electrónico
        ''' </summary>
        ''' <param name="email"></param>
        ''' <returns></returns>
        Private Function validEmail(ByVal email As String) As Boolean
            ' The pattern comes from the User resource, so the rules for a valid address live
            ' there; Regex.Match throws on a Nothing input, and the caller always passes trimmed
            ' text.
            Dim match As Match = Regex.Match(email, User.REGULAR_EXPRESSIÓN_VALID_EMAIL)

            If (match.Success()) Then
                Return True
            Else
                Return False
            End If
        End Function
#End Region

    End Class

End Namespace
