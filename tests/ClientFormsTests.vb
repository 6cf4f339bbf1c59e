
''' <summary>
''' Jobs of part 005's root forms and client forms brought into the build (xEBW100010, the common tools,
''' the quick-key panel), each opened under Xvfb.
''' </summary>
Public Class ClientFormsTests

    Private Shared Function Find(Of T As Control)(owner As Control, name As String) As T
        Return CType(owner.Controls.Find(name, True).Single(), T)
    End Function

    ' A form's Friend control (designer-declared), read by name.
    Private Shared Function Member(owner As Object, name As String) As Object
        Return owner.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(owner)
    End Function

    ' Common tools bar: its help button closes the window that holds it.
    <Fact>
    Public Sub CommonTools_HelpButtonClosesTheHostWindow()
        Using host As New Form()
            Dim tools As New LORVAVEX.MINETRA.WinForms.CTRL_COMMONTOOLS()
            host.Controls.Add(tools)
            host.Show()
            CType(Member(tools, "btnHelp"), ToolStripButton).PerformClick()
            Assert.False(host.Visible)
        End Using
    End Sub

    ' Quick-key panel: a user of a level other than 1 gets the main tree and the main ribbon disabled on load.
    <Fact>
    Public Sub QuickKeys_LevelOtherThanOneDisablesMainTreeAndRibbon()
        LORVAVEX.EVRERA.GLOBAL.gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO() With {.Nivel = 2}
        Using f As New LORVAVEX.MINETRA.WinForms.xfrm_Teclas()
            f.Show()
            Assert.False(CType(Member(f, "lcg_MainTree"), DevExpress.XtraLayout.LayoutControlGroup).Enabled)
            Assert.False(CType(Member(f, "lci_MainRibbon"), DevExpress.XtraLayout.LayoutControlItem).Enabled)
        End Using
    End Sub

    ' Campaign list (xCRC130010): Editar opens the focused campaign in the editor (xCRC140010), asking nothing.
    <Fact>
    Public Sub CampaignList_EditOpensTheFocusedCampaign()
        Dim opened As String = Nothing
        Dim seen As List(Of String) = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.xCRC130010()
                    f.Show()
                    CType(Member(f, "GridControl1"), DevExpress.XtraGrid.GridControl).DataSource = New List(Of LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects.CLS_CampainInfo) From {
                        New LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects.CLS_CampainInfo With {.Id = 12, .Name = "Verano"}}
                    CType(Member(f, "btnEdit"), DevExpress.XtraBars.BarItem).PerformClick()
                End Using
            End Sub, onWindow:=Sub(w) opened = CType(Member(w, "txtName"), TextBox).Text)
        Assert.Equal({"xCRC140010"}, seen.ToArray())
        Assert.Equal("Verano", opened)
    End Sub

    ' Menu and ribbon copy (xEBW100010, opened by the back office's router): Next with no target project chosen says so
    ' and stays on the project page.
    <Fact>
    Public Sub MenuCopyWizard_NextWithoutAProjectStaysOnTheProjectPage()
        Dim page As String = Nothing
        Dim seen As List(Of String) = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.xEBW100010()
                    f.Show()
                    Dim wizard As DevExpress.XtraWizard.WizardControl = CType(Member(f, "WizardControl"), DevExpress.XtraWizard.WizardControl)
                    wizard.PerformNext()
                    wizard.PerformNext()
                    page = wizard.SelectedPage.Name
                End Using
            End Sub)
        Assert.Equal("btn_SelectProjects", page)
        Assert.Contains("Debe Seleccionar el (los) Proyecto(s) a Validar y Consolidar", seen)
    End Sub

    ' Invoice document lookup (frmHelpGdta): opening it for an account fills the module box with the account's module
    ' (ModulosCuentaContable, once the PLANTILLA book is set), before any RFC is typed; an RFC's letters can be typed.
    <Fact>
    Public Sub InvoiceLookup_OpensOnTheAccountsModuleAndTakesAnRfc()
        LORVAVEX.EVRERA.GLOBAL.CONFIG.ConfigFileName = New SqlServerFixture().ConfigFile
        LORVAVEX.EVRERA.GLOBAL.CONFIG.Read()
        Dim cs As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
        SqlServerFixture.Book(cs, "PLANTILLA")
        Dim cuenta As String = CStr(New Random().Next(100000, 999999))
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("IF OBJECT_ID('ModulosCuentaContable') IS NULL CREATE TABLE ModulosCuentaContable (CveCtaContable VARCHAR(20), CveCtaContablePadre VARCHAR(20), Modulo VARCHAR(50))", cs)
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO ModulosCuentaContable (CveCtaContable, CveCtaContablePadre, Modulo) VALUES ('{0}', '2000', 'Proveedor_Acreedor')", cuenta), cs)
        Dim modulo As String = Nothing
        Dim letter As New KeyPressEventArgs("X"c)
        Dim seen As List(Of String) = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.frmHelpGdta() With {.GuardataStringConexion = cs, .CuentaContable = cuenta, .FolioFactura = "1"}
                    f.Show()
                    modulo = CType(Member(f, "txtSearchText"), TextBox).Text
                    f.GetType().GetMethod("txtRFCEmisor_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Member(f, "txtRFCEmisor"), letter})
                End Using
            End Sub)
        Assert.Empty(seen)
        Assert.Equal("Proveedor_Acreedor", modulo)
        Assert.False(letter.Handled)
    End Sub

End Class
