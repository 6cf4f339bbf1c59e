''' <summary>
''' Notice window with a single OK button that dismisses it by disposing the form.
''' </summary>
Public NotInheritable Class NoticeForm

    Private blnObjFormClose As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()

    End Sub

    Private Sub NoticeForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    Private Sub btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Dispose()
    End Sub

End Class
