''' <summary>
''' The subset list xEBC590011 (back office key EBC590011) against the SQL Server stand-in, on the subset book SubSet and
''' its process detail as database/InternalBooks.sql ships them.
''' </summary>
Public Class SubsetScreensTests
    Implements IClassFixture(Of SqlServerFixture)

    Public Sub New(fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
    End Sub

    Friend Shared Function Member(Of T)(owner As Object, name As String) As T
        Return CType(owner.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner), T)
    End Function

    ' The list shows the subsets in force (a deleted one stays out); its "Procesos" button loads the focused subset's
    ' processes and opens the subset's process window on it, with layout editing allowed, listing them. The subsets are
    ' saved and deleted through the subset book's own class.
    <Fact>
    Public Sub SubsetList_ListsSubsetsInForce_ProcesosOpensTheSubset()
        Dim book As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet()
        Dim key = New Random().Next(100000, 999999)
        Dim id = book.Save(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo With {.Code = "VEN" & key, .Title = "Ventas", .SourceId = 1,
            .Processes = New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetProcessInfo) From {New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetProcessInfo With {.ProcessName = "Cierre", .FullPath = "C:\procesos", .Parameters = "mes"}}})
        book.Delete(book.Save(New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo With {.Code = "BOR" & key, .Title = "Borrado", .SourceId = 1}))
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
        Assert.Contains("VEN" & key, codes)
        Assert.DoesNotContain("BOR" & key, codes)
        Assert.Equal("Cierre", subset.Processes.Single().ProcessName)
        Assert.NotNull(opened)
        Assert.True(opened.AllowEditLayout)
        Assert.Same(subset, GetType(LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC560013).GetField("m_SubSet", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(opened))
        Assert.Equal({"Cierre"}, listed.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("ProcessName"))).ToArray())
    End Sub

    ' The subset editor (xEBC580013, the list's New and edit) lays its controls out once: activated again, as when the
    ' user comes back to it, it keeps them and what was typed in them.
    <Fact>
    Public Sub SubsetEditor_ActivatedAgain_KeepsWhatWasTyped()
        Dim text As String = Nothing
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC580013
                    f.Show()
                    Application.DoEvents()
                    Member(Of DevExpress.XtraEditors.TextEdit)(f, "TextEdit1").Text = "Ventas"
                    GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                    text = Member(Of DevExpress.XtraEditors.TextEdit)(f, "TextEdit1").Text
                End Using
            End Sub)
        Assert.Empty(seen)
        Assert.Equal("Ventas", text)
    End Sub

End Class
