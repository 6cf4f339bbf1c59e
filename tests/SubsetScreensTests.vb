''' <summary>
''' The subset list xEBC590011 (back office key EBC590011) against the SQL Server stand-in: the subset book SubSet_Sist
''' and its process detail are laid out here as the subset data class (CoreFoundation CLS_Subset) reads them.
''' </summary>
Public Class SubsetScreensTests
    Implements IClassFixture(Of SqlServerFixture)

    Public Sub New(fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        Dim cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        SqlServerFixture.Book(cs, "SubSet_Sist", "SubSetDet_Sist")
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('SubSet_Sist') IS NULL CREATE TABLE SubSet_Sist (id_subset int, cod_subset varchar(20), titulo varchar(100), source_id_type int, source_id int, id_filter int, editar_campo int, editar_consulta int, visible_excel int, usa_session int, id_formasn int, visible_correo int, visible_preview int, solo_lectura int, permite_borrar int, permite_edit_in_grid int, id_ciclofirmas int, nivel_abc int, genera_archivo int, source_id_type_det int, source_id_det int, source_det int, relacion_campo_detalle varchar(100), relacion_campo_encabezado varchar(100), estado int)", cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('SubSetDet_Sist') IS NULL CREATE TABLE SubSetDet_Sist (id_subset int, directorio varchar(200), proceso varchar(100), parametros varchar(100), actualiza_encabezado int, ver_flujo int)", cs)
    End Sub

    Friend Shared Function Member(Of T)(owner As Object, name As String) As T
        Return CType(owner.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), T)
    End Function

    ' The list shows the subsets in force (a deleted one, estado -1, stays out); its "Procesos" button loads the focused
    ' subset's processes and opens the subset's process window on it, with layout editing allowed, listing them.
    <Fact>
    Public Sub SubsetList_ListsSubsetsInForce_ProcesosOpensTheSubset()
        Dim cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        Dim id As Integer = New Random().Next(100000, 999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO SubSet_Sist (id_subset, cod_subset, titulo, estado) VALUES ({0}, 'VEN{0}', 'Ventas', 1), ({1}, 'BOR{1}', 'Borrado', -1)", id, id + 1), cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO SubSetDet_Sist VALUES ({0}, 'C:\procesos', 'Cierre', 'mes', 1, 0)", id), cs)
        Dim codes As List(Of String) = Nothing
        Dim subset As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo = Nothing
        Dim opened As LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC560013 = Nothing
        Dim listed As DataTable = Nothing
        ' Any message the list shows (a failed read or open) is caught here and fails the test.
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC590011
                    f.Show()
                    Application.DoEvents()
                    ' Without a window manager the window is not activated: its activation is raised as focus would.
                    GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                    Dim rows = CType(Member(Of DevExpress.XtraGrid.GridControl)(f, "GridControl1").DataSource, List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo))
                    codes = rows.Select(Function(r) r.Code).ToList()
                    Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(f, "GridView1").FocusedRowHandle = rows.FindIndex(Function(r) r.Id = id)
                    Member(Of DevExpress.XtraBars.BarItem)(f, "BarButtonItem2").PerformClick()
                    subset = rows.Single(Function(r) r.Id = id)
                    opened = Application.OpenForms.OfType(Of LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC560013)().SingleOrDefault()
                    If opened IsNot Nothing Then
                        listed = CType(Member(Of DevExpress.XtraGrid.GridControl)(opened, "GridControl2").DataSource, DataTable)
                        opened.Close()
                    End If
                End Using
            End Sub)
        Assert.Empty(seen)
        Assert.Contains("VEN" & id, codes)
        Assert.DoesNotContain("BOR" & (id + 1), codes)
        Assert.Equal("Cierre", subset.Processes.Single().ProcessName)
        Assert.NotNull(opened)
        Assert.True(opened.AllowEditLayout)
        Assert.Same(subset, GetType(LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC560013).GetField("m_SubSet", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(opened))
        Assert.Equal({"Cierre"}, listed.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("ProcessName"))).ToArray())
    End Sub

End Class
