
''' <summary>
''' Jobs of part 005's root and eBOOK forms:
''' the signature-group chooser, the pagination template editor, the book cover and the process buttons.
''' Each test opens the form under Xvfb and runs one of its jobs through the form's own handlers.
''' </summary>
Public Class DesignFormsTests

    ' These jobs need no database: each test runs with an unconfigured CONFIG (no System database), as the
    ' forms' book layers then skip their catalogue look-ups; the previous CONFIG is put back afterwards.
    Private Shared Function WithoutDatabase(work As Action) As List(Of String)
        Dim previous = LORVAVEX.EVRERA.GLOBAL.CONFIG
        LORVAVEX.EVRERA.GLOBAL.CONFIG = New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99()
        Try
            Return ProgramRunner.Run(work)
        Finally
            LORVAVEX.EVRERA.GLOBAL.CONFIG = previous
        End Try
    End Function

    Private Shared Function Member(Of T)(owner As Object, name As String) As T
        Return CType(owner.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(owner), T)
    End Function

    ' Print pagination: the editor opens on the template's HTML, and saving hands the edited text back with OK.
    <Fact>
    Public Sub PaginationTemplate_SaveHandsBackTheEditedText()
        Dim seen = WithoutDatabase(Sub()
                                       Using f As New xEBD640010()
                                           f.FlyoutHtmlText = "<p>~NOMBRE~</p>"
                                           f.Show()
                                           Dim editor = Member(Of DevExpress.XtraRichEdit.RichEditControl)(f, "RichEditControl1")
                                           Assert.Equal("<p>~NOMBRE~</p>", editor.HtmlText)
                                           editor.HtmlText = "<p>~NOMBRE~ ~FECHA~</p>"
                                           Member(Of DevExpress.XtraBars.BarButtonItem)(f, "BarButtonItem1").PerformClick()
                                           Assert.Equal(DialogResult.OK, f.DialogResult)
                                           Assert.Equal("<p>~NOMBRE~ ~FECHA~</p>", f.FlyoutHtmlText)
                                       End Using
                                   End Sub)
        Assert.Equal(New String() {}, seen.ToArray())
    End Sub

    ' Signature configuration: choosing a group hands back the focused row's configuration and closes.
    <Fact>
    Public Sub SignatureGroupChooser_HandsBackTheFocusedConfiguration()
        Dim groups As New DataTable()
        For Each column In {"NomGrupo", "NomUsuarioDE", "DesTipoFirma", "CveTipoFirma"}
            groups.Columns.Add(column)
        Next
        groups.Columns.Add("Configuracion", GetType(Integer))
        groups.Rows.Add("Compras", "ANA", "Revisa", "R", 11)
        groups.Rows.Add("Ventas", "LUIS", "Autoriza", "A", 22)
        Dim chosen As Integer = -1
        Dim seen = WithoutDatabase(Sub()
                                       Using f As New xEBD420010() With {.dtWFS = groups, .TipoCiclo = 2}
                                           f.Show()
                                           Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "GridView_DifusionConfiguracion").FocusedRowHandle = 1
                                           Member(Of DevExpress.XtraBars.BarButtonItem)(f, "btnSeleccionar").PerformClick()
                                           chosen = f.m_IdGrupoSelect
                                           Assert.False(f.Visible)
                                       End Using
                                   End Sub)
        Assert.Equal(New String() {}, seen.ToArray())
        Assert.Equal(22, chosen)
    End Sub

    ' Book cover: Save hands back the document under the navigator's current row and closes with OK.
    <Fact>
    Public Sub BookCover_SaveHandsBackTheCurrentDocument()
        Dim headers As New DataTable()
        headers.Columns.Add("DocumentId", GetType(Integer))
        headers.Rows.Add(7) : headers.Rows.Add(9)
        Dim rows As New BindingSource() With {.DataSource = headers}
        rows.Position = 1
        Dim seen = WithoutDatabase(Sub()
                                       Using f As New eBook.xEBB170010() With {.BookBindingSource = rows}
                                           f.Show()
                                           Member(Of DevExpress.XtraEditors.SimpleButton)(f, "SaveSimpleButton").PerformClick()
                                           Assert.Equal(9, f.SelectedDocument)
                                           Assert.Equal(DialogResult.OK, f.DialogResult)
                                       End Using
                                   End Sub)
        Assert.Equal(New String() {}, seen.ToArray())
    End Sub

    ' Process buttons: enabled processes are grouped into one toolbox panel per group key,
    ' those with no known group under "Sin-Grupo"; disabled ones are left out.
    <Fact>
    Public Sub ProcessButtons_GroupEnabledProcessesIntoPanels()
        Dim processes As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo) From {
            New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo With {.Id = 1, .Enabled = True, .GroupKey = "ventas", .Prompt = "Facturar"},
            New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo With {.Id = 2, .Enabled = True, .GroupKey = "VENTAS", .Prompt = "Cancelar"},
            New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo With {.Id = 3, .Enabled = True, .GroupKey = "", .Prompt = "Respaldar"},
            New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo With {.Id = 4, .Enabled = False, .GroupKey = "VENTAS", .Prompt = "Apagado"}}
        Dim groups As New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info) From {New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info With {.Id = 5, .Clave = "VENTAS", .Nombre = "Ventas"}}
        Dim panels = New eBook.CLS_ProcessButtons().CreateProcessControls(processes, groups, Nothing, New Hashtable())
        Dim captions = Function(p As DevExpress.XtraBars.Docking.DockPanel) DirectCast(p.Controls(0).Controls(0), DevExpress.XtraToolbox.ToolboxControl).Groups(0).Items.Cast(Of DevExpress.XtraToolbox.ToolboxItem).Select(Function(i) i.Caption).ToArray()
        Assert.Equal({"VENTAS", "Sin-Grupo"}, panels.Select(Function(p) CStr(p.Tag)).ToArray())
        Assert.Equal({"Facturar", "Cancelar"}, captions(panels(0)))
        Assert.Equal({"Respaldar"}, captions(panels(1)))
    End Sub

End Class
