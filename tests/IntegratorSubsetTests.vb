
''' <summary>
''' Jobs of the integrator screens of part 005: the configuration list xEBC820020, its wizard xEBC870020 and the
''' subset editor xEBC890020 (reached through CTRL_IntegratorSubset), run under Xvfb through ProgramRunner.
''' Their message texts are partly hidden (y.a returns String.Empty); the tests read the plain ones.
''' </summary>
Public Class IntegratorSubsetTests

    Private Shared Function Find(Of T As Control)(owner As Control, name As String) As T
        Return CType(owner.Controls.Find(name, True).Single(), T)
    End Function

    ' Subset editor (xEBC890020): saving with no subset chosen is refused with its message, and the dialog is not
    ' closed as OK.
    <Fact>
    Public Sub SubsetEditor_EmptySubsetIsRefused()
        Dim result As DialogResult = DialogResult.None
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC890020 With {.IntegratorConfigInfo = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorConfig_Info With {.Key = "CFG"}}
                    f.Show()
                    Find(Of DevExpress.XtraEditors.SimpleButton)(f, "btnSave").PerformClick()
                    result = f.DialogResult
                End Using
            End Sub)
        Assert.Contains("El subconjunto no puede estar vacío.", seen)
        Assert.NotEqual(DialogResult.OK, result)
    End Sub

    ' Integrator wizard (xEBC870020): its subset page's Add button hands the configuration to CTRL_IntegratorSubset,
    ' which opens the subset editor for it.
    <Fact>
    Public Sub IntegratorWizard_AddSubsetOpensTheSubsetEditor()
        Dim config As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorConfig_Info With {.Key = "CFG"}
        Dim editorConfig As LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorConfig_Info = Nothing
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC870020 With {.IntegratorConfigInfo = config}
                    f.Show()
                    Dim add = Find(Of DevExpress.XtraEditors.SimpleButton)(f, "BtnAddIntegratorSubSet")
                    ' The button sits on a later page of the wizard, hidden: its click is raised as a click would.
                    GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(add, {EventArgs.Empty})
                End Using
            End Sub,
            onWindow:=Sub(w)
                          If TypeOf w Is LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC890020 Then editorConfig = CType(w, LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC890020).IntegratorConfigInfo
                          ' Seen while its Load still shows its message, the editor is closed by its answer.
                          w.DialogResult = DialogResult.Cancel
                      End Sub)
        Assert.Contains("xEBC890020", seen)
        Assert.Same(config, editorConfig)
    End Sub

    ' Integrator wizard (xEBC870020): picking a first book reads the picked book, not the editor's empty old value, so
    ' the view field is not disabled (the book's lookup itself is a hidden name, so its error is shown).
    <Fact>
    Public Sub IntegratorWizard_FirstBookPick_LeavesTheViewFieldEnabled()
        Dim enabled As Boolean = False
        ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC870020 With {.IntegratorConfigInfo = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorConfig_Info With {.Key = "CFG"}}
                    f.Show()
                    Dim view = SubsetScreensTests.Member(Of Control)(f, "ViewLookUpEdit")
                    view.Enabled = True
                    SubsetScreensTests.Member(Of DevExpress.XtraEditors.LookUpEdit)(f, "BookLookUpEdit").EditValue = "PassBook"
                    enabled = view.Enabled
                End Using
            End Sub)
        Assert.True(enabled)
    End Sub

    ' Integrator configuration list (xEBC820020): its New button opens the integrator wizard.
    <Fact>
    Public Sub IntegratorList_NewOpensTheWizard()
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC820020
                    f.Show()
                    Application.DoEvents()
                    CType(f.GetType().GetProperty("ru3NuevoItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DevExpress.XtraBars.BarItem).PerformClick()
                End Using
            End Sub)
        Assert.Contains("xEBC870020", seen)
    End Sub

    ' Integrator editor (xEBC870011, opened by the integrator list xEBC820010): saving without a code is refused with
    ' its message, and the window is not closed as OK.
    <Fact>
    Public Sub IntegratorEditor_SaveWithoutCodeIsRefused()
        Dim result As DialogResult = DialogResult.None
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC870011
                    f.Show()
                    CType(f.GetType().GetProperty("bbiSave", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DevExpress.XtraBars.BarItem).PerformClick()
                    result = f.DialogResult
                End Using
            End Sub)
        Assert.Contains("Capture la clave de la configuración.", seen)
        Assert.NotEqual(DialogResult.OK, result)
    End Sub

    ' Integrator subsets (xEBC880010, opened by xEBC820010): its Add button opens the subset editor xEBC890010 for
    ' the integrator's subsets.
    <Fact>
    Public Sub IntegratorSubsets_AddOpensTheSubsetEditor()
        Dim info As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubConjuntosIntegradorInfo With {.IntegradorId = 7}
        Dim editorInfo As Object = Nothing
        Dim seen = ProgramRunner.Run(
            Sub()
                Using f As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC880010 With {.SubConjuntosIntegradorInfo = info}
                    f.Show()
                    Application.DoEvents()
                    CType(f.GetType().GetProperty("AgregarRegistroBarButtonItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DevExpress.XtraBars.BarItem).PerformClick()
                End Using
            End Sub,
            onWindow:=Sub(w)
                          If TypeOf w Is LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC890010 Then editorInfo = CType(w, LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC890010).SubConjuntosIntegradorInfo
                          w.DialogResult = DialogResult.Cancel
                      End Sub)
        Assert.Contains("xEBC890010", seen)
        Assert.Same(info, editorInfo)
    End Sub

End Class
