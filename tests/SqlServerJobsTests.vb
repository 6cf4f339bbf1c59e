' Jobs of 010 that read and write SQL Server, run against the SQL Server stand-in (stubs/SqlServer) that .ci/run
' starts on port SQLSERVER_PORT (default 14330) and fills with database/create.sh before the tests.

Public Class SqlServerFixture
    Public ReadOnly ConfigFile As String
    ''' <summary>A book's row in the book registry (eBOOK_CONF_BLOQ, which the catalogue tab_mc_blqs lists) named after its
    ''' header table, once; gives the book's id (CVE_BLOQ).</summary>
    Public Shared Function Book(ByVal cs As String, ByVal table As String, Optional ByVal detail As String = Nothing) As Integer
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("IF NOT EXISTS (SELECT 1 FROM eBOOK_CONF_BLOQ WHERE HEADER_TABLE_NAME = '{0}') INSERT INTO eBOOK_CONF_BLOQ (NAME, HEADER_TABLE_NAME, DETAIL_TABLE_NAME) VALUES ('{0}', '{0}', '{1}')", table, detail), cs)
        Return CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT CVE_BLOQ FROM tab_mc_blqs WHERE NOM_BLQ = '{0}'", table), cs))
    End Function

    Public Sub New()
        ' Config.xml for this machine, written through the programs' own CLS_Config99 (as database/WriteConfig does)
        Dim port = If(Environment.GetEnvironmentVariable("SQLSERVER_PORT"), "14330")
        Dim folder = Path.Combine(Path.GetTempPath(), "sqlserver-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ConfigFile = Path.Combine(folder, "Config.xml")
        Dim cfg As New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99()
        cfg.ConfigFileName = ConfigFile
        Dim server = "127.0.0.1," & port
        ' Each credential setter rebuilds the connection strings, so all three servers are given in full.
        cfg.Username = "sa" : cfg.Password = "sa" : cfg.Server = server
        cfg.UsernamePassword = "sa" : cfg.PasswordPassword = "sa" : cfg.ServerPassword = server
        cfg.UsernameWelravia = "sa" : cfg.PasswordWelravia = "sa" : cfg.ServerWelravia = server
        cfg.DbSystem = "System"
        cfg.DbPass = "Pass"
        cfg.DbWelravia = "Welravia"
        cfg.Read()
    End Sub
End Class

Public Class SqlServerJobsTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _cs As String

    Public Sub New(fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        _cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString
    End Sub

    <Fact>
    Public Sub StartLicenceCheckFindsNoLicenceRegistered()
        Dim config = LORVAVEX.EVRERA.GLOBAL.CONFIG
        config.CONN_STRING_BOOK = config.SystemConnectionString
        Assert.True(config.VerifyConnectionToDatabases())
        Dim lic As New LORVAVEX.EVRERA.Classes.CLS_LIC_LOCAL()
        lic.ConnectionString = config.CONN_STRING_BOOK
        Assert.False(lic.ReadLicInfo(config.LicenseObjectId))
        Assert.Equal("-1", CStr(lic.IdLicencia))
    End Sub

    ' Each window a user opens is logged (CoreFoundation's Welravia CLS_Bitacora, as the windows call it): the entry is
    ' written on the Welravia database, gives its id back and is found by its date and type.
    <Fact>
    Public Sub OpeningAWindowIsLogged()
        Dim user As New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.ID = 1, .Login = "ana", .Iniciales = "AN", .Nombre = "Ana Nava"}
        Dim log As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora()
        Dim type = LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.EnterMenuOption
        Assert.True(log.PushBitacora(user, type, "Configuración de Polizas", "xEBC800010", LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.None) > 0)
        Assert.True(log.ExisteEnBitacora(Date.Today, Date.Today.AddDays(1), type))
    End Sub

    <Fact>
    Public Sub FirstRunClientConfigurationHasNoClientName()
        ' 006's start (MainCoverForm.DefaultCilent) reads the first Configuration row and opens the client setup
        ' when its client name is blank: the shipped first-run state.
        Dim info = New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration().GetConfig()
        Assert.NotNull(info)
        Assert.Equal(String.Empty, info.ClientName)
        Assert.True(info.Id > 0)
    End Sub

    <Fact>
    Public Sub SqlHelperStoresAndReadsBack()
        Dim table = "T" & Guid.NewGuid().ToString("N")
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("CREATE TABLE [dbo].[" & table & "] (ID int IDENTITY(1,1) PRIMARY KEY, Name nvarchar(50), Amount money)", _cs)
        Assert.Equal(1, LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO " & table & " (Name, Amount) VALUES ('uno', 1.5)", _cs))
        Dim id = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("INSERT INTO " & table & " (Name, Amount) VALUES ('dos', 2.25); SELECT SCOPE_IDENTITY()", _cs)
        Assert.Equal(2, CInt(id))
        Dim dt = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT TOP 1 ID, Name + '!' AS Name, ISNULL(Amount, 0) * 2 AS Twice FROM " & table & " WITH (NOLOCK) ORDER BY ID DESC", _cs)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("dos!", dt.Rows(0)("Name"))
        Assert.Equal(4.5, CDbl(dt.Rows(0)("Twice")))
    End Sub

    <Fact>
    Public Sub SqlHelperRunsStoredProcedureWithParameters()
        Dim proc = "P" & Guid.NewGuid().ToString("N")
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("CREATE PROCEDURE " & proc & " @A int, @B nvarchar(20), @Out nvarchar(50) OUTPUT AS BEGIN SET @Out = @B + '-' + CONVERT(varchar(10), @A * 2) SELECT @A + 1 END", _cs)
        Dim outs As New Hashtable From {{"@Out", Nothing}}
        Dim result = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteStoredProcedure(proc, New Hashtable From {{"@A", 20}, {"@B", "x"}}, outs, _cs, 30)
        Assert.Equal(21, CInt(result))
        Assert.Equal("x-40", outs("@Out"))
    End Sub

    <Fact>
    Public Sub RolledBackTransactionLeavesNoRow()
        Dim table = "T" & Guid.NewGuid().ToString("N")
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("CREATE TABLE " & table & " (Name nvarchar(50))", _cs)
        Using cn As New SqlClient.SqlConnection(_cs)
            cn.Open()
            Dim tx = cn.BeginTransaction()
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("INSERT INTO " & table & " VALUES ('gone')", cn, tx)
            Assert.Equal(1, CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("SELECT COUNT(*) FROM " & table, cn, tx)))
            tx.Rollback()
        End Using
        Assert.Equal(0, CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("SELECT COUNT(*) FROM " & table, _cs)))
    End Sub

    <Fact>
    Public Sub SqlErrorComesBackWithItsMessage()
        Dim ex = Assert.ThrowsAny(Of Exception)(Sub() LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM NoSuchTable", _cs))
        Assert.Contains("Invalid object name 'NoSuchTable'", ex.Message)
    End Sub

    ' Query with wait window (llenaTabla_): a query with a filter comes back as the table of its rows, with no message.
    <Fact>
    Public Sub LlenaTabla_FilteredQueryReturnsItsRows()
        Dim cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString
        Dim subject = "Materia " & New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO TB_FAQ_SUBJECTS (ID_SUBJECT, NM_SUBJECT) VALUES ({0}, '{1}')", New Random().Next(100000, 999999), subject), cs)
        Dim table As DataTable = Nothing
        Dim seen = ProgramRunner.Run(Sub() table = Funciones.llenaTabla_(String.Format("SELECT NM_SUBJECT FROM TB_FAQ_SUBJECTS WHERE NM_SUBJECT = '{0}'", subject), cs),
                                     onWindow:=Sub(w) GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(w, {EventArgs.Empty}))
        Assert.Equal({"frmLlenaTabla"}, seen)
        Assert.Equal({subject}, table.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
    End Sub

End Class
