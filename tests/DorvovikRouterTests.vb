
''' <summary>
''' Program 001's MenuOptionRouter, each key as the command line (`login password KEY`) hands it on, against the SQL
''' Server stand-in. It inherits 005's Common/BaseMenuOptions: this file joins the build (Tests.vbproj) once 005 builds it.
''' </summary>
Public Class DorvovikRouterTests
    Implements IClassFixture(Of SqlServerFixture)

    Public Sub New(ByVal fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        ' The connections as the start (StartupModule.m_ValidarLocation) sets them before it opens an option.
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
    End Sub

    <Theory>
    <InlineData("PWC100011", "xPWC100011")>
    <InlineData("pwc100012 ", "RecordEditorForm")>
    <InlineData("PWC100013", "SystemMaintenanceForm")>
    <InlineData("PWC120011", "xPWC120011")>
    <InlineData("PWC170011", "xPWC170011")>
    <InlineData("ESC140011", "xESC140011")>
    <InlineData("ESC150011", "xESC150011")>
    <InlineData("ESC120011", "xESC120011")>
    Public Sub CommandLineKey_OpensItsForm(ByVal key As String, ByVal form As String)
        Dim seen = ProgramRunner.Run(Sub() Call New LORVAVEX.DORVOVIK_NET.MenuOptionRouter(key).PerformOption())
        Assert.Contains(form, seen)
    End Sub

    <Fact>
    Public Sub CommandLineKey_Unknown_SaysNotAvailable()
        ' The labels that five ribbon buttons pass instead of keys end here too.
        Dim seen = ProgramRunner.Run(Sub() Call New LORVAVEX.DORVOVIK_NET.MenuOptionRouter("Pregunta 5").PerformOption())
        Assert.Equal({"Opcion no disponible"}, seen)
    End Sub

    <Fact>
    Public Sub Capitulo1_CopiesTheUsersIntoThePassBook()
        ' Signed in as the command line does it (args 0 and 1), the copier's initials go with each row.
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Iniciales = "ADM"}
        Dim person = "P" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using cn As New SqlClient.SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS),
              given As New SqlClient.SqlCommand("INSERT INTO PassBook_User (UserName, IDpersona, NOMBRES, APELLIDOPADRE) VALUES ('ADM', @p, 'Ana', 'Rios')", cn)
            given.Parameters.AddWithValue("@p", person)
            cn.Open()
            given.ExecuteNonQuery()
        End Using
        Dim seen = ProgramRunner.Run(Sub() Call New LORVAVEX.DORVOVIK_NET.MenuOptionRouter("CAPITULO1").PerformOption())
        Assert.Equal("Capitulo 3 Culminado satisfactoriamente", seen.Last())
        Dim copied = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT t.Usuario, t.NOMBRES, t.APELLIDOPADRE, t.IDBook, b.ID FROM PassBook_Tab t, eBOOK_CONF_BLOQ b WHERE b.NAME = 'PassBook' AND t.IDpersona = @p",
            New Hashtable From {{"@p", person}}, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK, 30)
        Assert.Equal(1, copied.Rows.Count)
        Assert.Equal({"ADM", "Ana", "Rios"}, {copied.Rows(0)("Usuario"), copied.Rows(0)("NOMBRES"), copied.Rows(0)("APELLIDOPADRE")})
        Assert.Equal(copied.Rows(0)("ID"), copied.Rows(0)("IDBook"))
    End Sub

End Class
