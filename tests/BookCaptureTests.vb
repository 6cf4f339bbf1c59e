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

    ''' <summary>A book of the catalogue (tab_mc_blqs, where CLS_MAESTRA finds a book's table) with its table.</summary>
    Private Sub Book(ByVal name As String, ByVal columns As String)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('tab_mc_blqs') IS NULL CREATE TABLE tab_mc_blqs (CVE_BLOQ INT IDENTITY(1,1) PRIMARY KEY, NOM_BLQ VARCHAR(128))", _cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("IF OBJECT_ID('{0}') IS NULL CREATE TABLE {0} ({1})", name, columns), _cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("IF NOT EXISTS (SELECT 1 FROM tab_mc_blqs WHERE NOM_BLQ = '{0}') INSERT INTO tab_mc_blqs (NOM_BLQ) VALUES ('{0}')", name), _cs)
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
End Class
