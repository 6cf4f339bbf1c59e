
''' <summary>
''' Program 006 BO_EBOOK (the eBook back office) against the SQL Server stand-in (SqlServerFixture): its start
''' through the program's own entry point (My.MyApplication), run on ProgramRunner's thread, which reads and
''' closes the windows and messages it opens. The main window, MainCoverForm, inherits 005's
''' MinetraMainMenuRibbonMDIForm, whose toolbar (XtraMinetraToolBar) builds a Guid from a hidden string
''' (y.a returns String.Empty), so the start ends at that window.
''' </summary>
Public Class BackOfficeTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _fixture As SqlServerFixture
    Private Shared ReadOnly BackOffice As Assembly = GetType(DatabaseHelper).Assembly

    Public Sub New(ByVal fixture As SqlServerFixture)
        _fixture = fixture
    End Sub

    ''' <summary>Runs the start with no arguments in a folder holding "eBook 5.2.xml", the stand-in's settings.</summary>
    Private Function StartWindows(ByVal ParamArray commandLine As String()) As List(Of String)
        Dim folder = Path.Combine(Path.GetTempPath(), "bo-ebook-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.Copy(_fixture.ConfigFile, Path.Combine(folder, "eBook 5.2.xml"))
        Dim before = Environment.CurrentDirectory
        Try
            Environment.CurrentDirectory = folder
            LORVAVEX.EVRERA.GLOBAL.CONFIG = New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99()
            ' With a command line the program ends (End) after the key's job: the run stops at its first message.
            Return ProgramRunner.Run(Sub() BackOffice.EntryPoint.Invoke(Nothing, New Object() {commandLine}), commandLine.Length > 0)
        Finally
            Environment.CurrentDirectory = before
        End Try
    End Function

    <Fact>
    Public Sub Start_AgainstStandIn_ReadsEBookSettingsReachesPassThenStopsAtTheMainWindowsHiddenGuid()
        Dim seen = StartWindows()
        Dim config = LORVAVEX.EVRERA.GLOBAL.CONFIG
        Assert.EndsWith("eBook 5.2.xml", config.ConfigFileName)
        Assert.Contains("Initial Catalog=Pass", config.CONN_STRING_PASS, StringComparison.OrdinalIgnoreCase)
        ' The Pass check passed: the data object on the system database is made (no connection message).
        Assert.NotNull(BackOffice.GetType("AppGlobals", True).GetField("PrimaryData").GetValue(Nothing))
        Dim message = Assert.Single(seen)
        Assert.StartsWith("Se produjo un error no controlado en MainCoverForm", message)
        Assert.Contains("Guid", message)
    End Sub

    ''' <summary>The command line `login password KEY`: the user of the Pass database signs in and the key goes to the router.</summary>
    <Fact>
    Public Sub Start_CommandLine_SignsInAndHandsTheKeyToTheRouter()
        Dim settings As New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99()
        settings.ConfigFileName = _fixture.ConfigFile
        settings.Read()
        Dim login = "B" & (Environment.TickCount And &HFFFFFF).ToString("X6")
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format(
            "INSERT INTO XP_USUARIOS (Inicial, Nombre, Login, Pass, Nivel, DiaLIni, DiaLFin, HoraIni, HoraFin, DiasLaborales) " &
            "VALUES ('BO', 'Usuario eBook', '{0}', '{1}', 1, 1, 31, '1900-01-01 00:00:00', '1900-01-01 23:59:00', 'LMXJVSD')",
            login, LORVAVEX.EVRERA.Funciones.Codifica_("CLAVE1")), settings.PassConnectionString)
        LORVAVEX.EVRERA.GLOBAL.gUsuario = Nothing
        Try
            Assert.Equal("Es un Libro nuevo", StartWindows(login, "CLAVE1", "NO_SUCH_KEY").FirstOrDefault())
            Assert.Equal(login, LORVAVEX.EVRERA.GLOBAL.gUsuario.Login)
        Finally
            LORVAVEX.EVRERA.GLOBAL.gUsuario = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub Start_ConfiguredCultureAndTheme_AreTakenFromWelravia()
        Dim settings As New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99()
        settings.ConfigFileName = _fixture.ConfigFile
        settings.Read()
        Dim cs = settings.WelraviaConnectionString
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("UPDATE Configuration SET CultureFormat = 'es-MX', Theme = 'Blue'", cs)
        Try
            LORVAVEX.EVRERA.GLOBAL.Customization = Nothing
            StartWindows()
            Assert.Equal("es-MX", LORVAVEX.EVRERA.GLOBAL.Customization.CultureFormat)
            Assert.Equal("Blue", LORVAVEX.EVRERA.GLOBAL.Customization.Theme)
        Finally
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("UPDATE Configuration SET CultureFormat = NULL, Theme = NULL", cs)
        End Try
    End Sub

    <Fact>
    Public Sub CommandLine_ReplaceOption_TakesKeyReplaceAndItsValue()
        ' "REPLACE=ABC=D" is read as option REPLACE with "ABC" as its first parameter.
        Dim app = Activator.CreateInstance(BackOffice.GetType("My.MyApplication", True), True)
        Dim split = CType(app.GetType().GetMethod("GetHashtable", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, New Object() {"replace =ABC=D"}), Hashtable)
        Assert.Equal("ABC", split("REPLACE"))
        Assert.Equal(0, CType(app.GetType().GetMethod("GetHashtable", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, New Object() {"OTHER=ABC"}), Hashtable).Count)
    End Sub

    ''' <summary>A command line of one argument, with no credential, signs no one in: the start goes on to the main window.</summary>
    <Fact>
    Public Sub Start_OneArgument_GoesOnToTheMainWindow()
        LORVAVEX.EVRERA.GLOBAL.gUsuario = Nothing
        Assert.StartsWith("Se produjo un error no controlado en MainCoverForm", StartWindows("adm").FirstOrDefault())
    End Sub

End Class
