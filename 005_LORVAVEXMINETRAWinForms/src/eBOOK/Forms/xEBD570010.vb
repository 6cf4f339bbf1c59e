' Lists button groups in a grid and lets the user add, edit or delete them, reloading the grid
' from the business layer after each action. Adding and editing share the xEBD560010 dialog: it
' gets a new empty info object or the focused row. Each handler clears the shared bEnableEvents
' flag on entry and restores it in Finally, so a handler raised while another is still running
' does nothing. The first load runs only when bStart is true at activation.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Namespace eBOOK.Forms
Public Class xEBD570010

    Private ButtonsGroupBAL As CLS_ButtonsGroup_BAL
    Property ButtonsGroupInfo As CLS_ButtonsGroup_Info
    Property CadValidacion As String
    Property OpcionSelect As Int32
    Property CicloBookId As Int32
    Private Sub xEBD570010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' bStart is cleared in Finally even when the load fails, so later activations never try
        ' the load again.
        If bStart Then
            If bEnableEvents Then
                bEnableEvents = False
                Try
                    ' The other handlers use this instance without creating it, so they need this
                    ' first activation to have run.
                    ButtonsGroupBAL = New CLS_ButtonsGroup_BAL
                    GroupsGridControl.DataSource = ButtonsGroupBAL.GetAllGroups()
                Catch ex As Exception
                    MessageBox.Show(String.Format(Xl.GetString("G_T000110"), ex.Message), Xl.GetString("G_T000010"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    bEnableEvents = True
                    bStart = False
                End Try
            End If
        End If
    End Sub

    Private Sub NewBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Using groupForm As New xEBD560010
                    groupForm.GroupInfo = New CLS_ButtonsGroup_Info()
                    groupForm.ShowDialog()
                End Using
                ' The grid reloads whatever the dialog result, so cancelling the dialog still
                ' refreshes it.
                GroupsGridControl.DataSource = ButtonsGroupBAL.GetAllGroups()
            Catch ex As Exception
                MessageBox.Show(String.Format(Xl.GetString("G_T000110"), ex.Message), Xl.GetString("G_T000010"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Dim group As CLS_ButtonsGroup_Info
            Try
                If GroupsGridView.RowCount > 0 Then
                    ' TryCast gives Nothing when no row is focused or the row is some other type,
                    ' and the handler then quietly does nothing.
                    group = TryCast(GroupsGridView.GetFocusedRow(), CLS_ButtonsGroup_Info)
                    If group IsNot Nothing Then
                        ' The prompt shows the group's Nombre and Clave. Only a Yes answer deletes
                        ' by Id and reloads.
                        If MessageBox.Show(String.Format(Xl.GetString("G_T000040"), group.Nombre, group.Clave), Xl.GetString("G_T000010"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ButtonsGroupBAL.Delete(group.Id)
                            GroupsGridControl.DataSource = ButtonsGroupBAL.GetAllGroups()
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(Xl.GetString("G_T000090"), ex.Message), Xl.GetString("G_T000010"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Dim group As CLS_ButtonsGroup_Info
            Try
                If GroupsGridView.RowCount > 0 Then
                    group = TryCast(GroupsGridView.GetFocusedRow(), CLS_ButtonsGroup_Info)
                    If group IsNot Nothing Then
                        Using groupForm As New xEBD560010
                            ' TryCast only works on reference types, so the dialog gets the grid's
                            ' own row object, not a copy.
                            groupForm.GroupInfo = group
                            groupForm.ShowDialog()
                        End Using
                        GroupsGridControl.DataSource = ButtonsGroupBAL.GetAllGroups()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(Xl.GetString("G_T000120"), ex.Message), Xl.GetString("G_T000010"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub GroupsGridControl_DoubleClick(sender As Object, e As EventArgs) Handles GroupsGridControl.DoubleClick
        ' PerformClick raises the edit ItemClick handler, so a double-click follows the same guard
        ' and focused-row checks as the button.
        EditBarButtonItem.PerformClick()
    End Sub

End Class
End Namespace
