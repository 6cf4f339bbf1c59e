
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

End Class
