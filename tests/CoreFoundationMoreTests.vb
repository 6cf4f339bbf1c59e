' Jobs of the CoreFoundation (002-004) business classes brought into the build later, run against the SQL Server
' stand-in on the internal books as database/InternalBooks.sql ships them.
Public Class CoreFoundationMoreTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _cs As String

    Public Sub New(fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        _cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
    End Sub

    ' OPCION_21 (006) makes the department's auxiliary reports, each saved with its questions through CLS_ReportBAL.Save:
    ' a question's texts go quoted into ebs_FilterCatalog. The job then builds
    ' the report's base procedure, which reads the server's usp_GET_Execution_NumUsu that database/ does not ship;
    ' BasicReport leaves that step out.
    <Fact>
    Public Sub ReportIsSavedWithItsQuestions()
        Dim name = "Balanza " & New Random().Next(1000, 1000000)
        Dim question As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo With {.FilterName = "MesID", .FilterPrompt = name, .FieldType = "TXT", .CompareOperator = "=", .Obligatorio = True, .DefaultValue = "12"}
        Dim bal As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_ReportBAL With {.BasicReport = True}
        bal.Save(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo With {.Name = name, .Description = "Balanza mensual"}, New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo) From {question})
        Dim saved = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT FilterName, FieldType, CompareType, DefaultValue FROM ebs_FilterCatalog WHERE FilterPrompt = '" & name & "'", _cs).Rows
        Assert.Equal({"MesID", "TXT", "=", "12"}, saved.Cast(Of DataRow)().Single().ItemArray.Select(Function(v) CStr(v)))
    End Sub

    ' The report's base procedure (CLS_Conf_ReportesDAL.UpdateBaseStoredProcedure) is made under the report's name from
    ' its statement and the parameters that the server's usp_GET_Execution_NumUsu lists (stood in here, with the
    ' procedure that checks it), and runs with them.
    <Fact>
    Public Sub ReportBaseProcedureRunsUnderTheReportsName()
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('usp_GET_Execution_NumUsu') IS NULL EXEC('CREATE PROCEDURE usp_GET_Execution_NumUsu @Id INT AS SELECT ''Anio'' AS pars_Name, ''NUMERIC'' AS pars_Type')", _cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('usp_DBO_ExistsSP_Rep') IS NULL EXEC('CREATE PROCEDURE usp_DBO_ExistsSP_Rep @Base NVARCHAR(50), @Name NVARCHAR(200), @Id INT AS SELECT 1')", _cs)
        Dim name = "VENTAS" & New Random().Next(1000, 1000000)
        Call New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Conf_ReportesDAL().UpdateBaseStoredProcedure(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo With {.Id = 1, .Name = name, .SQLStatement = "SELECT @Anio AS Anio"})
        Assert.Equal(2024, CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("EXEC usp_RPT_" & name & " 2024", _cs)))
    End Sub

    ' A book read with its details (the tabular capture, 005 CTRL_TabularBookCapture) links each detail row to the header
    ' row of its CODIGO_ADN, the code that saving a detail copies from its header.
    <Fact>
    Public Sub BookReadWithDetailsLinksEachDetailToItsHeader()
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('H36_DOCS') IS NULL CREATE TABLE H36_DOCS (BLO_ID_ASOCIADO INT PRIMARY KEY, BLO_ID_BLOQ INT, BLO_FC_CREA INT, BLO_FC_PUBLICA INT, BLO_IN_STATUS INT, CODIGO_ADN INT)", _cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('D36_DOCS') IS NULL CREATE TABLE D36_DOCS (Id INT PRIMARY KEY, BLO_ID_BLOQ INT, BLO_DETA_INDICE INT, BLO_DETA_CONTADOR_USADO INT, CODIGO_ADN INT, Concepto VARCHAR(50))", _cs)
        Dim bookId = SqlServerFixture.Book(_cs, "H36_DOCS", "D36_DOCS")
        Dim adn = New Random().Next(1000, 1000000)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO H36_DOCS (BLO_ID_ASOCIADO, BLO_ID_BLOQ, CODIGO_ADN) VALUES ({0}, {1}, {0}), ({0} + 1, {1}, {0} + 1); INSERT INTO D36_DOCS (Id, BLO_ID_BLOQ, CODIGO_ADN, Concepto) VALUES ({0}, {1}, {0}, 'Renta'), ({0} + 1, {1}, {0} + 1, 'Luz')", adn, bookId), _cs)
        Dim header = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookDataset(bookId, "CODIGO_ADN = " & adn, Nothing, True).HeaderTable.Rows(0)
        Assert.Equal({"Renta"}, header.GetChildRows("Tab_BOOK_DETALLE").Select(Function(d) CStr(d("Concepto"))).ToArray())
    End Sub

    ' The signing window (005 xEBD440010) loads the signer groups of a cycle, all of them or those of the
    ' confirmed initials, through CLS_GruposFirmantesBAL.
    <Fact>
    Public Sub SignerGroupsSavedAreReadBackByCycleAndInitials()
        Dim bal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL()
        Dim cycle = New Random().Next(1000, 1000000), code = "G" & cycle
        Dim id = bal.Save(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo With {.Clave = code, .Nombre = "Directores", .CicloId = cycle, .OrdenJerarquico = 2, .ActivarFirma = True})
        Assert.True(id > 0)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("UPDATE iGruposFirmantes SET Iniciales = 'ABC' WHERE CVE_ENC = " & id, _cs)

        Dim info = bal.GetEntityObject(id)
        Assert.Equal("Directores", info.Nombre)
        Assert.True(info.ActivarFirma)
        Assert.Equal(id, bal.GetEntityObject(code).Id)
        Assert.Equal(1, bal.GetEntityObjects(cycle).Rows.Count)
        Assert.Equal(1, bal.GetEntityObjects(cycle, "ABC").Rows.Count)
        Assert.Equal(0, bal.GetEntityObjects(cycle, "XYZ").Rows.Count)

        info.Nombre = "Consejo"
        Assert.Equal(id, bal.Save(info))
        Assert.Equal("Consejo", bal.GetEntityObject(id).Nombre)
    End Sub

    ' The dashboard editor (005 xEBD470010) saves a dashboard with its questions; saving it again replaces the set.
    <Fact>
    Public Sub DashboardSavedWithQuestionsKeepsTheLastSetOfQuestions()
        Dim bal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_DashboardBAL()
        Dim dash As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardInfo With {.Name = "Ventas" & Guid.NewGuid().ToString("N"), .XMLName = "ventas.xml", .XMLContent = "<Dashboard/>"}
        Dim questions As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo) From {
            New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo With {.FilterName = "Anio", .FieldType = "NMR"},
            New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo With {.FilterName = "Mes", .FieldType = "NMR"}}
        Dim id = bal.Save(dash, questions)
        Assert.True(id > 0)
        Assert.Equal(id, bal.GetId(dash.Name))
        Assert.Equal("ventas.xml", bal.GetEntityObject(id).XMLName)
        Assert.Equal({"Anio", "Mes"}, bal.GetDashboardsVariables(id).Select(Function(q) q.FilterName).ToArray())

        bal.Save(dash, New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo) From {New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo With {.FilterName = "Zona"}})
        Assert.Equal({"Zona"}, bal.GetDashboardsVariables(id).Select(Function(q) q.FilterName).ToArray())
        Assert.True(bal.Delete(id))
        Assert.Null(bal.GetEntityObject(id))

        Dim ex = Assert.ThrowsAny(Of Exception)(Sub() bal.Save(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardInfo With {.XMLName = "x.xml", .XMLContent = "<Dashboard/>"}, Nothing))
        Assert.Contains("El nombre no puede estar Vacio", ex.Message)
    End Sub

    ' The company book (CLS_CompaniaBAL) lays out the company's fields, the location ones (country to postal code)
    ' among them, as text fields that the location helps are attached to.
    <Fact>
    Public Sub CompanyBookStructureLaysOutTextFieldsWithTheLocationOnes()
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Login = "adm"}
        Dim bs = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_CompaniaBAL().GetCompanyInfoBookStructure("Tests")
        Assert.Equal(LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_CompaniaBAL.BookName, bs.Book.Name)
        Dim names = bs.Template.Fields.Cast(Of LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields)().Select(Function(f) f.FieldName).ToList()
        Assert.Equal({"IDPais", "IDEstado", "IDMunicipio", "IDColonia", "IDLocalidad", "IDCP"}, names.Where(Function(n) n.StartsWith("ID") AndAlso n <> "Id").ToArray())
        Assert.All(bs.Template.Fields.Cast(Of LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields)(), Sub(f) Assert.Equal("TXT", f.FieldType))
    End Sub

    ' The report's question panels (002 CTRL_REPPROMPT, frmInputRepPrompts) read a template's questions from the question
    ' book's table (PRB_BLOQUE 'Consulta', its tiptablas less three letters) through CLS_CONFIGIMPORTEXCEL.getConfigTable2,
    ' numbered from 1 in ListOrder.
    <Fact>
    Public Sub ReportQuestionsOfATemplateAreReadNumberedInListOrder()
        Dim table = "Preguntas" & New Random().Next(1000, 1000000)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("CREATE TABLE " & table & " (ID INT IDENTITY(1,1), helpid NVARCHAR(10), Prompt NVARCHAR(50), ListOrder INT, id_template INT)", _cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO " & table & " (helpid, Prompt, ListOrder, id_template) VALUES ('7', 'Mes', 2, 5), ('8', 'Anio', 1, 5), ('9', 'Otra', 1, 6)", _cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO PRB_BLOQUE (codigo, Desc_Bloque, tiptablas) VALUES (901, 'Consulta', '" & table & "ENC')", _cs)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK = _cs
        Try
            Dim dt As DataTable = Nothing
            Assert.Empty(ProgramRunner.Run(Sub() dt = LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_CONFIGIMPORTEXCEL.getConfigTable2(5)))
            Assert.Equal({"1 Anio", "2 Mes"}, dt.Rows.Cast(Of DataRow)().Select(Function(r) r("ID") & " " & r("Prompt")))
        Finally
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("DELETE FROM PRB_BLOQUE WHERE Desc_Bloque = 'Consulta'", _cs)
        End Try
    End Sub

    ' A voucher (CLS_PolizaDAL) is stored only when its charges and credits balance within 2, and no line may be
    ' negative or zero on both sides.
    <Fact>
    Public Sub VoucherIsValidOnlyWhenChargesAndCreditsBalance()
        Dim dal As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.CLS_PolizaDAL()
        Dim Line = Function(cargo As Decimal, credito As Decimal) New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_PolizaInfo With {.CveCtaContable = "1101", .CveDepartamento = "N/A", .Cargo = cargo, .Credito = credito}
        Assert.True(dal.PolizaEsValida({Line(100, 0), Line(0, 99)}.ToList()))
        Assert.False(dal.PolizaEsValida({Line(100, 0), Line(0, 90)}.ToList()))
        Assert.Contains("no puede ser negativo", Assert.ThrowsAny(Of Exception)(Sub() dal.PolizaEsValida({Line(-5, 0)}.ToList())).Message)
        Assert.Contains("no pueden ser cero", Assert.ThrowsAny(Of Exception)(Sub() dal.PolizaEsValida({Line(0, 0)}.ToList())).Message)
    End Sub

    ' A help's options (CLS_HELP, the F4 lists) are read, and counted, with the filter the caller gives.
    <Fact>
    Public Sub HelpOptionsAreReadWithTheCallersFilter()
        Dim help As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo With {.TableName = "A902BLQ", .Field1 = "DES_BLOQ"}
        Dim bal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_HELP()
        Assert.Equal({"Meses"}, bal.GetHelpTable(help, "CVE_BLOQ = 2").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
        Assert.Equal(1, bal.GetHelpTableLength(help, "CVE_BLOQ = 2"))
    End Sub

    ' A satellite product (CLS_ProductoSatelliteDAL) is registered in the DbMinetra copy of its book for a project and
    ' licence, changed there, and found by its name in that copy and in the book itself; a name with an apostrophe
    ' is kept as typed. The DbMinetra database is the system one here.
    <Fact>
    Public Sub SatelliteProductIsRegisteredChangedAndFoundByItsName()
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('ProductoSatelite') IS NULL CREATE TABLE ProductoSatelite (NUM_DOC INT, Name NVARCHAR(50), Version NVARCHAR(20), Description NVARCHAR(100), URL NVARCHAR(100), ExeFile NVARCHAR(50), Icon NVARCHAR(50), ExpirationDate DATETIME, InstallationDate DATETIME, PROJECT_ID NVARCHAR(20), LICENSE NVARCHAR(30), ProductLicense NVARCHAR(30))", _cs)
        SqlServerFixture.Book(_cs, "ProductoSatelite")
        Dim config = LORVAVEX.EVRERA.GLOBAL.CONFIG, corp = LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP
        LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP = New LORVAVEX.EVRERA.BusinessLayer.CLS_ConfigCorp With {.DbMinetraServer = config.Server, .DbMinetraUser = config.Username, .DbMinetraPassword = config.Password, .DbRalriRaBase = config.DbSystem}
        Try
            Dim project = CStr(New Random().Next(1000, 1000000)), license = If(config.LicenseSerial, String.Empty)
            Dim dal As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_ProductoSatelliteDAL()
            Dim info As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProductoSatelliteInfo With {.Name = "Nómina O'Brien " & project, .Version = "1.0", .Description = "Nómina", .License = "N-1", .ExpirationDate = New Date(2027, 1, 31)}
            info.Id = dal.InsertInDbMinetra(info, project, license)
            info.Version = "2.0" : info.Description = "Nómina de O'Brien"
            dal.UpdateInDbMinetra(info, project, license)
            Dim found = dal.GetEntityObjectByName(info.Name, project)
            Assert.Equal({"2.0", "Nómina de O'Brien"}, {found.Version, found.Description})
            Assert.Equal(New Date(2027, 1, 31), found.ExpirationDate)
            Assert.Equal(info.Id, dal.GetEntityObjectByName(info.Name).Id)
        Finally
            LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP = corp
        End Try
    End Sub

    ' A change (CLS_ProductoSatelliteDAL.SaveBitacora) is logged in the DbMinetra change log with its old and new value
    ' as typed, apostrophes and all. The DbMinetra database is the system one here.
    <Fact>
    Public Sub ChangeIsLoggedWithItsOldAndNewValue()
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('BITACORA_CAMBIOS') IS NULL CREATE TABLE BITACORA_CAMBIOS (ID INT IDENTITY(1,1), FECHA DATETIME, FECHA_INICIO DATETIME, FECHA_FIN DATETIME, USUARIO NVARCHAR(10), TIPO_OBJETO NVARCHAR(50), COLUMNA NVARCHAR(50), CAMPO NVARCHAR(50), VALOR_ANTERIOR NVARCHAR(100), VALOR NVARCHAR(100))", _cs)
        Dim config = LORVAVEX.EVRERA.GLOBAL.CONFIG, corp = LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP
        LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP = New LORVAVEX.EVRERA.BusinessLayer.CLS_ConfigCorp With {.DbMinetraServer = config.Server, .DbMinetraUser = config.Username, .DbMinetraPassword = config.Password, .DbRalriRaBase = config.DbSystem}
        Try
            Dim field = "Campo" & New Random().Next(1000, 1000000)
            Dim change = New With {.FechaInicio = New Date(2026, 12, 1), .TipoObjeto = "Producto", .Column = "Description", .Campo = field, .ValorAnterior = "Nómina", .Valor = "Nómina de O'Brien"}
            Assert.Equal(1, New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_ProductoSatelliteDAL().SaveBitacora(change))
            Dim logged = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT FECHA_INICIO, VALOR_ANTERIOR, VALOR FROM BITACORA_CAMBIOS WHERE CAMPO = @c", New Hashtable From {{"@c", field}}, _cs, 30).Rows(0)
            Assert.Equal({"2026-12-01", "Nómina", "Nómina de O'Brien"}, {CDate(logged(0)).ToString("yyyy-MM-dd"), CStr(logged(1)), CStr(logged(2))})
        Finally
            LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP = corp
        End Try
    End Sub

    ' A virtual book's column settings (CLS_VirtualBookField.FindBy over ebook_conf, one row per column) come back
    ' one per stored column.
    <Fact>
    Public Sub VirtualBookColumnsAreFoundOnePerStoredColumn()
        Dim book = New Random().Next(1000, 1000000)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('ebook_conf') IS NULL CREATE TABLE ebook_conf (ID INT IDENTITY(1,1), CVE_BLOQ INT, ID_DOC INT, DES_HO_TRAB NVARCHAR(50), DES_BLOQ NVARCHAR(50), ULT_IMPORT DATETIME, ULT_ARCHIVO NVARCHAR(50), INC_COL NVARCHAR(5), NOM_COL NVARCHAR(50), TIP_COL NVARCHAR(10), KEY_COL NVARCHAR(5), ORG_COL NVARCHAR(50))", _cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO ebook_conf (CVE_BLOQ, INC_COL, NOM_COL, TIP_COL, KEY_COL) VALUES (" & book & ", 'Si', 'Clave', 'TEXTO', 'Si'), (" & book & ", 'Si', 'Fecha', 'FECHA', 'No')", _cs)
        Dim found = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_VirtualBookField.FindBy(New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_VirtualBookField With {.VirtualBookId = book})
        Assert.Equal({"Clave", "Fecha"}, found.Select(Function(f) f.ColumnName).OrderBy(Function(n) n).ToArray())
    End Sub

    ' The report windows (005 xEBR110014, xEBR120011 and others) read a report's questions through
    ' CLS_ReportBAL.GetReportVariables: a search of ebs_FilterCatalog on the report's id.
    <Fact>
    Public Sub ReportQuestionsAreReadBackByReportId()
        Dim reportId = New Random().Next(1000, 1000000)
        Call New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_ReportQuestionDAL().Insert(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo With {.FilterName = "Anio", .FieldType = "NMR", .ReportId = reportId})
        Assert.Equal({"Anio"}, New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_ReportBAL().GetReportVariables(reportId).Select(Function(q) q.FilterName))
    End Sub

    ' A report's workspace session (CLS_SessWorkSpace) stores its SQL in three 2000-character columns and reads it
    ' back whole: a space that falls at the end of a column stays between its tokens.
    <Fact>
    Public Sub WorkspaceSessionSqlIsReadBackWholeAcrossItsColumns()
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('EB_SESSWorkspace') IS NULL CREATE TABLE EB_SESSWorkspace (Ws_Sess_ID INT IDENTITY(1,1), Report_id INT, User_ini NVARCHAR(10), Chain NVARCHAR(2000), Chain1 NVARCHAR(2000), Chain2 NVARCHAR(2000), Sql_Statement0 NVARCHAR(2000), Sql_Statement1 NVARCHAR(2000), Sql_Statement2 NVARCHAR(2000), Prompts NVARCHAR(200), FILTER_SELECTION NVARCHAR(200), Ad_Info1 NVARCHAR(200), Ad_Info2 NVARCHAR(200), Ad_Info3 NVARCHAR(200))", _cs)
        Dim sql = "SELECT " & New String("x"c, 1992) & " FROM Ventas"
        Dim id = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_SessWorkSpace With {.WsReport_Id = 7, .User_Ini = "ABC", .SqlStatement = sql}.Insert()
        Assert.Equal(sql, New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_SessWorkSpace(id).SqlStatement)
    End Sub

    ' The report designer publishes a report's file into EF_FileAttach (CLS_ReportBAL.PublishDxReportFile, through
    ' CLS_FileAttach.UploadFileData); the stored file is the file, byte for byte.
    <Fact>
    Public Sub PublishedReportFileIsStoredByteForByte()
        Dim file = IO.Path.GetTempFileName(), id = New Random().Next(1000, 1000000)
        IO.File.WriteAllBytes(file, New Byte() {7, 8, 9})
        Assert.True(New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_ReportBAL().PublishDxReportFile(id, file))
        Dim stored = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("SELECT FileData FROM EF_FileAttach WHERE ProgramSec = 'CONF_REPORTES_DX' AND IdSec = " & id, _cs)
        Assert.Equal(New Byte() {7, 8, 9}, CType(stored, Byte()))
    End Sub

    ' A numeric field's rule ">100" (CLS_Template_Fields.dataIsValid, as the capture forms check a field) takes 100 as its limit.
    <Fact>
    Public Sub NumericFieldRuleGreaterThanKeepsItsWholeLimit()
        Dim f As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields With {.FieldType = "NMR", .Validation = ">100"}
        Assert.Equal(String.Empty, f.dataIsValid("50"))
        Assert.EndsWith("100", f.dataIsValid("150"))
    End Sub

    ' The capture forms order a template's fields by TabIndex (SortFieldsByTabIndex); two fields of one name and tab stop both stay.
    <Fact>
    Public Sub FieldsSortedByTabIndexKeepFieldsOfTheSameName()
        Dim fields As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Field_Collection
        Dim a As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields With {.FieldName = "Nombre", .TabIndex = 0, .SectionType = "E"c}
        Dim b As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields With {.FieldName = "Nombre", .TabIndex = 0, .SectionType = "D"c}
        fields.Add(a) : fields.Add(b)
        Assert.Equal({"E"c, "D"c}, LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(fields).Cast(Of LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields)().Select(Function(x) x.SectionType))
    End Sub

    ' The client book (Client.ClientsFieldCollection, also the suppliers' template) holds the checklist's document path.
    <Fact>
    Public Sub ClientBookHoldsTheChecklistDocumentPathField()
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Login = "adm"}
        Dim fields = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.Client.ClientsFieldCollection().Cast(Of LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields)()
        Assert.Single(fields, Function(f) f.FieldName = "DocumentPathChecklist")
    End Sub

    ' The worker book's template (Trabajador.ClientsFieldCollection) names each header field, a column of its table, once.
    <Fact>
    Public Sub WorkerBookNamesEachHeaderFieldOnce()
        Dim fields = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.Trabajador.ClientsFieldCollection().Cast(Of LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields)()
        Assert.Single(fields, Function(f) f.FieldName = "ExecutiveId")
    End Sub

    ' The client book's columns (eClient, keyed by M43_ID), as the client data layer reads and writes them.
    Private Shared ReadOnly ClientColumns As String() = {"M43_calle", "M43_clave", "M43_CP", "M43_colonia", "COM_ID", "M43_emailr", "M43_estd", "PST_ID", "TAS_ID", "MEG_ID", "M43_ENABLED", "M43_localidad", "TSE_ID",
            "M43_mnpio", "M43_nroex", "M43_nroint", "M43_nombre_comercial", "M43_pais", "M43_razs", "M43_refer", "M43_RFC", "M43_RFC_Type", "MET_ID", "M43_www", "M43_obs",
            "M43_CreditDays", "M43_PhoneNumber", "M43_FaxNumber", "PAI_ID", "M43_PhoneNumber2", "M43_InternalUserControl", "M43_DeptoDesc", "M43_depto", "M43_CTA_CNTBL_DESC",
            "M43_CLAVECLIENTE", "M43_CLAVEPROVEEDOR", "CUE_GruptoCtaContbl", "M43_cxp_fpago", "M43_cta_dest_sat", "M43_banc_dest_nal_sat", "M43_banco_dest_ext_sat",
            "M43_num_cta_pago", "M43_SNCTA_CNTBL_VAL", "M43_grupo", "SN_FLUJO_PAGOS_CLIENTE", "SN_FLUJO_PAGOS_PROV", "VAL_INTERNA", "CVE_EJECUTIVO", "M43_RegimenFiscalReceptor"}

    ' A client of the client book (eClient, keyed by M43_ID) is found by its id (Client.GetClient).
    <Fact>
    Public Sub ClientIsFoundByItsId()
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('eClient') IS NULL CREATE TABLE eClient (M43_ID INT, " & String.Join(", ", ClientColumns.Select(Function(c) c & " VARCHAR(100)")) & ")", _cs)
        SqlServerFixture.Book(_cs, "eClient")
        Dim id As Integer = New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO eClient (M43_ID, M43_razs) VALUES ({0}, 'Comercial {0}')", id), _cs)
        Dim client = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.DefaultBooks.Client().GetClient(CLng(id))
        Assert.Equal({CStr(id), "Comercial " & id}, {CStr(client.Id), client.RazonSocial})
    End Sub

    ' Whether a client exists (Client.ClientExists) is answered for the tax id (M43_RFC) asked about.
    <Fact>
    Public Sub ClientExistsOnlyForItsTaxId()
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('eClient') IS NULL CREATE TABLE eClient (M43_ID INT, " & String.Join(", ", ClientColumns.Select(Function(c) c & " VARCHAR(100)")) & ")", _cs)
        Dim rfc = "RFC" & New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO eClient (M43_ID, M43_RFC, M43_ENABLED) VALUES (1, '" & rfc & "', 1)", _cs)
        Dim bal As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.DefaultBooks.Client()
        Assert.True(bal.ClientExists(rfc))
        Assert.False(bal.ClientExists(rfc & "X"))
    End Sub

    ' A product category (CLS_ProductCategoryDAO.Delete) is deleted from its book's table by its id.
    <Fact>
    Public Sub ProductCategoryIsDeletedById()
        Dim bookId = ProductCategoryBook(), id = New Random().Next(1000, 1000000)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO eProductCategory (eProductCategoryId, eProductCategoryName) VALUES ({0}, 'Bebidas'), ({0} + 1, 'Postres')", id), _cs)
        Call New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.CLS_ProductCategoryDAO().Delete(bookId, id)
        Assert.Equal({"Postres"}, LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT eProductCategoryName FROM eProductCategory WHERE eProductCategoryId IN ({0}, {0} + 1)", id), _cs).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
    End Sub

    ' A product category is found (CLS_ProductCategoryDAO.FindBy) by part of its name.
    <Fact>
    Public Sub ProductCategoryIsFoundByPartOfItsName()
        ProductCategoryBook()
        Dim name = "Bebidas" & New Random().Next(1000, 1000000)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO eProductCategory (eProductCategoryId, eProductCategoryCode, eProductCategoryName) VALUES (1, 'BEB', '" & name & "')", _cs)
        Dim found = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.CLS_ProductCategoryDAO().FindBy(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_ProductCategoryInfo With {.Name = name.Substring(2)})
        Assert.Equal({name}, found.Select(Function(c) c.Name))
    End Sub

    ' The product categories' book (eProductCategory), with the columns its data layer reads.
    Private Function ProductCategoryBook() As Integer
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('eProductCategory') IS NULL CREATE TABLE eProductCategory (eProductCategoryId INT, eProductCategoryCode VARCHAR(20), eProductCategoryDescription VARCHAR(50), eProductCategoryName VARCHAR(50), eProductCategoryParentId INT, eProductCategoryIsActive INT)", _cs)
        Return SqlServerFixture.Book(_cs, "eProductCategory")
    End Function

    ' A guest-book configuration (CLS_AppExtAssemblyBookConfig, the book Configuracione_Libros_Invitado) saved new and
    ' then saved again after an edit stays one configuration, with the edit.
    <Fact>
    Public Sub GuestBookConfigurationSavedTwiceStaysOne()
        Dim name = "Ext" & Guid.NewGuid().ToString("N")
        Dim cfg As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AppExtAssemblyBookConfig With {.AssemblyName = name, .AssemblyBookName = "Libro", .AssemblyBookDescription = "Nuevo"}
        cfg.Save()
        cfg.AssemblyBookDescription = "Editado"
        cfg.Save()
        Dim found = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AppExtAssemblyBookConfig.FindBy(New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AppExtAssemblyBookConfig With {.AssemblyName = name})
        Assert.Equal("Editado", Assert.Single(found).AssemblyBookDescription)
    End Sub

    ' A project's Welravia database gets its CATEGORIES table from Welravia.CLS_TableStruct (CLS_Project's
    ' verification); a category is named with text.
    <Fact>
    Public Sub CategoryTableTakesATextName()
        Dim table = CType(LORVAVEX.MINETRA.CoreFoundation.Welravia.CLS_TableStruct.getTableStruct().Tables("CATEGORIES"), LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable)
        table.TableName = "CATEGORIES" & Guid.NewGuid().ToString("N")
        Dim cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString
        LORVAVEX.EVRERA.DataAccess.SqlHelper.CreateTable(table, cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO " & table.TableName & " (CATE_NAME) VALUES ('Novela')", cs)
        Assert.Equal("Novela", CStr(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("SELECT CATE_NAME FROM " & table.TableName, cs)))
    End Sub

    ' A book registered through CLS_Conf_Bloq.Insert is read back by GetBook with its virtual-book flag.
    <Fact>
    Public Sub BookInsertedIsReadBackWithItsVirtualFlag()
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('eBOOK_CREATE_BOOK_TABLES') IS NULL EXEC('CREATE PROCEDURE eBOOK_CREATE_BOOK_TABLES @Template INT, @Header VARCHAR(128), @Detail VARCHAR(128) AS SELECT 1')", _cs)
        Dim dal As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Conf_Bloq(_cs)
        Dim id = dal.Insert(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo With {.Name = "Libro" & Guid.NewGuid().ToString("N").Substring(0, 12), .IsVirtualBook = True})
        Assert.True(dal.GetBook(id).IsVirtualBook)
    End Sub

    ' A dashboard business object made on a given database (CLS_DashboardBAL(ConnectionString)) keeps the dashboard's
    ' questions on that database too, whatever the settings' default one is.
    <Fact>
    Public Sub DashboardOnAGivenDatabaseKeepsItsQuestionsThere()
        LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString
        Dim bal As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_DashboardBAL
        Try
            bal = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_DashboardBAL(_cs)
        Finally
            LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString = _cs
        End Try
        Dim id = bal.Save(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardInfo With {.Name = "Ventas" & Guid.NewGuid().ToString("N"), .XMLName = "ventas.xml", .XMLContent = "<Dashboard/>"},
                          New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo) From {New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo With {.FilterName = "Anio", .FieldType = "NMR"}})
        Assert.Equal({"Anio"}, bal.GetDashboardsVariables(id).Select(Function(q) q.FilterName).ToArray())
    End Sub

    ' The employees' default integrator (CLS_EmployeeBAL.GetOrCreateDefaultIntegrador), made once the eEmployee book is
    ' registered, uses a schedule that is stored: the system's default one.
    <Fact>
    Public Sub EmployeeDefaultIntegratorUsesAStoredSchedule()
        SqlServerFixture.Book(_cs, "eEmployee")
        Call New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_EmployeeBAL().GetOrCreateDefaultIntegrador()
        Dim stored = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL().GetEntityObject(LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_EmployeeBAL.m_DefaultIntegradorCode)
        Dim schedules As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL()
        Assert.Equal(schedules.GetScheduleConfig(LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL.m_DefaultAgendaCode).Id, stored.ScheduleId)
    End Sub

End Class
