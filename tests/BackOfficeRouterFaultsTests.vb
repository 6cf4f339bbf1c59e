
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
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.ID = 1, .Login = "adm"}
    End Sub

    Private Shared Function RunKey(ByVal key As String) As List(Of String)
        Dim router = Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), key)
        Return ProgramRunner.Run(Sub() router.PerformOption())
    End Function

    ''' <summary>OPCION_03 opens the user's schedule for the signed-in user, laid out by its designer (its title), with the
    ''' user's schedule settings (saved first through their own class) and the calendars configured: the system's default
    ''' calendar (installed by the project's verification) listed and checked.</summary>
    <Fact>
    Public Sub Router_OPCION_03_OpensTheUsersSchedule()
        Dim router = Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), "OPCION_03")
        Dim titles As New List(Of String)
        Dim calendars As List(Of String) = Nothing
        Dim settings As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleUserConfigurationInfo With {.InitialHour = "08:00", .FinalHour = "18:00", .Interval = 30}
        Dim userId = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("INSERT INTO XP_USUARIOS (Inicial, Nombre, Login, Pass) VALUES ('CA', 'Carla Arias', 'ca', ''); SELECT CAST(SCOPE_IDENTITY() AS INT)",
            New Hashtable, LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString, 30).Rows(0)(0))
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.ID = userId, .Login = "ca"}
        Dim seen = ProgramRunner.Run(
            Sub()
                LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleUserBookConfigurationBAL.Save(settings)
                router.PerformOption()
            End Sub,
            onWindow:=Sub(f)
                          titles.Add(f.Text)
                          calendars = CType(f.Controls.Find("Collector", True).Single(), CheckedListBox).CheckedItems.Cast(Of Object).Select(Function(c) c.ToString()).ToList()
                      End Sub)
        Assert.Contains("xSCC130011", seen)
        Assert.Contains("Production Schedule", titles)
        Assert.Equal({"Agenda de Sistema"}, calendars)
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
