''' <summary>
''' Program 006 BO_EBOOK: more keys of its MenuCommandRouter, set up as the program's Startup leaves the configuration
''' (the connection strings copied from Config.xml). The stand-in holds no book named 'Consulta' (PRB_BLOQUE), so the
''' import forms say so and close themselves.
''' </summary>
Public Class BackOfficeRouterMoreTests
    Implements IClassFixture(Of SqlServerFixture)

    Private Shared ReadOnly BackOffice As Assembly = GetType(DatabaseHelper).Assembly

    Public Sub New(ByVal fixture As SqlServerFixture)
        Dim config = LORVAVEX.EVRERA.GLOBAL.CONFIG
        config.ConfigFileName = fixture.ConfigFile
        config.Read()
        config.CONN_STRING_SIST = config.WelraviaConnectionString
        config.CONN_STRING_PASS = config.PassConnectionString
        config.CONN_STRING_BOOK = config.SystemConnectionString
    End Sub

    Private Shared Function RunKey(ByVal key As String) As List(Of String)
        Dim router = DirectCast(Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), key), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
        Return ProgramRunner.Run(Sub() router.PerformOption())
    End Function

    <Theory>
    <InlineData("ESC120011", "xESC120011")>
    Public Sub Router_WelraviaKey_OpensItsForm(ByVal key As String, ByVal form As String)
        Assert.Contains(form, RunKey(key))
    End Sub

    ''' <summary>PWC290010 lists the Pass groups (SP_LISTAR_GROUP): a group saved through CLS_GROUP, as the group editor
    ''' xPWC170011 saves it, is a row of the grid, with no message on opening.</summary>
    <Fact>
    Public Sub Router_PWC290010_ListsTheSavedGroup()
        ProgramRunner.Run(Sub() Call New LORVAVEX.EVRERA.Classes.CLS_GROUP With {.Clave = "VTA290", .Descripcion = "Ventas"}.Insert())
        Dim rows As DataTable = Nothing
        Dim router = DirectCast(Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), "PWC290010"), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
        Dim seen = ProgramRunner.Run(Sub() router.PerformOption(), onWindow:=Sub(f) rows = CType(SubsetScreensTests.Member(Of DevExpress.XtraGrid.GridControl)(f, "GridControl1").DataSource, DataTable))
        Assert.Equal({"xPWC290010"}, seen.ToArray())
        Assert.Contains(rows.Rows.Cast(Of DataRow)(), Function(r) CStr(r("ClaveConvocatoria")) = "VTA290" AndAlso CStr(r("Titulo")) = "Ventas")
    End Sub

    ''' <summary>PWC280010, the positions list: Guardar saves a new position through the editor xPWC120011 (no message), listed
    ''' under its ID and description; Modificar opens the editor on its code, and a changed description saves, the position
    ''' keeping its permission rows; Catálogos opens the specifications on its code; Eliminar, answered Yes, refuses a position
    ''' that a user holds (the code's own message) and deletes it once unused, saying so.</summary>
    <Fact>
    Public Sub Router_PWC280010_SavesEditsAndDeletesAPosition()
        Dim code = "P" & Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()
        Dim pass = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString
        Dim sql = Function(text As String) LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(text, pass)
        Dim id As Integer, permissions As Object = Nothing, specification As String = Nothing, listSeen As Boolean
        Dim listed As New List(Of String), opened As New List(Of String)
        Dim drive = Sub(list As Form)
                        Dim rows = Function() CType(SubsetScreensTests.Member(Of DevExpress.XtraGrid.GridControl)(list, "GCPuestos").DataSource, DataTable).Rows.Cast(Of DataRow)().ToList()
                        Dim shown = Sub() listed.Add(String.Join(",", rows().Where(Function(r) CInt(r("ID")) = id).Select(Function(r) CStr(r("Descripcion")))))
                        Dim click = Sub(button As String)
                                        SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "GVPuestos").FocusedRowHandle = rows().FindIndex(Function(r) CInt(r("ID")) = id)
                                        SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(list, button).PerformClick()
                                    End Sub
                        SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(list, "btnNew").PerformClick()
                        id = CInt(sql(String.Format("SELECT ID FROM TPUESTOS WHERE Clave = '{0}'", code)))
                        shown()
                        sql(String.Format("INSERT INTO SEG_PERMISOS_PUES (ID_PUES, ID_SIST, ID_PERM) VALUES ({0}, {1}, 77)", id, LORVAVEX.EVRERA.Classes.CLS_SISTEMA.GetSistemaId(LORVAVEX.EVRERA.GLOBAL.CONFIG.CLAVE_SISTEMA)))
                        click("btnEdit")
                        shown()
                        permissions = sql(String.Format("SELECT COUNT(*) FROM SEG_PERMISOS_PUES WHERE ID_PUES = {0} AND ID_PERM = 77", id))
                        click("btnCatalogos")
                        sql(String.Format("INSERT INTO XP_USUARIOS (Inicial, Nombre, Login, Pass, Puesto) VALUES ('{0}', 'Eva Ruiz', '{0}', '', {1})", code, id))
                        click("btnDel")
                        shown()
                        sql(String.Format("UPDATE XP_USUARIOS SET Puesto = 0 WHERE Login = '{0}'", code))
                        click("btnDel")
                        shown()
                    End Sub
        Dim router = DirectCast(Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), "PWC280010"), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
        Dim seen = ProgramRunner.Run(Sub() router.PerformOption(),
            onWindow:=Sub(f)
                          If TypeOf f Is LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC280010 AndAlso Not listSeen Then
                              listSeen = True
                              ButtonGroupFormsTests.OnFirstClose(f, Sub() drive(f))
                          ElseIf TypeOf f Is LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC120011 Then
                              Dim field = SubsetScreensTests.Member(Of DevExpress.XtraEditors.TextEdit)(f, "CodeTextEdit")
                              opened.Add(field.Text)
                              field.Text = code
                              SubsetScreensTests.Member(Of DevExpress.XtraEditors.TextEdit)(f, "DescriptionTextEdit").Text = If(opened.Count = 1, "Vendedor", "Vendedor de piso")
                              ' Saved as the runner closes it, so that a message that the save shows is read.
                              ButtonGroupFormsTests.OnFirstClose(f, AddressOf SubsetScreensTests.Member(Of DevExpress.XtraEditors.SimpleButton)(f, "SaveButton").PerformClick)
                          ElseIf TypeOf f Is LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC190011 Then
                              specification = f.Text
                          End If
                      End Sub,
            accept:=True)
        Dim question = "Realmente desea eliminar el Puesto?"
        Assert.Equal({"xPWC280010", "xPWC120011", "xPWC120011", "xPWC190011", question, "Error al Eliminar el Puesto. El Elemento no Puede ser Eliminado ya que Tiene Objetos Dependientes", question, "Eliminado con EXITO."}, seen)
        Assert.Equal({"Vendedor", "Vendedor de piso", "Vendedor de piso", ""}, listed)
        Assert.Equal({"", code}, opened)
        Assert.Equal(1, CInt(permissions))
        Assert.Equal(code, specification)
    End Sub

    ''' <summary>ESC100013 opens the application menu's editor (xESC100013, its tree's images in its resx) on its tree.</summary>
    <Fact>
    Public Sub Router_ESC100013_ShowsTheMenuTree()
        Dim router = DirectCast(Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), "ESC100013"), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
        Dim root As String = Nothing
        Dim seen = ProgramRunner.Run(Sub() router.PerformOption(), onWindow:=Sub(f) root = CType(f.Controls.Find("tvwGENERAL", True).Single(), TreeView).Nodes(0).Text)
        Assert.Contains("xESC100013", seen)
        Assert.Equal("Estructura", root)
    End Sub

    ''' <summary>ESC140011's group code as a user looks it up: F4 opens the F4 help (Funciones.ayudaF4x_, whose form ayudaF4x
    ''' reads its resources) on the Pass groups that hold what was typed, and accepting its row fills the code.</summary>
    <Fact>
    Public Sub Router_ESC140011_F4HelpFillsTheGroupCode()
        ProgramRunner.Run(Sub() Call New LORVAVEX.EVRERA.Classes.CLS_GROUP With {.Clave = "F4HLP1", .Descripcion = "Compras"}.Insert())
        Dim code As String = Nothing, offered As Integer = -1
        Dim router = DirectCast(Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), "ESC140011"), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
        Dim seen = ProgramRunner.Run(Sub() router.PerformOption(),
            onWindow:=Sub(f)
                          If TypeOf f Is LORVAVEX.EVRERA.Forms.ayudaF4x Then
                              offered = CType(SubsetScreensTests.Member(Of DataGrid)(f, "DataGrid1").DataSource, DataTable).DefaultView.Count
                              SubsetScreensTests.Member(Of Button)(f, "Button3").PerformClick()
                          ElseIf code Is Nothing Then
                              code = String.Empty
                              AddHandler f.FormClosing, Sub(s, e) If code = String.Empty Then code = PressF4(f, "TEXTEDITclvGroup", "F4HLP")
                          End If
                      End Sub)
        Assert.Equal({"xESC140011", "ayudaF4x"}, seen.ToArray())
        Assert.Equal(1, offered)
        Assert.Equal("F4HLP1", code)
    End Sub

    ''' <summary>Types text into a window's code field and presses F4 there (its KeyDown); gives the field's text after.</summary>
    Friend Shared Function PressF4(ByVal f As Form, ByVal field As String, ByVal typed As String) As String
        Dim edit = SubsetScreensTests.Member(Of DevExpress.XtraEditors.TextEdit)(f, field)
        edit.Text = typed
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(edit, {New KeyEventArgs(Keys.F4)})
        Return edit.Text
    End Function

    ''' <summary>The menu permissions of a user (ESC120011), a group (ESC140011) and a position (ESC150011, its code typed or
    ''' taken from its F4 help): the holder's code, once its field is left, is found and loaded (its description shows) and shows the menu
    ''' tree (GetMenuAll, NIVMEN00) with a parent and its two children, a child checked where the holder has its permission row
    ''' (the business layer's one-item save).</summary>
    <Theory>
    <InlineData("ESC120011", "TEXTEDITclvUser", "Rosa Paz")>
    <InlineData("ESC140011", "TEXTEDITclvGroup", "Ventas")>
    <InlineData("ESC150011", "TEXTEDITclvPosition", "Vendedor")>
    <InlineData("ESC150011", "TEXTEDITclvPosition", "Vendedor", True)>
    Public Sub Router_MenuPermissionWindow_ShowsTheMenuTreeWithTheHoldersPermission(ByVal key As String, ByVal field As String, ByVal description As String, Optional ByVal withHelp As Boolean = False)
        Dim code = "M" & Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()
        ' CLS_MENU.CreateMenuItem writes its Permit into the menu's id column (NIVMENI0): the rows are added as plain rows.
        Dim add = Function(parentId As Integer, name As String) CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("INSERT INTO NIVMEN00 (NIVMENP0, NIVMENN0) VALUES ({0}, '{1}') SELECT CONVERT(NUMERIC, SCOPE_IDENTITY())", parentId, name), LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString))
        Dim parent = add(0, "Ventas " & code)
        Dim orders = add(parent, "Pedidos")
        add(parent, "Facturas")
        Dim permissions As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions()
        ProgramRunner.Run(
            Sub()
                Select Case key
                    Case "ESC120011"
                        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO XP_USUARIOS (Inicial, Nombre, Login, Pass) VALUES ('{0}', 'Rosa Paz', '{0}', '')", code), LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString)
                        permissions.SaveMenuPermition(code, orders, True)
                    Case "ESC140011"
                        Call New LORVAVEX.EVRERA.Classes.CLS_GROUP With {.Clave = code, .Descripcion = "Ventas"}.Insert()
                        permissions.SaveGroupMenuPermition(code, orders, True)
                    Case Else
                        Call New LORVAVEX.EVRERA.Classes.CLS_PUESTO With {.Clave = code, .Descripcion = "Vendedor"}.Insert()
                        permissions.SavePositionMenuPermition(code, orders, True)
                End Select
            End Sub)
        Dim shown As String = Nothing
        Dim router = DirectCast(Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), key), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
        Dim seen = ProgramRunner.Run(Sub() router.PerformOption(),
            onWindow:=Sub(f)
                          If TypeOf f Is LORVAVEX.EVRERA.Forms.ayudaF4x Then
                              SubsetScreensTests.Member(Of Button)(f, "Button3").PerformClick()
                          ElseIf shown Is Nothing Then
                              shown = String.Empty
                              AddHandler f.FormClosing,
                                  Sub(s, e)
                                      If shown <> String.Empty Then Return
                                      shown = "?"
                                      If withHelp Then PressF4(f, field, code) Else SubsetScreensTests.Member(Of DevExpress.XtraEditors.TextEdit)(f, field).Text = code
                                      GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(SubsetScreensTests.Member(Of DevExpress.XtraEditors.TextEdit)(f, field), {EventArgs.Empty})
                                      Dim node = SubsetScreensTests.Member(Of TreeView)(f, "TREEVIEWmodules").Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Ventas " & code)
                                      shown = SubsetScreensTests.Member(Of DevExpress.XtraEditors.TextEdit)(f, field.Replace("clv", "des")).Text & " / " & node.Text & ": " &
                                          String.Join(", ", node.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text & "=" & n.Checked.ToString()))
                                  End Sub
                          End If
                      End Sub)
        Assert.Equal("x" & key, seen.First())
        Assert.Equal(description & " / Ventas " & code & ": Pedidos=True, Facturas=False", shown)
    End Sub

    <Theory>
    <InlineData("OPCION_02", "No hay información del libro a importar.")>
    <InlineData("OPCION_08", "Debe seleccionar una pestaña antes de invocar el proceso de importación")>
    <InlineData("OPCION_09", "ERROR: No se encontró una configuración para el archivo apuntado.")>
    Public Sub Router_ImportKey_WithoutBook_SaysSoAndCloses(ByVal key As String, ByVal message As String)
        Assert.Contains(RunKey(key), Function(seen) seen.StartsWith(message))
    End Sub

    ''' <summary>OPCION_02's import wizard (ExcelImportForm3), moved on by its Next button once the question book 'Consulta'
    ''' is there: a source file that isn't there keeps the file page; on the mapping page of a sheet that loads, C in the type
    ''' column's edit box sets the type, and a name repeated after a skipped column points at the first row that holds it.</summary>
    <Fact>
    Public Sub ImportWizard_FilePageAndMappingPage()
        Dim book = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
        Dim wb = SpreadsheetGear.Factory.GetWorkbook()
        For c = 0 To 2
            wb.Worksheets(0).Cells(0, c).Value = "COL" & c
        Next
        wb.SaveAs(book, SpreadsheetGear.FileFormat.Excel8)
        Dim pages As New List(Of Integer), typed As Object = Nothing, row As Integer = -1
        Dim system = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO PRB_BLOQUE (codigo, Desc_Bloque) VALUES (902, 'Consulta')", system)
        Dim previous = LORVAVEX.EVRERA.GLOBAL.gUsuario
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.ID = 1, .Login = "adm"}
        Try
            ProgramRunner.Run(
                Sub()
                    Using f As New ExcelImportForm3
                        f.Show()
                        Dim wizard = SubsetScreensTests.Member(Of DevExpress.XtraWizard.WizardControl)(f, "Wizard")
                        Dim nextPage = Sub()
                                           wizard.PerformNext()
                                           pages.Add(wizard.SelectedPageIndex)
                                       End Sub
                        Dim grid = SubsetScreensTests.Member(Of DataGrid)(f, "MappingGrid")
                        nextPage()
                        SubsetScreensTests.Member(Of DevExpress.XtraEditors.TextEdit)(f, "FilePathEdit").Text = "Plantilla g5"
                        SubsetScreensTests.Member(Of DevExpress.XtraEditors.TextEdit)(f, "NameEdit").Text = book & ".falta.xls"
                        nextPage()
                        SubsetScreensTests.Member(Of DevExpress.XtraEditors.TextEdit)(f, "NameEdit").Text = book
                        nextPage()
                        nextPage()
                        grid.CurrentCell = New DataGridCell(0, 3)
                        Dim typeBox = CType(GetType(ExcelImportForm3).GetField("rpCol", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DataGridTextBoxColumn())(3).TextBox
                        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(typeBox, {New KeyEventArgs(Keys.C)})
                        typed = grid(0, 3)
                        grid(0, 1) = "Omitir"
                        grid(1, 2) = "NOMBRE"
                        grid(2, 2) = "NOMBRE"
                        grid(1, 4) = "Sí"
                        wizard.PerformNext()
                        row = grid.CurrentRowIndex
                    End Using
                End Sub)
        Finally
            LORVAVEX.EVRERA.GLOBAL.gUsuario = previous
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("DELETE FROM PRB_BLOQUE WHERE Desc_Bloque = 'Consulta'", system)
            File.Delete(book)
        End Try
        Assert.Equal({1, 1, 2, 3}, pages)
        Assert.Equal("Carácter", typed)
        Assert.Equal(1, row)
    End Sub

    ''' <summary>A template's panel in the book list (BookConfigGridControl, as BookListForm builds it) shows each book by its
    ''' id and name, under check columns headed by the template's questions (the question book 'Consulta', its tiptablas
    ''' less three letters).</summary>
    <Fact>
    Public Sub BookListPanel_ShowsEachBookUnderItsTemplatesQuestions()
        Dim system = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        Dim table = "Preguntas" & New Random().Next(1000, 1000000)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("CREATE TABLE " & table & " (ID INT IDENTITY(1,1), helpid NVARCHAR(10), Prompt NVARCHAR(50), ListOrder INT, id_template INT)", system)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO " & table & " (helpid, Prompt, ListOrder, id_template) VALUES ('7', 'Mes', 1, 5)", system)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO PRB_BLOQUE (codigo, Desc_Bloque, tiptablas) VALUES (903, 'Consulta', '" & table & "ENC')", system)
        Dim rows As String() = Nothing, headers As String() = Nothing
        Try
            Dim seen = ProgramRunner.Run(
                Sub()
                    Using holder As New System.Windows.Forms.Panel
                        Dim panel As New BookConfigGridControl(5, holder)
                        panel.ShowInParentPanel()
                        panel.AddBookRow(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo With {.Id = 12, .Name = "Ventas", .TemplateId = 5})
                        rows = SubsetScreensTests.Member(Of DataTable)(panel, "ConfigTable").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ID_Field") & " " & r("Name_Field"))).ToArray()
                        headers = SubsetScreensTests.Member(Of DataGridTableStyle)(panel, "GridTableStyle").GridColumnStyles.Cast(Of DataGridColumnStyle).Select(Function(c) c.HeaderText).ToArray()
                    End Using
                End Sub)
            Assert.Empty(seen)
        Finally
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("DELETE FROM PRB_BLOQUE WHERE Desc_Bloque = 'Consulta'", system)
        End Try
        Assert.Equal({"12 Ventas"}, rows)
        Assert.Equal("Mes", headers.Last())
    End Sub

    ''' <summary>OPCION_09's ImportForm binds the chosen sheet of a workbook: its mapping grid lists each column by its letter.</summary>
    <Fact>
    Public Sub ImportForm_BindsTheChosenSheet_ListsItsColumnsByLetter()
        Dim sheet As New DataTable("Hoja1")
        sheet.Columns.Add("Nombre") : sheet.Columns.Add("Precio")
        sheet.Rows.Add("Lápiz", "2.5")
        Dim data As New DataSet : data.Tables.Add(sheet)
        Dim formType = BackOffice.GetType("ImportForm", True)
        Dim bound As Object = Nothing, mapping As Object = Nothing
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f = DirectCast(Activator.CreateInstance(formType), Form)
                    formType.GetField("_isConfigLoaded", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, False)
                    Dim sheets = CType(formType.GetMethod("GetOptionsListBox", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing), ListBox)
                    sheets.Items.Add("Hoja1") : sheets.SelectedIndex = 0
                    bound = formType.GetMethod("BindGridTable", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {data})
                    mapping = CType(formType.GetMethod("GetDataGridSlot4", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing), DataGrid).DataSource
                End Using
            End Sub)
        Assert.Empty(seen)
        Assert.True(CBool(bound))
        Assert.Equal({"A", "B"}, CType(mapping, DataView).Cast(Of DataRowView).Select(Function(r) CStr(r("Selector"))).ToArray())
    End Sub

    ''' <summary>ImportForm: opening a workbook before a book template is picked (the template box's Tag is the empty text
    ''' that Load sets) asks for the template.</summary>
    <Fact>
    Public Sub ImportForm_OpenWithoutTemplate_AsksForIt()
        Dim file = Path.Combine(Path.GetTempPath(), "import-" & Guid.NewGuid().ToString("N") & ".xlsx")
        IO.File.WriteAllText(file, "x")
        Dim formType = BackOffice.GetType("ImportForm", True)
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f = DirectCast(Activator.CreateInstance(formType), Form)
                    CType(formType.GetMethod("GetTextBoxSlot30", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing), TextBox).Text = file
                    CType(formType.GetMethod("GetValueBox", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing), Control).Tag = String.Empty
                    formType.GetMethod("ValidateAndOpenFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
                End Using
            End Sub)
        Assert.Equal({"Seleccione la Plantilla del Libro"}, seen)
    End Sub

End Class
