
''' <summary>
''' The Pass users through the windows that write them with 010's CLS_USUARIO: the users' list xPWC270010 as 006's
''' MenuCommandRouter opens it (PWC270010) and the user editor xPWC100011 as 001's MenuOptionRouter opens it (PWC100011).
''' </summary>
Public Class UserListTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _pass As String

    Public Sub New(ByVal fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        _pass = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_SIST = LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS = _pass
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.ID = 1, .Login = "adm"}
    End Sub

    Private Function Insert(ByVal sql As String, ByVal a As String, ByVal b As String) As Integer
        Return CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql & "; SELECT CAST(SCOPE_IDENTITY() AS INT)",
            New Hashtable From {{"@a", a}, {"@b", b}}, _pass, 30).Rows(0)(0))
    End Function

    Private Function Count(ByVal sql As String, ByVal id As Integer) As Integer
        Return CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql, New Hashtable From {{"@id", id}}, _pass, 30).Rows(0)(0))
    End Function

    ' The list's "Actualizar HSEQ", "Exportar a Excel" (the user's menu permissions) and "Información de Sesión" open their
    ' windows on the focused user's initials; Borrar Usuario, answered Yes, refuses VC and deletes another user with the
    ' user's permission rows.
    <Fact>
    Public Sub UserList_ButtonsTakeTheFocusedUsersInitials_DeleteRefusesVCAndDeletesAnother()
        Dim tag = New Random().Next(1000, 9999).ToString()
        Dim add = Function(initials As String, name As String) Insert("INSERT INTO XP_USUARIOS (Inicial, Nombre, Login, Pass) VALUES (@a, @b, @a, '')", initials, name)
        Dim beto = add("B" & tag, "Beto Ruiz"), carla = add("C" & tag, "Carla Luna"), vc = add("VC", "Vera Cruz")
        ' Beto holds a position and a group, whose day and hour rows the HSEQ window shows beside his.
        Dim position = Insert("INSERT INTO TPUESTOS (Clave, Descripcion) VALUES (@a, @b)", "P" & tag, "Vendedor")
        Dim group = Insert("INSERT INTO grupos (clave, grupo) VALUES (@a, @b)", "G" & tag, "Ventas")
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("UPDATE XP_USUARIOS SET Puesto = {0}, GroupId = {1} WHERE ID = {2}; INSERT INTO XP_PERMISOS (UserID, Permiso) VALUES ({3}, 1)",
            position, group, beto, carla), _pass)
        Dim opened As New Dictionary(Of String, String), listed As List(Of Integer) = Nothing, listSeen As Boolean
        Dim drive = Sub(list As Form)
                        Dim view = SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "GridView")
                        Dim ids = Function() Enumerable.Range(0, view.RowCount).Select(Function(h) CInt(view.GetRowCellValue(h, "UserId"))).ToList()
                        Dim click = Sub(id As Integer, button As String)
                                        view.FocusedRowHandle = ids().IndexOf(id)
                                        SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(list, button).PerformClick()
                                    End Sub
                        click(beto, "RibbonButtonProjectsOpen")
                        click(beto, "RibbonButtonHSEQUpdate")
                        click(beto, "RibbonButtonProjects")
                        click(vc, "RibbonButtonDelete")
                        click(carla, "RibbonButtonDelete")
                        listed = ids()
                    End Sub
        Dim router = DirectCast(Activator.CreateInstance(GetType(DatabaseHelper).Assembly.GetType("MenuCommandRouter", True), "PWC270010"), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
        Dim seen = ProgramRunner.Run(Sub() router.PerformOption(),
            onWindow:=Sub(f)
                          If TypeOf f Is LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC270010 AndAlso Not listSeen Then
                              listSeen = True
                              ButtonGroupFormsTests.OnFirstClose(f, Sub() drive(f))
                          ElseIf TypeOf f Is LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC180011 Then
                              opened(f.GetType().Name) = DirectCast(f, LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC180011).userInitials
                          ElseIf TypeOf f Is LORVAVEX.MINETRA.WinForms.Welravia.Forms.xESC120011 Then
                              opened(f.GetType().Name) = DirectCast(f, LORVAVEX.MINETRA.WinForms.Welravia.Forms.xESC120011).suggestedUser
                          Else
                              opened(f.GetType().Name) = f.Text
                          End If
                      End Sub,
            accept:=True)
        Dim question = "¿Está usted seguro de querer ELIMINAR al siguiente usuario?" & ControlChars.CrLf
        Assert.Equal({"xPWC270010", "xPWC180011", "xESC120011", "xPWC300010", question & "Vera Cruz", "El usuario VC no se puede eliminar.",
                      question & "Carla Luna", "El Usuario ha sido eliminado."}, seen)
        Assert.Equal("B" & tag, opened("xPWC180011"))
        Assert.Equal("B" & tag, opened("xESC120011"))
        Assert.Equal("Proyectos del usuario B" & tag, opened("xPWC300010"))
        Assert.Contains(vc, listed)
        Assert.DoesNotContain(carla, listed)
        Assert.Equal({1, 0, 0}, {Count("SELECT COUNT(*) FROM XP_USUARIOS WHERE ID = @id", vc), Count("SELECT COUNT(*) FROM XP_USUARIOS WHERE ID = @id", carla),
                                 Count("SELECT COUNT(*) FROM XP_PERMISOS WHERE UserID = @id", carla)})
    End Sub

    ' The user editor saves a new user (initials, name, login, password, e-mail, position, group) with its success message,
    ' read back the same; a changed name saved is kept; Eliminar, answered OK, removes the user.
    <Fact>
    Public Sub UserEditor_SavesANewUser_KeepsAChangedName_DeletesIt()
        Dim initials = "E" & New Random().Next(1000, 9999).ToString()
        Dim position = Insert("INSERT INTO TPUESTOS (Clave, Descripcion) VALUES (@a, @b)", initials, "Analista " & initials)
        Dim group = Insert("INSERT INTO grupos (clave, grupo) VALUES (@a, @b)", initials, "Ventas " & initials)
        Dim saved As LORVAVEX.EVRERA.Classes.CLS_USUARIO = Nothing, renamed As String = Nothing, deleted As Boolean, editorSeen As Boolean
        Dim drive = Sub(f As Form)
                        Dim field = Function(name As String) f.Controls.Find(name, True).Single()
                        Dim open = Sub()
                                       field("UsuarioIniciales").Text = initials
                                       f.ValidateChildren()
                                   End Sub
                        Dim click = Sub(button As String) SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(f, button).PerformClick()
                        open()
                        field("UsuarioNombre").Text = "Eva Rios"
                        field("UsuarioLogin").Text = initials.ToLower()
                        field("UsuarioPassword").Text = "clave7"
                        field("UsuarioCorreo").Text = "eva@example.com"
                        CType(field("UsuarioPuesto"), ComboBox).SelectedValue = position
                        CType(field("UsuarioGrupo"), ComboBox).SelectedValue = group
                        click("btnSave")
                        saved = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByIniciales_(initials)
                        open()
                        field("UsuarioNombre").Text = "Eva Rios Paz"
                        click("btnSave")
                        renamed = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByIniciales_(initials).Nombre
                        open()
                        click("btnDelete")
                        deleted = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByIniciales_(initials) Is Nothing
                    End Sub
        Dim seen = ProgramRunner.Run(Sub() Call New LORVAVEX.DORVOVIK_NET.MenuOptionRouter("PWC100011").PerformOption(),
            onWindow:=Sub(f)
                          If Not editorSeen Then editorSeen = True : ButtonGroupFormsTests.OnFirstClose(f, Sub() drive(f))
                      End Sub,
            accept:=True)
        Dim ok = "El usuario se guardó correctamente."
        Assert.Equal({"xPWC100011", ok, ok, "¿Está seguro de dar de baja al usuario Eva Rios Paz?", "El usuario ya está dado de baja."}, seen)
        Assert.Equal({"Eva Rios", initials.ToLower(), "clave7", "eva@example.com"}, {saved.Nombre, saved.Login, saved.Password, saved.Correo})
        Assert.Equal({position, group}, {saved.Puesto, saved.GroupId})
        Assert.Equal("Eva Rios Paz", renamed)
        Assert.True(deleted)
    End Sub

    ' The users' list (xPWC270010): a double-click on a user deleted since the list loaded opens nothing and fails in nothing.
    <Fact>
    Public Sub UserList_DoubleClickOnAUserDeletedMeanwhile_OpensNothing()
        Dim gone = Insert("INSERT INTO XP_USUARIOS (Inicial, Nombre, Login, Pass) VALUES (@a, @b, @a, '')", "D" & New Random().Next(1000, 9999).ToString(), "Dora Gil")
        Dim listSeen As Boolean, failure As Exception = Nothing
        Dim drive = Sub(list As Form)
                        Dim view = SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "GridView")
                        view.FocusedRowHandle = Enumerable.Range(0, view.RowCount).First(Function(h) CInt(view.GetRowCellValue(h, "UserId")) = gone)
                        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("DELETE FROM XP_USUARIOS WHERE ID = " & gone, _pass)
                        Try
                            GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(SubsetScreensTests.Member(Of DevExpress.XtraGrid.GridControl)(list, "pwcGrid"), {EventArgs.Empty})
                        Catch ex As TargetInvocationException
                            failure = ex.InnerException
                        End Try
                    End Sub
        Dim router = DirectCast(Activator.CreateInstance(GetType(DatabaseHelper).Assembly.GetType("MenuCommandRouter", True), "PWC270010"), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
        Dim seen = ProgramRunner.Run(Sub() router.PerformOption(),
            onWindow:=Sub(f)
                          If TypeOf f Is LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms.xPWC270010 AndAlso Not listSeen Then listSeen = True : ButtonGroupFormsTests.OnFirstClose(f, Sub() drive(f))
                      End Sub)
        Assert.Equal({"xPWC270010"}, seen)
        Assert.Null(failure)
    End Sub

    ' The user editor (xPWC100011): a user without e-mail, or new initials, typed after a user with e-mail shows e-mail off.
    <Fact>
    Public Sub UserEditor_AfterAUserWithEmail_NextUserShowsEmailOff()
        Dim tag = New Random().Next(1000, 9999).ToString()
        Insert("INSERT INTO XP_USUARIOS (Inicial, Nombre, Login, Pass, UseEmail) VALUES (@a, @b, @a, '', 1)", "M" & tag, "Mia Sol")
        Insert("INSERT INTO XP_USUARIOS (Inicial, Nombre, Login, Pass, UseEmail) VALUES (@a, @b, @a, '', 0)", "N" & tag, "Noe Paz")
        Dim shown As New List(Of Boolean), editorSeen As Boolean
        Dim drive = Sub(f As Form)
                        Dim open = Sub(initials As String)
                                       f.Controls.Find("UsuarioIniciales", True).Single().Text = initials
                                       f.ValidateChildren()
                                       shown.Add(CType(f.Controls.Find("UsuarioUsarEmail", True).Single(), CheckBox).Checked)
                                   End Sub
                        open("M" & tag) : open("N" & tag)
                        open("M" & tag) : open("X" & tag)
                    End Sub
        ProgramRunner.Run(Sub() Call New LORVAVEX.DORVOVIK_NET.MenuOptionRouter("PWC100011").PerformOption(),
            onWindow:=Sub(f)
                          If Not editorSeen Then editorSeen = True : ButtonGroupFormsTests.OnFirstClose(f, Sub() drive(f))
                      End Sub)
        Assert.Equal({True, False, True, False}, shown)
    End Sub

End Class
