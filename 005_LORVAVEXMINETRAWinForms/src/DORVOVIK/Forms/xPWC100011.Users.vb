Namespace DORVOVIK.Forms

    ''' <summary>
    ''' The user form's fields and the members that its three code files (xPWC100011.vb, .FormEvents, .UserUpdate)
    ''' call. The files name the same fields three ways (UsuarioIniciales,
    ''' txtCodigoWfc, Txtinic, …): each field is one control here, and the other names point at it; the
    ''' systems' permission buttons are the designer's GroupBox1 (Group4). The handlers that the files write
    ''' are joined to the events their names call for.
    ''' </summary>
    Partial Public Class xPWC100011

        ''' <summary>Initials of the user to open with, set by the caller before the form is shown.</summary>
        Public UserInitialsParm As String = String.Empty

        ' Columns of the position list (TPUESTOS: ID, Clave, Descripcion) and of the group list (the description
        ' column that CLS_GROUP reads from a group row).
        Private Const FieldPuesCodigo As String = "ID"
        Private Const FieldPuesDescripcion As String = "Descripcion"
        Private Const FieldGrupDescripcion As String = "DESCRIPCION_GROUP"

        Friend WithEvents UserPanel As Panel
        Friend WithEvents UsuarioIniciales As DevExpress.XtraEditors.TextEdit
        Friend WithEvents UsuarioNombre As DevExpress.XtraEditors.TextEdit
        Friend WithEvents UsuarioLogin As DevExpress.XtraEditors.TextEdit
        Friend WithEvents UsuarioPassword As TextBox
        Friend WithEvents UsuarioCorreo As DevExpress.XtraEditors.TextEdit
        Friend WithEvents UsuarioCodigo As DevExpress.XtraEditors.TextEdit
        Friend WithEvents UsuarioJefeIniciales As DevExpress.XtraEditors.TextEdit
        Friend WithEvents UsuarioPuesto As ComboBox
        Friend WithEvents UsuarioGrupo As ComboBox
        Friend WithEvents UsuarioDiaInicio As ComboBox
        Friend WithEvents UsuarioDiaFin As ComboBox
        Friend WithEvents UsuarioHoraInicio As ComboBox
        Friend WithEvents UsuarioMinutoInicio As ComboBox
        Friend WithEvents UsuarioHoraFin As ComboBox
        Friend WithEvents UsuarioMinutoFin As ComboBox
        Friend WithEvents UsuarioEstado As CheckBox
        Friend WithEvents UsuarioUsarEmail As CheckBox
        Friend WithEvents UsuarioLunes As CheckBox
        Friend WithEvents UsuarioMartes As CheckBox
        Friend WithEvents UsuarioMiercoles As CheckBox
        Friend WithEvents UsuarioJueves As CheckBox
        Friend WithEvents UsuarioViernes As CheckBox
        Friend WithEvents UsuarioSabado As CheckBox
        Friend WithEvents UsuarioDomingo As CheckBox
        Friend WithEvents btnNew As DevExpress.XtraBars.BarButtonItem

        ' The same fields under the names of xPWC100011.vb and .UserUpdate.vb.
        Friend Txtinic As DevExpress.XtraEditors.TextEdit
        Friend txtnombre, txtlogin, Txtcorreo, txtcode, Txtjefeinic As DevExpress.XtraEditors.TextEdit
        Friend txtclave As TextBox
        Friend cboPERS_DESCRIPCION_Destino, Cmbpuesto, cboPERS_DESCRIPCION, cmbgroup As ComboBox
        Friend CMBdi, Cmbfdi, Cmbdhi, Cmbdmi, Cmbdhf, Cmbdmf As ComboBox
        Friend chknm, PrilazaUMail, prilazaL, prilazaM, prilazaX, prilazaJ, prilazaV, prilazaS, prilazaD As CheckBox
        Friend Group4 As GroupBox

        Public Sub New()
            MyBase.New()
            InitializeComponent()
            InitializeUserComponent()
            gUserCopy = New CLS_USUARIO
            gPermisos = New CLS_PERMISOS_COLLECTION
            wa = gPermisos
            AddHandler Me.Load, AddressOf CargarCombos
            AddHandler Me.Load, AddressOf xPWC100011_Load
            AddHandler UsuarioIniciales.KeyDown, AddressOf UsuarioIniciales_KeyDown
            AddHandler UsuarioIniciales.Enter, AddressOf UsuarioIniciales_Enter
            AddHandler UsuarioIniciales.Leave, AddressOf UsuarioIniciales_Leave
            AddHandler UsuarioIniciales.Validating, AddressOf UsuarioIniciales_Validating
            AddHandler UsuarioIniciales.DoubleClick, AddressOf UsuarioIniciales_DoubleClick
            AddHandler UsuarioPassword.Enter, AddressOf UsuarioPassword_Enter
            AddHandler UsuarioPassword.Leave, AddressOf UsuarioPassword_Leave
            AddHandler UsuarioJefeIniciales.KeyDown, AddressOf UsuarioJefeIniciales_KeyDown
            AddHandler btnSave.ItemClick, AddressOf btnSave_Click
            AddHandler btnDelete.ItemClick, AddressOf btnDelete_Click
            AddHandler btnNew.ItemClick, AddressOf btnNew_ItemClick
            AddHandler btnClose.ItemClick, AddressOf btnClose_ItemClick
            AddHandler btnRibbonSearch.ItemClick, AddressOf btnBuscarUsuario_Click
            For Each ctl As Control In UserPanel.Controls
                If Not TypeOf ctl Is Label AndAlso Not TypeOf ctl Is GroupBox Then AddHandler ctl.KeyDown, AddressOf Control_KeyDown
            Next
            For Each btn As Button In Group4.Controls
                AddHandler btn.Click, AddressOf btnPermisos_Permisos_Click
            Next
        End Sub

        Private Sub InitializeUserComponent()
            UserPanel = New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .Name = "UserPanel"}
            Dim top As Integer = 8
            Dim row = Sub(caption As String, ctl As Control)
                          UserPanel.Controls.Add(New Label With {.Text = caption, .Location = New Point(8, top + 3), .AutoSize = True})
                          ctl.Location = New Point(150, top)
                          If ctl.Width < 200 AndAlso Not TypeOf ctl Is CheckBox Then ctl.Width = 220
                          UserPanel.Controls.Add(ctl)
                          top += 26
                      End Sub
            Dim edit = Function(name As String) New DevExpress.XtraEditors.TextEdit With {.Name = name}
            Dim combo = Function(name As String, width As Integer) New ComboBox With {.Name = name, .DropDownStyle = ComboBoxStyle.DropDownList, .Width = width}
            Dim check = Function(name As String, text As String) New CheckBox With {.Name = name, .Text = text, .AutoSize = True}

            UsuarioIniciales = edit("UsuarioIniciales")
            UsuarioNombre = edit("UsuarioNombre")
            UsuarioLogin = edit("UsuarioLogin")
            UsuarioPassword = New TextBox With {.Name = "UsuarioPassword", .PasswordChar = "*"c}
            UsuarioCorreo = edit("UsuarioCorreo")
            UsuarioCodigo = edit("UsuarioCodigo")
            UsuarioJefeIniciales = edit("UsuarioJefeIniciales")
            UsuarioPuesto = combo("UsuarioPuesto", 220)
            UsuarioGrupo = combo("UsuarioGrupo", 220)
            UsuarioDiaInicio = combo("UsuarioDiaInicio", 50)
            UsuarioDiaFin = combo("UsuarioDiaFin", 50)
            UsuarioHoraInicio = combo("UsuarioHoraInicio", 50)
            UsuarioMinutoInicio = combo("UsuarioMinutoInicio", 50)
            UsuarioHoraFin = combo("UsuarioHoraFin", 50)
            UsuarioMinutoFin = combo("UsuarioMinutoFin", 50)
            UsuarioEstado = check("UsuarioEstado", "Nivel administrativo")
            UsuarioUsarEmail = check("UsuarioUsarEmail", "Usa correo")
            UsuarioLunes = check("UsuarioLunes", "Lu")
            UsuarioMartes = check("UsuarioMartes", "Ma")
            UsuarioMiercoles = check("UsuarioMiercoles", "Mi")
            UsuarioJueves = check("UsuarioJueves", "Ju")
            UsuarioViernes = check("UsuarioViernes", "Vi")
            UsuarioSabado = check("UsuarioSabado", "Sa")
            UsuarioDomingo = check("UsuarioDomingo", "Do")

            row("Iniciales", UsuarioIniciales)
            row("Nombre", UsuarioNombre)
            row("Login", UsuarioLogin)
            row("Contraseña", UsuarioPassword)
            row("Correo", UsuarioCorreo)
            row("Código", UsuarioCodigo)
            row("Puesto", UsuarioPuesto)
            row("Grupo", UsuarioGrupo)
            row("Iniciales del jefe", UsuarioJefeIniciales)
            row("Días (inicio / fin)", UsuarioDiaInicio)
            UsuarioDiaFin.Location = New Point(210, top - 26)
            row("Horario (inicio)", UsuarioHoraInicio)
            UsuarioMinutoInicio.Location = New Point(210, top - 26)
            row("Horario (fin)", UsuarioHoraFin)
            UsuarioMinutoFin.Location = New Point(210, top - 26)
            UserPanel.Controls.AddRange({UsuarioDiaFin, UsuarioMinutoInicio, UsuarioMinutoFin})
            UserPanel.Controls.Add(New Label With {.Text = "Días laborales", .Location = New Point(8, top + 3), .AutoSize = True})
            Dim x As Integer = 150
            For Each c As CheckBox In {UsuarioLunes, UsuarioMartes, UsuarioMiercoles, UsuarioJueves, UsuarioViernes, UsuarioSabado, UsuarioDomingo}
                c.Location = New Point(x, top)
                UserPanel.Controls.Add(c)
                x += 48
            Next
            top += 26
            row("Opciones", UsuarioEstado)
            UsuarioUsarEmail.Location = New Point(320, top - 26)
            UserPanel.Controls.Add(UsuarioUsarEmail)
            GroupBox1.Parent = UserPanel
            GroupBox1.Location = New Point(8, top)
            Me.ClientPanel.Controls.Add(UserPanel)
            UserPanel.BringToFront()

            ' The ribbon's tools: new, save, delete, search and close.
            RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage With {.Text = "Usuarios", .Name = "RibbonPage1"}
            rpgTools = New DevExpress.XtraBars.Ribbon.RibbonPageGroup With {.Text = "Herramientas", .Name = "rpgTools"}
            btnNew = New DevExpress.XtraBars.BarButtonItem With {.Caption = "Nuevo", .Name = "btnNew"}
            btnSave = New DevExpress.XtraBars.BarButtonItem With {.Caption = "Grabar", .Name = "btnSave"}
            btnDelete = New DevExpress.XtraBars.BarButtonItem With {.Caption = "Eliminar", .Name = "btnDelete"}
            btnRibbonSearch = New DevExpress.XtraBars.BarButtonItem With {.Caption = "Buscar", .Name = "btnRibbonSearch"}
            btnClose = New DevExpress.XtraBars.BarButtonItem With {.Caption = "Cerrar", .Name = "btnClose"}
            Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {btnNew, btnSave, btnDelete, btnRibbonSearch, btnClose})
            For Each item As DevExpress.XtraBars.BarItem In {btnNew, btnSave, btnDelete, btnRibbonSearch, btnClose}
                rpgTools.ItemLinks.Add(item)
            Next
            RibbonPage1.Groups.Add(rpgTools)
            Me.RibbonControl.Pages.Insert(0, RibbonPage1)

            txtCodigoWfc = UsuarioIniciales : Txtinic = UsuarioIniciales
            txtnombre = UsuarioNombre : txtlogin = UsuarioLogin : txtclave = UsuarioPassword
            Txtcorreo = UsuarioCorreo : txtcode = UsuarioCodigo : Txtjefeinic = UsuarioJefeIniciales
            cboPERS_DESCRIPCION_Destino = UsuarioPuesto : Cmbpuesto = UsuarioPuesto
            cboPERS_DESCRIPCION = UsuarioGrupo : cmbgroup = UsuarioGrupo
            ComboPeriod1 = UsuarioDiaInicio : CMBdi = UsuarioDiaInicio
            ComboPeriod2 = UsuarioDiaFin : Cmbfdi = UsuarioDiaFin
            CboStartHour = UsuarioHoraInicio : Cmbdhi = UsuarioHoraInicio
            ComboStartMinute = UsuarioMinutoInicio : Cmbdmi = UsuarioMinutoInicio
            ComboEndingHour = UsuarioHoraFin : Cmbdhf = UsuarioHoraFin
            ComboEndingMinute = UsuarioMinutoFin : Cmbdmf = UsuarioMinutoFin
            chknm = UsuarioEstado : PrilazaUMail = UsuarioUsarEmail
            ckMonday = UsuarioLunes : prilazaL = UsuarioLunes
            ckTuesday = UsuarioMartes : prilazaM = UsuarioMartes
            ckWednesday = UsuarioMiercoles : prilazaX = UsuarioMiercoles
            ckThursday = UsuarioJueves : prilazaJ = UsuarioJueves
            ckFriday = UsuarioViernes : prilazaV = UsuarioViernes
            ckSaturday = UsuarioSabado : prilazaS = UsuarioSabado
            ckSunday = UsuarioDomingo : prilazaD = UsuarioDomingo
            Group4 = GroupBox1
        End Sub

        ''' <summary>The data the form opens with beside its lists: one permission button per system.</summary>
        Private Sub LoadFormData()
            LlenarSitemas()
        End Sub

        ''' <summary>Back to an empty record: the next save inserts a new user.</summary>
        Private Sub InitializeForm()
            gUsuarioEditado = Nothing
            gUserCopy = New CLS_USUARIO
            gPermisos.Clear()
            LimpiezaDatos()
        End Sub

        ''' <summary>Unlocks (True) or locks (False) every field but the initials, and the permission buttons.</summary>
        Private Sub EnableFields(ByVal enable As Boolean)
            For Each ctl As Control In UserPanel.Controls
                If ctl IsNot UsuarioIniciales AndAlso Not TypeOf ctl Is Label AndAlso ctl IsNot Group4 Then ctl.Enabled = enable
            Next
            estadoHorario(enable)
        End Sub

        ''' <summary>
        ''' With initials typed, loads that user (or starts a new one) and unlocks the record; without, locks it.
        ''' </summary>
        Private Sub setEditMode(ByVal edit As Boolean)
            If edit Then LoadUserData()
            EnableFields(edit)
        End Sub

        ''' <summary>Loads the user of the typed initials (ClearData fills the fields) as the record being edited.</summary>
        Private Sub LoadUserData()
            ClearData()
            gUsuarioEditado = ua
            If ua Is Nothing Then gUserCopy = New CLS_USUARIO
        End Sub

        Private Sub txtCodigoWfc_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
            EnableFields(txtCodigoWfc.Text.Trim <> String.Empty)
        End Sub

        ''' <summary>
        ''' True when no user has these initials or this login yet; otherwise False, with that user's ID.
        ''' </summary>
        Private Function validateDataEntry(ByRef errorCode As Integer) As Boolean
            Dim existing As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByIniciales_(UsuarioIniciales.Text.Trim)
            If existing Is Nothing Then existing = CLS_USUARIO.GetUsuaurioByLogin_(UsuarioLogin.Text.Trim)
            If existing Is Nothing Then
                errorCode = -1
                Return True
            End If
            errorCode = existing.ID
            Return False
        End Function

        ''' <summary>F4 look-up of the users: the chosen user's initials go into the field.</summary>
        Private Sub getValues(ByVal field As Control)
            Dim chosen As DataRow = LORVAVEX.EVRERA.Funciones.ayudaF4x_(CLS_USUARIO.GetAllUsuario_(), field.Text.Trim, "Usuarios",
                                                                       "Iniciales", "Iniciales", "Nombre", "Nombre")
            If chosen IsNot Nothing Then field.Text = CStr(chosen("Iniciales"))
        End Sub

        Private Sub btnNew_ItemClick(ByVal sender As Object, ByVal e As EventArgs)
            InitializeForm()
            EnableFields(False)
            UsuarioIniciales.Focus()
        End Sub

        Private Sub btnClose_ItemClick(ByVal sender As Object, ByVal e As EventArgs)
            Me.Close()
        End Sub

    End Class

End Namespace
