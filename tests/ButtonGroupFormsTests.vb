''' <summary>
''' The button groups (internal book iButtonsGroup, CoreFoundation CLS_ButtonsGroup_BAL) through the windows the button
''' configuration opens: CTRL_ButtonConfig's groups button opens the list xEBD570010, whose New opens the editor
''' xEBD560010, on the book as database/InternalBooks.sql ships it. The buttons themselves (internal book iProcess,
''' CoreFoundation CLS_Button) through the list and editor that hold that configuration.
''' </summary>
Public Class ButtonGroupFormsTests
    Implements IClassFixture(Of SqlServerFixture)

    Public Sub New(fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
    End Sub

    ' Runs the action once, when the runner first closes the window: what it opens or shows is then read by the
    ' runner's next timer.
    Friend Shared Sub OnFirstClose(w As Form, action As Action)
        Dim handler As FormClosingEventHandler = Nothing
        handler = Sub(s, e)
                      RemoveHandler w.FormClosing, handler
                      action()
                  End Sub
        AddHandler w.FormClosing, handler
    End Sub

    ' The list saves a new group through the editor, the editor refuses a second group under the same key (with its
    ' message, nothing saved), and the list deletes the focused group once its question is answered Yes.
    <Fact>
    Public Sub ButtonConfig_GroupListSavesRefusesTheSameKeyAndDeletes()
        Dim key = "G" & New Random().Next(100000, 999999)
        Dim listSeen As Boolean
        Dim editors As New List(Of Form)
        Dim afterSave As List(Of String) = Nothing, afterRefusal As List(Of String) = Nothing, afterDelete As List(Of String) = Nothing
        Dim drive = Sub(list As Form)
                        ' Without a window manager the window is not activated: its activation is raised as focus would.
                        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
                        Dim groups = Function() If(CType(SubsetScreensTests.Member(Of DevExpress.XtraGrid.GridControl)(list, "GroupsGridControl").DataSource, List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info)), New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info))
                        Dim keys = Function() groups().Select(Function(g) g.Clave).ToList()
                        SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(list, "NewBarButtonItem").PerformClick()
                        afterSave = keys()
                        SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(list, "NewBarButtonItem").PerformClick()
                        afterRefusal = keys()
                        SubsetScreensTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "GroupsGridView").FocusedRowHandle = groups().FindIndex(Function(g) g.Clave = key)
                        SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(list, "DeleteBarButtonItem").PerformClick()
                        afterDelete = keys()
                    End Sub
        Dim seen = ProgramRunner.Run(
            Sub()
                Using host As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC990010
                    host.Show()
                    Application.DoEvents()
                    ' The groups button Q sits in the configuration's general group, which this window leaves hidden: its
                    ' click handler is raised as a click would.
                    GetType(CTRL_ButtonConfig).GetMethod("Q_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(SubsetScreensTests.Member(Of CTRL_ButtonConfig)(host, "CTRL_ButtonConfig1"), {Nothing, EventArgs.Empty})
                End Using
            End Sub,
            onWindow:=Sub(w)
                          If TypeOf w Is LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBD570010 AndAlso Not listSeen Then
                              listSeen = True
                              ' Driven as the runner closes it, so that the editors it opens meet the runner's next timer.
                              OnFirstClose(w, Sub() drive(w))
                          ElseIf TypeOf w Is LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBD560010 AndAlso Not editors.Contains(w) Then
                              editors.Add(w)
                              SubsetScreensTests.Member(Of DevExpress.XtraEditors.TextEdit)(w, "txtClaveGrupo").Text = key
                              SubsetScreensTests.Member(Of DevExpress.XtraEditors.TextEdit)(w, "txtNombreGrupo").Text = "Ventas"
                              Dim save = SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, "CloseButtonItem")
                              ' Saved as the runner closes it, so that its messages (the second one's refusal) are read.
                              OnFirstClose(w, Sub() save.PerformClick())
                          End If
                      End Sub,
            accept:=True)
        Assert.Equal(1, afterSave.Where(Function(k) k = key).Count())
        Assert.Equal(1, afterRefusal.Where(Function(k) k = key).Count())
        Assert.DoesNotContain(key, afterDelete)
        ' What the configuration shows around the list is not this job's; the last message here is the delete's
        ' question, its text hidden (Xl).
        Assert.Equal({"xEBD570010", "xEBD560010", "xEBD560010", String.Format("El Grupo: '{0}' ya esta definido.", key), ""}, seen.SkipWhile(Function(m) m <> "xEBD570010").Take(5))
    End Sub

    ' Back office (006 EBC750010, "ABM de Botones"): the list's New opens the button editor xEBC750011, whose
    ' CTRL_ButtonConfig shows its designer's editors (the code reads them under its own names); a button given its
    ' program, section, code, prompt and type there and saved is listed. The buttons' book iProcess is database/'s.
    <Fact>
    Public Sub ButtonList_NewButtonSavedInTheEditorIsListed()
        Dim code = "B" & New Random().Next(100000, 999999)
        Dim codes As List(Of String) = Nothing
        Dim activate = Sub(w As Form) GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(w, {EventArgs.Empty})
        Dim router = DirectCast(Activator.CreateInstance(GetType(DatabaseHelper).Assembly.GetType("MenuCommandRouter", True), "EBC750010"), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
        Dim seen = ProgramRunner.Run(
            Sub() router.PerformOption(),
            onWindow:=Sub(w)
                          If TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC750010 AndAlso codes Is Nothing Then
                              codes = New List(Of String)
                              OnFirstClose(w, Sub()
                                                  activate(w)
                                                  SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, "btnInsertButton").PerformClick()
                                                  Dim buttons = CType(SubsetScreensTests.Member(Of DevExpress.XtraGrid.GridControl)(w, "GridControl1").DataSource, List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo))
                                                  If buttons IsNot Nothing Then codes.AddRange(buttons.Select(Function(b) b.Code))
                                              End Sub)
                          ElseIf TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC750011 Then
                              ' Without a window manager the window is not activated: its activation is raised as focus would.
                              activate(w)
                              Dim editor = SubsetScreensTests.Member(Of CTRL_ButtonConfig)(w, "CtrlButtonConfig")
                              SubsetScreensTests.Member(Of DevExpress.XtraEditors.ComboBoxEdit)(editor, "cbObjectValue").SelectedItem = "eBOOK"
                              SubsetScreensTests.Member(Of DevExpress.XtraEditors.ComboBoxEdit)(editor, "cbVariableType").SelectedItem = "Master"
                              SubsetScreensTests.Member(Of DevExpress.XtraEditors.TextEdit)(editor, "Barra").Text = code
                              SubsetScreensTests.Member(Of DevExpress.XtraEditors.TextEdit)(editor, "txtFilterColumn").Text = "Facturar"
                              SubsetScreensTests.Member(Of DevExpress.XtraEditors.ComboBoxEdit)(editor, "cbItemStyle").SelectedItem = "StoredProcedure"
                              Dim save = SubsetScreensTests.Member(Of DevExpress.XtraBars.BarItem)(w, "BarButtonItemSave")
                              OnFirstClose(w, Sub() save.PerformClick())
                          End If
                      End Sub,
            accept:=True)
        Assert.Contains("GUARDADO", seen)
        Assert.Contains(code, codes)
    End Sub

End Class
