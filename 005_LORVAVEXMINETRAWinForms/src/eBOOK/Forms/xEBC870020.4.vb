Namespace eBOOK.Forms
Partial Public Class xEBC870020
    Inherits eBookGeneralRibbonForm

    Private Sub c()
        Try
            ' Nothing or whitespace-only becomes String.Empty here, before this field's binding is
            ' committed below.
            If uaKFHY011850.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(uaKFHY011850.EditValue.ToString) Then _
                uaKFHY011850.EditValue = String.Empty
            ' EndCurrentEdit pushes each field's pending edit to its data source; the first
            ' exception skips the remaining fields while earlier commits stay.
            uaKFHY011847.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            uaKFHY011857.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            uaKFHY011851.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            uaKFHY011858.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            uaKFHY011850.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            uaKFHY011348.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            uaKFHY011854.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            uaKFHY011338.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            uaKFHY011365.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            uaKFHY011385.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
        Catch ex As System.Exception
            ' The error is only shown, not rethrown, so callers cannot tell that the commit
            ' failed.
            MessageBox.Show(String.Format(Global.y.a(183293608), ex.Message))
        End Try
    End Sub
End Class
End Namespace
