''' <summary>
''' Program 006 BO_EBOOK: the chart of accounts (key EBC120010, window xEBC120013) on CoreFoundation's
''' CLS_CuentaContableBAL, over the accounts book eCuentaContable and its accounts as database/InternalBooks.sql ships them.
''' </summary>
Public Class ChartOfAccountsTests
    Implements IClassFixture(Of SqlServerFixture)

    Private Shared ReadOnly BackOffice As Assembly = GetType(DatabaseHelper).Assembly

    Public Sub New(ByVal fixture As SqlServerFixture)
        Dim config = LORVAVEX.EVRERA.GLOBAL.CONFIG
        config.ConfigFileName = fixture.ConfigFile
        config.Read()
        config.CONN_STRING_BOOK = config.SystemConnectionString
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.ID = 1, .Login = "adm"}
    End Sub

    ''' <summary>EBC120010 lists the accounts with their levels (EstructuraCatalago), and Guardar saves an edited
    ''' description (SaveCatalogo), with no message: the window opened again lists it. Driven as the runner closes the
    ''' window, so that a message that the save shows is read.</summary>
    <Fact>
    Public Sub Router_EBC120010_ListsTheAccountsAndSavesAnEditedDescription()
        Dim description = "Bancos " & New Random().Next(1000, 9999)
        Dim listed As New List(Of String)
        Dim drive = Sub(f As Form)
                        Dim table = TryCast(SubsetScreensTests.Member(Of DataGridView)(f, "CuentasGrid").DataSource, DataTable)
                        If table Is Nothing Then Return
                        Dim bancos = table.Rows.Cast(Of DataRow)().Single(Function(r) CStr(r("CveCtaContable")) = "1120000000")
                        listed.Add(CStr(bancos("Nivel1")) & "|" & CStr(bancos("Descripcion")))
                        If listed.Count = 1 Then
                            bancos("Descripcion") = description
                            SubsetScreensTests.Member(Of Button)(f, "GuardarButton").PerformClick()
                        End If
                    End Sub
        Dim router = Function() DirectCast(Activator.CreateInstance(BackOffice.GetType("MenuCommandRouter", True), "EBC120010"), LORVAVEX.MINETRA.WinForms.Common.BaseMenuOptions)
        Dim seen = ProgramRunner.Run(Sub()
                                         router().PerformOption()
                                         router().PerformOption()
                                     End Sub, onWindow:=Sub(f) ButtonGroupFormsTests.OnFirstClose(f, Sub() drive(f)))
        Assert.Equal({"xEBC120013", "xEBC120013"}, seen.ToArray())
        Assert.StartsWith("1120000000|", listed(0))
        Assert.Equal("1120000000|" & description, listed(1))
    End Sub

End Class
