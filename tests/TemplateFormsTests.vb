
''' <summary>
''' Forms of 005's eBOOK/Forms: the document list of a book (xEBC140015), which 006's book list opens, run against the
''' SQL Server stand-in. The list's search (RunSearchButton, refreshbt) limits the rows to the user's own login when
''' the user lacks permission LISTAR_DOCUMENTOS_EN_BORRADOR (0) and holds LISTAR_DOCUMENTOS_DE_OTROS_USUARIOS (8); the
''' text around the login is empty in the form, so the login alone reaches the header query's WHERE. And the report
''' designer (xEBR150010), which needs no database.
''' </summary>
Public Class TemplateFormsTests
    Implements IClassFixture(Of SqlServerFixture)

    Private Shared BookId As Integer
    Private Const Login As String = "h2_docuser"

    Public Sub New(ByVal fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        Dim cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        ' The book's row in the book list (tab_mc_blqs) names its header table; both are made here once.
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('H2_DOCS') IS NULL CREATE TABLE H2_DOCS (BLO_ID_ASOCIADO int PRIMARY KEY, BLO_ID_BLOQ int, BLO_FC_CREA int, BLO_FC_PUBLICA int, BLO_IN_STATUS int)", cs)
        BookId = SqlServerFixture.Book(cs, "H2_DOCS")
    End Sub

    ''' <summary>Runs the list's search for a user with the given permissions 0 and 8; returns the messages seen.</summary>
    Private Shared Function Search(ByVal mayListDrafts As Boolean, ByVal mayListOthers As Boolean) As List(Of String)
        Dim perms As New LORVAVEX.EVRERA.Classes.CLS_PERMISOS()
        perms(0) = mayListDrafts
        perms(8) = mayListOthers
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Login = Login, .Permisos = perms}
        Return ProgramRunner.Run(
            Sub()
                Using f As New eBOOK.Forms.xEBC140015() With {.Book = BookId, .PredefinedFilter = String.Empty}
                    Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
                    ' The book the list shows, as its first activation reads it.
                    GetType(eBOOK.Forms.xEBC140015).GetField("currentBook", flags).SetValue(f, New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo())
                    Dim button = DirectCast(GetType(eBOOK.Forms.xEBC140015).GetProperty("RunSearchButton", flags).GetValue(f), DevExpress.XtraEditors.SimpleButton)
                    GetType(Control).GetMethod("OnClick", flags).Invoke(button, New Object() {EventArgs.Empty})
                End Using
            End Sub)
    End Function

    <Fact>
    Public Sub DocumentList_WithoutPermission0WithPermission8_FiltersByLogin()
        ' The login alone is the WHERE (the form's text around it is empty): the stand-in names it as a column.
        Assert.Contains(Search(False, True), Function(m) m.Contains(Login))
    End Sub

    <Fact>
    Public Sub DocumentList_WithPermission0_ListsEveryUsersDocuments()
        ' No WHERE: the header table's rows load with no message.
        Assert.Empty(Search(True, True))
    End Sub

    ' The report designer (xEBR150010): Load opens a blank report when none is given, under the file name it was handed.
    <Fact>
    Public Sub ReportDesigner_OpensABlankReportUnderItsFileName()
        Dim report As DevExpress.XtraReports.UI.XtraReport = Nothing
        Dim panel As DevExpress.XtraReports.UserDesigner.XRDesignPanel = Nothing
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New eBook.Forms.xEBR150010() With {.ReportFileName = "ventas.repx"}
                    f.Show()
                    report = f.XtraReport
                    panel = DirectCast(GetType(eBook.Forms.xEBR150010).GetProperty("rpteDesigner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DevExpress.XtraReports.UserDesigner.XRDesignMdiController).ActiveDesignPanel
                End Using
            End Sub)
        Assert.Empty(seen)
        Assert.NotNull(report)
        Assert.Same(report, panel.Report)
        Assert.Equal("ventas.repx", panel.FileName)
    End Sub

    ' The document list (xEBC140015) builds its controls once, in its constructor: showing it and activating it again
    ' adds none of them a second time.
    <Fact>
    Public Sub DocumentList_ShowAndActivate_BuildNoControlTwice()
        Dim before, after As Integer
        ProgramRunner.Run(
            Sub()
                Using f As New eBOOK.Forms.xEBC140015() With {.Book = BookId, .PredefinedFilter = String.Empty}
                    before = f.ClientPanel.Controls.Count
                    f.Show()
                    GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {EventArgs.Empty})
                    after = f.ClientPanel.Controls.Count
                End Using
            End Sub)
        Assert.Equal(before, after)
    End Sub

End Class
