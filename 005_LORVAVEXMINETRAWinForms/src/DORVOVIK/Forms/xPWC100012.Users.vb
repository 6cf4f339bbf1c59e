Namespace DORVOVIK.Forms

    ''' <summary>
    ''' The user editor's controls and the members that its four code files (xPWC100012.vb, .ControlEvents, .FillAndValidate, .UserLookup) call.
    ''' The four files name the same fields four ways
    ''' (InitialsTextEdit, xtxt_login_pwc100012, textEditBoxIniciales, Text_iniciales, …): each field is one
    ''' control here, and the other names point at it. The handlers that the files write are joined to the
    ''' events their names call for.
    ''' </summary>
    Partial Public Class xPWC100012

        Friend WithEvents UserPanel As Panel
        Friend WithEvents InitialsTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents fullNameTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents textEditBoxFistSurname As DevExpress.XtraEditors.TextEdit
        Friend WithEvents textEditBoxSecondSurname As DevExpress.XtraEditors.TextEdit
        Friend WithEvents UserTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents PasswordTextEdit As TextBox
        Friend WithEvents textEditBoxConfirmPassWord As DevExpress.XtraEditors.TextEdit
        Friend WithEvents EmailTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents PhoneTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents CodeTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents ADUserTextEdit As DevExpress.XtraEditors.ButtonEdit
        Friend WithEvents InitialsBossTextEdit As DevExpress.XtraEditors.TextEdit
        Friend WithEvents textEditBoxSubstitute As DevExpress.XtraEditors.TextEdit
        Friend WithEvents textEditBoxRelatedEmail As DevExpress.XtraEditors.TextEdit
        Friend WithEvents txt_buscar_iniciales_pwc100012 As DevExpress.XtraEditors.TextEdit
        Friend WithEvents JobTitleComboBoxEdit As ComboBox
        Friend WithEvents GroupComboBoxEdit As ComboBox
        Friend WithEvents comboBoxSistema As ComboBox
        Friend WithEvents DiaInicioComboBox As ComboBox
        Friend WithEvents DiaFinComboBox As ComboBox
        Friend WithEvents HoraInicioComboBox As ComboBox
        Friend WithEvents MinutoInicioComboBox As ComboBox
        Friend WithEvents HoraFinComboBox As ComboBox
        Friend WithEvents MinutoFinComboBox As ComboBox
        Friend WithEvents CheckBoxLunes As CheckBox
        Friend WithEvents CheckBoxMartes As CheckBox
        Friend WithEvents CheckBoxMiercoles As CheckBox
        Friend WithEvents CheckBoxJueves As CheckBox
        Friend WithEvents CheckBoxViernes As CheckBox
        Friend WithEvents CheckBoxSabado As CheckBox
        Friend WithEvents CheckBoxDomingo As CheckBox
        Friend WithEvents EnableEmailCheckBox As CheckBox
        Friend WithEvents checkBoxCambiarPwd As CheckBox
        Friend WithEvents EstadoRadioButton As RadioButton
        Friend WithEvents checkEditBoxEmpleadoLorvavex As DevExpress.XtraEditors.CheckEdit
        Friend WithEvents labelCodigoUsuario As Label
        Friend WithEvents labelTextNivel As Label
        Friend WithEvents xpnl_nivel_pwc100012 As Panel
        Friend WithEvents PictureBoxDG As PictureBox
        Friend WithEvents flModulo As FlowLayoutPanel
        Friend WithEvents SaveUserButton As Button
        Friend WithEvents CancelUserButton As Button
        Friend WithEvents ParentPermissionBarCheckItem As DevExpress.XtraBars.BarCheckItem

        ' The same fields under the names of xPWC100012.ControlEvents.vb, .FillAndValidate.vb and .UserLookup.vb.
        Friend xtxt_login_pwc100012, textEditBoxIniciales, Text_iniciales As DevExpress.XtraEditors.TextEdit
        Friend xtxt_nombre_pwc100012, textEditBoxName, Text_nombre As DevExpress.XtraEditors.TextEdit
        Friend xtxt_local_pwc100012, text_login As DevExpress.XtraEditors.TextEdit
        Friend xtxt_password_pwc100012, textEditBoxPassWord, text_pass As TextBox
        Friend xtxt_email_pwc100012, text_correo As DevExpress.XtraEditors.TextEdit
        Friend text_tel As DevExpress.XtraEditors.TextEdit
        Friend textEditBoxUserCode, Text_codigo As DevExpress.XtraEditors.TextEdit
        Friend xtxt_Usuario_pwc100012, Text_Name_Directory As DevExpress.XtraEditors.ButtonEdit
        Friend Text_iniciales_jefe As DevExpress.XtraEditors.TextEdit
        Friend cbo_puesto_pwc100012, comboBoxPuesto, Combo_puesto As ComboBox
        Friend cbo_grupo_pwc100012, combogrupos As ComboBox
        Friend comboBoxDiaInicio, comboiniciohora As ComboBox
        Friend comboBoxDiaFin, combofinhora As ComboBox
        Friend comboBoxHoraInicio, combohorainicio As ComboBox
        Friend comboBoxMinutoInicio, combominutoinicio As ComboBox
        Friend comboBoxHoraFinal, combohorafin As ComboBox
        Friend comboBoxMinutoFinal, combominutofin As ComboBox
        Friend check_lunes, check_martes, check_miercoles, check_jueves, check_viernes, check_sabado, check_domingo As CheckBox
        Friend usesemail As CheckBox
        Friend jefe_si_radio As RadioButton
        Friend xlbl_text_nivel_pwc100012 As Label

        Public Sub New()
            MyBase.New()
            InitializeComponent()
            InitializeUserComponent()
            UserInitialsParm = String.Empty
            Ba = New CLS_USUARIO
            Ca = New CLS_PERMISOS_COLLECTION
            _permisoscol = Ca
            userPermissions = Ca
            AddHandler Me.Load, AddressOf LoadGroupTables
            AddHandler Me.Load, AddressOf xPWC100012_Load
            AddHandler Me.Load, AddressOf fillModulosOnLoad
            AddHandler InitialsTextEdit.KeyDown, AddressOf InitialsTextEdit_KeyDown
            AddHandler InitialsTextEdit.Leave, AddressOf InitialsTextEdit_Leave
            AddHandler SaveUserButton.Click, AddressOf SaveUserButton_Click
            AddHandler CancelUserButton.Click, AddressOf CancelUserButton_Click
            AddHandler PasswordTextEdit.TextChanged, AddressOf xtxt_password_pwc100012_EditValueChanged
            AddHandler ADUserTextEdit.ButtonClick, AddressOf xtxt_Usuario_pwc100012_ButtonClick
            AddHandler ADUserTextEdit.KeyDown, AddressOf xtxt_Usuario_pwc100012_KeyDown
            ' The user's choice of a group (SelectionChangeCommitted): the handler rebinds the combo itself, which
            ' raises SelectedIndexChanged again and would reopen its dialog without end.
            AddHandler GroupComboBoxEdit.SelectionChangeCommitted, AddressOf cbo_grupo_pwc100012_SelectedIndexChanged
            AddHandler GroupComboBoxEdit.Enter, AddressOf cbo_grupo_pwc100012_Enter
            AddHandler GroupComboBoxEdit.Leave, AddressOf cbo_grupo_pwc100012_Leave
            For Each btn As Button In flModulo.Controls
                AddHandler btn.Click, AddressOf bbi_item_PermisosModificar_Click
            Next
        End Sub

        Private Sub InitializeUserComponent()
            UserPanel = New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .Name = "UserPanel"}
            Dim y As Integer = 8
            Dim row = Sub(caption As String, ctl As Control)
                          UserPanel.Controls.Add(New Label With {.Text = caption, .Location = New Point(8, y + 3), .AutoSize = True})
                          ctl.Location = New Point(170, y)
                          If ctl.Width < 200 AndAlso Not TypeOf ctl Is CheckBox Then ctl.Width = 220
                          UserPanel.Controls.Add(ctl)
                          y += 26
                      End Sub
            Dim edit = Function(name As String) New DevExpress.XtraEditors.TextEdit With {.Name = name}
            Dim combo = Function(name As String) New ComboBox With {.Name = name, .DropDownStyle = ComboBoxStyle.DropDownList}

            InitialsTextEdit = edit("InitialsTextEdit")
            fullNameTextEdit = edit("fullNameTextEdit")
            textEditBoxFistSurname = edit("textEditBoxFistSurname")
            textEditBoxSecondSurname = edit("textEditBoxSecondSurname")
            UserTextEdit = edit("UserTextEdit")
            PasswordTextEdit = New TextBox With {.Name = "PasswordTextEdit", .PasswordChar = "*"c}
            textEditBoxConfirmPassWord = edit("textEditBoxConfirmPassWord")
            textEditBoxConfirmPassWord.Properties.PasswordChar = "*"c
            EmailTextEdit = edit("EmailTextEdit")
            PhoneTextEdit = edit("PhoneTextEdit")
            CodeTextEdit = edit("CodeTextEdit")
            ADUserTextEdit = New DevExpress.XtraEditors.ButtonEdit With {.Name = "ADUserTextEdit", .Visible = False}
            ADUserTextEdit.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
            InitialsBossTextEdit = edit("InitialsBossTextEdit")
            textEditBoxSubstitute = edit("textEditBoxSubstitute")
            textEditBoxRelatedEmail = edit("textEditBoxRelatedEmail")
            txt_buscar_iniciales_pwc100012 = edit("txt_buscar_iniciales_pwc100012")
            JobTitleComboBoxEdit = combo("JobTitleComboBoxEdit")
            GroupComboBoxEdit = combo("GroupComboBoxEdit")
            comboBoxSistema = combo("comboBoxSistema")
            DiaInicioComboBox = combo("DiaInicioComboBox")
            DiaFinComboBox = combo("DiaFinComboBox")
            HoraInicioComboBox = combo("HoraInicioComboBox")
            MinutoInicioComboBox = combo("MinutoInicioComboBox")
            HoraFinComboBox = combo("HoraFinComboBox")
            MinutoFinComboBox = combo("MinutoFinComboBox")
            For Each c As ComboBox In {DiaInicioComboBox, DiaFinComboBox, HoraInicioComboBox, MinutoInicioComboBox, HoraFinComboBox, MinutoFinComboBox}
                c.Width = 50
            Next
            CheckBoxLunes = New CheckBox With {.Name = "CheckBoxLunes", .Text = "Lu", .AutoSize = True}
            CheckBoxMartes = New CheckBox With {.Name = "CheckBoxMartes", .Text = "Ma", .AutoSize = True}
            CheckBoxMiercoles = New CheckBox With {.Name = "CheckBoxMiercoles", .Text = "Mi", .AutoSize = True}
            CheckBoxJueves = New CheckBox With {.Name = "CheckBoxJueves", .Text = "Ju", .AutoSize = True}
            CheckBoxViernes = New CheckBox With {.Name = "CheckBoxViernes", .Text = "Vi", .AutoSize = True}
            CheckBoxSabado = New CheckBox With {.Name = "CheckBoxSabado", .Text = "Sa", .AutoSize = True}
            CheckBoxDomingo = New CheckBox With {.Name = "CheckBoxDomingo", .Text = "Do", .AutoSize = True}
            EnableEmailCheckBox = New CheckBox With {.Name = "EnableEmailCheckBox", .Text = "Usa correo", .AutoSize = True}
            checkBoxCambiarPwd = New CheckBox With {.Name = "checkBoxCambiarPwd", .Text = "Cambiar contraseña", .AutoSize = True}
            EstadoRadioButton = New RadioButton With {.Name = "EstadoRadioButton", .Text = "Jefe", .AutoSize = True}
            checkEditBoxEmpleadoLorvavex = New DevExpress.XtraEditors.CheckEdit With {.Name = "checkEditBoxEmpleadoLorvavex"}
            labelCodigoUsuario = New Label With {.Name = "labelCodigoUsuario", .AutoSize = True, .Visible = False}
            labelTextNivel = New Label With {.Name = "labelTextNivel", .AutoSize = True, .Visible = False}
            xpnl_nivel_pwc100012 = New Panel With {.Name = "xpnl_nivel_pwc100012", .Size = New Size(16, 16), .Visible = False}
            PictureBoxDG = New PictureBox With {.Name = "PictureBoxDG", .Size = New Size(16, 16), .Visible = False}
            flModulo = New FlowLayoutPanel With {.Name = "flModulo", .Size = New Size(560, 64)}
            For i As Integer = 1 To 12
                flModulo.Controls.Add(New Button With {.Name = "ModuloButton" & i, .Size = New Size(88, 26), .Visible = False})
            Next
            SaveUserButton = New Button With {.Name = "SaveUserButton", .Text = "Grabar"}
            CancelUserButton = New Button With {.Name = "CancelUserButton", .Text = "Eliminar"}
            ParentPermissionBarCheckItem = New DevExpress.XtraBars.BarCheckItem With {.Name = "ParentPermissionBarCheckItem", .Caption = "Permisos"}
            Me.RibbonControl.Items.Add(ParentPermissionBarCheckItem)

            row("Iniciales", InitialsTextEdit)
            row("Nombre", fullNameTextEdit)
            row("Apellido paterno", textEditBoxFistSurname)
            row("Apellido materno", textEditBoxSecondSurname)
            row("Código", CodeTextEdit)
            labelCodigoUsuario.Location = New Point(400, y - 23)
            UserPanel.Controls.Add(labelCodigoUsuario)
            row("Login", UserTextEdit)
            row("Contraseña", PasswordTextEdit)
            xpnl_nivel_pwc100012.Location = New Point(400, y - 23)
            labelTextNivel.Location = New Point(420, y - 23)
            UserPanel.Controls.AddRange({xpnl_nivel_pwc100012, labelTextNivel})
            row("Confirmar contraseña", textEditBoxConfirmPassWord)
            row("Correo", EmailTextEdit)
            row("Teléfono", PhoneTextEdit)
            row("Puesto", JobTitleComboBoxEdit)
            row("Grupo", GroupComboBoxEdit)
            row("Iniciales del jefe", InitialsBossTextEdit)
            row("Suplente", textEditBoxSubstitute)
            row("Usuario relacionado", textEditBoxRelatedEmail)
            row("Usuario del directorio", ADUserTextEdit)
            PictureBoxDG.Location = New Point(400, y - 23)
            UserPanel.Controls.Add(PictureBoxDG)
            row("Días (inicio / fin)", DiaInicioComboBox)
            DiaFinComboBox.Location = New Point(230, y - 26)
            UserPanel.Controls.Add(DiaFinComboBox)
            row("Horario (inicio)", HoraInicioComboBox)
            MinutoInicioComboBox.Location = New Point(230, y - 26)
            UserPanel.Controls.Add(MinutoInicioComboBox)
            row("Horario (fin)", HoraFinComboBox)
            MinutoFinComboBox.Location = New Point(230, y - 26)
            UserPanel.Controls.Add(MinutoFinComboBox)
            Dim x As Integer = 170
            For Each c As CheckBox In {CheckBoxLunes, CheckBoxMartes, CheckBoxMiercoles, CheckBoxJueves, CheckBoxViernes, CheckBoxSabado, CheckBoxDomingo}
                c.Location = New Point(x, y)
                UserPanel.Controls.Add(c)
                x += 48
            Next
            UserPanel.Controls.Add(New Label With {.Text = "Días laborales", .Location = New Point(8, y + 3), .AutoSize = True})
            y += 26
            row("Opciones", EstadoRadioButton)
            EnableEmailCheckBox.Location = New Point(260, y - 26)
            checkBoxCambiarPwd.Location = New Point(360, y - 26)
            checkEditBoxEmpleadoLorvavex.Location = New Point(520, y - 26)
            UserPanel.Controls.AddRange({EnableEmailCheckBox, checkBoxCambiarPwd, checkEditBoxEmpleadoLorvavex})
            flModulo.Location = New Point(8, y)
            UserPanel.Controls.Add(flModulo)
            y += 70
            SaveUserButton.Location = New Point(170, y)
            CancelUserButton.Location = New Point(260, y)
            UserPanel.Controls.AddRange({SaveUserButton, CancelUserButton})
            Me.ClientPanel.Controls.Add(UserPanel)
            UserPanel.BringToFront()

            xtxt_login_pwc100012 = InitialsTextEdit : textEditBoxIniciales = InitialsTextEdit : Text_iniciales = InitialsTextEdit
            xtxt_nombre_pwc100012 = fullNameTextEdit : textEditBoxName = fullNameTextEdit : Text_nombre = fullNameTextEdit
            xtxt_local_pwc100012 = UserTextEdit : text_login = UserTextEdit
            xtxt_password_pwc100012 = PasswordTextEdit : textEditBoxPassWord = PasswordTextEdit : text_pass = PasswordTextEdit
            xtxt_email_pwc100012 = EmailTextEdit : text_correo = EmailTextEdit
            text_tel = PhoneTextEdit
            textEditBoxUserCode = CodeTextEdit : Text_codigo = CodeTextEdit
            xtxt_Usuario_pwc100012 = ADUserTextEdit : Text_Name_Directory = ADUserTextEdit
            Text_iniciales_jefe = InitialsBossTextEdit
            cbo_puesto_pwc100012 = JobTitleComboBoxEdit : comboBoxPuesto = JobTitleComboBoxEdit : Combo_puesto = JobTitleComboBoxEdit
            cbo_grupo_pwc100012 = GroupComboBoxEdit : combogrupos = GroupComboBoxEdit
            comboBoxDiaInicio = DiaInicioComboBox : comboiniciohora = DiaInicioComboBox
            comboBoxDiaFin = DiaFinComboBox : combofinhora = DiaFinComboBox
            comboBoxHoraInicio = HoraInicioComboBox : combohorainicio = HoraInicioComboBox
            comboBoxMinutoInicio = MinutoInicioComboBox : combominutoinicio = MinutoInicioComboBox
            comboBoxHoraFinal = HoraFinComboBox : combohorafin = HoraFinComboBox
            comboBoxMinutoFinal = MinutoFinComboBox : combominutofin = MinutoFinComboBox
            check_lunes = CheckBoxLunes : check_martes = CheckBoxMartes : check_miercoles = CheckBoxMiercoles
            check_jueves = CheckBoxJueves : check_viernes = CheckBoxViernes : check_sabado = CheckBoxSabado
            check_domingo = CheckBoxDomingo
            usesemail = EnableEmailCheckBox
            jefe_si_radio = EstadoRadioButton
            xlbl_text_nivel_pwc100012 = labelTextNivel
        End Sub

        ''' <summary>
        ''' The group tables that the load and the group combo read: kz every group of the Pass database,
        ''' ln the one "Múltiple" row (value 0) that opens the multi-group dialog, lm what the combo shows.
        ''' </summary>
        Private Sub LoadGroupTables(sender As Object, e As EventArgs)
            kz = If(CLS_GROUP.GetAllGroups_(), New DataTable)
            If kz.Columns.Count = 0 Then
                kz.Columns.Add("ID", GetType(Integer))
                kz.Columns.Add("Clave")
                kz.Columns.Add("Descripcion")
            End If
            ln = kz.Clone()
            Dim multiple As DataRow = ln.NewRow()
            multiple(0) = 0
            If ln.Columns.Count > 1 Then multiple(1) = "Múltiple"
            ln.Rows.Add(multiple)
            lm = ln.Copy()
            dt_Combo_Grupos_Total = kz
            dt_Grupos_Sistema = ln
            dtGrupos = lm
        End Sub

        Private Sub fillModulosOnLoad(sender As Object, e As EventArgs)
            fillModulos_()
        End Sub

        ''' <summary>Clears the record: no user loaded, the next save inserts a new one.</summary>
        Private Sub CleanFields()
            Aa = Nothing
            _usuario = Nothing
            Ba = New CLS_USUARIO
            Ca.Clear()
            ADUserTextEdit.Tag = Nothing
            InitialsBossTextEdit.Text = String.Empty
            EmailTextEdit.Text = String.Empty
            PhoneTextEdit.Text = String.Empty
            UserTextEdit.Text = String.Empty
            EnableEmailCheckBox.Checked = False
            EstadoRadioButton.Checked = False
            clearAllControls()
        End Sub

        ''' <summary>Locks (False) or unlocks (True) every field of the record but the initials.</summary>
        Private Sub Lock_Unlock_Fields(ByVal unlock As Boolean)
            For Each ctl As Control In UserPanel.Controls
                If ctl IsNot InitialsTextEdit AndAlso Not TypeOf ctl Is Label Then ctl.Enabled = unlock
            Next
        End Sub

        ''' <summary>
        ''' Loads the user whose initials are typed (FindUserByInit fills the fields) and makes it the record
        ''' that the save updates and the delete removes; unknown initials start a new user.
        ''' </summary>
        Private Sub CargaDatosUsuario()
            FindUserByInit()
            Aa = _usuario
            usuario = _usuario
            If Aa Is Nothing Then Ba = New CLS_USUARIO
            Lock_Unlock_Fields(InitialsTextEdit.Text.Trim <> String.Empty)
        End Sub

        ''' <summary>The fields a user record cannot be saved without.</summary>
        Private Function ValidaCamposObligatorios() As Boolean
            If fullNameTextEdit.Text.Trim = String.Empty Then
                MessageBox.Show(User.MESSAGE_NAME_CANNOT_BE_DEFINED, MenuUsuarios.MENU_ADMINISTRATION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                fullNameTextEdit.Focus()
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' True when no user has these initials or this login yet. Otherwise False, with the ID of the user
        ''' that holds them.
        ''' </summary>
        Private Function ValidaUsuarioNoExistente(ByRef IdUsuario As Integer) As Boolean
            Dim existing As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(InitialsTextEdit.Text.Trim)
            If existing Is Nothing Then existing = CLS_USUARIO.GetUsuaurioByLogin_(UserTextEdit.Text.Trim)
            If existing Is Nothing Then
                IdUsuario = -1
                Return True
            End If
            IdUsuario = existing.ID
            Return False
        End Function

    End Class

End Namespace
