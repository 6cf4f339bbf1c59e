' Tests of CoreFoundation (002-004) jobs that need no database.
Public Class CoreFoundationTests

    ' Project provisioning (004 Prilaza_Net CLS_Project) creates the DORVOVIK (users and permissions) tables of a
    ' new project from the structure definitions that DORVOVIK.CLS_ABCPSTRUCT builds: one schema table a database
    ' table, one row a column in column order, the first one the identity key.
    <Fact>
    Public Sub DorvovikTableStruct_DefinesEveryTableWithItsKeyFirst()
        Dim ds As DataSet = LORVAVEX.MINETRA.CoreFoundation.DORVOVIK.CLS_ABCPSTRUCT.getTableStruct()

        Assert.NotNull(ds)
        Assert.Equal(21, ds.Tables.Count)
        Dim classes As DataTable = ds.Tables(0)
        Assert.Equal(2, classes.Rows.Count)
        Assert.True(CBool(classes.Rows(0)("IsIdentity")))
        Assert.False(CBool(classes.Rows(0)("AllowNull")))
        Assert.True(CBool(classes.Rows(1)("AllowNull")))
    End Sub

    ' eBOOK (filters, CTRL_FILTRO.addControl): a row of an integer field takes the text box, one of a date field the
    ' date picker.
    <Fact>
    Public Sub FilterRow_IntegerFieldTakesTheTextBoxDateFieldThePicker()
        Using f As New Form(), pnl As New Panel()
            f.Controls.Add(pnl)
            f.Show()
            Dim number As New LORVAVEX.MINETRA.CoreFoundation.eBook.CTRL_FILTRO(pnl, "Cantidad", "Cantidad", "Enc", "System.Int32", 0, 1)
            Dim day As New LORVAVEX.MINETRA.CoreFoundation.eBook.CTRL_FILTRO(pnl, "Fecha", "Fecha", "Enc", "System.DateTime", 0, 2)
            number.addControl()
            day.addControl()
            Assert.Equal({True, False, False, True}, {number.txtFiltro.Visible, number.dtpFiltro.Visible, day.txtFiltro.Visible, day.dtpFiltro.Visible})
        End Using
    End Sub

    ' Provisioning creates a project's eBook database from the structure that eBook.CLS_EBOOKSTRUCT.getTableStruct
    ' builds: every table or none, the EBOOK_FILE table last. (A failing builder shows a MessageBox, which
    ' waits under Xvfb: a broken build of the structure hangs this test instead of failing it.)
    <Fact>
    Public Sub EbookTableStruct_BuildsEveryTableWithEbookFileLast()
        Dim ds As DataSet = LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_EBOOKSTRUCT.getTableStruct()

        Assert.NotNull(ds)
        Assert.Equal(27, ds.Tables.Count)
        Dim file As DataTable = ds.Tables(26)
        Assert.Equal("EBOOK_FILE", file.TableName)
        Assert.Equal("EFI_ID", file.Rows(0)("FieldName"))
        Assert.Equal(file.Rows.Count, ds.Tables("EBOOK_FILE_STG").Rows.Count)
    End Sub

    ' Before an Excel import the chosen file is checked: an .xls is accepted only when it opens as a workbook
    ' (through the SpreadsheetGear stand-in); a file that isn't one, or another extension, is refused.
    <Fact>
    Public Sub ExcelImportFileCheck_AcceptsOnlyAWorkbookThatOpens()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            Dim book As String = Path.Combine(dir, "import.xls")
            Dim wb = SpreadsheetGear.Factory.GetWorkbook()
            wb.Worksheets(0).Cells(0, 0).Value = "NUM_DOC"
            wb.SaveAs(book, SpreadsheetGear.FileFormat.Excel8)
            Dim notABook As String = Path.Combine(dir, "notes.xls")
            File.WriteAllText(notABook, "not a workbook")

            Assert.True(LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_EXCEL_SUPPORT_DATA.isValidExcelOrDbfFile(book))
            Assert.False(LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_EXCEL_SUPPORT_DATA.isValidExcelOrDbfFile(notABook))
            Assert.False(LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_EXCEL_SUPPORT_DATA.isValidExcelOrDbfFile(Path.ChangeExtension(book, ".csv")))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    ' The schedule view (005 xEBD620010) limits its range with eSchedulesConfig's start and end rules: "next N
    ' weeks" runs Sunday to Saturday of the Nth week on, "next N months" from the first to the last day of the Nth
    ' month on, a fixed date stays as given, and Exclude drops the limit day itself.
    <Fact>
    Public Sub ScheduleDateRange_FollowsItsIntervalRules()
        Dim dal As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_eSchedulesConfig_DAL
        Dim info As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info
        Dim wednesday As New Date(2026, 12, 16)

        With info.StartDateInfo
            .Type = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info.eDateType.INTERVAL
            .IntervalType = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info.eIntervalType.WEEKS
            .IntervalValue = 1
        End With
        With info.EndDateInfo
            .Type = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info.eDateType.INTERVAL
            .IntervalType = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info.eIntervalType.WEEKS
            .IntervalValue = 1
        End With
        Assert.Equal(New Date(2026, 12, 20), dal.GetStartDate(wednesday, info.StartDateInfo))
        Assert.Equal(New Date(2026, 12, 26), dal.GetEndDate(wednesday, info.EndDateInfo))

        info.StartDateInfo.IntervalType = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info.eIntervalType.MONTHS
        info.EndDateInfo.IntervalType = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info.eIntervalType.MONTHS
        info.EndDateInfo.Exclude = True
        Assert.Equal(New Date(2027, 1, 1), dal.GetStartDate(wednesday, info.StartDateInfo))
        Assert.Equal(New Date(2027, 1, 30), dal.GetEndDate(wednesday, info.EndDateInfo))

        info.StartDateInfo.Type = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eSchedulesConfig_Info.eDateType.PARAMETER
        info.StartDateInfo.StartDate = New Date(2026, 3, 5)
        Assert.Equal(New Date(2026, 3, 5), dal.GetStartDate(wednesday, info.StartDateInfo))
    End Sub

    ' The chart of accounts (CLS_CuentaContableBAL) defines the cash-flow book with the catalogue's own fields over
    ' the table that its flow helps and tree then look the book up by.
    <Fact>
    Public Sub CashFlowBookStructure_IsTheCatalogueOverTheFlowTable()
        Dim flow = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_CuentaContableBAL().GetCuentaFlujoBookStructure("eCataloguesCore")

        Assert.Equal(LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_CuentaContableBAL.BookNameCuentaFlujo, flow.Book.Name)
        Assert.Equal(LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_CuentaContableBAL.HeaderTableNameFlujo, flow.Book.HeaderTableName)
        Assert.Equal(LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_CuentaContableBAL.GetTemplateFieldCollection().Count, flow.Template.Fields.Count)
    End Sub

End Class
