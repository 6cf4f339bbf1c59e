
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
        Assert.Equal(7, banco.DigitoVerificadorClabeRGSP("032180000118359710".ToCharArray()))
        Assert.True(banco.EsDigitoVerificadorClabeCorrecto("032180000118359717".ToCharArray()))
        Assert.False(banco.EsDigitoVerificadorClabeCorrecto("032180000118359718".ToCharArray()))
        Assert.Throws(Of ArgumentException)(Function() banco.EsDigitoVerificadorClabeCorrecto("0321800001".ToCharArray()))
    End Sub

    <Fact>
    Public Sub Num2Text_WritesSpanishWords()
        Assert.Equal("trescientos cuarenta y cinco", CLS_Numeric.Num2Text(345))
        Assert.Equal("dos mil quinientos", CLS_Numeric.Num2Text(2500))
        Assert.Equal("menos un millón cien", CLS_Numeric.Num2Text(-1000100))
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
