
''' <summary>
''' Jobs of the Prilaza_Net business layer (part 008) that need no database: the checks that guard
''' installing an extension assembly, and the list of the extensions that CoreFoundation holds.
''' </summary>
Public Class PrilazaNetTests

    <Fact>
    Public Sub InstallAssembly_RejectsMissingConfigurationAndUnknownClass()
        Assert.Throws(Of ArgumentException)(Function() CLS_AppExtAssemblyInfo.InstallAssembly(CType(Nothing, CLS_Config99), "LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer.CLS_CRM", Nothing))
        Dim ex As Exception = Assert.Throws(Of Exception)(Function() CLS_AppExtAssemblyInfo.InstallAssembly(New CLS_Config99(), "No.Such.Extension", Nothing))
        Assert.False(String.IsNullOrEmpty(ex.Message))
    End Sub

    <Fact>
    Public Sub GetAssemblies_ListsTheCrmExtensionOfCoreFoundation()
        Dim rows = CLS_AppExtAssemblyInfo.GetAssemblies().Rows.Cast(Of DataRow)().ToList()
        Dim crm = rows.Single(Function(r) r("ResourceName").ToString() = GetType(LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer.CLS_CRM).FullName)
        Assert.Equal("CRM", crm("AssemblyName"))
        Assert.False(CBool(crm("Selected")))
    End Sub

End Class

''' <summary>
''' The eBook-schema step of 008's CLS_Project.VerifyProjectDatabases (CoreFoundation's
''' CLS_Project.VerifyEbookDatabaseSchema), on the SQL Server stand-in: a new, empty project
''' database gets the eBook tables, and verifying it again finds them and passes.
''' </summary>
Public Class PrilazaNetProjectDatabaseTests
    Implements IClassFixture(Of SqlServerFixture)

    Public Sub New(fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
    End Sub

    <Fact>
    Public Sub NewProjectDatabaseGetsTheEbookSchemaAndPassesVerificationAgain()
        Dim server = "127.0.0.1," & If(Environment.GetEnvironmentVariable("SQLSERVER_PORT"), "14330")
        Dim db = "Prj" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' CreateEbookDatabase's initial script is an encoded resource (not decoded here), so the
        ' empty database is made directly.
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("CREATE DATABASE [" & db & "]", "Data Source=" & server & ";UID=sa;pwd=sa")
        Dim config As New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99()
        config.ConfigFileName = LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName
        config.Read()
        config.DbSystem = db
        Dim project As New LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project()

        Assert.True(project.VerifyEbookDatabaseSchema(config))
        Dim tables = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES", config.SystemConnectionString)
        Dim names = tables.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString().ToUpperInvariant()).ToList()
        Assert.Contains("EBOOK_CONF_BLOQ", names)
        Assert.Contains("EBOOK_FILE", names)

        Assert.True(project.VerifyEbookDatabaseSchema(config))
    End Sub

    ''' <summary>
    ''' The Welravia step of the project switch (step 6 of VerifyProjectDatabases): a new Welravia
    ''' database gets its tables, FORMULAS with its seed row, and the logo written into the
    ''' program's Files folder. (The switch's later steps stop where the internal books' templates
    ''' are saved: CLS_CONF_DOC calls "EXEC p_Conf_doc::: ... :::", a procedure in no part.)
    ''' </summary>
    <Fact>
    Public Sub NewWelraviaDatabaseGetsItsTablesAndTheFormulaSeed()
        Dim server = "127.0.0.1," & If(Environment.GetEnvironmentVariable("SQLSERVER_PORT"), "14330")
        Dim db = "Wlr" & Guid.NewGuid().ToString("N").Substring(0, 8)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("CREATE DATABASE [" & db & "]", "Data Source=" & server & ";UID=sa;pwd=sa")
        Dim config As New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99()
        config.ConfigFileName = LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName
        config.Read()
        config.DbWelravia = db
        Dim programFolder = Path.Combine(Path.GetTempPath(), "welravia-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(programFolder, "Files"))
        Dim previous = Environment.CurrentDirectory
        Environment.CurrentDirectory = programFolder
        Try
            Assert.True(New LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project().VerifyWelraviaDatabaseSchema(config))
        Finally
            Environment.CurrentDirectory = previous
        End Try

        Dim formulas = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT SYST_FORMULAS FROM FORMULAS", config.WelraviaConnectionString)
        Assert.Equal("1", formulas.Rows.Cast(Of DataRow)().Single()(0).ToString())
        Assert.True(File.Exists(Path.Combine(programFolder, "Files", "LogoBlack.jpg")))
    End Sub

    ''' <summary>
    ''' The integrator-permits step of VerifyProjectDatabases, on a project whose integrator system is
    ''' registered: its five permissions are created (one without a user default) and the step passes.
    ''' </summary>
    <Fact>
    Public Sub IntegratorPermitStepCreatesTheSystemsFivePermissions()
        Dim pass = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF NOT EXISTS (SELECT * FROM SYSTEM WHERE Code = 'eIntegractorConfig') INSERT INTO SYSTEM (Code, Description) VALUES ('eIntegractorConfig', 'eIntegractorConfig')", pass)
        Call New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_IntegratorConfig_BAL().VerifyIntegratorPermits()
        Assert.Equal(5, CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("SELECT COUNT(*) FROM Permission P JOIN SYSTEM S ON P.SystemId = S.iSystemId WHERE S.Code = 'eIntegractorConfig'", pass)))
    End Sub

End Class
