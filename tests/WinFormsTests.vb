
''' <summary>
''' Jobs of the forms library LORVAVEX.MINETRA.WinForms (part 005) that need no database.
''' Each test opens a form or control of one folder under Xvfb and runs one of its jobs.
''' </summary>
Public Class WinFormsTests

    Private Shared Function Find(Of T As Control)(owner As Control, name As String) As T
        Return CType(owner.Controls.Find(name, True).Single(), T)
    End Function

    ' Generic dialogs (multi-select): "Marcar todos" checks every option, "Quitar todos" clears them.
    <Fact>
    Public Sub SimpleMultipleHelp_MarkAllThenClearAll()
        Using f As New frmSimpleMultipleHelp()
            Dim list As ListView = Find(Of ListView)(f, "lsvOptions")
            list.Items.Add("A") : list.Items.Add("B") : list.Items.Add("C")
            f.Show()
            Find(Of Button)(f, "btnMarcarTodos").PerformClick()
            Assert.True(list.Items.Cast(Of ListViewItem).All(Function(i) i.Checked))
            Find(Of Button)(f, "btnQuitarTodos").PerformClick()
            Assert.True(list.Items.Cast(Of ListViewItem).All(Function(i) Not i.Checked))
        End Using
    End Sub

    ' Generic dialogs (progress): the progress window shows the message and value of its progress table's row.
    <Fact>
    Public Sub ProgressWindow_ShowsTheRowOfItsProgressTable()
        Dim table As New LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable()
        Dim row = table.NewProgressTableRow()
        row.Message = "Creando libros" : row.Value = 40 : row.Maximum = 100
        table.Rows.Add(row)
        Using f As New xFrmProgress(table)
            f.Show()
            Assert.Equal("Creando libros", Find(Of Control)(f, "lblMessage").Text)
            Assert.Equal(40, CInt(Find(Of DevExpress.XtraEditors.ProgressBarControl)(f, "ProgressBarControl1").EditValue))
        End Using
    End Sub

    ' Common (proxy settings): an empty port reads as 80, a numeric one as given.
    <Fact>
    Public Sub ProxyConfiguration_EmptyPortReadsAs80()
        Using c As New Common.Controls.ProxyConfigurationXtraUserControl()
            Assert.Equal(80, c.ProxyPort)
            c.ProxyPort = 8080
            c.ProxyServer = "proxy.local"
            Assert.Equal(8080, c.ProxyPort)
            Assert.Equal("proxy.local", c.ProxyServer)
        End Using
    End Sub

    ' Common (save-as prompt): an allowed name closes the prompt with OK and hands the name back.
    <Fact>
    Public Sub SaveAs_AllowedNameClosesWithOk()
        Using f As New Common.Forms.xSaveAs()
            f.NotAllowedNames = New List(Of String) From {"Reporte"}
            f.Show()
            f.SelectedName = "Reporte 2"
            Find(Of DevExpress.XtraEditors.SimpleButton)(f, "OKButtonSimpleButton").PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
            Assert.Equal("Reporte 2", f.SelectedName)
        End Using
    End Sub

    ' eBOOK (notes box of a grid field): the box opens level with the field that called it, raised by half its height less 5.
    <Fact>
    Public Sub NotesBox_OpensLevelWithItsField()
        Using owner As New Form() With {.Name = "Owner", .StartPosition = FormStartPosition.Manual, .Location = New Point(100, 200)}
            Dim field As New TextBox() With {.Location = New Point(30, 40)}
            owner.Controls.Add(field)
            owner.Show()
            Using box As New eBook.EN190011(field)
                box.Show()
                Assert.Equal(owner.Location.X + 30, box.Location.X)
                Assert.Equal(CInt(40 + owner.Location.Y - box.Height / 2 + 5), box.Location.Y)
            End Using
        End Using
    End Sub

    ' eBOOK (text column of a book's grid): the F4 help's parent filter of a field with a parent and a filter field reads the
    ' controls that hold the grid, with no error box.
    <Fact>
    Public Sub GridTextColumn_ParentFilterOfAFieldWithAParent_ShowsNoError()
        Dim field As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields() With {.FieldName = "CIUDAD", .ParentField = "ESTADO", .FilterField = "ESTADO_ID"}
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New Form()
                    Dim grid As New DataGrid()
                    f.Controls.Add(grid)
                    Dim column As New eBook.CLS_GRIDTEXTO(0, field)
                    Dim style As New DataGridTableStyle()
                    style.GridColumnStyles.Add(column)
                    grid.TableStyles.Add(style)
                    f.Show()
                    GetType(eBook.CLS_GRIDFieldBaseColumn).GetMethod("Check_Validate_Filter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(column, Nothing)
                End Using
            End Sub)
        Assert.Empty(seen)
    End Sub

    ' eBOOK (text column of the template designer's grid): the menu item that removes the column is captioned Borrar.
    <Fact>
    Public Sub TemplateTextColumn_BorrarRemovesTheColumn()
        Dim table As New DataTable()
        table.Columns.Add("3")
        Dim removed As Boolean = False
        Dim seen = ProgramRunner.Run(
            Sub()
                Using grid As New DataGrid() With {.DataSource = table}
                    Dim column As New eBook.CLS_TextBoxColumn(False) With {.ID = 3}
                    column.addColumn(grid, New Panel())
                    AddHandler column.BorrarClick, Sub(s, e) removed = True
                    Dim menu = DirectCast(GetType(eBook.CLS_TextBoxColumn).GetField("mnuContexto", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(column), ContextMenu)
                    menu.MenuItems.Cast(Of MenuItem)().Single(Function(i) i.Text = "Borrar").PerformClick()
                End Using
            End Sub)
        Assert.Empty(seen)
        Assert.True(removed)
        Assert.False(table.Columns.Contains("3"))
    End Sub

    ' Schedule (production schedule card): a description longer than the card is cut to fit with "...".
    <Fact>
    Public Sub ActivityCard_LongDescriptionIsCutToTheLabelWidth()
        Using c As New Schedule.Controls.CTRL_ACTIVIDAD()
            Dim label As Label = Find(Of Label)(c, "lbDescripcion")
            Dim fits As Integer = label.Width \ 6
            c.Descripcion = New String("x"c, fits + 10)
            Assert.Equal(New String("x"c, fits - 3) & "...", label.Text)
            c.Descripcion = "corta"
            Assert.Equal("corta", label.Text)
        End Using
    End Sub

    ' DORVOVIK (change password, Alt+L): the new password typed twice must match; matching entries pass.
    <Fact>
    Public Sub ChangePassword_NewPasswordsMustMatch()
        Using f As New DORVOVIK.Forms.xChangePassword() With {.UserLogin = "ADMIN"}
            Assert.Equal("Las nuevas contraseñas ingresadas no coinciden", f.ValidateEntries("vieja", "nueva1", "nueva2"))
            Assert.Equal(String.Empty, f.ValidateEntries("vieja", "nueva1", "nueva1"))
        End Using
    End Sub

    ' Welravia (form documentation, opened from every ribbon form): the sources grid shows the documented form.
    <Fact>
    Public Sub FormDocumentation_ShowsTheDocumentedForm()
        LORVAVEX.EVRERA.GLOBAL.CONFIG = New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99()
        LORVAVEX.EVRERA.GLOBAL.ConnectionExistsDbMinetra = LORVAVEX.EVRERA.CLS_ENUMERATORS.eBoolean.NO
        Try
            Using documented As New eBookGeneralRibbonForm() With {.DescripcionFormulario = "Captura de pólizas"}
                Using f As New Welravia.Forms.xESC350010()
                    GetType(Welravia.Forms.xESC350010).GetProperty("oDocumentable", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, documented)
                    f.Show()
                    Assert.Same(documented, Find(Of DevExpress.XtraVerticalGrid.PropertyGridControl)(f, "GridControlSources").SelectedObject)
                End Using
            End Using
        Finally
            LORVAVEX.EVRERA.GLOBAL.ConnectionExistsDbMinetra = LORVAVEX.EVRERA.CLS_ENUMERATORS.eBoolean.NONE
        End Try
    End Sub

    ' CRM (base window of the CRM screens): on load the status bar shows the signed-in user's name.
    <Fact>
    Public Sub CrmWindow_StatusBarShowsTheSignedInUser()
        Dim previous = LORVAVEX.EVRERA.GLOBAL.gUsuario
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Nombre = "Ana Torres"}
        Try
            Using f As New xCRC200010()
                f.Show()
                Assert.Equal("Ana Torres", f.UserNameBarStaticItem.Caption)
            End Using
        Finally
            LORVAVEX.EVRERA.GLOBAL.gUsuario = previous
        End Try
    End Sub

    ' Common (export of a grid to Excel): only visible rows and columns go to the file; the count of rows written is returned.
    <Fact>
    Public Sub GridExport_WritesTheVisibleRowsToTheFile()
        Dim table As New DataTable()
        table.Columns.Add("Code") : table.Columns.Add("Secret")
        table.Rows.Add("A1", "x") : table.Rows.Add("B2", "y")
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xls")
        Using f As New Form(), grid As New DataGridView()
            f.Controls.Add(grid)
            grid.DataSource = table
            f.Show()
            grid.Columns("Secret").Visible = False
            Try
                Assert.Equal(2, LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.Export2ExcelFile(grid, file))
                Assert.True(IO.File.Exists(file))
            Finally
                IO.File.Delete(file)
            End Try
        End Using
    End Sub

    ' eBOOK (document search): nothing is filtered until double-click (or F4) picks the next column to search; then typing filters that column.
    <Fact>
    Public Sub DocumentSearch_DoubleClickPicksTheColumnThatTypingFilters()
        Dim table As New DataTable()
        table.Columns.Add("Nombre") : table.Columns.Add("Codigo")
        table.Rows.Add("Ana", "A1") : table.Rows.Add("Luis", "L2")
        Using f As New eBook.Forms.xEBA230020() With {.DataSource = table, .Titulo1 = "Nombre", .Titulo2 = "Código"}
            f.Show()
            Dim search As Control = Find(Of Control)(f, "txtTituloBuscar")
            search.Text = "an"
            Assert.Equal(String.Empty, table.DefaultView.RowFilter)
            GetType(eBook.Forms.xEBA230020).GetMethod("txtTituloBuscar_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {search, EventArgs.Empty})
            Assert.Equal("Nombre:", Find(Of Label)(f, "lblTituloBuscar").Text)
            Assert.Equal("Nombre LIKE '*an*'", table.DefaultView.RowFilter)
            Assert.Equal(1, table.DefaultView.Count)
        End Using
    End Sub

    ' eBOOK (run stored procedures): the list's editor shows the procedure it is handed, with its parameters.
    <Fact>
    Public Sub ProcedureEditor_ShowsTheProcedureAndItsParameters()
        Dim procedure As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo With {
            .Id = 7, .Code = "P1", .Name = "dbo.CierreMes", .InteractiveMode = True}
        Dim parameters As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo) From {
            New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo With {.Name = "@Mes", .ProcedureId = 7}}
        Using f As New eBook.Forms.xEBD130010() With {.ProceduresDbInfo = procedure, .ProgramParametersInfo = parameters}
            f.Show()
            Dim grid As DataGridView = Find(Of DataGridView)(f, "gridParameters")
            Assert.Equal("dbo.CierreMes", Find(Of TextBox)(f, "txtName").Text)
            Assert.True(Find(Of CheckBox)(f, "chkInteractiveMode").Checked)
            Assert.Equal(1, grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.Equal("@Mes", grid.Rows(0).Cells("Name").Value)
        End Using
    End Sub

    ' eBOOK (filters that ask, CLS_PERFORMFILTERS): only the details marked Ask get a question in the dialog,
    ' and OK hands back what was typed, one answer a question.
    <Fact>
    Public Sub FilterInputs_AskedDetailsComeBackAsTyped()
        Dim details As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail) From {
            New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail With {.Ask = True, .FieldBookType = "Texto", .FieldName = "Zona", .FieldDescription = "Zona", .VariableName = "@Zona", .Operator = "="},
            New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail With {.Ask = False, .FieldBookType = "Texto", .FieldName = "Pais", .VariableName = "@Pais"}}
        Dim answers As ArrayList = Nothing
        Dim asked As Integer = -1
        Dim seen = ProgramRunner.Run(Sub() answers = eBook.CLS_PERFORMFILTERS.PerformFilterInputs(details),
                                     onWindow:=Sub(dlg)
                                                   Dim questions = dlg.Controls.Find("txtValue", True)
                                                   asked = questions.Length
                                                   questions(0).Text = " Norte "
                                                   dlg.AcceptButton.PerformClick()
                                               End Sub)
        Assert.Equal({"xEBR230013"}, seen)
        Assert.Equal(1, asked)
        Assert.Equal(New Object() {"Norte"}, answers.ToArray())
    End Sub

    ' eBOOK (cataloguing lists, xEBC760010's Adicionar opens xEBC770010): a list without items is refused with the
    ' reason and the editor stays open.
    <Fact>
    Public Sub CatalogList_WithoutItemsIsRefused()
        Dim stillOpen As Boolean
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New eBook.xEBC770010()
                    f.Show()
                    Find(Of TextBox)(f, "txtCodigo").Text = "CAT1"
                    Find(Of TextBox)(f, "txtNombre").Text = "Catalogación 1"
                    Find(Of Button)(f, "btnOk").PerformClick()
                    stillOpen = f.Visible AndAlso f.DialogResult = DialogResult.None
                End Using
            End Sub)
        Assert.Contains("No hay elementos definidos para el tasklist.", Assert.Single(seen))
        Assert.True(stillOpen)
    End Sub

    ' eBOOK (library check wizard xAsisCheckBiblio, router key of 006): a library certificate that is not 19
    ' characters long is refused when its box is left, and the box is cleared.
    <Fact>
    Public Sub LibraryCheck_ShortCertificateIsRefusedAndCleared()
        Dim left As String = Nothing
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New eBook.Forms.xAsisCheckBiblio()
                    f.Show()
                    Dim cert = Find(Of DevExpress.XtraEditors.TextEdit)(f, "lueCertId")
                    f.ActiveControl = cert
                    cert.Text = "1234-5678"
                    f.ActiveControl = Find(Of DevExpress.XtraEditors.LookUpEdit)(f, "lueCertValue")
                    left = cert.Text
                End Using
            End Sub)
        Assert.Contains(seen, Function(m) m.StartsWith("Para cargar un Reporte pgs. 3"))
        Assert.Equal(String.Empty, left)
    End Sub

    ' Root forms (book import list EC550010, router key of 006): its book-table button opens the header/detail
    ' import-relation dialog EC540011.
    <Fact>
    Public Sub BookImportList_TableButtonOpensTheRelationDialog()
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New EC550010()
                    f.Show()
                    CType(f.GetType().GetProperty("tsButton_Tabla_Libro", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ToolStripButton).PerformClick()
                End Using
            End Sub)
        Assert.Contains("EC540011", seen)
    End Sub

    ' eBook report wizard (xEBR120011): ticking a field adds it to the selected fields once; the same field name
    ' ticked on a second book gets that book's name in its alias, so the report's columns stay apart.
    <Fact>
    Public Sub ReportWizard_SameFieldOfTwoBooksGetsTheBookInItsAlias()
        Dim fields As DataTable = Nothing
        Dim seen = ProgramRunner.Run(
            Sub()
        Using f As New eBook.Forms.xEBR120011()
            Dim check = GetType(eBook.Forms.xEBR120011).GetMethod("CheckBookFieldsListView", BindingFlags.NonPublic Or BindingFlags.Instance)
            For Each book In {New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo With {.Id = 1, .Name = "Ventas", .HeaderTableName = "VENTAS_H", .DetailTableName = "VENTAS_D"},
                              New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo With {.Id = 2, .Name = "Compras", .HeaderTableName = "COMPRAS_H", .DetailTableName = "COMPRAS_D"}}
                Dim panel As New eBook.Controls.BookFieldsXtraUserControl() With {.Book = book}
                panel.lsvCampos.Items.Add(New ListViewItem({"Precio", "H", "7", "PRECIO", "10", "N2"}))
                check.Invoke(f, {panel, New ItemCheckEventArgs(0, CheckState.Checked, CheckState.Unchecked)})
                check.Invoke(f, {panel, New ItemCheckEventArgs(0, CheckState.Checked, CheckState.Unchecked)})
            Next
            fields = CType(Find(Of DevExpress.XtraGrid.GridControl)(f, "GridControl1").DataSource, DataTable)
        End Using
            End Sub)
        Assert.Equal(New String() {}, seen)
        Assert.Equal({"Precio", "Precio - Compras"}, fields.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("AliasFullFieldName"))))
        Assert.Equal({"VENTAS_H", "COMPRAS_H"}, fields.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("SQLTableName"))))
    End Sub

    ' eBook report wizard (xEBR120011): unticking a ticked field takes it out of the selected fields.
    <Fact>
    Public Sub ReportWizard_UntickedFieldLeavesTheSelectedFields()
        Dim fields As DataTable = Nothing
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New eBook.Forms.xEBR120011()
                    Dim panel As New eBook.Controls.BookFieldsXtraUserControl() With {.Book = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo With {.Id = 1, .Name = "Ventas", .HeaderTableName = "VENTAS_H", .DetailTableName = "VENTAS_D"}}
                    panel.lsvCampos.Items.Add(New ListViewItem({"Precio", "H", "7", "PRECIO", "10", "N2"}))
                    GetType(eBook.Forms.xEBR120011).GetMethod("CheckBookFieldsListView", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {panel, New ItemCheckEventArgs(0, CheckState.Checked, CheckState.Unchecked)})
                    GetType(eBook.Forms.xEBR120011).GetMethod("CheckBookFieldsListViewRemove", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {panel, New ItemCheckEventArgs(0, CheckState.Unchecked, CheckState.Checked)})
                    fields = CType(Find(Of DevExpress.XtraGrid.GridControl)(f, "GridControl1").DataSource, DataTable)
                End Using
            End Sub)
        Assert.Equal(New String() {}, seen)
        Assert.Empty(fields.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows))
    End Sub

    ' Schedule (month view): a day sits under its weekday's header and lists each activity as its time and the start
    ' of its action, cut to fit with "...".
    <Fact>
    Public Sub MonthView_EntryShowsTimeAndAction()
        Dim rows As New DataTable()
        rows.Columns.Add("SCHA0_Id_", GetType(Integer))
        rows.Columns.Add("SCHA0_DateCreated_", GetType(Date))
        rows.Columns.Add("SCHA0_Action_", GetType(String))
        rows.Columns.Add("SCHA0_Priority_", GetType(Integer))
        rows.Columns.Add("SCHA0_IsVisited_", GetType(Boolean))
        rows.Rows.Add(1, New Date(2024, 3, 12, 9, 30, 0), "Llamar al cliente", 1, False)
        Using c As New Schedule.Controls.CTRL_CONTENEDOR_MES() With {.Fecha = New Date(2024, 3, 1), .TablaActividades = rows}
            c.CargaMes_()
            Dim list = c.Controls.Find("lstv_fecha_", True).Cast(Of ListView)().Single(Function(l) l.Items.Count > 0)
            Assert.Equal("09:30  Llama...", list.Items(0).Text)
            Dim column As Control = list
            Do Until column.Parent.Name = "Panel_diam"
                column = column.Parent
            Loop
            Assert.Equal("Martes", Find(Of Panel)(c, "Panel_diasSemana").Controls.Cast(Of Control)().Single(Function(l) l.Left = column.Left).Text)
        End Using
    End Sub

    ' eBOOK (filters, CLS_TemplateFilters.GenerateFilterString, as xEBC440013 calls it by default): without brackets the
    ' field name and the operator are parted by a space, not by two quotes.
    <Fact>
    Public Sub FilterString_WithoutBrackets_PartsFieldAndOperator()
        Dim details As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail) From {
            New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail With {.FieldBookType = "BOOK_DOCUMENT", .FieldName = "Cliente", .Operator = "IN", .DefValue = "1,2"}}
        Assert.Equal("(Cliente IN(1,2))", LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters.GenerateFilterString(details, False))
    End Sub

    ' eBOOK (filters, CLS_TemplateFilters.GenerateFilterString): a text answer goes between quotes, its own quote doubled.
    <Fact>
    Public Sub FilterString_TextAnswerIsQuoted()
        Dim details As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail) From {
            New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail With {.FieldBookType = "TXT", .FieldName = "Apellido", .Operator = "=", .DefValue = "O'Brien"}}
        Assert.Equal("([Apellido]='O''Brien')", LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters.GenerateFilterString(details))
    End Sub

    ' eBOOK (filters, CLS_TemplateFilters.GenerateFilterString): a date answer goes between quotes as yyyy.MM.dd.
    <Fact>
    Public Sub FilterString_DateAnswerIsQuoted()
        Dim details As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail) From {
            New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail With {.FieldBookType = "FIELD_DATE", .FieldName = "Fecha", .Operator = ">=", .DefValue = "2024-03-01"}}
        Assert.Equal("([Fecha]>=('2024.03.01'))", LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters.GenerateFilterString(details))
    End Sub

    ' Common (export of a grid to Excel): a grid not bound to a DataTable, whose columns are named apart from their data
    ' property names, writes its cells' values.
    <Fact>
    Public Sub GridExport_UnboundGridWritesItsCellValues()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xlsx")
        Using f As New Form(), grid As New DataGridView() With {.AllowUserToAddRows = False}
            f.Controls.Add(grid)
            grid.Columns.Add(New DataGridViewTextBoxColumn() With {.Name = "colCode", .DataPropertyName = "Code"})
            grid.Rows.Add("A1")
            f.Show()
            Try
                LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.Export2ExcelFile(grid, file)
                Assert.Equal("A1", CStr(LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.GetExcelData(file).Tables(0).Rows(0)("Code")))
            Finally
                IO.File.Delete(file)
            End Try
        End Using
    End Sub

    ' eBOOK (document search): on a day-first culture (es-MX) a date typed into the search box filters the date
    ' column to that day's rows.
    <Fact>
    Public Sub DocumentSearch_DateFiltersOnADayFirstCulture()
        Dim table As New DataTable()
        table.Columns.Add("Fecha", GetType(Date))
        table.Rows.Add(New Date(2024, 3, 13)) : table.Rows.Add(New Date(2024, 1, 2))
        Dim seen = ProgramRunner.Run(
            Sub()
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-MX")
                Using f As New eBook.Forms.xEBA230020() With {.DataSource = table, .Titulo1 = "Fecha"}
                    f.Show()
                    Dim search As Control = Find(Of Control)(f, "txtTituloBuscar")
                    search.Text = "13/03/2024"
                    GetType(eBook.Forms.xEBA230020).GetMethod("txtTituloBuscar_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {search, EventArgs.Empty})
                End Using
            End Sub)
        Assert.Empty(seen)
        Assert.Equal(1, table.DefaultView.Count)
    End Sub

End Class

''' <summary>
''' Jobs of the forms library (part 005) that read the Welravia database, run against the SQL Server stand-in.
''' </summary>
Public Class WinFormsDatabaseTests
    Implements IClassFixture(Of SqlServerFixture)

    Public Sub New(fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
    End Sub

    ' Welravia (scheduled-task log viewer SC280020): the task's own log entries are listed newest first,
    ' each as its date, text and user.
    <Fact>
    Public Sub TaskLogViewer_ListsTheTaskEntriesNewestFirst()
        Dim task As Integer = New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO task_list_log (taskList_id, event_Date, event_Desc, event_User) VALUES ({0}, '2024-03-01T08:00:00', 'primero', 'ANA'), ({0}, '2024-03-02T09:30:00', 'segundo', 'LUIS'), ({1}, '2024-03-03T10:00:00', 'otra tarea', 'ANA')", task, task + 1), LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString)
        Dim previous = LORVAVEX.EVRERA.GLOBAL.gUsuario
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Iniciales = "ADM"}
        Try
            Using f As New Welravia.SC280020() With {.TaskList_Id = task}
                f.Show()
                Dim list = CType(f.Controls.Find("LstVisor", True).Single(), ListBox)
                Assert.Equal({"02-03-2024 09:30:00 segundo Fecha: LUIS", "01-03-2024 08:00:00 primero Fecha: ANA"}, list.Items.Cast(Of String)().ToArray())
            End Using
        Finally
            LORVAVEX.EVRERA.GLOBAL.gUsuario = previous
        End Try
    End Sub

    ' Welravia (the user's log xESR100010, as the quick-key panel opens it): the window is its designer's, its period
    ' starting today.
    <Fact>
    Public Sub UserLog_OpensOnTodaysMovements()
        Dim title As String = Nothing, from As Object = Nothing
        ProgramRunner.Run(Sub()
                              Using owner As New Form(), f As New Welravia.Forms.xESR100010()
                                  owner.Show()
                                  f.Show(owner)
                                  title = f.Text
                                  from = SubsetScreensTests.Member(Of DevExpress.XtraBars.BarEditItem)(f, "BarEditItem1").EditValue
                              End Using
                          End Sub)
        Assert.Equal("Movimientos del Usuario", title)
        Assert.Equal(Date.Today, CDate(from).Date)
    End Sub

    ' The FAQ tool (010's Preguntas, which the tools bars open): its subjects button opens the subjects window, laid out by
    ' its designer, listing the subjects (TB_FAQ_SUBJECTS, database/).
    <Fact>
    Public Sub FaqTool_SubjectsButtonListsTheSubjects()
        ' The connection the FAQ windows read, as the suite's main window leaves it.
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString
        Dim subject = "Materia " & New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO TB_FAQ_SUBJECTS (ID_SUBJECT, NM_SUBJECT) VALUES ({0}, '{1}')", New Random().Next(100000, 999999), subject), LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
        Dim listed As New List(Of String)
        Dim seen = ProgramRunner.Run(Sub()
                                         Using f As New LORVAVEX.EVRERA.Forms.Preguntas()
                                             f.Show()
                                             SubsetScreensTests.Member(Of Button)(f, "btnSubjects").PerformClick()
                                         End Using
                                     End Sub,
                                     onWindow:=Sub(w)
                                                   Dim list = CType(w.Controls.Find("lstSubject", True).Single(), ListBox)
                                                   listed.AddRange(list.Items.Cast(Of Object).Select(Function(i) list.GetItemText(i)))
                                               End Sub)
        Assert.Equal({"frmFAQSubjects"}, seen)
        Assert.Contains(subject, listed)
    End Sub

    ' The forms of 010 and 005 whose designers read their own resources (pictures, icons, image lists' streams) are
    ' created and shown: each finds its resource set, and the tree's image list its three images.
    <Fact>
    Public Sub FormsWithDesignerResources_AreCreatedAndShown()
        Dim forms As New List(Of Func(Of Control)) From {
            Function() New LORVAVEX.EVRERA.Forms.ayudaMultiplex(), Function() New LORVAVEX.EVRERA.Forms.frmLlenaTabla("SELECT 1", String.Empty),
            Function() New LORVAVEX.EVRERA.Forms.mensajes_visor(), Function() New LORVAVEX.EVRERA.Controls.CTRL_TOOLHERRAMIENTAS(),
            Function() New LORVAVEX.EVRERA.Forms.Agenda(), Function() New LORVAVEX.EVRERA.Forms.Calculadora(),
            Function() New LORVAVEX.EVRERA.Forms.Calendario(), Function() New LORVAVEX.EVRERA.Forms.Mensajes(),
            Function() New LORVAVEX.MINETRA.WinForms.eBook.FrmFormula(), Function() New LORVAVEX.MINETRA.WinForms.frm_eBook_Tree()}
        For Each create In forms
            Dim seen = ProgramRunner.Run(
                Sub()
                    Dim c = create()
                    Dim f = If(TryCast(c, Form), New Form())
                    If f IsNot c Then f.Controls.Add(c)
                    f.ShowDialog()
                End Sub)
            Assert.DoesNotContain(seen, Function(m) m.Contains("resources"))
        Next
        Assert.Equal(3, SubsetScreensTests.Member(Of TreeView)(New LORVAVEX.MINETRA.WinForms.frm_eBook_Tree(), "tree").ImageList.Images.Count)
    End Sub

End Class
