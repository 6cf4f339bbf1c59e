
''' <summary>
''' The book capture control of 005 (eBOOK/CTRL_BookCapture) against the SQL Server stand-in. Its LoadData (as the ribbon
''' host xEBC110020 starts it) stops at its toolbar, whose designer builds Guids from hidden strings; a host that hands it
''' the book's document (BookDoc) and its progress bar captures on it: a number typed in the number box loads that document when the box is left.
''' </summary>
Public Class BookCaptureControlTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _cs As String

    Public Sub New(ByVal fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        _cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        ' As the start does once the licence is checked (CLS_LIC_Local): the users' database, where the document finds its user.
        LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString
    End Sub

    <Fact>
    Public Sub NumberBoxLeft_LoadsThatDocument()
        Dim run As Integer = New Random().Next(100000, 999999)
        Dim head As String = "CapEnc" & run, detail As String = "CapDet" & run
        Execute(String.Format("CREATE TABLE {0} (CVE_ENC INT, Nombre VARCHAR(50))", head))
        Execute(String.Format("CREATE TABLE {0} (CVE_ENC INT, Linea INT, Importe FLOAT)", detail))
        Execute(String.Format("INSERT INTO {0} VALUES (7, 'Uno'), (8, 'Dos')", head))
        Execute(String.Format("INSERT INTO {0} VALUES (7, 1, 10.5), (8, 1, 3), (8, 2, 4)", detail))
        Execute(String.Format("INSERT INTO eBOOK_CONF_BLOQ (NAME, DESCRIPTION, HEADER_TABLE_NAME, DETAIL_TABLE_NAME) VALUES ('Captura{0}', 'Captura', '{1}', '{2}')", run, head, detail))
        Dim bookId = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT ID FROM eBOOK_CONF_BLOQ WHERE NAME = 'Captura{0}'", run), _cs))

        Dim name As Object = Nothing, lines As Integer = -1
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New Form(), c As New LORVAVEX.MINETRA.WinForms.eBOOK.CTRL_BookCapture() With {.Dock = DockStyle.Fill}
                    f.Controls.Add(c)
                    f.Show()
                    c.ProgressBarEditItem = New DevExpress.XtraBars.BarEditItem()
                    c.BookDoc = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(bookId))
                    c.txtNumDoc.Text = "8"
                    GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c.txtNumDoc, {EventArgs.Empty})
                    name = c.BookDoc.dtEnc.Rows(0)("Nombre")
                    lines = CType(c.BookCaptureDataView.DataSource, DataTable).Rows.Count
                End Using
            End Sub)
        Assert.Equal({"Dos", "2"}, {CStr(name), CStr(lines)})
        Assert.Empty(seen)
    End Sub

    ' The capture screen's import (CTRL_BookCapture.Capture) takes a document of a book that has no detail table.
    <Fact>
    Public Sub Import_FromBookWithoutDetail()
        Dim run As Integer = New Random().Next(100000, 999999)
        Execute(String.Format("CREATE TABLE ImpEnc{0} (CVE_ENC INT, Nombre VARCHAR(50))", run))
        Execute(String.Format("INSERT INTO ImpEnc{0} VALUES (5, 'Cinco')", run))
        Dim bookId = SqlServerFixture.Book(_cs, "ImpEnc" & run)
        Dim doc As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(bookId))
        doc.ImportDocument(bookId, 5)
        Assert.Equal("Cinco", CStr(doc.dtEnc.Rows(0)("Nombre")))
    End Sub

    Private Sub Execute(ByVal sql As String)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(sql, _cs)
    End Sub

    ' A memo field of the capture (CTRL_MEMO, as CTRL_BookCapture builds it) shows its column of the document.
    <Fact>
    Public Sub MemoField_ShowsTheDocumentsText()
        Dim dt As New DataTable()
        dt.Columns.Add("Notas")
        dt.Rows.Add("Primera nota")
        Dim shown As Object = Nothing
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New Form(), memo As New LORVAVEX.MINETRA.WinForms.eBOOK.CTRL_MEMO(New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields With {.FieldName = "Notas"}, Nothing)
                    f.Controls.Add(memo)
                    f.Show()
                    memo.BindTable(dt)
                    shown = memo.EditValue
                End Using
            End Sub)
        Assert.Empty(seen)
        Assert.Equal("Primera nota", CStr(shown))
    End Sub
End Class
