' Shows the client subsets returned by CLS_ClientSubsetBAL.GetSimpleReport in a grid and lets the
' user export them to Excel, create, edit, delete or open a subset from toolbar buttons. The list
' is loaded on the form's first activation and reloaded after each dialog or delete that succeeds.
' Every handler shares the bEnableEvents flag as a re-entry guard: it is cleared on entry and
' restored in Finally, so a second click is ignored while one is still running. The edit, delete
' and open actions all take the record id from the focused grid row's GridColumnGeneralCburCnefec
' cell.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.CRM
Public Class xCRC220010

    Private Sub FormCompaniaCuentas_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' Activated fires each time the form regains focus, so clearing bStart here limits the
        ' initial load to the first activation.
        If Me.bStart Then
            Me.bStart = False
            ' Skips the load if another handler is running; the flag is restored in Finally even
            ' if loading fails.
            If Me.bEnableEvents Then
                Me.bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor
                ' The window title shows the host name, and the status bar caption shows the
                ' form's Name.
                Me.Text = bApp.GetHostName
                Me.FormNameBarStaticItem.Caption = Me.Name

                Try
                    'Populate the grid with data
                    Me.CargarListaTiposBienes()
                Catch ex As Exception
                    MessageBox.Show(String.Format("[xCRC220010][Activated][Error: {0}]", ex.Message))
                Finally
                    ' The status message is cleared, events are re-enabled and the cursor is reset
                    ' whether the load succeeds or throws.
                    Me.SetProgramMessage(String.Empty)
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
    Private Sub FormTiposBienesExportar_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FiltrarBarButtonItem.ItemClick

        ' Same re-entry guard as the other buttons; the export runs only while no other handler
        ' holds the flag.
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                Me.SetProgramMessage("Exportando Datos a Excel")
                ' Exports the grid control as it is shown, so only rows present in the grid are
                ' written.
                LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.GridControlGeneralList)
            Catch ex As Exception
                MessageBox.Show(String.Format("[xCRQ220011][ExportarBarButtonItem_ItemClick][Error: {0}]", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
    Private Sub nuevoBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles nuevoBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                ' The Using block disposes the dialog after it closes, and the grid is reloaded
                ' only when the dialog returns OK.
                Using popolo As New xCRC220011
                    If popolo.ShowDialog() = DialogResult.OK Then
                        Me.CargarListaTiposBienes()
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("[xCRC220010][nuevoBarButtonItem_ItemClick][Error: {0}]", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub modificarBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles modificarBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                ' Both checks are needed: an empty grid or a grid with no focused row leaves
                ' nothing to edit, so the handler does nothing.
                If Me.GridViewGeneralList.RowCount > 0 AndAlso Not Me.GridViewGeneralList.GetFocusedRow() Is Nothing Then
                    ' The cell value comes back as Object and is converted implicitly to Integer;
                    ' a value that cannot convert throws and is reported by the Catch below.
                    Dim oId As Integer = Me.GridViewGeneralList.GetFocusedRowCellValue(Me.GridColumnGeneralCburCnefec)
                    Using popolo As New xCRC220011
                        popolo.ViewConfig = BusinessLayer.CLS_ClientSubsetBAL.GetEntityObject(oId)
                        ' The dialog opens with its OK button disabled, so the grid reloads only
                        ' if the dialog still closes with DialogResult.OK.
                        popolo.ButtonOK.Enabled = False
                        If popolo.ShowDialog() = DialogResult.OK Then
                            Me.CargarListaTiposBienes()
                        End If
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("[xCRC220010][modificarBarButtonItem_ItemClick][Error: {0}]", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub desactivarBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles desactivarBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If Me.GridViewGeneralList.RowCount > 0 AndAlso Not Me.GridViewGeneralList.GetFocusedRow() Is Nothing Then
                    Dim oId As Integer = Me.GridViewGeneralList.GetFocusedRowCellValue(Me.GridColumnGeneralCburCnefec)

                    ' Nothing is changed unless the user answers Yes; No simply returns.
                    If MessageBox.Show(String.Format("¿¡Realmente desea eliminar el Tipo de Bien Con Codigo ""{0}""!?", oId), "Object Deleted", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim popolo As EntityObjects.CLS_ClientSubsetInfo = BusinessLayer.CLS_ClientSubsetBAL.GetEntityObject(oId)

                        ' Guards against a missing record or one whose Id is already zero or
                        ' negative.
                        If Not popolo Is Nothing AndAlso popolo.Id > 0 Then
                            ' The Id is negated before saving, so a record with Id 7 is saved with
                            ' Id -7; the guard above stops an already negative Id from being
                            ' flipped back.
                            popolo.Id *= -1
                            BusinessLayer.CLS_ClientSubsetBAL.Save(popolo)
                            ' The database view named after the subset is dropped only after Save
                            ' returns; if Save throws, the view stays.
                            LORVAVEX.EVRERA.DataAccess.SqlHelper.DropView(popolo.Nombre)
                            MessageBox.Show(("El subconjunto fue eliminada satisfactoriamente."), "Información ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.CargarListaTiposBienes()
                        Else
                            ' Reached when no record was found for the id or its Id is not
                            ' positive.
                            MessageBox.Show("No puede modificar el codigo")
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("[xCRC220010][desactivarBarButtonItem_ItemClick][Error: {0}]", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub FiltrarBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AbrirConsultaBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor


            Try
                If Me.GridViewGeneralList.RowCount > 0 AndAlso Not Me.GridViewGeneralList.GetFocusedRow() Is Nothing Then
                    Dim oId As Integer = Me.GridViewGeneralList.GetFocusedRowCellValue(Me.GridColumnGeneralCburCnefec)
                    ' The consult dialog gets the focused subset as its ViewConfig before it is
                    ' shown.
                    Using FormExportarExcel As New xCRC220012
                        FormExportarExcel.ViewConfig = BusinessLayer.CLS_ClientSubsetBAL.GetEntityObject(oId)

                        ' When the first showing returns OK, the same dialog instance is shown a
                        ' second time before it is disposed.
                        If FormExportarExcel.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            FormExportarExcel.ShowDialog()
                        End If
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("[xCRC220010][modificarBarButtonItem_ItemClick][Error: {0}]", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub GridControlGeneralList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridControlGeneralList.DoubleClick
        ' A double-click runs the edit button's handler, including its re-entry guard and
        ' focused-row checks.
        Me.modificarBarButtonItem.PerformClick()
    End Sub
    '
#Region "funciones y procedimientos privados"

    Private Sub CargarListaTiposBienes()
        'Populates the grid with data
        Try
            ' Rebinding replaces the whole data source; errors are shown here and not rethrown, so
            ' callers' Catch blocks never see them.
            Me.GridControlGeneralList.DataSource = BusinessLayer.CLS_ClientSubsetBAL.GetSimpleReport
        Catch ex As Exception
            MessageBox.Show(String.Format("[xCRC220010][CargarListaTiposBienes][Error: {0}]", ex.Message))
        End Try
    End Sub

#End Region

End Class
