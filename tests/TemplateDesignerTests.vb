
''' <summary>
''' The template designer of 005 (eBOOK/Forms/xEBC100013), as the book views (xEBC260010) open it: New(id), bookId, ShowDialog,
''' against the SQL Server stand-in. Its Load reads the book (CLS_Book.GetBook), binds the grid to its data table with
''' one blank row and builds the shared connection and its adapters; the dump tables whose schema it then reads, and
''' the adapters' queries, are hidden strings, so Load fails there, shows its (hidden, empty) error text and stops.
''' </summary>
Public Class TemplateDesignerTests
    Implements IClassFixture(Of SqlServerFixture)

    Public Sub New(ByVal fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
    End Sub

    <Fact>
    Public Sub Designer_OpenedOnABook_LoadsUpToTheHiddenQueries()
        Dim bookId = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("SELECT ID FROM eBOOK_CONF_BLOQ WHERE NAME = 'PassBook'", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString))
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim t = GetType(eBook.Forms.xEBC100013)
        Dim progress As Integer = -1
        Dim rows As Integer = -1
        Dim bound As Boolean = False
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New eBook.Forms.xEBC100013(1) With {.bookId = bookId, .esVista = True}
                    f.ShowDialog()
                    progress = DirectCast(t.GetProperty("tspProgres", flags).GetValue(f), ToolStripProgressBar).Value
                    Dim data = DirectCast(t.GetField("dtData", flags).GetValue(f), DataTable)
                    rows = data.Rows.Count
                    bound = DirectCast(t.GetProperty("dgData", flags).GetValue(f), DataGrid).DataSource Is data
                End Using
            End Sub)
        ' The dialog opened and showed one message, the hidden error text. The book was read (a failing GetBook stops
        ' Load at 0) and the shared connection and the adapters were built (80) before the first schema read.
        Assert.Equal({"", "xEBC100013"}, seen.OrderBy(Function(m) m))
        Assert.Equal(80, progress)
        Assert.True(bound)
        Assert.Equal(1, rows)
    End Sub

End Class
