''' <summary>
''' Program 006 BO_EBOOK: more keys of its MenuCommandRouter, set up as the program's Startup leaves the configuration
''' (the connection strings copied from Config.xml). The stand-in holds no book named 'Consulta' (PRB_BLOQUE), so the
''' import forms say so and close themselves.
''' </summary>
Public Class BackOfficeRouterMoreTests
    Implements IClassFixture(Of SqlServerFixture)

    Private Shared ReadOnly BackOffice As Assembly = GetType(DatabaseHelper).Assembly

    Public Sub New(ByVal fixture As SqlServerFixture)
        Dim config = LORVAVEX.EVRERA.GLOBAL.CONFIG
        config.ConfigFileName = fixture.ConfigFile
        config.Read()
        config.CONN_STRING_SIST = config.WelraviaConnectionString
        config.CONN_STRING_PASS = config.PassConnectionString
        config.CONN_STRING_BOOK = config.SystemConnectionString
    End Sub

    Private Shared Function RunKey(ByVal key As String) As List(Of String)
        Dim router = DirectCast(Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), key), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
        Return ProgramRunner.Run(Sub() router.PerformOption())
    End Function

    <Theory>
    <InlineData("ESC120011", "xESC120011")>
    <InlineData("ESC140011", "xESC140011")>
    Public Sub Router_WelraviaKey_OpensItsForm(ByVal key As String, ByVal form As String)
        Assert.Contains(form, RunKey(key))
    End Sub

    ''' <summary>ESC100013 opens the application menu's editor (xESC100013, its tree's images in its resx) on its tree.</summary>
    <Fact>
    Public Sub Router_ESC100013_ShowsTheMenuTree()
        Dim router = DirectCast(Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), "ESC100013"), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
        Dim root As String = Nothing
        Dim seen = ProgramRunner.Run(Sub() router.PerformOption(), onWindow:=Sub(f) root = CType(f.Controls.Find("tvwGENERAL", True).Single(), TreeView).Nodes(0).Text)
        Assert.Contains("xESC100013", seen)
        Assert.Equal("Estructura", root)
    End Sub

    <Theory>
    <InlineData("OPCION_02", "No hay información del libro a importar.")>
    <InlineData("OPCION_08", "Debe seleccionar una pestaña antes de invocar el proceso de importación")>
    <InlineData("OPCION_09", "ERROR: No se encontró una configuración para el archivo apuntado.")>
    Public Sub Router_ImportKey_WithoutBook_SaysSoAndCloses(ByVal key As String, ByVal message As String)
        Assert.Contains(RunKey(key), Function(seen) seen.StartsWith(message))
    End Sub

End Class
