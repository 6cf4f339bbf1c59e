
''' <summary>
''' Jobs of the DORVOVIK user forms of part 005 (xPWC100011, xPWC100012), each opened under Xvfb.
''' </summary>
Public Class DorvovikFormsTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _passCs As String

    Public Sub New(ByVal fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        _passCs = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS = _passCs
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
    End Sub

    Private Shared Function Find(Of T As Control)(owner As Control, name As String) As T
        Return CType(owner.Controls.Find(name, True).Single(), T)
    End Function

    ' xPWC100012: the password's strength shows as the level panel's colour while it is typed.
    <Fact>
    Public Sub UserForm_Password_ShowsItsStrength()
        Using f As New LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC100012()
            Dim password = Find(Of TextBox)(f, "PasswordTextEdit")
            Dim level = Find(Of Panel)(f, "xpnl_nivel_pwc100012")
            password.Text = "abc"
            Assert.Equal(Color.Red, level.BackColor)
            password.Text = "Abc12345#x"
            Assert.Equal(Color.Green, level.BackColor)
            Assert.Equal("Muy fuerte", Find(Of Label)(f, "labelTextNivel").Text)
        End Using
    End Sub

    ' xPWC100011: the initials of a user of the Pass database, typed and left, load that user into the form.
    <Fact>
    Public Sub UserForm_Initials_LoadTheUser()
        Dim initials = "Q" & Guid.NewGuid().ToString("N").Substring(0, 5)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("INSERT INTO XP_USUARIOS (Inicial, Nombre, Login, Pass, Email, HoraIni, HoraFin, DiasLaborales) VALUES (@i, 'Luisa Vega', @i, '', 'lv@example.com', '08:00', '18:00', 'LMMJV  ')",
            New Hashtable From {{"@i", initials}}, _passCs, 30)
        Dim loaded As String = Nothing, mail As String = Nothing
        ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC100011()
                    f.Show()
                    Find(Of Control)(f, "UsuarioIniciales").Text = initials
                    f.ValidateChildren()
                    loaded = Find(Of Control)(f, "UsuarioNombre").Text
                    mail = Find(Of Control)(f, "UsuarioCorreo").Text
                End Using
            End Sub)
        Assert.Equal("Luisa Vega", loaded)
        Assert.Equal("lv@example.com", mail)
    End Sub

    ' xPWC170011, the group editor (PWC290010's Nuevo and edit): a new group and an edited one save with no message, their
    ' permissions under the program's system (CONFIG.CLAVE_SISTEMA); the edited group keeps its own permission rows, and
    ' no other group takes them.
    <Fact>
    Public Sub GroupEditor_SavesNewAndEditedGroup_KeepingItsPermissions()
        Dim code = "G" & Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()
        Dim system = LORVAVEX.EVRERA.Classes.CLS_SISTEMA.GetSistemaId(LORVAVEX.EVRERA.GLOBAL.CONFIG.CLAVE_SISTEMA)
        ' A group before this one, so that the edited group is not the first: an update that wrote under another id shows.
        ProgramRunner.Run(Sub() Call New LORVAVEX.EVRERA.Classes.CLS_GROUP With {.Clave = code & "0", .Descripcion = "Compras"}.Insert())
        Dim save = Sub(f As Form, description As String)
                       Find(Of Control)(f, "CodeTextEdit").Text = code
                       Find(Of Control)(f, "DescriptionTextEdit").Text = description
                       Find(Of Button)(f, "SaveButton").PerformClick()
                   End Sub
        Assert.Equal({"xPWC170011"}, ProgramRunner.Run(Sub() Call New LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC170011().ShowDialog(), onWindow:=Sub(f) save(f, "Ventas")).ToArray())
        Dim id = LORVAVEX.EVRERA.Classes.CLS_GROUP.GetGroupByCode_(code).ID
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO SEG_PERMISOS_GRUPO (ID_GROU, ID_SIST, ID_PERM) VALUES ({0}, {1}, 77)", id, system), _passCs)
        Assert.Equal({"xPWC170011"}, ProgramRunner.Run(Sub() Call New LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC170011 With {.GroupCodeParm = code}.ShowDialog(), onWindow:=Sub(f) save(f, "Ventas y cobranza")).ToArray())
        Assert.Equal("Ventas y cobranza", LORVAVEX.EVRERA.Classes.CLS_GROUP.GetGroupByCode_(code).Descripcion)
        Dim holders = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT ID_GROU FROM SEG_PERMISOS_GRUPO WHERE ID_SIST = {0} AND ID_PERM = 77", system), _passCs)
        Assert.Equal({id}, holders.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
    End Sub

End Class
