' Hosts the CTRL_Organigrama1 control in a maximized window and passes each toolbar command to it.
' On the first activation, the form gives the control its message bar item and the TreeStructCfg
' set by the caller, then asks the control to load. Most handlers catch exceptions and show the
' message in a dialog, so a failing command leaves the form open.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Namespace eBook
Public Class xEBC670010
    ''' <summary>
    ''' Assign this before the form is first activated. It is handed to the control only once,
    ''' during the first Activated event, so reassigning it later does not reach the control.
    ''' </summary>
    Public Property TreeStructCfg As CLS_BookTreeStructCfgInfo
    ''' <summary>
    ''' Activated fires each time the form regains focus, so bStart limits setup to the first
    ''' activation. bEnableEvents is cleared during setup and restored in Finally even when loading
    ''' throws, so code that checks it can skip events raised while the control loads.
    ''' </summary>
    Private Sub xEBC670010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False

            If bEnableEvents Then
                bEnableEvents = False

                Try
                    Me.FormNameBarStaticItem.Caption = Me.Name

                    Me.WindowState = FormWindowState.Maximized

                    ' Both assignments come before LoadControl so the control has its message bar
                    ' and configuration when it loads.
                    Me.CTRL_Organigrama1.ProgramMessageBarStaticItem = Me.ProgramMessageBarStaticItem
                    Me.CTRL_Organigrama1.TreeStructCfg = Me.TreeStructCfg
                    Me.CTRL_Organigrama1.LoadControl()
                Catch ex As Exception
                    ' A load failure is only reported. Because bStart is already false, later
                    ' activations do not retry the load.
                    MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each toolbar handler from here on forwards one command to CTRL_Organigrama1 and turns any
    ''' exception into an information dialog instead of letting it escape the event.
    ''' </summary>
    Private Sub BarButtonItemSearch_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSearch.ItemClick
        Try
            Me.CTRL_Organigrama1.SearchBarButtonItem_ItemClick()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub BarButtonItemPrint_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemPrintPreview.ItemClick
        Try
            Me.CTRL_Organigrama1.Preview()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub BarButtonItemExportToExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemExportToExcel.ItemClick
        Try
            Me.CTRL_Organigrama1.Export2Excel()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub BarButtonItemAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemAdd.ItemClick
        Try
            Me.CTRL_Organigrama1.Add()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub BarButtonItemEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemEdit.ItemClick
        Try
            Me.CTRL_Organigrama1.Edit()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub BarButtonItemLockRef_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemLockRef.ItemClick
        Try
            Me.CTRL_Organigrama1.Lock()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub BarButtonItemUnLock_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemUnLock.ItemClick
        Try
            Me.CTRL_Organigrama1.UnLock()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub BarButtonItemSave_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSave.ItemClick
        Try
            Me.CTRL_Organigrama1.Save()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts only digits and control keys such as Backspace. Setting Handled drops every other
    ''' character, so signs, separators and letters cannot be typed.
    ''' </summary>
    Private Sub TextEditInteger_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) Then
            'Nada que hacer
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub CargarCodigoProcesoBarEditItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

        Try
            ' The original sender and event arguments are passed through unchanged, so the control
            ' sees which bar item was clicked.
            Me.CTRL_Organigrama1.ProcessButtonItem_ItemClick(sender, e)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub BarButtonItemExpandAll_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemExpandAll.ItemClick
        Try
            Me.CTRL_Organigrama1.Expandir()
        Catch ex As Exception
            ' This handler reports the error as a plain dialog with an "Error: " prefix rather
            ' than the information dialog the other handlers use.
            MessageBox.Show("Error: " & ex.Message)
        End Try
    End Sub
    Private Sub BarButtonItemContractAll_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemContractAll.ItemClick
        Try
            Me.CTRL_Organigrama1.Contraer()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub BarButtonItemSearch_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Runs the same search as BarButtonItemSearch_ItemClick but without a Try block, so an
        ' exception here goes back to whatever raised the event.
        Me.CTRL_Organigrama1.SearchBarButtonItem_ItemClick()
    End Sub
    Private Sub BarButtonItemDelete_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemDelete.ItemClick
        Try
            ' Errors from the delete are reported the same way as the other commands, and the form
            ' stays open.
            Me.CTRL_Organigrama1.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
End Class
End Namespace
