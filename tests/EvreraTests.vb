
''' <summary>
''' Jobs of the base library LORVAVEX.EVRERA (part 010) that need no database.
''' </summary>
Public Class EvreraTests

    <Fact>
    Public Sub Codifica_AesForm_RoundTrips()
        Dim encoded As String = Funciones.Codifica_("Clave#2026 ñ")
        Assert.NotEqual("Clave#2026 ñ", encoded)
        Assert.True(Funciones.IsBase64String(encoded))
        Assert.Equal("Clave#2026 ñ", Funciones.Decodifica_(encoded))
    End Sub

    <Fact>
    Public Sub Codifica_OldShiftedForm_RoundTrips()
        Dim encoded As String = Funciones.Codifica_("Clave1", True)
        ' Reversed, then shifted by 121, 122, ... by position.
        Assert.Equal(Chr(Asc("1"c) + 121), encoded(0))
        Assert.Equal(Chr(Asc("C"c) + 126), encoded(5))
        Assert.Equal("Clave1", Funciones.Decodifica_(encoded))
    End Sub

    <Fact>
    Public Sub IsRFCValid_TakesFourLettersSixDigitsThreeCharacters()
        Assert.True(CLS_RegEx.IsRFCValid(" GODE561231GR8 "))
        Assert.False(CLS_RegEx.IsRFCValid("GOD561231GR8"))
        Assert.False(CLS_RegEx.IsRFCValid("GODE5612A1GR8"))
    End Sub

    <Fact>
    Public Sub ClabeCheckDigit_ComparesLastDigitWithWeightedSum()
        Dim banco As New CLS_Banco
        Assert.Equal(9, banco.DigitoVerificadorClabeRGSP("032180000118359710".ToCharArray()))
        Assert.True(banco.EsDigitoVerificadorClabeCorrecto("032180000118359719".ToCharArray()))
        Assert.False(banco.EsDigitoVerificadorClabeCorrecto("032180000118359717".ToCharArray()))
        Assert.Throws(Of ArgumentException)(Function() banco.EsDigitoVerificadorClabeCorrecto("0321800001".ToCharArray()))
    End Sub

    <Fact>
    Public Sub Num2Text_WritesSpanishWords()
        Assert.Equal("trescientos cuarenta y cinco", CLS_Numeric.Num2Text(345))
        Assert.Equal("dos mil quinientos", CLS_Numeric.Num2Text(2500))
        Assert.Equal("menos un millón cien", CLS_Numeric.Num2Text(-1000100))
    End Sub

    ' CLS_Image.ShrinkImage: a landscape picture wider than the wanted width is scaled down to that width.
    <Fact>
    Public Sub ShrinkImage_WideLandscape_ScalesToTheWidth()
        Dim target As String = Path.Combine(Path.GetTempPath(), "shrink-" & Guid.NewGuid().ToString("N") & ".jpg")
        Assert.True(CLS_Image.ShrinkImage(New Bitmap(800, 600), target, 400, 400))
        Using saved As New Bitmap(target)
            Assert.Equal({400, 300}, {saved.Width, saved.Height})
        End Using
        File.Delete(target)
    End Sub

    ' Agenda: the address box takes letters as well as digits. (Closing the unloaded form shows its save's error.)
    <Fact>
    Public Sub Agenda_AddressBox_TakesLetters()
        Dim key As New KeyPressEventArgs("A"c)
        ProgramRunner.Run(Sub()
                              Using f As New LORVAVEX.EVRERA.Forms.Agenda()
                                  GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.Controls.Find("txtDireccion", True)(0), {key})
                              End Using
                          End Sub)
        Assert.False(key.Handled)
    End Sub

    <Fact>
    Public Sub Config99_WritesItsFileAndReadsItBack()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "evrera-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim file As String = Nothing
        Try
            Dim written As New CLS_Config99("Config", folder)
            written.Server = "SRV1"
            written.Username = "usr"
            written.Password = "pwd"
            written.DbSystem = "SISTEMA"
            written.DbPass = "PASS"
            written.ProjectCode = "P01"
            written.Read() ' no file yet: writes one from the current values

            file = written.ConfigFileName
            Assert.True(IO.File.Exists(file))
            Assert.DoesNotContain("SRV1", IO.File.ReadAllText(file))

            Dim read As New CLS_Config99("Config", folder)
            read.Read()
            Assert.Equal("SRV1", read.Server)
            Assert.Equal("usr", read.Username)
            Assert.Equal("P01", read.ProjectCode)
            Assert.Equal("Data Source=SRV1;User Id=usr;Password=pwd;Initial Catalog=SISTEMA", read.SystemConnectionString)
        Finally
            If file IsNot Nothing AndAlso IO.File.Exists(file) Then IO.File.Delete(file)
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub Save2ExcelFile_WritesTableThatReadsBack()
        Dim dt As New DataTable("Ventas")
        dt.Columns.Add("Cliente", GetType(String))
        dt.Columns.Add("Importe", GetType(Double))
        dt.Rows.Add("Ana", 12.5)
        dt.Rows.Add("Luis", 3)
        Dim file As String = Path.Combine(Path.GetTempPath(), "evrera-" & Guid.NewGuid().ToString("N") & ".xls")
        Try
            Assert.Equal(0, CLS_Excel.Save2ExcelFile(dt, file))

            Dim back As DataTable = CLS_Excel.GetExcelDataSet(file).Tables(0)
            Assert.Equal({"Cliente", "Importe"}, back.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
            Assert.Equal(2, back.Rows.Count)
            Assert.Equal("Luis", back.Rows(1)("Cliente"))
            Assert.Equal(12.5, CDbl(back.Rows(0)("Importe")))
        Finally
            If IO.File.Exists(file) Then IO.File.Delete(file)
        End Try
    End Sub

    ' Sending mail to a list: a send the server refuses reaches the caller as an error, not as a success.
    <Fact>
    Public Sub SendEmailMessage_ServerRefuses_ReportsTheFailure()
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        Assert.ThrowsAny(Of Exception)(Sub() CLS_Email.SendEmailMessage("localhost", port, "", "", "envia@correo.example", "Envia", {"uno@correo.example"}, "Aviso", "Texto", False, True, Nothing, False))
    End Sub

    ' Meeting invitation: the calendar part carries the meeting's own start, in the calendar's UTC form.
    <Fact>
    Public Sub SendNotificationEmail_InvitationCarriesTheMeetingStart()
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim received As New Text.StringBuilder
        Dim server = Tasks.Task.Run(
            Sub()
                Using client = listener.AcceptTcpClient(), reader As New StreamReader(client.GetStream()), writer As New StreamWriter(client.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
                    writer.WriteLine("220 ok")
                    Dim line = reader.ReadLine()
                    Do Until line Is Nothing OrElse line.StartsWith("QUIT")
                        If line.StartsWith("DATA") Then
                            writer.WriteLine("354 go")
                            line = reader.ReadLine()
                            Do Until line Is Nothing OrElse line = "."
                                received.AppendLine(line)
                                line = reader.ReadLine()
                            Loop
                        End If
                        writer.WriteLine("250 ok")
                        line = reader.ReadLine()
                    Loop
                    writer.WriteLine("221 bye")
                End Using
            End Sub)
        CLS_Email.SendNotificationEmail("localhost", CType(listener.LocalEndpoint, Net.IPEndPoint).Port, "", "", False, "agenda@correo.example", "invitado@correo.example", "Agenda",
                                        "Cita", "Revisión", New Date(2030, 1, 15, 10, 0, 0, DateTimeKind.Utc), New Date(2030, 1, 15, 11, 0, 0, DateTimeKind.Utc), "Sala 1")
        server.Wait(5000)
        listener.Stop()
        Assert.Contains("DTSTART;VALUE=3DDATE-TIME:20300115T100000Z", received.ToString())
    End Sub

    ' The F4 lookup (Funciones.ayuda_F4) over names with a numeric column: the name with an apostrophe, whose amount
    ' is null, is listed and picked.
    <Fact>
    Public Sub AyudaF4_PicksANameWithAnApostropheAndNoAmount()
        Dim dt As New DataTable("Clientes")
        dt.Columns.Add("Nombre") : dt.Columns.Add("Ciudad") : dt.Columns.Add("Importe", GetType(Integer))
        dt.Rows.Add("O'Brien", "Lima", DBNull.Value) : dt.Rows.Add("Ortiz", "Quito", 5)
        Dim picked As DataRow = Nothing
        ProgramRunner.Run(Sub() picked = Funciones.ayuda_F4("Clientes", dt, "O'", "Nombre", "Nombre", "Ciudad", "Ciudad", "Importe", "Importe"),
                          onWindow:=Sub(f) SubsetScreensTests.Member(Of Button)(f, "btnAceptar").PerformClick())
        Assert.Equal("O'Brien", picked?.Item("Nombre"))
    End Sub

    ' The invoice lookup (Funciones.ayudaF4x__CxC, as xBook's cxc link opens it) lays out, and "A1-C3" lists the rows of
    ' either folio.
    <Fact>
    Public Sub AyudaF4xCxC_DashedFoliosListEachFolio()
        Dim dt As New DataTable("cc")
        dt.Columns.Add("cfolio") : dt.Columns.Add("fsaldo", GetType(Decimal))
        dt.Rows.Add("A1", 10D) : dt.Rows.Add("B2", 20D) : dt.Rows.Add("C3", 30D)
        Dim listed As Integer = -1
        Dim seen = ProgramRunner.Run(Sub() Funciones.ayudaF4x__CxC(dt, String.Empty, "Documento", True, "cfolio", "SERIE", "fsaldo", "SALDO"),
            onWindow:=Sub(f)
                          SubsetScreensTests.Member(Of TextBox)(f, "txtValor").Text = "A1-C3"
                          listed = CType(SubsetScreensTests.Member(Of DataGrid)(f, "DataGrid").DataSource, DataTable).DefaultView.Count
                      End Sub)
        Assert.Equal({"ayudaF4x__CxC"}, seen)
        Assert.Equal(2, listed)
    End Sub

    ' The recipient picker (Funciones.ayudaMultiplex_, as the messages control opens it) comes with the typed recipient
    ' ticked; "Quitar Selección" clears the ticks, so accepting gives none.
    <Fact>
    Public Sub AyudaMultiplex_QuitarSeleccionClearsTheTicks()
        Dim dt As New DataTable()
        dt.Columns.Add("Iniciales") : dt.Columns.Add("Nombre")
        dt.Rows.Add("ANA", "Ana Ruiz") : dt.Rows.Add("LUZ", "Luz Paz")
        Dim result As String = Nothing
        ProgramRunner.Run(Sub() result = Funciones.ayudaMultiplex_(dt, "ANA", "Buscar usuario", "Iniciales", "string", "Nombre", "string"),
            onWindow:=Sub(f)
                          SubsetScreensTests.Member(Of Button)(f, "btnQuitar").PerformClick()
                          SubsetScreensTests.Member(Of Button)(f, "btnAceptar").PerformClick()
                      End Sub)
        Assert.Equal(String.Empty, result)
    End Sub

    ' Calculator (Alt+S), under a culture whose decimal separator is a comma: an operator key applies the pending
    ' operation (5 + 3 * 2 = gives 16, not 30), and a shown fractional result is read back whole (16 / 5 = 3.2, + 1 = 4.2).
    <Fact>
    Public Sub Calculadora_ChainsPendingOperationsAndReadsBackFractions()
        Dim culture = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Try
            Using f As New LORVAVEX.EVRERA.Forms.Calculadora()
                f.Show()
                For Each key In {"btnCinco", "btnMasMenos", "btnTres", "btnPor", "btnDos", "btnIgual", "btnDividido", "btnCinco", "btnIgual", "btnMasMenos", "btnUno", "btnIgual"}
                    CType(f.Controls.Find(key, True).Single(), Button).PerformClick()
                Next
                Assert.Equal("4.2", f.Controls.Find("Display", True).Single().Text)
            End Using
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub ConfigCorp_ReadsAndSavesItsSettings()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "evrera-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            Dim written As New CLS_ConfigCorp("ConfigCorp", folder)
            written.Server = "SRV1"
            written.DbSystem = "SISTEMA"
            written.Read() ' no file yet: writes one from the current values

            Dim read As New CLS_ConfigCorp("ConfigCorp", folder)
            read.Read()
            Assert.Equal("SRV1", read.Server)
            Assert.Equal("Integrated Security=Yes;Initial Catalog=SISTEMA;Server=SRV1", read.CONN_STRING_SIST)
            read.Server = "SRV2"
            read.Save()

            Dim saved As New CLS_ConfigCorp("ConfigCorp", folder)
            saved.Read()
            Assert.Equal("SRV2", saved.Server)
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class

''' <summary>
''' Jobs of part 010 that read and write SQL Server, run against the SQL Server stand-in (stubs/SqlServer) that
''' .ci/run starts on port SQLSERVER_PORT (default 14330).
''' </summary>
Public Class EvreraSqlServerTests

    <Fact>
    Public Sub CopyDatabase_CopiesTablesRowsAndIdentity()
        Dim server As String = "127.0.0.1," & If(Environment.GetEnvironmentVariable("SQLSERVER_PORT"), "14330")
        Dim source As String = "CopySrc" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim target As String = "CopyDst" & Guid.NewGuid().ToString("N").Substring(0, 8)
        DataAccess.SqlHelper.CreateDatabase(server, "sa", "sa", source)
        Dim sourceCs As String = DataAccess.SqlHelper.BuildSQLConnectionString(server, "sa", "sa", source)
        DataAccess.SqlHelper.ExecuteNonQuery("CREATE TABLE [dbo].[Cliente] (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Nombre nvarchar(50) NOT NULL, Saldo decimal(18,2) NULL)", sourceCs)
        DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO Cliente (Nombre, Saldo) VALUES ('Ana', 10.5)", sourceCs)
        DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO Cliente (Nombre, Saldo) VALUES ('Luis', NULL)", sourceCs)

        Assert.True(New DataAccess.CLS_SMO().CopyDatabase(New DataAccess.EntityObjects.CLS_SQLConnectionInfo(server, "sa", "sa", source),
                                                          New DataAccess.EntityObjects.CLS_SQLConnectionInfo(server, "sa", "sa", target)))

        Dim targetCs As String = DataAccess.SqlHelper.BuildSQLConnectionString(server, "sa", "sa", target)
        DataAccess.SqlHelper.ExecuteNonQuery("INSERT INTO Cliente (Nombre) VALUES ('Eva')", targetCs)
        Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable("SELECT ID, Nombre, Saldo FROM Cliente ORDER BY ID", targetCs)
        Assert.Equal({"1 Ana 10.5", "2 Luis ", "3 Eva "}, dt.Rows.Cast(Of DataRow)().Select(Function(r) String.Format(Globalization.CultureInfo.InvariantCulture, "{0} {1} {2}", r(0), r(1), If(IsDBNull(r(2)), "", CDec(r(2)).ToString("0.##", Globalization.CultureInfo.InvariantCulture)))))
    End Sub

End Class
