''' <summary>
''' Job of the integrator capture screen of part 005 (xEBC850010, opened by the back office 006 for a client of an
''' integrator configuration), run against the SQL Server stand-in: its configuration is a row of the shipped book
''' iIntegradorConfig, its principal book a user book laid out here as the code reads it.
''' </summary>
Public Class IntegratorCaptureTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _cs As String

    Public Sub New(fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        _cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
    End Sub

    ''' <summary>A book of the catalogue (tab_mc_blqs) with its table; gives the book's id.</summary>
    Private Function Book(ByVal name As String, ByVal columns As String) As Integer
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("IF OBJECT_ID('{0}') IS NULL CREATE TABLE {0} ({1})", name, columns), _cs)
        Return SqlServerFixture.Book(_cs, name)
    End Function

    ' Back office (006), policy data: the capture screen opens for an integrator configuration and a client, and its
    ' header book holds that client's row of the configuration's book.
    <Fact>
    Public Sub CaptureScreen_OpensForItsConfiguration()
        Dim bookId = Book("iClientesIntegrador", "BLO_ID_ASOCIADO INT PRIMARY KEY, BLO_ID_BLOQ INT, BLO_FC_CREA INT, BLO_FC_PUBLICA INT, BLO_IN_STATUS INT, CCId INT, Nombre VARCHAR(50)")
        ' Saved as the configuration editor (xEBC870011) saves it; the capture screen reads it back by its Id.
        Dim id = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL().Save(
            New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo() With {.Clave = "CLI", .Nombre = "Clientes", .BookId = bookId})
        ' The integrator list (xEBC820010's LoadGrid) shows it under that Id.
        Assert.Contains(CStr(id), New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL().GetSimpleReport().AsEnumerable().Select(Function(r) CStr(If(IsDBNull(r("Id")), "", r("Id")))))
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO iClientesIntegrador (BLO_ID_ASOCIADO, CCId, Nombre) VALUES ({0}, {0}, 'Ana')", id), _cs)
        ' A back-office user below level 1, whose opening validates the key fields.
        Dim previous = LORVAVEX.EVRERA.GLOBAL.gUsuario
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Nivel = 2}
        Dim row As DataRow = Nothing
        Dim seen As List(Of String)
        Try
            seen = ProgramRunner.Run(
                Sub()
                    Using f As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC850010 With {.idConfigIntegrador = id, .ClientId = id}
                        f.Show()
                        Application.DoEvents()
                        If f.BookHeaderXtraUserControlPrincipal.BookDataset IsNot Nothing Then row = f.BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable.Rows(0)
                    End Using
                End Sub)
        Finally
            LORVAVEX.EVRERA.GLOBAL.gUsuario = previous
        End Try
        ' The screen's loading runs to its end (its own books' template errors aside) with the client's row in its header book.
        Assert.False(seen.Any(Function(m) m.StartsWith("Ocurrió un error al cargar el contenido de la pantalla")), String.Join(" | ", seen))
        Assert.Equal("Ana", CStr(row("Nombre")))
    End Sub

    ' The configuration editor (xEBC870011) saves a key of digits as typed, so the key still finds it.
    <Fact>
    Public Sub ConfigurationKeyOfDigits_IsStoredAsTyped()
        Dim clave = "0" & New Random().Next(100, 999)
        Dim id = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL().Save(
            New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo() With {.Clave = clave, .Nombre = "Ceros"})
        Assert.Equal(clave, CStr(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT Clave FROM iIntegradorConfig WHERE CVE_ENC = {0}", id), _cs)).Trim())
    End Sub

End Class
