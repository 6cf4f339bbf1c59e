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

    ''' <summary>A custom account (TipoCuenta 1) of the accounting catalogue is deleted (DeleteCuentaCatalogo) while the
    ''' account-department relation book (eRelacCuentaDepto) lists a department whose tables hold no account.</summary>
    <Fact>
    Public Sub CustomAccountIsDeletedWhileDepartmentRelationsExist()
        Dim cs = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        Dim cuenta = "6" & New Random().Next(100000000, 999999999)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('eDeptoVentas') IS NULL CREATE TABLE eDeptoVentas (Desc_Depto VARCHAR(50))", cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('eRelacCuentaDepto') IS NULL CREATE TABLE eRelacCuentaDepto (Id INT, CveCtaDeDepto VARCHAR(50), IdTabEst VARCHAR(50), IdTabEstMaster VARCHAR(50))", cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF NOT EXISTS (SELECT 1 FROM eRelacCuentaDepto) INSERT INTO eRelacCuentaDepto (Id, IdTabEst, IdTabEstMaster) VALUES (1, 'eDeptoVentas', 'eDeptoVentas')", cs)
        SqlServerFixture.Book(cs, "eRelacCuentaDepto")
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO eCuentaContable (CveCtaContable, Descripcion, TipoCuenta) VALUES ('{0}', 'Gastos de venta', 1)", cuenta), cs)
        Assert.Equal(1, New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_CuentaContableBAL().DeleteCuentaCatalogo(cuenta, True))
        Assert.Equal(0, CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT COUNT(*) FROM eCuentaContable WHERE CveCtaContable = '{0}'", cuenta), cs)))
    End Sub

End Class
