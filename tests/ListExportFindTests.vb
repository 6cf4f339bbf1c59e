''' <summary>
''' The lists' export to Excel and find box, through the positions list xPWC280010 as 006's MenuCommandRouter opens it
''' (key PWC280010), on two positions saved through CLS_PUESTO.
''' </summary>
Public Class ListExportFindTests
    Implements IClassFixture(Of SqlServerFixture)

    Private Shared ReadOnly BackOffice As Assembly = GetType(DatabaseHelper).Assembly
    Private ReadOnly _key As String = Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()

    Public Sub New(ByVal fixture As SqlServerFixture)
        Dim config = LORVAVEX.EVRERA.GLOBAL.CONFIG
        config.ConfigFileName = fixture.ConfigFile
        config.Read()
        config.CONN_STRING_SIST = config.WelraviaConnectionString
        config.CONN_STRING_PASS = config.PassConnectionString
        config.CONN_STRING_BOOK = config.SystemConnectionString
    End Sub

    ''' <summary>Saves a seller and a supervisor, opens PWC280010 and drives its list as the runner first closes it;
    ''' gives what the run saw and the code field of each position editor that opened.</summary>
    Private Function RunPositionsList(ByVal drive As Action(Of Form), ByVal opened As List(Of String)) As List(Of String)
        ProgramRunner.Run(Sub()
                              Call New LORVAVEX.EVRERA.Classes.CLS_PUESTO With {.Clave = "VND" & _key, .Descripcion = "Vendedor " & _key}.Insert()
                              Call New LORVAVEX.EVRERA.Classes.CLS_PUESTO With {.Clave = "SUP" & _key, .Descripcion = "Supervisor " & _key}.Insert()
                          End Sub)
        Dim listSeen As Boolean
        Dim router = DirectCast(Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), "PWC280010"), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
        Return ProgramRunner.Run(Sub() router.PerformOption(),
            onWindow:=Sub(f)
                          If TypeOf f Is LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC280010 AndAlso Not listSeen Then
                              listSeen = True
                              ButtonGroupFormsTests.OnFirstClose(f, Sub() drive(f))
                          ElseIf TypeOf f Is LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC120011 Then
                              opened.Add(SubsetScreensTests.Member(Of DevExpress.XtraEditors.TextEdit)(f, "CodeTextEdit").Text)
                          End If
                      End Sub)
    End Function

    ''' <summary>The list's export (CLS_Excel.ExportDx2ExcelFile on its grid, under the .xls name that the save dialog offers
    ''' first) writes a workbook that reads back with the list's captions and both positions.</summary>
    <Fact>
    Public Sub PositionsList_ExportToXls_WritesTheCaptionsAndRows()
        Dim file = Path.Combine(Path.GetTempPath(), "puestos" & _key & ".xls")
        Dim failure As Exception = Nothing
        Dim drive = Sub(list As Form)
                        Try
                            LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.ExportDx2ExcelFile(SubsetScreensTests.Member(Of DevExpress.XtraGrid.GridControl)(list, "GCPuestos"), file)
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub
        RunPositionsList(drive, New List(Of String))
        Assert.Null(failure)
        Using book As New ClosedXML.Excel.XLWorkbook(New MemoryStream(IO.File.ReadAllBytes(file)))
            Dim sheet = book.Worksheet(1)
            Assert.Equal({"POSITION_CODE", "POSITION_DESCRIPTION", "PLW_FACTOR_NAME"}, sheet.Row(1).CellsUsed().Select(Function(c) c.GetString()).ToArray())
            Dim descriptions = sheet.Column(2).CellsUsed().Select(Function(c) c.GetString()).ToList()
            Assert.Contains("Vendedor " & _key, descriptions)
            Assert.Contains("Supervisor " & _key, descriptions)
        End Using
    End Sub

    ''' <summary>The list's find button (Especificaciones) shows the find box above the rows; typed text (another case)
    ''' leaves the rows holding it, Modificar then opens the editor on the row shown, and the emptied box shows every row.</summary>
    <Fact>
    Public Sub PositionsList_FindBox_ShowsOnlyTheRowsHoldingTheText()
        Dim shown As Boolean, all As Integer = -1, found As Integer = -1, focused As Object = Nothing, after As Integer = -1
        Dim lines As String() = Nothing
        Dim opened As New List(Of String)
        Dim drive = Sub(list As Form)
                        Dim view = SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "GVPuestos")
                        SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(list, "btnSpecification").PerformClick()
                        Dim grid = SubsetScreensTests.Member(Of DevExpress.XtraGrid.GridControl)(list, "GCPuestos")
                        Dim box = grid.Controls.OfType(Of TextBox)().Single()
                        shown = box.Visible
                        all = view.RowCount
                        box.Text = "supervisor " & _key.ToLower()
                        found = view.RowCount
                        focused = view.GetFocusedRowCellValue("Descripcion")
                        ' What the grid shows: each row's description.
                        lines = grid.Controls.OfType(Of DataGridView)().Single().Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).FormattedValue)).ToArray()
                        SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(list, "btnEdit").PerformClick()
                        box.Text = String.Empty
                        after = view.RowCount
                    End Sub
        Dim seen = RunPositionsList(drive, opened)
        Assert.Equal({"xPWC280010", "xPWC120011"}, seen)
        Assert.True(shown)
        Assert.Equal(1, found)
        Assert.Equal({"Supervisor " & _key}, lines)
        Assert.Equal("Supervisor " & _key, focused)
        Assert.Equal({"SUP" & _key}, opened)
        Assert.True(all >= 2)
        Assert.Equal(all, after)
    End Sub

End Class
