
''' <summary>
''' Program 006 BO_EBOOK: router keys whose jobs read the signed-in user ([GLOBAL].gUsuario, set by the sign-in
''' that comes before the key on the command line), run through MenuCommandRouter on ProgramRunner's thread.
''' </summary>
Public Class BackOfficeRouterFaultsTests
    Implements IClassFixture(Of SqlServerFixture)

    Private Shared ReadOnly BackOffice As Assembly = GetType(DatabaseHelper).Assembly

    Public Sub New(ByVal fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.ID = 1, .Login = "adm"}
    End Sub

    Private Shared Function RunKey(ByVal key As String) As List(Of String)
        Dim router = Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), key)
        Return ProgramRunner.Run(Sub() router.PerformOption())
    End Function

    ''' <summary>OPCION_03 opens the user's schedule for the signed-in user, laid out by its designer (its title).</summary>
    <Fact>
    Public Sub Router_OPCION_03_OpensTheUsersSchedule()
        Dim router = Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), "OPCION_03")
        Dim titles As New List(Of String)
        Assert.Contains("xSCC130011", ProgramRunner.Run(Sub() router.PerformOption(), onWindow:=Sub(f) titles.Add(f.Text)))
        Assert.Contains("Production Schedule", titles)
    End Sub

    ''' <summary>OPCION_19 starts an outside program with the user's login; a program that isn't there is named in a message.</summary>
    <Fact>
    Public Sub Router_OPCION_19_MissingProgram_IsNamed()
        Assert.Contains("El Documento : TEXTO_40", RunKey("OPCION_19"))
    End Sub

    ''' <summary>PWC270010 lists the Pass users: the grid reads each row's UserId from CLS_User's help table, with no message.</summary>
    <Fact>
    Public Sub Router_PWC270010_ListsTheUsers()
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO XP_USUARIOS (Inicial, Nombre, Login, Pass) VALUES ('RU', 'Rita Ugalde', 'ru', '')",
            LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString)
        Assert.Equal({"xPWC270010"}, RunKey("PWC270010").ToArray())
    End Sub

    ''' <summary>OPCION_40 opens the export wizard, whose loading splash sets a transparent BackColor on its layout control;
    ''' the wizard starts from the configured project (code 1, as the program's settings file gives it).</summary>
    <Fact>
    Public Sub Router_OPCION_40_OpensTheExportWizard()
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ProjectCode = "1"
        Assert.Equal({"xEBW100010"}, RunKey("OPCION_40").ToArray())
    End Sub

End Class
