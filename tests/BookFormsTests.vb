
''' <summary>
''' Jobs of the eBOOK forms of part 005 (eBOOK/Forms) that run without a database, one short test a job,
''' each under Xvfb through the form's own code.
''' </summary>
Public Class BookFormsTests

    ' The forms stand in 005 as Friend classes, so they are made and driven by name.
    Private Shared Function NewForm(name As String) As Object
        Return Activator.CreateInstance(GetType(eBook.Forms.xEBA230020).Assembly.GetType("LORVAVEX.MINETRA.WinForms.eBOOK.Forms." & name, True, True))
    End Function

    Private Shared Function Find(Of T As Control)(owner As Control, name As String) As T
        Return CType(owner.Controls.Find(name, True).Single(), T)
    End Function

    ' Dashboard viewer: a dashboard with a reload interval loads its data again when the timer runs out.
    <Fact>
    Public Sub DashboardViewer_ReloadsItsDataWhenTheTimerRunsOut()
        Using f As Form = NewForm("xEBD460010")
            CObj(f).DashboardInfo = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_DashboardInfo() With {
                .ReloadInterval = 1, .XMLContent = "<RootElement/>", .XMLName = "BookFormsTests.xml"}
            Dim loads As Integer = 0
            AddHandler Find(Of DevExpress.DashboardWin.DashboardViewer)(f, "DashboardViewer1").DashboardLoaded, Sub(s, e) loads += 1
            CObj(f).LoadData()
            Assert.Equal(1, loads)
            Assert.True(CObj(f).ReloadDataTimer.Enabled)
            Dim until As Date = Date.Now.AddSeconds(5)
            While loads < 2 AndAlso Date.Now < until
                Application.DoEvents()
                Thread.Sleep(20)
            End While
            Assert.Equal(2, loads)
        End Using
    End Sub

    ' SMTP, LDAP and automatic-action settings: the automatic-actions button opens its dialog in the form's mode.
    <Fact>
    Public Sub Settings_AutomaticActionsOpenInTheFormsMode()
        Dim advanced As Object = Nothing
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As Form = NewForm("xEBC350011")
                    CObj(f).AdvancedMode = True
                    ' The button's handler, run as its Click runs it (showing the form would log its opening to a database).
                    f.GetType().GetMethod("LDAPButton_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
                End Using
            End Sub,
            onWindow:=Sub(d) advanced = CObj(d).AdvancedMode)
        Assert.Equal({"xEBC360011"}, seen)
        Assert.Equal(True, advanced)
    End Sub

    ' Visual menu designer (xEBD380010): a double click on one of its buttons opens the button editor (xEBD390010) on it.
    <Fact>
    Public Sub VisualMenu_DoubleClickEditsTheButton()
        Dim info As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo With {.Nombre = "Ventas"}
        Dim edited As Object = Nothing
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As Form = NewForm("xEBD380010")
                    Dim button = f.GetType().GetMethod("CreateButton", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {info})
                    GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button, {EventArgs.Empty})
                End Using
            End Sub,
            onWindow:=Sub(w) edited = CObj(w).MenuVisualBotonInfo)
        Assert.Equal({"xEBD390010"}, seen)
        Assert.Same(info, edited)
    End Sub

    ' Report review screen (xEBR110013): its PDF button writes the loaded report as a PDF into the Files folder.
    <Fact>
    Public Sub ReportReview_PdfButtonWritesAPdfIntoFiles()
        Dim rpt As String = Path.GetTempFileName()
        Dim folder As String = Path.Combine(Environment.CurrentDirectory, "Files")
        Dim before As String() = If(Directory.Exists(folder), Directory.GetFiles(folder), New String() {})
        ProgramRunner.Run(
            Sub()
                Using f As New eBook.Forms.xEBR110013
                    f.ReportDoc.Load(rpt)
                    CType(f.GetType().GetProperty("BtnExpPDF", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DevExpress.XtraBars.BarItem).PerformClick()
                End Using
            End Sub)
        Dim written As String = Directory.GetFiles(folder).Except(before).Single()
        Try
            Assert.StartsWith("%PDF", File.ReadAllText(written))
        Finally
            File.Delete(written)
            File.Delete(rpt)
        End Try
    End Sub

    ' eBook administrator and org chart (eBOOK/xEBC670010): a search on a tree with no columns configured shows its
    ' message once, and the form stays up.
    <Fact>
    Public Sub OrgChart_SearchOnATreeWithNoColumnsWarnsOnce()
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New eBook.xEBC670010 With {.TreeStructCfg = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo()}
                    GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                    CType(f.GetType().GetProperty("BarButtonItemSearch", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DevExpress.XtraBars.BarItem).PerformClick()
                End Using
            End Sub)
        ' One message from the load on activation, one from the search.
        Assert.Equal(2, seen.Count)
        Assert.All(seen, Sub(m) Assert.Contains("columnas del arbol", m))
    End Sub

End Class

''' <summary>
''' Jobs of the eBOOK forms that read the project database, against the SQL Server stand-in.
''' </summary>
Public Class BookFormsDatabaseTests
    Implements IClassFixture(Of SqlServerFixture)

    Public Sub New(fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
    End Sub

    ' OLAP cube report: a search fills the pivot grid from the report's stored procedure, one filter field a column.
    <Fact>
    Public Sub OlapCubeReport_SearchFillsThePivotFromTheReportProcedure()
        Dim proc = "usp_RPT_Cube" & Guid.NewGuid().ToString("N")
        ' The unused parameter ends the procedure's name for the stand-in (without one it reads "AS SELECT" as the name).
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("CREATE PROCEDURE " & proc & " @Year INT = 0 AS SELECT 'Norte' AS Area, 10 AS Amount UNION ALL SELECT 'Sur', 5", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
        Using f As Form = CType(Activator.CreateInstance(GetType(eBook.Forms.xEBA230020).Assembly.GetType("LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC720012", True, True)), Form)
            Dim t = f.GetType()
            t.GetField("mEntityReportObject", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo() With {.StoredProcedure = proc})
            t.GetField("mEntityObject", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_OLAPCubeInfo())
            t.GetMethod("FilterBarXtraUserControl1_SearchButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
            Dim pivot = CType(f.Controls.Find("PivotGridControl1", True).Single(), DevExpress.XtraPivotGrid.PivotGridControl)
            Assert.Equal(2, CType(pivot.DataSource, DataTable).Rows.Count)
            Assert.Equal({"FieldArea", "FieldAmount"}, pivot.Fields.Cast(Of DevExpress.XtraPivotGrid.PivotGridField).Select(Function(p) p.Name).ToArray())
        End Using
    End Sub

End Class
