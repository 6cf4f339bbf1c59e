''' <summary>
''' The dashboard editor (005 xEBD470010) against the SQL Server stand-in, through the form's own save path.
''' </summary>
Public Class DashboardEditorTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _cs As String

    Public Sub New(fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        _cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
    End Sub

    ' The editor's controls are Friend; they are reached by name.
    Private Shared Function Member(f As Form, name As String) As Object
        Return f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f)
    End Function

    ' The dashboard book (its header table named in the catalogue, as CLS_MAESTRA makes it).
    Private Sub MakeDashboardBook()
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(SqlServerFixture.BookCatalogue, _cs)
        If LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM tab_mc_blqs WHERE NOM_BLQ = 'Dashboard'", _cs).Rows.Count > 0 Then Return
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO tab_mc_blqs (CVE_BLOQ, NOM_BLQ, nom_blqdet) VALUES (902, 'Dashboard', '')", _cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("CREATE TABLE Dashboard (" & LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA.sqlEncCreateFields & ", name NVARCHAR(200), description NVARCHAR(500), XMLContent NVARCHAR(MAX), XMLName NVARCHAR(200), UpdateByPrilaza BIT, DashboardType INT, ReloadInterval INT)", _cs)
    End Sub

    ' Job: the editor saves the dashboard it is given, with its questions, when its save action is clicked.
    <Fact>
    Public Sub Editor_SavesTheDashboardWithItsQuestions()
        MakeDashboardBook()
        ' Opened as the program opens it, the editor stops in its designer part, at the reload interval's default:
        ' TimeSpan.Parse of a hidden string (y.a returns String.Empty).
        Assert.Throws(Of FormatException)(Sub() Call New eBOOK.Forms.xEBD470010().Dispose())
        ' The save path past that point: the form made as its base class makes it, with the editors its code uses.
        Dim name = "Tablero" & Guid.NewGuid().ToString("N")
        Dim f = CType(System.Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(eBOOK.Forms.xEBD470010)), eBOOK.Forms.xEBD470010)
        f.GetType().BaseType.GetConstructor(Type.EmptyTypes).Invoke(f, Nothing)
        Using f
            f.GetType().GetProperty("GroupControl2", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, New DevExpress.XtraEditors.GroupControl())
            f.GetType().GetMethod("InitializeEditors", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
            f.DashboardInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardInfo()
            f.DashboardQuestionInfo = New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo) From {
                New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardQuestionInfo With {.FilterName = "Anio", .FieldType = "NMR"}}
            ' Activation fills the editors from the dashboard and readies the save.
            f.GetType().GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
            CObj(Member(f, "DashboardNameTextEdit")).EditValue = " " & name & " "
            CObj(Member(f, "DashboardPathTextEdit")).Text = "tablero.xml"
            CObj(Member(f, "DashboardPathTextEdit")).Tag = "<Dashboard/>"
            CType(Member(f, "SaveDashboardAction"), DevExpress.XtraBars.BarButtonItem).PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        Dim bal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_DashboardBAL()
        Dim id = bal.GetId(name)
        Assert.True(id > 0)
        Assert.Equal("tablero.xml", bal.GetEntityObject(id).XMLName)
        Assert.Equal({"Anio"}, bal.GetDashboardsVariables(id).Select(Function(q) q.FilterName).ToArray())
    End Sub

End Class
