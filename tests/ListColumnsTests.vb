''' <summary>
''' Program 006's lists whose grids bind the columns of their queries, each opened by the key that MenuCommandRouter
''' takes, on the stand-in's books (database/).
''' </summary>
Public Class ListColumnsTests
    Implements IClassFixture(Of SqlServerFixture)

    Private Shared ReadOnly BackOffice As Assembly = GetType(DatabaseHelper).Assembly

    Public Sub New(ByVal fixture As SqlServerFixture)
        Dim config = LORVAVEX.EVRERA.GLOBAL.CONFIG
        config.ConfigFileName = fixture.ConfigFile
        config.Read()
    End Sub

    Private Shared Function Router(ByVal key As String) As LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions
        Return DirectCast(Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), key), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
    End Function

    Private Shared Sub Activate(ByVal w As Form)
        ' Without a window manager the window is not activated: its activation is raised as focus would.
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(w, {EventArgs.Empty})
    End Sub

    ''' <summary>The text of a grid column's cells, row by row; the column is named as its designer names it.</summary>
    Private Shared Function Cells(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal column As String) As List(Of String)
        Dim c = view.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Single(Function(x) x.Name = column)
        Return Enumerable.Range(0, view.RowCount).Select(Function(i) Convert.ToString(view.GetRowCellValue(i, c))).ToList()
    End Function

    ''' <summary>EBC970010, Alertas Configurables: an alert saved through its business layer is listed with its value.</summary>
    <Fact>
    Public Sub Router_EBC970010_ListsTheAlertsValue()
        Dim title = "Cierre " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Call New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AlertasConfigBAL().Save(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AlertasConfigInfo With {.Titulo = title, .Valor = "05/2024", .Activo = 1})
        Dim titles As List(Of String) = Nothing, values As List(Of String) = Nothing
        Dim seen = ProgramRunner.Run(Sub() Router("EBC970010").PerformOption(),
            onWindow:=Sub(w)
                          Dim view = SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(w, "gvMainView")
                          titles = Cells(view, "gc_AlertaTitulo")
                          values = Cells(view, "gc_AlertaDesc")
                      End Sub)
        Assert.Equal({"xEBC970010"}, seen)
        Assert.Equal("05/2024", values(titles.IndexOf(title)))
    End Sub

    ''' <summary>EBC970010: once its find panel is closed, its Buscar button opens it again.</summary>
    <Fact>
    Public Sub Router_EBC970010_SearchOpensTheFindPanel()
        Dim shown As Boolean = False
        Dim seen = ProgramRunner.Run(Sub() Router("EBC970010").PerformOption(),
            onWindow:=Sub(w)
                          Dim view = SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(w, "gvMainView")
                          view.HideFindPanel()
                          SubsetScreensTests.Member(Of DevExpress.XtraBars.BarButtonItem)(w, "mi_Buscar").PerformClick()
                          shown = view.IsFindPanelVisible
                      End Sub)
        Assert.Equal({"xEBC970010"}, seen)
        Assert.True(shown)
    End Sub

    ''' <summary>EBD030010, Plantillas de Libros: the templates are listed by key and description, and the buttons act on
    ''' the focused one: Modificar and Copiar open the template designer, Creación de Libro goes to the capture of the book
    ''' made from it (a template no book uses opens nothing), Eliminar (answered Yes) refuses it while that book uses it,
    ''' and once unused reaches the server's logical delete of it (p_delLogicConf, in no part: the code's own error message).</summary>
    <Fact>
    Public Sub Router_EBD030010_ListsTheTemplatesAndActsOnTheFocusedOne()
        Dim cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        Dim sql = Function(text As String) LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(text, cs)
        Dim name = "Plantilla " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim id = CInt(sql(String.Format("INSERT INTO conf_doc (tipo, desc_doc, estatus) VALUES (1, '{0}', 'A'); SELECT SCOPE_IDENTITY();", name)))
        sql("INSERT INTO conf_doc (tipo, desc_doc, estatus) VALUES (1, 'Otra plantilla', 'A')")
        Dim book = "Libro" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim bookId = SqlServerFixture.Book(cs, book)
        sql(String.Format("UPDATE eBOOK_CONF_BLOQ SET TEMPLATE_ID = {0} WHERE ID = {1}", id, bookId))
        Dim listed As String = Nothing, focused As String = Nothing
        Dim listSeen As Boolean
        Dim seen = ProgramRunner.Run(Sub() Router("EBD030010").PerformOption(),
            onWindow:=Sub(w)
                          If TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBD100010 AndAlso Not listSeen Then
                              listSeen = True
                              ButtonGroupFormsTests.OnFirstClose(w, Sub()
                                                                        Activate(w)
                                                                        Dim templates = SubsetScreensTests.Member(Of LORVAVEX.MINETRA.WinForms.eBook.Controls.SelectTemplateXtraUserControl)(w, "SelectTemplateUserControl")
                                                                        Dim view = SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(templates, "GridView")
                                                                        Dim click = Sub(button As String)
                                                                                        view.FocusedRowHandle = Cells(view, "GridColumnId").IndexOf(CStr(id))
                                                                                        SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, button).PerformClick()
                                                                                    End Sub
                                                                        listed = Cells(view, "GridColumnName")(Cells(view, "GridColumnId").IndexOf(CStr(id)))
                                                                        view.FocusedRowHandle = Cells(view, "GridColumnId").IndexOf(CStr(id))
                                                                        focused = templates.SelectedTemplateId & " " & templates.SelectedTemplateName
                                                                        For Each button In {"xModificarPlantillaLibro", "xClonarPlantillaLibro", "xCreacionLibro", "xEliminarPlantillaLibro"}
                                                                            click(button)
                                                                        Next
                                                                        sql(String.Format("UPDATE eBOOK_CONF_BLOQ SET TEMPLATE_ID = 0 WHERE ID = {0}", bookId))
                                                                        click("xEliminarPlantillaLibro")
                                                                    End Sub)
                          End If
                      End Sub,
            accept:=True)
        Assert.Equal(name, listed)
        Assert.Equal(id & " " & name, focused)
        ' The designer's load and the book capture's toolbar stop on hidden strings (an empty message, a Guid made of one).
        Dim question = "¿Desea eliminar la plantilla de libro seleccionada?"
        Assert.Equal({"xEBD100010", "xEBC100013", "", "xEBC100013", "", "Unrecognized Guid format.", question,
                      String.Format("La plantilla {0} no puede ser eliminada porque está siendo utilizada en libros activos", book), question}, seen.Take(9))
        Assert.Contains("p_delLogicConf", seen(9))
    End Sub

    ''' <summary>OPCION_28, Procedures List: the procedures saved are listed by id, name and description, and the buttons
    ''' act on the focused one: Properties opens the editor on it and saves it changed (no copy of it is left), the execute
    ''' button runs it (a procedure of the stand-in that marks its row), and the delete (answered Yes) removes it from the
    ''' book and the list.</summary>
    <Fact>
    Public Sub Router_OPCION_28_ListsTheProceduresAndActsOnTheFocusedOne()
        Dim cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        Dim name = "Cierre" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim procedures As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProceduresDbBAL
        procedures.Save(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo With {.Name = name & "A", .Description = "Otro", .Code = name & "A", .StoredProcedure = String.Empty, .ConfirmationMenssage = String.Empty})
        Dim id = procedures.Save(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo With {.Name = name, .Description = "Cierre del mes", .Code = name, .StoredProcedure = String.Empty, .ConfirmationMenssage = String.Empty})
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("CREATE PROCEDURE {0} @p INT AS UPDATE ProceduresDb SET DESCRIPTION = 'Ejecutado' WHERE NAME = '{0}'", name), cs)
        Dim rows As New List(Of String), edited As String = Nothing, ran As String = Nothing
        Dim listSeen As Boolean
        Dim seen = ProgramRunner.Run(Sub() Router("OPCION_28").PerformOption(),
            onWindow:=Sub(w)
                          If TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBD140010 AndAlso Not listSeen Then
                              listSeen = True
                              ButtonGroupFormsTests.OnFirstClose(w, Sub()
                                                                        Dim view = SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(w, "GridViewData")
                                                                        ' Each button reloads the list, which focuses its first row again: the procedure is focused anew.
                                                                        Dim click = Sub(button As String)
                                                                                        Dim i = Cells(view, "GridColumnID").IndexOf(CStr(id))
                                                                                        rows.Add(If(i < 0, "", Cells(view, "GridColumn3")(i) & " " & Cells(view, "GridColumnDescription")(i)))
                                                                                        view.FocusedRowHandle = i
                                                                                        If button IsNot Nothing Then SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, button).PerformClick()
                                                                                    End Sub
                                                                        click("btnEdit")
                                                                        click("btnPrint")
                                                                        ran = CStr(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT DESCRIPTION FROM ProceduresDb WHERE NAME = '{0}'", name), cs))
                                                                        click("BarButtonItem1")
                                                                        click(Nothing)
                                                                    End Sub)
                          ElseIf TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBD130010 Then
                              edited = CType(w.Controls.Find("txtName", True).Single(), TextBox).Text
                              CType(w.Controls.Find("txtDescription", True).Single(), TextBox).Text = "Cierre mensual"
                              ' Saved as the runner closes it, so that a message that the save shows is read.
                              ButtonGroupFormsTests.OnFirstClose(w, AddressOf SubsetScreensTests.Member(Of Button)(w, "btnSave").PerformClick)
                          End If
                      End Sub,
            accept:=True)
        Assert.Equal({"xEBD140010", "xEBD130010", "Process complete.", String.Format("Are you want to delete Data {0}?", id), "Successfully deleted"}, seen)
        Assert.Equal(name, edited)
        Assert.Equal("Ejecutado", ran)
        Assert.Equal({name & " Cierre del mes", name & " Cierre mensual", name & " Cierre mensual", ""}, rows)
        Assert.Null(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT NAME FROM ProceduresDb WHERE NAME = '{0}'", name), cs))
    End Sub

    ''' <summary>OPCION_28: a procedure saved through the editor (New) with one parameter keeps it: Properties shows the
    ''' parameter and saves it again as the same row, and the execute button asks for its value in the parameter form, whose
    ''' Ejecutar runs the procedure with the value typed.</summary>
    <Fact>
    Public Sub Router_OPCION_28_SavedParameterIsShownKeptAndAskedOnExecute()
        Dim cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        Dim name = "Cargo" & Guid.NewGuid().ToString("N").Substring(0, 6)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("CREATE TABLE {0}Log (Monto INT)", name), cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("CREATE PROCEDURE {0} @Monto INT AS INSERT INTO {0}Log (Monto) VALUES (@Monto)", name), cs)
        Dim id As String = Nothing, shown As New List(Of String), asked As New List(Of String)
        Dim listSeen As Boolean
        Dim seen = ProgramRunner.Run(Sub() Router("OPCION_28").PerformOption(),
            onWindow:=Sub(w)
                          If TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBD140010 AndAlso Not listSeen Then
                              listSeen = True
                              ButtonGroupFormsTests.OnFirstClose(w, Sub()
                                                                        Dim view = SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(w, "GridViewData")
                                                                        SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, "btnNew").PerformClick()
                                                                        For Each button In {"btnEdit", "btnPrint"}
                                                                            Dim i = Cells(view, "GridColumn3").IndexOf(name)
                                                                            id = Cells(view, "GridColumnID")(i)
                                                                            view.FocusedRowHandle = i
                                                                            SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, button).PerformClick()
                                                                        Next
                                                                    End Sub)
                          ElseIf TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBD130010 Then
                              Dim grid = DeletesAndBooksTests.Field(Of DataGridView)(w, "gridParameters")
                              shown.Add(String.Join(",", grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("Name").Value & " " & r.Cells("Description").Value)))
                              If shown.Count = 1 Then
                                  ' New: the procedure's name and one parameter typed into the grid's new row.
                                  For Each box In {"txtCode", "txtName"}
                                      DeletesAndBooksTests.Field(Of TextBox)(w, box).Text = name
                                  Next
                                  Dim row = grid.Rows(grid.Rows.Add())
                                  row.Cells("Name").Value = "@Monto"
                                  row.Cells("Description").Value = "Monto"
                              End If
                              ButtonGroupFormsTests.OnFirstClose(w, AddressOf SubsetScreensTests.Member(Of Button)(w, "btnSave").PerformClick)
                          ElseIf TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBD190010 AndAlso asked.Count = 0 Then
                              ' (The runner hands it in again while its message is open.)
                              Dim grid = SubsetScreensTests.Member(Of DataGridView)(w, "ParametersGrid")
                              asked.AddRange(grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
                              grid.Rows(0).Cells(1).Value = "125"
                              ButtonGroupFormsTests.OnFirstClose(w, AddressOf SubsetScreensTests.Member(Of DevExpress.XtraEditors.SimpleButton)(w, "ExecuteButton").PerformClick)
                          End If
                      End Sub,
            accept:=True)
        Assert.Equal({"xEBD140010", "xEBD130010", "xEBD130010", "xEBD190010", "Process complete."}, seen)
        Assert.Equal({"", "@Monto Monto"}, shown)
        Assert.Equal({"Monto"}, asked)
        Assert.Equal(1, CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("SELECT COUNT(*) FROM ProgramParameters WHERE ProcedureId = " & id, cs)))
        Assert.Equal("125", String.Join(",", LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT Monto FROM {0}Log", name), cs).AsEnumerable().Select(Function(r) CStr(r(0)))))
    End Sub

End Class
