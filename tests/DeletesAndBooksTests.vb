''' <summary>
''' Program 006 BO_EBOOK's windows as its MenuCommandRouter opens them, on the schema database/ ships: the deletes that keep
''' the row under its Id negated (EBC750010's buttons, EBC820010's integrator configurations) or remove it (EBC570011's
''' e-mail templates), the database connections book (EBC730011), the book cross (OPCION_14), the triggers (EBM240010) and the
''' cataloguing lists (EBC760010).
''' </summary>
Public Class DeletesAndBooksTests
    Implements IClassFixture(Of SqlServerFixture)

    Private Shared ReadOnly BackOffice As Assembly = GetType(DatabaseHelper).Assembly
    Private ReadOnly _cs As String

    Public Sub New(ByVal fixture As SqlServerFixture)
        Dim config = LORVAVEX.EVRERA.GLOBAL.CONFIG
        config.ConfigFileName = fixture.ConfigFile
        config.Read()
        config.CONN_STRING_SIST = config.WelraviaConnectionString
        config.CONN_STRING_PASS = config.PassConnectionString
        config.CONN_STRING_BOOK = config.SystemConnectionString
        _cs = config.SystemConnectionString
    End Sub

    Private Shared Function Router(ByVal key As String) As LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions
        Return DirectCast(Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), key), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
    End Function

    ''' <summary>Raises the window's activation (no window manager raises it) and runs the job when the runner closes it.</summary>
    Private Shared Sub DriveOnClose(ByVal w As Form, ByVal job As Action)
        ButtonGroupFormsTests.OnFirstClose(w, Sub()
                                                  GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(w, {EventArgs.Empty})
                                                  job()
                                              End Sub)
    End Sub

    Friend Shared Function Field(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return CType(owner.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(owner), T)
    End Function

    Private Function Scalar(ByVal sql As String) As Object
        Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(sql, _cs)
    End Function

    ' EBC750010 "ABM de Botones": Borrar Botón on a button, answered Yes, drops it from the list; its row stays, its Id
    ' (num_doc) negated and its change date set.
    <Fact>
    Public Sub Router_EBC750010_DeletedButtonLeavesTheListAndKeepsItsRowNegated()
        Dim code = "D" & New Random().Next(100000, 999999)
        Dim id = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button().Save(
            New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo With {.Code = code, .ProgramName = "BTN02", .ProgramSectionName = "General", .Prompt = "Borrar " & code})
        Dim before As New List(Of String), after As New List(Of String)
        Dim seen = ProgramRunner.Run(Sub() Router("EBC750010").PerformOption(),
            onWindow:=Sub(w)
                          If TypeOf w IsNot LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC750010 Then Return
                          DriveOnClose(w, Sub()
                                              Dim rows = Function() If(CType(SubsetScreensTests.Member(Of DevExpress.XtraGrid.GridControl)(w, "GridControl1").DataSource, List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo)), New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo))
                                              before.AddRange(rows().Select(Function(b) b.Code))
                                              SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(w, "ProcessButtonsView").FocusedRowHandle = rows().FindIndex(Function(b) b.Id = id)
                                              SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, "btnDeleteButton").PerformClick()
                                              after.AddRange(rows().Select(Function(b) b.Code))
                                          End Sub)
                      End Sub,
            accept:=True)
        Assert.Contains(code, before)
        Assert.DoesNotContain(code, after)
        Assert.Equal(3, seen.Count)
        Assert.Equal(-id, CInt(Scalar(String.Format("SELECT NUM_DOC FROM iProcess WHERE CVE_ENC = {0}", id))))
        Assert.Equal(1, CInt(Scalar(String.Format("SELECT COUNT(*) FROM iProcess WHERE CVE_ENC = {0} AND FHA_CAMBIO IS NOT NULL", id))))
    End Sub

    ' EBC820010 "Errores Transferencias": its delete on a configuration, answered Yes, marks it deleted (its Iden
    ' negated, the row kept) and the list no longer shows it.
    <Fact>
    Public Sub Router_EBC820010_DeletedConfigurationLeavesTheListAndKeepsItsRowNegated()
        Dim id = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL().Save(
            New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo() With {.Clave = "DEL" & New Random().Next(1000, 9999), .Nombre = "Errores"})
        Dim before As New List(Of String), after As New List(Of String)
        Dim seen = ProgramRunner.Run(Sub() Router("EBC820010").PerformOption(),
            onWindow:=Sub(w)
                          If TypeOf w IsNot LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC820010 Then Return
                          DriveOnClose(w, Sub()
                                              Dim ids = Function() CType(SubsetScreensTests.Member(Of DevExpress.XtraGrid.GridControl)(w, "GridControl_Generales").DataSource, DataTable).AsEnumerable().Select(Function(r) CStr(r("Id"))).ToList()
                                              before.AddRange(ids())
                                              SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(w, "GridView_Seguimiento").FocusedRowHandle = ids().IndexOf(CStr(id))
                                              SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, "xbiExecProgram").PerformClick()
                                              after.AddRange(ids())
                                          End Sub)
                      End Sub,
            accept:=True)
        Assert.Contains(CStr(id), before)
        Assert.DoesNotContain(CStr(id), after)
        Assert.DoesNotContain(CStr(-id), after)
        Assert.Contains("La configuración ha sido marcada como eliminada", seen)
        Assert.Equal(-id, CInt(Scalar(String.Format("SELECT Iden FROM iIntegradorConfig WHERE CVE_ENC = {0}", id))))
    End Sub

    ' EBC570011 "Plantillas Correo Electrónico": Eliminar on a template, answered Yes, removes it; the list shows the other.
    <Fact>
    Public Sub Router_EBC570011_EliminarRemovesTheTemplate()
        Dim templates As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_EmailTemplate()
        Dim key = New Random().Next(100000, 999999)
        Dim kept = templates.Save(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_EmailTemplateInfo With {.Name = "Bienvenida " & key, .Subject = "Hola"})
        Dim removed = templates.Save(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_EmailTemplateInfo With {.Name = "Recordatorio " & key, .Subject = "Aviso"})
        Dim count = CInt(Scalar("SELECT COUNT(*) FROM iEmailTemplate"))
        Dim after As New List(Of Integer)
        Dim seen = ProgramRunner.Run(Sub() Router("EBC570011").PerformOption(),
            onWindow:=Sub(w)
                          If TypeOf w IsNot LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC570011 Then Return
                          DriveOnClose(w, Sub()
                                              Dim rows = Function() CType(SubsetScreensTests.Member(Of DevExpress.XtraGrid.GridControl)(w, "GridControl1").DataSource, List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_EmailTemplateInfo))
                                              SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(w, "GridView1").FocusedRowHandle = rows().FindIndex(Function(t) t.Id = removed)
                                              SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, "DeleteBarButtonItem").PerformClick()
                                              after.AddRange(rows().Select(Function(t) t.Id))
                                          End Sub)
                      End Sub,
            accept:=True)
        Assert.Equal(2, seen.Count)
        Assert.Contains(kept, after)
        Assert.DoesNotContain(removed, after)
        Assert.Equal(count - 1, CInt(Scalar("SELECT COUNT(*) FROM iEmailTemplate")))
    End Sub

    ' EBC730011 "Administración de servidores, usuarios y máquinas" on the shipped book iDBConnection: a new connection
    ' is listed with its values, edited, and deleted (desactivated) out of the list.
    <Fact>
    Public Sub Router_EBC730011_NewConnectionIsListedEditedAndDeleted()
        Dim section = "S" & New Random().Next(100000, 999999)
        Dim listed As New List(Of String), edits As Integer
        Dim shown = Function(w As Form) String.Join(",", If(CType(SubsetScreensTests.Member(Of DevExpress.XtraGrid.GridControl)(w, "gridMain").DataSource, List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo)),
                                                             New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo)).
                                                         Where(Function(c) c.ProgramSectionName = section).Select(Function(c) c.ProgramName & "/" & c.Server & "/" & c.Database & "/" & (c.Id > 0).ToString()))
        Dim seen = ProgramRunner.Run(Sub() Router("EBC730011").PerformOption(),
            onWindow:=Sub(w)
                          If TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC730011 AndAlso listed.Count = 0 Then
                              listed.Add("opened")
                              DriveOnClose(w, Sub()
                                                  Dim focus = Sub()
                                                                  Dim rows = CType(SubsetScreensTests.Member(Of DevExpress.XtraGrid.GridControl)(w, "gridMain").DataSource, List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DatabaseConnectionInfo))
                                                                  SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(w, "gridviewMain").FocusedRowHandle = rows.FindIndex(Function(c) c.ProgramSectionName = section)
                                                              End Sub
                                                  SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, "CreateBarButtonItem").PerformClick()
                                                  listed.Add(shown(w))
                                                  focus()
                                                  SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, "EditRegistryBarButtonItem").PerformClick()
                                                  listed.Add(shown(w))
                                                  focus()
                                                  SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, "DeleteRegistryBarButtonItem").PerformClick()
                                                  listed.Add(shown(w))
                                              End Sub)
                          ElseIf TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC740011 Then
                              edits += 1
                              If edits = 1 Then
                                  Field(Of TextBox)(w, "txtProgramName").Text = "Integrador"
                                  Field(Of TextBox)(w, "txtProgramSectionName").Text = section
                                  Field(Of TextBox)(w, "txtServer").Text = "127.0.0.1,1433"
                              End If
                              Field(Of TextBox)(w, "txtDatabase").Text = If(edits = 1, "Welravia", "Pass")
                              ButtonGroupFormsTests.OnFirstClose(w, AddressOf SubsetScreensTests.Member(Of Button)(w, "btnAceptar").PerformClick)
                          End If
                      End Sub,
            accept:=True)
        Assert.Equal({"opened", "Integrador/127.0.0.1,1433/Welravia/True", "Integrador/127.0.0.1,1433/Pass/True", ""}, listed)
        Assert.Equal({"xEBC730011", "xEBC740011", "xEBC740011", "¿Desea desactivar la conexión seleccionada?", "La conexión fue desactivada."}, seen)
    End Sub

    ' OPCION_14 "Cruce de Libros": F4 on each book field lists the registry's books (A902BLQ) and fills the field with the
    ' book's name, its Tag with its id, the window enabled again; Pegar Estatus then compares the two books' tables and shows the code's own result.
    <Fact>
    Public Sub Router_OPCION_14_F4FillsTheBooksAndPegarEstatusRuns()
        Dim key = New Random().Next(100000, 999999)
        Dim books = {"CruceOrigen" & key, "CruceDestino" & key}.Select(
            Function(t)
                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("CREATE TABLE {0} (ID_SISTEMA_IW VARCHAR(20), PROCESADO INT, ETAPA INT, DESCRIPCION VARCHAR(50), NIVEL INT)", t), _cs)
                Return SqlServerFixture.Book(_cs, t)
            End Function).ToArray()
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO CruceDestino{0} (ID_SISTEMA_IW, ETAPA) VALUES ('A1', 1)", key), _cs)
        Dim offered As New List(Of String), fields As New List(Of String)
        Dim seen = ProgramRunner.Run(Sub() Router("OPCION_14").PerformOption(),
            onWindow:=Sub(w)
                          If TypeOf w Is LORVAVEX.EVRERA.Forms.ayudaF4x Then
                              Dim helped = TryCast(SubsetScreensTests.Member(Of DataGrid)(w, "DataGrid1").DataSource, DataTable)
                              offered.Add(If(helped Is Nothing OrElse Not helped.Columns.Contains("DES_BLOQ"), "", String.Join(",", helped.AsEnumerable().Select(Function(r) CStr(r("DES_BLOQ"))).Where(Function(n) n.EndsWith(CStr(key))))))
                              ' A search that leaves no rows, then the book's name again.
                              Dim search = SubsetScreensTests.Member(Of TextBox)(w, "TextBox1")
                              Dim typed = search.Text
                              search.Text = "ninguno"
                              search.Text = typed
                              SubsetScreensTests.Member(Of Button)(w, "Button3").PerformClick()
                          ElseIf TypeOf w Is BookHeaderForm Then
                              ButtonGroupFormsTests.OnFirstClose(w, Sub()
                                                                        For Each pair In {Tuple.Create("txtbteMAP", "CruceOrigen"), Tuple.Create("txtbteEXCL", "CruceDestino")}
                                                                            Dim box = SubsetScreensTests.Member(Of TextBox)(w, pair.Item1)
                                                                            box.Text = pair.Item2 & key
                                                                            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.F4)})
                                                                            ' The help accepted, the window takes input again.
                                                                            fields.Add(box.Text & "=" & CStr(box.Tag) & "/" & w.Enabled)
                                                                        Next
                                                                        ' Pegar Estatus (the button's click, as a user's)
                                                                        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(SubsetScreensTests.Member(Of Button)(w, "btnBT1"), {EventArgs.Empty})
                                                                    End Sub)
                          End If
                      End Sub)
        Dim both = String.Format("CruceDestino{0},CruceOrigen{0}", key)
        Assert.Equal({both, both}, offered)
        Assert.Equal({"CruceOrigen" & key & "=" & books(0) & "/True", "CruceDestino" & key & "=" & books(1) & "/True"}, fields)
        Assert.Equal({"BookHeaderForm", "ayudaF4x", "ayudaF4x", "El LIBRO DESTINO contiene todos los registros del LIBRO ORIGEN."}, seen)
    End Sub

    ' OPCION_14: a book picked with F4, then F4 again and the help closed with nothing chosen: the box keeps the book's
    ' name and its id.
    <Fact>
    Public Sub Router_OPCION_14_CancelledHelpKeepsTheBook()
        Dim key = New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("CREATE TABLE CruceCancela{0} (ID_SISTEMA_IW VARCHAR(20))", key), _cs)
        Dim id = SqlServerFixture.Book(_cs, "CruceCancela" & key)
        Dim helps = 0
        Dim fields As New List(Of String)
        ProgramRunner.Run(Sub() Router("OPCION_14").PerformOption(),
            onWindow:=Sub(w)
                          If TypeOf w Is LORVAVEX.EVRERA.Forms.ayudaF4x Then
                              helps += 1
                              ' The first help is accepted on the book; the second is closed, nothing chosen.
                              If helps = 1 Then SubsetScreensTests.Member(Of Button)(w, "Button3").PerformClick()
                          ElseIf TypeOf w Is BookHeaderForm Then
                              ButtonGroupFormsTests.OnFirstClose(w, Sub()
                                                                        Dim box = SubsetScreensTests.Member(Of TextBox)(w, "txtbteMAP")
                                                                        box.Text = "CruceCancela" & key
                                                                        For n = 1 To 2
                                                                            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.F4)})
                                                                            fields.Add(box.Text & "=" & CStr(box.Tag))
                                                                        Next
                                                                    End Sub)
                          End If
                      End Sub)
        Assert.Equal({"CruceCancela" & key & "=" & id, "CruceCancela" & key & "=" & id}, fields)
    End Sub

    ' OPCION_14: Pegar Estatus on a destination record at level 0 (the lowest) fills its levels and writes its rows
    ' into the source book, reporting success.
    <Fact>
    Public Sub Router_OPCION_14_LevelZeroRecordIsWritten()
        Dim key = New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("CREATE TABLE NivelOrigen{0} (ID_LIBRO INT, USUARIO VARCHAR(20), ID_SISTEMA_IW VARCHAR(20), CVE_CONCEPTO VARCHAR(5), CONCEPTO VARCHAR(50), ID_CONCEPTO VARCHAR(30), DESCRIPCION VARCHAR(50), ETAPA VARCHAR(5), NIVEL VARCHAR(5), NIVEL_1 VARCHAR(50), NIVEL_2 VARCHAR(50), NIVEL_3 VARCHAR(50), NIVEL_4 VARCHAR(50), NIVEL_5 VARCHAR(50), NIVEL_6 VARCHAR(50), NIVEL_7 VARCHAR(50), NIVEL_8 VARCHAR(80), PROCESADO INT)", key), _cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("CREATE TABLE NivelDestino{0} (ID_SISTEMA_IW VARCHAR(20), PROCESADO INT, ETAPA INT, DESCRIPCION VARCHAR(50), NIVEL INT)", key), _cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('eBOOK_TICKETS') IS NULL CREATE TABLE eBOOK_TICKETS (STACK VARCHAR(50), LONG_DESCRIPTION VARCHAR(200), TICKET_NUMBER INT)", _cs)
        SqlServerFixture.Book(_cs, "NivelOrigen" & key)
        SqlServerFixture.Book(_cs, "NivelDestino" & key)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO NivelOrigen{0} (ID_SISTEMA_IW) VALUES ('A1')", key), _cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO NivelDestino{0} (ID_SISTEMA_IW, ETAPA, DESCRIPCION, NIVEL) VALUES ('A1', 1, 'Caja', 0)", key), _cs)
        Dim seen = ProgramRunner.Run(Sub() Router("OPCION_14").PerformOption(),
            onWindow:=Sub(w)
                          If TypeOf w Is LORVAVEX.EVRERA.Forms.ayudaF4x Then
                              SubsetScreensTests.Member(Of Button)(w, "Button3").PerformClick()
                          ElseIf TypeOf w Is BookHeaderForm Then
                              ButtonGroupFormsTests.OnFirstClose(w, Sub()
                                                                        For Each pair In {Tuple.Create("txtbteMAP", "NivelOrigen"), Tuple.Create("txtbteEXCL", "NivelDestino")}
                                                                            Dim box = SubsetScreensTests.Member(Of TextBox)(w, pair.Item1)
                                                                            box.Text = pair.Item2 & key
                                                                            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.F4)})
                                                                        Next
                                                                        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(SubsetScreensTests.Member(Of Button)(w, "btnBT1"), {EventArgs.Empty})
                                                                    End Sub)
                          End If
                      End Sub)
        Assert.Equal({"BookHeaderForm", "ayudaF4x", "ayudaF4x", "Se ha realizado satisfactoriamente la acción. Favor de continuar."}, seen)
        Assert.Equal(1, CInt(Scalar(String.Format("SELECT COUNT(*) FROM NivelOrigen{0} WHERE ID_CONCEPTO = 'A100'", key))))
    End Sub
    ' OPCION_11: F4 on the empty template field, the help closed with nothing chosen: the field stays empty.
    <Fact>
    Public Sub Router_OPCION_11_CancelledHelpLeavesTheEmptyTemplate()
        Dim after As String = Nothing
        ProgramRunner.Run(Sub() Router("OPCION_11").PerformOption(),
            onWindow:=Sub(w)
                          If TypeOf w Is BookTemplateForm Then
                              ButtonGroupFormsTests.OnFirstClose(w, Sub()
                                                                        Dim box = SubsetScreensTests.Member(Of TextBox)(w, "txfTemplate")
                                                                        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.F4)})
                                                                        after = box.Text & "=" & CStr(box.Tag)
                                                                    End Sub)
                          End If
                      End Sub)
        Assert.Equal("=", after)
    End Sub

    ' Types each (column, text) into the grid's new row as a user does: the cell made current, edited, the edit ended.
    Friend Shared Sub TypeRow(ByVal grid As DataGridView, ByVal ParamArray cells As Tuple(Of String, String)())
        Dim row = grid.NewRowIndex
        For Each c In cells
            grid.CurrentCell = grid.Rows(row).Cells(c.Item1)
            grid.BeginEdit(True)
            grid.EditingControl.Text = c.Item2
            grid.EndEdit()
        Next
    End Sub

    ' EBM240010 "Creación de Disparadores": a trigger saved in its editor (book Meses, its script, on Insert, a parameter typed
    ' into its grid) is listed with no message, and stands in the database on its book's table; Crear/Configuar Triggers on
    ' it shows its parameter, and saving again keeps one parameter row.
    <Fact>
    Public Sub Router_EBM240010_SavedTriggerIsListedAndInstalled()
        Dim code = "TR" & New Random().Next(100000, 999999)
        Dim listed As New List(Of String), shown As New List(Of String)
        Dim id As Integer
        Dim seen = ProgramRunner.Run(Sub() Router("EBM240010").PerformOption(),
            onWindow:=Sub(w)
                          If TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.Forms.TriggersMinetra Then
                              ButtonGroupFormsTests.OnFirstClose(w, Sub()
                                                                        SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, "ConsultarRegistrosBarButtonItem").PerformClick()
                                                                        Dim rows = CType(SubsetScreensTests.Member(Of DevExpress.XtraGrid.GridControl)(w, "TriggersSQLGridControl").DataSource, DataTable).AsEnumerable().ToList()
                                                                        listed.AddRange(rows.Select(Function(r) CStr(r("Code"))))
                                                                        Dim i = listed.IndexOf(code)
                                                                        id = CInt(rows(i)("NUM_DOC"))
                                                                        SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(w, "TriggersSQLGridView").FocusedRowHandle = i
                                                                        SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, "AccesoRapidoBarButtonItem").PerformClick()
                                                                    End Sub)
                          ElseIf TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBT130010 AndAlso w.Tag Is Nothing Then
                              w.Tag = "seen"
                              ' (Procedures keep their parameters under the same ProcedureId: only this trigger's are read.)
                              Dim grid = Field(Of DataGridView)(w, "gridParameters")
                              shown.Add(String.Join(",", grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow AndAlso CStr(r.Cells("Name").Value) = "@Mes").Select(Function(r) r.Cells("Name").Value & " " & r.Cells("Description").Value)))
                              If shown.Count = 1 Then
                                  Field(Of TextBox)(w, "txtCode").Text = code
                                  Field(Of TextBox)(w, "txtName").Text = "trg_" & code
                                  Field(Of TextBox)(w, "txtBookName").Text = "Meses"
                                  Field(Of TextBox)(w, "txtTriggerScript").Text = "UPDATE Meses SET ACTUALIZADO = 1 WHERE CVE_ENC IN (SELECT CVE_ENC FROM inserted)"
                                  Field(Of CheckBox)(w, "chkInserted").Checked = True
                                  TypeRow(grid, Tuple.Create("Name", "@Mes"), Tuple.Create("Description", "Mes"))
                              End If
                              ButtonGroupFormsTests.OnFirstClose(w, AddressOf SubsetScreensTests.Member(Of Button)(w, "btnSave").PerformClick)
                          End If
                      End Sub)
        Assert.Equal({"TriggersMinetra", "xEBT130010", "xEBT130010"}, seen)
        Assert.Contains(code, listed)
        Assert.Equal("Meses", CStr(Scalar(String.Format("SELECT OBJECT_NAME(parent_id) FROM sys.triggers WHERE name = 'TRG_{0}'", code))))
        Assert.Equal({"", "@Mes Mes"}, shown)
        Assert.Equal(1, CInt(Scalar(String.Format("SELECT COUNT(*) FROM ProgramParameters WHERE ProcedureId = {0} AND Name = '@Mes'", id))))
        Scalar(String.Format("DELETE FROM ProgramParameters WHERE ProcedureId = {0} AND Name = '@Mes'", id))
    End Sub

    ' EBC760010 "Operaciones Grupo Catalogación": Adicionar, a list with two items typed into the editor's grid, Aceptar: it is
    ' listed; Modificar on it shows both items in order, and Aceptar again keeps two item rows.
    <Fact>
    Public Sub Router_EBC760010_ItemsTypedAreSavedAndShownAgain()
        Dim code = "CAT" & New Random().Next(100000, 999999)
        ' (the signed-in user, whom the list's save records)
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.ID = 1, .Login = "adm", .Iniciales = "AD"}
        Dim listed As New List(Of String), shown As New List(Of String)
        Dim seen = ProgramRunner.Run(Sub() Router("EBC760010").PerformOption(),
            onWindow:=Sub(w)
                          If TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.xEBC760010 Then
                              ButtonGroupFormsTests.OnFirstClose(w, Sub()
                                                                        SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, "DxBtAdd").PerformClick()
                                                                        Dim lists = CType(SubsetScreensTests.Member(Of DevExpress.XtraGrid.GridControl)(w, "dvdPrintGrid1").DataSource, List(Of LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_TaskListInfo))
                                                                        listed.AddRange(lists.Select(Function(l) l.Code))
                                                                        SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(w, "dvdPrintView1").FocusedRowHandle = listed.IndexOf(code)
                                                                        SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, "DxBtModify").PerformClick()
                                                                    End Sub)
                          ElseIf TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.xEBC770010 AndAlso w.Tag Is Nothing Then
                              w.Tag = "seen"
                              Dim grid = SubsetScreensTests.Member(Of DataGridView)(w, "dgvElementos")
                              shown.Add(String.Join(",", grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("ItemDescription").Value)))
                              If shown.Count = 1 Then
                                  SubsetScreensTests.Member(Of TextBox)(w, "txtCodigo").Text = code
                                  SubsetScreensTests.Member(Of TextBox)(w, "txtNombre").Text = "Catalogo uno"
                                  For Each item In {"Paso uno", "Paso dos"}
                                      TypeRow(grid, Tuple.Create("ItemDescription", item), Tuple.Create("ItemTypeId", "1"), Tuple.Create("ItemParam", "p"))
                                  Next
                              End If
                              ButtonGroupFormsTests.OnFirstClose(w, AddressOf SubsetScreensTests.Member(Of Button)(w, "btnOk").PerformClick)
                          End If
                      End Sub)
        Assert.Equal({"xEBC760010", "xEBC770010", "xEBC770010"}, seen)
        Assert.Contains(code, listed)
        Assert.Equal({"", "Paso uno,Paso dos"}, shown)
        Assert.Equal(2, CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT COUNT(*) FROM TASK_LIST_DET WHERE TASK_LIST_ID = (SELECT ID FROM TBETUDSTASK_HDR WHERE CODE = '{0}')", code), LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString)))
    End Sub

End Class
