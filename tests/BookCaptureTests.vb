Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

''' <summary>
''' Jobs of the book-capture forms of part 005 that the back office (006) opens: the policy configurations
''' (xEBC800010), the policy editor (xEBC790010) and the fiscal period close (xEBD220010), run against the SQL
''' Server stand-in, their books laid out in the System database as the code reads them.
''' </summary>
Public Class BookCaptureTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _cs As String

    Public Sub New(fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        _cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
    End Sub

    ''' <summary>The active-users book, as CLS_ActiveUsersDAL reads it and the book helper writes it (CVE_BLOQ, USUARIO).</summary>
    Private Const ActiveUsersColumns As String = "Id INT IDENTITY(1,1), CVE_BLOQ INT, USUARIO VARCHAR(50), UsuarioActivo VARCHAR(50), FechaDeInicio DATETIME, Seccion VARCHAR(50), IdCaptura INT"

    ''' <summary>A book of the catalogue (tab_mc_blqs, where CLS_MAESTRA finds a book's table) with its table.</summary>
    Private Sub Book(ByVal name As String, ByVal columns As String)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("IF OBJECT_ID('{0}') IS NULL CREATE TABLE {0} ({1})", name, columns), _cs)
        SqlServerFixture.Book(_cs, name)
    End Sub

    ' Back office, accounting systems (xEBC800010): the window lists the policy configurations of the captures
    ' book (dbCONF_CAPTURAS), each with its code, name and book.
    <Fact>
    Public Sub PolicyConfigurations_ListTheCapturesBook()
        Book("dbCONF_CAPTURAS", "CodSeq_t0 INT, tabref INT, f5_010_text VARCHAR(50), f5_020 VARCHAR(100), icref VARCHAR(20), IdMasterF3 INT, f5_190 INT, f5_030_real BIGINT")
        Dim id As Integer = New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO dbCONF_CAPTURAS (CodSeq_t0, tabref, f5_010_text, f5_020, icref, IdMasterF3, f5_190, f5_030_real) VALUES ({0}, 7, 'POL{0}', 'Ventas', 'PUBLICADO', 3, 2, 10)", id), _cs)
        Using f As New LORVAVEX.MINETRA.WinForms.eBook.xEBC800010()
            f.Show()
            Dim listed = CType(CType(f.Controls.Find("GridControl1", True).Single(), DevExpress.XtraGrid.GridControl).DataSource, List(Of CLS_PolicyConfigInfo)).Single(Function(p) p.Id = id)
            Assert.Equal({"POL" & id, "Ventas", "7"}, {listed.Code, listed.Name, CStr(listed.BookId)})
        End Using
    End Sub

    ' Back office, closing process of an accounting system (xEBD220010, opened as 006 opens it): while users work in
    ' the system's capture (the ActiveUsers book), the close lists them and does not go on.
    <Fact>
    Public Sub PeriodClose_ListsTheUsersStillInTheAccountingSystem()
        Book("eConfigGral", "num_doc INT")
        Book("ActiveUsers", ActiveUsersColumns)
        Dim captura As Integer = New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO ActiveUsers (UsuarioActivo, FechaDeInicio, Seccion, IdCaptura) VALUES ('ANA', '2024-03-01T08:00:00', 'Polizas', {0})", captura), _cs)
        Dim sistema As New CLS_AccountingSystemInfo() With {.Clave = "EMP1", .IdCapturaContable = captura}
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBD220010()
                    f.AccountingSystemInfo = sistema
                    f.SectionName = sistema.Clave
                    f.TipoDeProceso = LORVAVEX.MINETRA.WinForms.eBook.Forms.TipoENTIDAD.periodo
                    f.Show()
                End Using
            End Sub)
        Assert.Contains(seen, Function(m) m.StartsWith("Lista de usuario(s) usando Sistema Integrado.") AndAlso m.Contains("ANA : Acceso Iniciado a las "))
    End Sub

    ' Back office, policy editor (xEBC790010): while a policy capture is open its user stands in the active-users
    ' book under the capture (what the period close checks); closing the editor takes the user out.
    <Fact>
    Public Sub PolicyEditor_HoldsItsUserActiveWhileOpen()
        Book("dbCONF_CAPTURAS", "CodSeq_t0 INT, tabref INT, f5_010_text VARCHAR(50), f5_020 VARCHAR(100), icref VARCHAR(20), IdMasterF3 INT, f5_190 INT, f5_030_real BIGINT")
        Book("ActiveUsers", ActiveUsersColumns)
        Dim id As Integer = New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO dbCONF_CAPTURAS (CodSeq_t0, tabref, f5_010_text, f5_020, icref) VALUES ({0}, 7, 'POL{0}', 'Ventas', 'PUBLICADO')", id), _cs)
        Dim activos = Function() LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT UsuarioActivo FROM ActiveUsers WHERE IdCaptura = {0}", id), _cs).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        Dim previous = LORVAVEX.EVRERA.GLOBAL.gUsuario
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Login = "LUIS" & id}
        Dim whileOpen As String() = Nothing
        Try
            ProgramRunner.Run(
                Sub()
                    Using f As New LORVAVEX.MINETRA.WinForms.eBook.xEBC790010() With {.ConfigurationId = id}
                        f.Show()
                        whileOpen = activos()
                        f.Close()
                    End Using
                End Sub)
        Finally
            LORVAVEX.EVRERA.GLOBAL.gUsuario = previous
        End Try
        Assert.Equal({"LUIS" & id}, whileOpen)
        Assert.Empty(activos())
    End Sub
End Class
