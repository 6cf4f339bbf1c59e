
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

    ''' <summary>OPCION_03 opens the user's schedule for the signed-in user.</summary>
    <Fact>
    Public Sub Router_OPCION_03_OpensTheUsersSchedule()
        Assert.Contains("xSCC130011", RunKey("OPCION_03"))
    End Sub

    ''' <summary>OPCION_19 starts an outside program with the user's login; a program that isn't there is named in a message.</summary>
    <Fact>
    Public Sub Router_OPCION_19_MissingProgram_IsNamed()
        Assert.Contains("El Documento : TEXTO_40", RunKey("OPCION_19"))
    End Sub

    ''' <summary>
    ''' OPCION_30 opens the year-end process of the accounting system whose id the command line passes after the key,
    ''' read from the book eAccountingSystem (made here as CLS_MAESTRA makes a book; the catalogue and the other books
    ''' come from the encoded initial project script): the process window names the next book it lacks and, having
    ''' disposed of itself in its Load, fails ShowDialog.
    ''' </summary>
    <Fact>
    Public Sub Router_OPCION_30_NamesTheMissingBook()
        Dim cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(SqlServerFixture.BookCatalogue, cs)
        If LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM tab_mc_blqs WHERE NOM_BLQ = 'eAccountingSystem'", cs).Rows.Count = 0 Then
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO tab_mc_blqs (CVE_BLOQ, NOM_BLQ, nom_blqdet) VALUES (950, 'eAccountingSystem', '')", cs)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("CREATE TABLE eAccountingSystem (" & LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA.sqlEncCreateFields & ", Clave NVARCHAR(50), Nombre NVARCHAR(100), Descripcion NVARCHAR(200), IdBookPolizas INT, IdBookSaldos INT, IdBookPresupuestos INT, IdCapturaContable INT, IdCatalogoCuentas INT, IdCatalogoDeptos INT, IdBalanzaComprobacion INT, IdPolizasPorFecha INT, IdPolizasXFechaResumen INT, IdAuxMensual INT, IdAuxAnual INT, BookRelacionCuentaDepto INT, IdBalanzaComprobacionAnual INT, IdAuxiliarMensualDepto NVARCHAR(20), IdAuxiliarMensualDeptoNivel NVARCHAR(20), IdAuxiliarAnualDepto NVARCHAR(20), IdAuxiliarAnualDeptoNivel NVARCHAR(20), IdPolizasXFechaResumenDepto NVARCHAR(20), IdEstadoResultados NVARCHAR(20), IdEstadoResultadosxDepto NVARCHAR(20), IdBalanceGeneral NVARCHAR(20), EsEmpresaConsolidadora NVARCHAR(5), lBloquearEditarPolizas NVARCHAR(5))", cs)
        End If
        Dim id = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("INSERT INTO eAccountingSystem (Clave, Nombre) VALUES ('SC1', 'Sistema uno') SELECT SCOPE_IDENTITY()", cs))
        Dim router = DirectCast(Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), "OPCION_30"), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
        router.ParameterList = New List(Of String) From {id.ToString()}
        Dim seen = ProgramRunner.Run(Sub() Assert.Throws(Of ObjectDisposedException)(Sub() router.PerformOption()))
        Assert.Equal({"xEBD220010", "Error al inicializar las propiedades.El libro eConfigGral no existe."}, seen.ToArray())
    End Sub

End Class
