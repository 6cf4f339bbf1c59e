
''' <summary>
''' Jobs of part 005's root and eBOOK forms brought into the build by the issue "Part 005 whole in the build":
''' the signature-group chooser, the pagination template editor, the book cover and the process buttons.
''' Each test opens the form under Xvfb and runs one of its jobs through the form's own handlers.
''' </summary>
Public Class DesignFormsTests

    Private Shared Function Member(Of T)(owner As Object, name As String) As T
        Return CType(owner.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(owner), T)
    End Function

    ' Print pagination (job 110): the editor opens on the template's HTML, and saving hands the edited text back with OK.
    <Fact>
    Public Sub PaginationTemplate_SaveHandsBackTheEditedText()
        Dim seen = ProgramRunner.Run(Sub()
        Using f As New xEBD640010()
            f.FlyoutHtmlText = "<p>~NOMBRE~</p>"
            f.Show()
            Dim editor = Member(Of DevExpress.XtraRichEdit.RichEditControl)(f, "RichEditControl1")
            Assert.Equal("<p>~NOMBRE~</p>", editor.HtmlText)
            editor.HtmlText = "<p>~NOMBRE~ ~FECHA~</p>"
            Member(Of DevExpress.XtraBars.BarButtonItem)(f, "BarButtonItem1").PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
            Assert.Equal("<p>~NOMBRE~ ~FECHA~</p>", f.FlyoutHtmlText)
        End Using
                                     End Sub)
        Assert.Equal(New String() {}, seen.ToArray())
    End Sub

End Class
