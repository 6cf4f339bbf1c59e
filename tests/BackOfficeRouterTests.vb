
''' <summary>
''' Program 006 BO_EBOOK: the keys of its MenuCommandRouter, as the command line (login password KEY) hands them
''' on after sign-in, each run on ProgramRunner's thread, which reads and closes the windows and messages they
''' open. With no parent window the router shows each form as a dialog. The router inherits 005's
''' Common/BaseMenuOptions, whose constructor runs the licence expiry check first.
''' </summary>
Public Class BackOfficeRouterTests
    Implements IClassFixture(Of SqlServerFixture)

    Private Shared ReadOnly BackOffice As Assembly = GetType(DatabaseHelper).Assembly

    Public Sub New(ByVal fixture As SqlServerFixture)
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = fixture.ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
    End Sub

    ''' <summary>Runs one key through MenuCommandRouter, as the command line does after sign-in.</summary>
    Private Shared Function RunKey(ByVal key As String) As List(Of String)
        Dim router = Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), key)
        Return ProgramRunner.Run(Sub() router.PerformOption())
    End Function

    ''' <summary>Keys whose job is a form of their own, opened with no arguments.</summary>
    <Theory>
    <InlineData("EBC120010", "xEBC120013")>
    <InlineData("ECC050010", "EC300013")>
    <InlineData("AUD000010", "xEBD160010")>
    <InlineData("SCC120010", "xSCC120010")>
    <InlineData("EBC900010", "xEBC900010")>
    <InlineData("EBR140011", "xEBR140011")>
    <InlineData("OPCION_25", "xEBR140011")>
    <InlineData("EBC700011", "xEBC700011")>
    <InlineData("EBM000020", "xAsisCheckBiblio")>
    <InlineData("EBP160011", "xEBP160011")>
    <InlineData("EBP170010", "xEBP170010")>
    <InlineData("OPCION_33", "xEBD260010")>
    <InlineData("OPCION_34", "xEBD330010")>
    <InlineData("OPCION_38", "xEBD450010")>
    <InlineData("OPCION_41", "BlockWizardForm")>
    <InlineData("OPCION_04", "MainRibbonForm")>
    <InlineData("OPCION_06", "ExcelImportForm2")>
    <InlineData("OPCION_07", "TemplateEditorForm")>
    <InlineData("OPCION_10", "BookTemplateForm2")>
    <InlineData("OPCION_11", "BookTemplateForm")>
    <InlineData("OPCION_14", "BookHeaderForm")>
    Public Sub Router_Key_OpensItsForm(ByVal key As String, ByVal form As String)
        Assert.Contains(form, RunKey(key))
    End Sub

    <Fact>
    Public Sub Router_ESC320010_OpensClientSetup()
        Assert.Contains("xESC320010", RunKey("ESC320010"))
    End Sub

    <Fact>
    Public Sub Router_UnknownKey_SaysNewBook()
        Assert.Equal({"Es un Libro nuevo"}, RunKey("NO_SUCH_KEY").ToArray())
    End Sub

End Class
