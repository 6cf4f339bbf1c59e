' Commits pending edits from the form's editors to their bound data source, so values typed into
' the controls reach the underlying records before anything reads them.
Namespace eBOOK.Forms
Partial Public Class xEBC870020
    Inherits eBookGeneralRibbonForm

    Private Sub c()
        Try
            ' A null or whitespace-only book value becomes an empty string first, so the book
            ' binding commits a consistent empty value.
            If BookLookUpEdit.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(BookLookUpEdit.EditValue.ToString) Then _
                BookLookUpEdit.EditValue = String.Empty
            ' Every binding is looked up with the same key, and EndCurrentEdit pushes its
            ' manager's pending edit into the source.
            CodeEdit.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            NameEdit.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            DescriptionEdit.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            ViewLookUpEdit.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            BookLookUpEdit.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            ConfigValueEdit1.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            ScheduleLookUpEdit.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            ConfigValueEdit2.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            ConfigValueEdit3.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
            ConfigValueEdit4.DataBindings(Global.y.a(183266642)).BindingManagerBase.EndCurrentEdit()
        Catch ex As System.Exception
            ' Any exception stops the remaining commits and is shown in a message box instead of
            ' propagating.
            MessageBox.Show(String.Format(Global.y.a(183293608), ex.Message))
        End Try
    End Sub
End Class
End Namespace
