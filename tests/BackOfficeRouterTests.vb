
''' <summary>
''' Program 006 BO_EBOOK: the keys of its MenuCommandRouter, as the command line (login password KEY) hands them
''' on after sign-in, each run on ProgramRunner's thread, which reads and closes the windows and messages they
''' open. With no parent window the router shows each form as a dialog. The router inherits 005's
''' Common/BaseMenuOptions, whose constructor runs the licence expiry check first.
''' </summary>
Public Class BackOfficeRouterTests
    Implements IClassFixture(Of SqlServerFixture)

    Private Shared ReadOnly BackOffice As Assembly = GetType(DatabaseHelper).Assembly

    Public Sub New(ByVal fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
    End Sub

    ''' <summary>Runs one key through MenuCommandRouter, as the command line does after sign-in, with its parameters.</summary>
    Private Shared Function RunKey(ByVal key As String, ByVal ParamArray parameters As String()) As List(Of String)
        Dim router = Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), key)
        router.ParameterList = New List(Of String)(parameters)
        Return ProgramRunner.Run(Sub() router.PerformOption(), parameters.Length = 0 AndAlso key Like "OPCION_2[234]")
    End Function

    ''' <summary>Keys whose job is a form of their own, opened with no arguments.</summary>
    <Theory>
    <InlineData("EBC120010", "xEBC120013")>
    <InlineData("ECC050010", "EC300013")>
    <InlineData("AUD000010", "xEBD160010")>
    <InlineData("SCC120010", "xSCC120010")>
    <InlineData("EBC900010", "xEBC900010")>
    <InlineData("EBR140011", "xEBR140011")>
    <InlineData("OPCION_25", "xEBR140011")>
    <InlineData("EBC700011", "xEBC700011")>
    <InlineData("EBM000020", "xAsisCheckBiblio")>
    <InlineData("EBP160011", "xEBP160011")>
    <InlineData("EBP170010", "xEBP170010")>
    <InlineData("OPCION_33", "xEBD260010")>
    <InlineData("OPCION_34", "xEBD330010")>
    <InlineData("OPCION_38", "xEBD450010")>
    <InlineData("OPCION_41", "BlockWizardForm")>
    <InlineData("OPCION_04", "MainRibbonForm")>
    <InlineData("OPCION_06", "ExcelImportForm2")>
    <InlineData("OPCION_07", "TemplateEditorForm")>
    <InlineData("OPCION_10", "BookTemplateForm2")>
    <InlineData("OPCION_11", "BookTemplateForm")>
    <InlineData("OPCION_14", "BookHeaderForm")>
    <InlineData("EBD030010", "xEBD100010")>
    <InlineData("EBC260010", "xEBC260010")>
    <InlineData("EBC440013", "xEBC440013")>
    <InlineData("EBC590011", "xEBC590011")>
    <InlineData("OPCION_01", "DatabaseSetupWizard")>
    <InlineData("EBC570011", "xEBC570011")>
    <InlineData("EBC730011", "xEBC730011")>
    <InlineData("EBC750010", "xEBC750010")>
    <InlineData("EBC800010", "xEBC800010")>
    <InlineData("EBC760010", "xEBC760010")>
    <InlineData("EBC820010", "xEBC820010")>
    <InlineData("EBC820020", "xEBC820020")>
    <InlineData("EBC930010", "xEBC930010")>
    <InlineData("EBC970010", "xEBC970010")>
    <InlineData("EBC280012", "xEBC280012")>
    <InlineData("EBC280011", "xEBC280012")>
    <InlineData("EBR160011", "xEBR160011")>
    <InlineData("OPCION_05", "MainRibbonForm")>
    <InlineData("EBM240010", "TriggersMinetra")>
    <InlineData("OPCION_12", "EC550010")>
    <InlineData("PWC270010", "xPWC270010")>
    <InlineData("EBC790010", "xEBC790010")>
    <InlineData("OPCION_26", "xEBR160011")>
    <InlineData("OPCION_27", "xEBD100010")>
    <InlineData("PWC280010", "xPWC280010")>
    <InlineData("ESC150011", "xESC150011")>
    <InlineData("OPCION_28", "xEBD140010")>
    <InlineData("EBC400011", "xEBD200010")>
    <InlineData("EBD070011", "frmEspiritBooks")>
    <InlineData("OPCION_35", "xEBD350010")>
    <InlineData("OPCION_36", "xAsisCheckBiblio")>
    <InlineData("OPCION_39", "xEBD480010")>
    <InlineData("OPCION_40", "xEBW100010")>
    <InlineData("OPCION_42", "xEBD600010")>
    Public Sub Router_Key_OpensItsForm(ByVal key As String, ByVal form As String)
        Dim seen = RunKey(key)
        Assert.Contains(form, seen)
        ' What the window reads on opening is in the shipped schema (database/), the internal books among it.
        Assert.DoesNotContain(seen, Function(message) message.Contains("Invalid object name") OrElse message.Contains("incomplete input") OrElse message.Contains("no se pudo determinar la tabla maestro"))
    End Sub

    ' EBC930010's window, the directory configuration (xEBC930010): it lists the system's default directory that the
    ' setup's verification installed (CLS_ContactDirectoryConfigBAL.GetOrInstallDefaultDirectory) on its contacts book,
    ' and its Change button opens the editor (xEBC930110) on that configuration.
    <Fact>
    Public Sub DirectoryConfiguration_ListsAndOpensTheInstalledDefaultDirectory()
        Dim listed As DataRow = Nothing
        Dim edited As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ContactDirectoryConfigInfo = Nothing
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New eBook.Forms.xEBC930010
                    f.Show()
                    Dim grid = CType(f.Controls.Find("GridControl1", True).Single(), DevExpress.XtraGrid.GridControl)
                    Dim table = CType(grid.DataSource, DataTable)
                    listed = table.Select("Code = 'iDirectorioSistema'").Single()
                    CType(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle = table.Rows.IndexOf(listed)
                    CType(GetType(eBook.Forms.xEBC930010).GetProperty("ChangeBarButtonItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DevExpress.XtraBars.BarButtonItem).PerformClick()
                End Using
            End Sub,
            onWindow:=Sub(w) edited = CType(w, eBook.Forms.xEBC930110).ContactDirectoryConfigInfo)
        Assert.Equal({"xEBC930110"}, seen)
        Assert.Equal(New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book().GetId("iDirectorioSistema"), CInt(listed("BookId")))
        Assert.Equal({"iDirectorioSistema", "DirSistema"}, {edited.Code, edited.Name})
    End Sub

    <Fact>
    Public Sub Router_ESC320010_OpensClientSetup()
        Assert.Contains("xESC320010", RunKey("ESC320010"))
    End Sub

    ''' <summary>ESC320010 with no client configuration stored yet: the setup loads a new one (its backup frequency, 0, shows).</summary>
    <Fact>
    Public Sub Router_ESC320010_WithoutStoredConfiguration_LoadsANewOne()
        Dim welravia = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString
        Dim caption As String = Nothing
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("DELETE FROM Configuration", welravia)
        Try
            Dim router = Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), "ESC320010")
            ProgramRunner.Run(Sub() router.PerformOption(), onWindow:=Sub(f) caption = SubsetScreensTests.Member(Of DevExpress.XtraEditors.LabelControl)(f, "CboRadioButtonBackUps").Text)
        Finally
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO Configuration (BackupFrecuency, OptionTypeId) VALUES (0, 0)", welravia)
        End Try
        Assert.Equal("Automático (Diario)", caption)
    End Sub

    ''' <summary>Keys whose job ends in a message of its own (the texts are the code's).</summary>
    <Theory>
    <InlineData("OPCION_13", "TEXTO_42")>
    <InlineData("EBR010012", "Funcionalidad aún no disponible, enviar mensaje al desarrollador")>
    <InlineData("OPCION_15", "El Documento : TEXTO_36")>
    <InlineData("OPCION_20", "TEXTO_08")>
    <InlineData("OPCION_22", "TEXTO_01")>
    Public Sub Router_Key_ShowsItsMessage(ByVal key As String, ByVal message As String)
        Assert.Equal(message, RunKey(key).FirstOrDefault())
    End Sub

    ''' <summary>Keys that take parameters from the command line: the policy's integrator screen, a document's note.</summary>
    <Fact>
    Public Sub Router_KeysWithParameters_OpenTheirForms()
        Assert.Contains("xEBC850010", RunKey("OPCION_23", "5"))
        Assert.Equal({"TEXTO_24"}, RunKey("OPCION_24", "CLAVE", "5").ToArray())
    End Sub

    <Fact>
    Public Sub Router_UnknownKey_SaysNewBook()
        Assert.Equal({"Es un Libro nuevo"}, RunKey("NO_SUCH_KEY").ToArray())
    End Sub

    <Fact>
    Public Sub Router_OPCION_37_WithoutParameters_UpdatesNothing()
        Assert.Empty(RunKey("OPCION_37"))
    End Sub

    ''' <summary>The import's column check (SheetUtilities.ValidateGridRows, as ExcelImportForm2 runs it): a summed column
    ''' holding a non-numeric cell gets its error code ("#C" and the row) and the sheet is refused.</summary>
    <Fact>
    Public Sub ValidateGridRows_SummedColumnWithText_IsRefused()
        Dim data As New DataTable
        data.Columns.Add("Importe")
        data.Rows.Add("10")
        data.Rows.Add("diez")
        Dim checks As New DataTable
        For Each c In {"Columna", "Valida", "Nombre", "Tipo", "Resultado"}
            checks.Columns.Add(c)
        Next
        checks.Rows.Add("A", "S", "Importe", "SUMATORIA", "")
        Dim valid As Boolean = True
        ProgramRunner.Run(Sub()
                              Dim dataGrid As New DataGrid With {.BindingContext = New BindingContext(), .DataSource = data.DefaultView}
                              Dim checkGrid As New DataGrid With {.BindingContext = New BindingContext(), .DataSource = checks.DefaultView}
                              valid = SheetUtilities.ValidateGridRows(dataGrid, checkGrid)
                          End Sub)
        Assert.False(valid)
        Assert.Equal("#C2", CStr(checks.Rows(0)("Resultado")))
    End Sub

    ''' <summary>The ordered grid's "INSERIMENTO RIGA" (OrderedDataGrid.Insert) puts a new row before the clicked one,
    ''' numbered one less, with no message.</summary>
    <Fact>
    Public Sub OrderedDataGrid_Insert_AddsARowBeforeTheClickedOne()
        Dim table As New DataTable
        For Each c In {"Lista_Dati", "NP_artic", "c_artic"}
            table.Columns.Add(c)
        Next
        table.Columns.Add("Indice", GetType(Integer))
        table.Rows.Add("a", "1", "x", 100)
        table.Rows.Add("b", "2", "y", 200)
        Dim seen = ProgramRunner.Run(Sub()
                                         Dim grid As New OrderedDataGrid With {.BindingContext = New BindingContext(), .DataSource = table.DefaultView}
                                         GetType(OrderedDataGrid).GetField("riga1", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(grid, 1)
                                         GetType(OrderedDataGrid).GetMethod("Insert", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {Nothing, EventArgs.Empty})
                                     End Sub)
        Assert.Empty(seen)
        Assert.Equal({100, 199, 200}, table.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("Indice"))).ToArray())
    End Sub

    ''' <summary>The template editor's key check (TemplateEditorForm.ValidateKeyColumns): blank key cells, such as
    ''' trailing empty rows, are no duplicate keys.</summary>
    <Fact>
    Public Sub TemplateEditor_KeyCheck_BlankKeyRowsAreNoDuplicates()
        Dim sheet As New DataTable
        sheet.Columns.Add("A")
        sheet.Columns.Add("B")
        sheet.Rows.Add("1", "Caja")
        sheet.Rows.Add(DBNull.Value, DBNull.Value)
        sheet.Rows.Add(DBNull.Value, DBNull.Value)
        Dim valid As Boolean = False
        Dim seen = ProgramRunner.Run(Sub()
                                         Using f As New TemplateEditorForm
                                             SubsetScreensTests.Member(Of DataGrid)(f, "FieldsGrid").DataSource = sheet.DefaultView
                                             SubsetScreensTests.Member(Of TextBox)(f, "ConfirmFirstTextBox").Text = "A"
                                             SubsetScreensTests.Member(Of TextBox)(f, "ConfirmSecondTextBox").Text = "B"
                                             valid = CBool(GetType(TemplateEditorForm).GetMethod("ValidateKeyColumns", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing))
                                         End Using
                                     End Sub)
        Assert.Empty(seen)
        Assert.True(valid)
    End Sub

End Class
