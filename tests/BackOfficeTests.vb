
''' <summary>
''' Program 006 BO_EBOOK (the eBook back office) against the SQL Server stand-in (SqlServerFixture): its start
''' through the program's own entry point (My.MyApplication), and the keys of its MenuCommandRouter, each run on
''' ProgramRunner's thread, which reads and closes the windows and messages they open.
''' </summary>
Public Class BackOfficeTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _fixture As SqlServerFixture
    Private Shared ReadOnly BackOffice As Assembly = GetType(DatabaseHelper).Assembly

    Public Sub New(ByVal fixture As SqlServerFixture)
        _fixture = fixture
    End Sub

    ''' <summary>Runs the start with no arguments in a folder holding "eBook 5.2.xml", the stand-in's settings.</summary>
    Private Function StartWindows() As List(Of String)
        Dim folder = Path.Combine(Path.GetTempPath(), "bo-ebook-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.Copy(_fixture.ConfigFile, Path.Combine(folder, "eBook 5.2.xml"))
        Dim before = Environment.CurrentDirectory
        Try
            Environment.CurrentDirectory = folder
            LORVAVEX.EVRERA.GLOBAL.CONFIG = New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99()
            Return ProgramRunner.Run(Sub() BackOffice.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
        Finally
            Environment.CurrentDirectory = before
        End Try
    End Function

    <Fact>
    Public Sub Start_AgainstStandIn_BringsUpMainCoverForm()
        Dim seen = StartWindows()
        Assert.Contains("MainCoverForm", seen)
        Assert.DoesNotContain(seen, Function(s) s.StartsWith("Su configuracion indica problemas de conexión"))
    End Sub

    <Fact>
    Public Sub Start_NoClientConfigured_OpensClientSetupFirst()
        Dim seen = StartWindows()
        Assert.True(seen.IndexOf("xESC320010") >= 0 AndAlso seen.IndexOf("xESC320010") < seen.IndexOf("MainCoverForm"))
    End Sub

    ''' <summary>Runs one key through MenuCommandRouter, as the command line does after sign-in.</summary>
    Private Shared Function RunKey(ByVal key As String) As List(Of String)
        Dim router = Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), key)
        Return ProgramRunner.Run(Sub() router.PerformOption())
    End Function

    <Fact>
    Public Sub Router_ESC320010_OpensClientSetup()
        Assert.Contains("xESC320010", RunKey("ESC320010"))
    End Sub

    <Fact>
    Public Sub Router_UnknownKey_SaysNewBook()
        Assert.Equal({"Es un Libro nuevo"}, RunKey("NO_SUCH_KEY").ToArray())
    End Sub

    <Fact>
    Public Sub CommandLine_ReplaceOption_TakesKeyReplaceAndItsValue()
        ' "REPLACE=ABC=D" is read as option REPLACE with "ABC" as its first parameter.
        Dim app = Activator.CreateInstance(BackOffice.GetType("My.MyApplication", True), True)
        Dim split = CType(app.GetType().GetMethod("GetHashtable", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, New Object() {"replace =ABC=D"}), Hashtable)
        Assert.Equal("ABC", split("REPLACE"))
        Assert.Equal(0, CType(app.GetType().GetMethod("GetHashtable", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, New Object() {"OTHER=ABC"}), Hashtable).Count)
    End Sub

End Class
