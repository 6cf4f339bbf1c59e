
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

    ' Saving an existing template puts every complementary grid of its pages into the template's list; each one
    ' replaced the list, so only the last was kept.
    <Fact>
    Public Sub Designer_SavingATemplate_KeepsEveryComplementaryGrid()
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim t = GetType(eBook.Forms.xEBC100013)
        Dim template As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template() With {.ComplementaryControls = New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo)}
        ProgramRunner.Run(
            Sub()
                Using f As New eBook.Forms.xEBC100013(1)
                    t.GetField("bNuevoExcel", flags).SetValue(f, True)
                    DirectCast(t.GetProperty("txt_nombre", flags).GetValue(f), Control).Text = "Plantilla"
                    Dim pages = DirectCast(t.GetProperty("tab_pLayout", flags).GetValue(f), TabControl)
                    If pages.TabPages.Count = 0 Then pages.TabPages.Add(New TabPage())
                    pages.TabPages(0).Controls.Add(New eBook.CTRL_ComplementaryDataGridView(Nothing, True))
                    pages.TabPages(0).Controls.Add(New eBook.CTRL_ComplementaryDataGridView(Nothing, True))
                    t.GetProperty("CLS_Datos_Plantilla", flags).SetValue(f, template)
                    t.GetMethod("guardarPlantilla", flags).Invoke(f, Nothing)
                End Using
            End Sub)
        Assert.Equal(2, template.ComplementaryControls.Count)
    End Sub

End Class
