#Region "Imports region"

Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports DevExpress.XtraEditors.Repository

#End Region

Namespace eBook.Forms
''' <summary>
''' The ribbon buttons are wired to handlers whose names do not match. Buscar creates, Exportar a
''' Excel edits, Importar a Excel deletes, Imprimir opens the processes, Procesos prints, Ver
''' Subconjuntos exports and Aprobación shows the find panel. Follow the Handles clauses, not the
''' names.
''' </summary>
Public Class xEBC590011

#Region "Form level data region"
#End Region

#Region "Class constructor region"

    Public Sub New()
        InitializeComponent()

    End Sub

#End Region

#Region "Form methods region"
#End Region

#Region "Form events region"
    Private Sub xEBC590011_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim process As CLS_SubSet

        ' bStart limits the initial load to the first activation. Later activations, such as
        ' returning from a dialog, leave the grid as it is.
        If (bStart) Then

            bStart = False

            ' bEnableEvents is the shared busy flag. Each handler checks it, clears it and
            ' restores it in Finally, so a click during a running action is ignored. A handler
            ' that clears it without restoring it in Finally would leave every button dead.
            If (bEnableEvents) Then
                bEnableEvents = False
                'Change the mouse cursor status to waiting
                Cursor = Cursors.WaitCursor
                'Display inquiring message
                Me.FormNameBarStaticItem.Caption = Me.Name

                Try

                    Me.GridView1.ShowFindPanel()

                    process = New CLS_SubSet

                    ' The empty CLS_SubsetInfo is the same criterion every handler uses to reload
                    ' the list after a change.
                    Me.GridControl1.DataSource = process.FindBy(New CLS_SubsetInfo)

                    ' Column widths are fitted only on this first load. The reloads after create,
                    ' edit and delete do not refit them.
                    Me.GridView1.BestFitColumns()

                Catch ex As Exception
                    MessageBox.Show(String.Format("Error al consultar las Actividades del proceso de Formas seleccionado. Detalle: {0}", ex.Message))
                Finally
                    'Remove inquiring message
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    'Returns the mouse cursor to the normal status
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub cmdNew_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdSearch.ItemClick
        Dim process As CLS_SubSet

        If (bEnableEvents) Then

            bEnableEvents = False

            'Change the mouse cursor status to waiting
            Cursor = Cursors.WaitCursor

            Try

                ' The dialog is modal and the list is reloaded only when it returns OK, so Cancel
                ' leaves the grid untouched.
                Using frmSubset As New xEBC580013

                    'Check if the new process was created.
                    If (frmSubset.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                        process = New CLS_SubSet

                        'Refresh process list
                        Me.GridControl1.DataSource = process.FindBy(New CLS_SubsetInfo)

                    End If

                End Using

            Catch ex As Exception
                MessageBox.Show(String.Format("Error al intentar crear un nuevo subconjunto. Detalle: {0}", ex.Message))
            Finally
                'Remove inquiring message
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                'Returns the mouse cursor to the normal status
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub cmdPropiedades_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdExportToExcel.ItemClick
        Dim process As CLS_SubSet

        If (bEnableEvents) Then

            bEnableEvents = False

            'Change the mouse cursor status to waiting
            Cursor = Cursors.WaitCursor

            Try

                'Verify if there is selected record
                If (Me.GridView1.GetFocusedRow() IsNot Nothing) Then

                    Using frmSubset As New xEBC580013

                        'Sent selected record
                        frmSubset.Subset = DirectCast(Me.GridView1.GetFocusedRow(), CLS_SubsetInfo)

                        'Check if the new process was created.
                        If (frmSubset.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                            process = New CLS_SubSet

                            'Refresh process list
                            Me.GridControl1.DataSource = process.FindBy(New CLS_SubsetInfo)

                        End If

                    End Using

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Error al intentar editar un subconjunto. Detalle: {0}", ex.Message))
            Finally
                'Remove inquiring message
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                'Returns the mouse cursor to the normal status
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub cmdEliminar_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdImportFromExcel.ItemClick
        Dim process As CLS_SubSet
        Dim processId As Integer

        If (bEnableEvents) Then

            bEnableEvents = False

            Try

                'Extract selected Process Id
                processId = CInt(Me.GridView1.GetFocusedRowCellValue("Id"))

                'Check if Process Id is greater than 0
                If (processId > 0) Then

                    'Execute user confirmation message
                    If (MessageBox.Show(String.Format("Está a punto de eliminar permanentemente el Subconjunto '{0}'. " & vbNewLine & "¿Desea continuar?", processId), "Confirmar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then

                        process = New CLS_SubSet()

                        'Delete selected row
                        If (process.Delete(processId) > 0) Then

                            'Refresh process list
                            Me.GridControl1.DataSource = process.FindBy(New CLS_SubsetInfo)

                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Error al intentar eliminar un subconjunto. Detalle: {0}", ex.Message))
            Finally
                'Returns the mouse cursor to the normal status
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub cmdProcesos_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        Dim process As CLS_SubSet
        Dim subset As CLS_SubsetInfo

        If (bEnableEvents) Then

            bEnableEvents = False

            'Change the mouse cursor status to waiting
            Cursor = Cursors.WaitCursor

            Try

                'Verify if there is selected record
                If (Me.GridView1.GetFocusedRow() IsNot Nothing) Then

                    subset = DirectCast(Me.GridView1.GetFocusedRow(), CLS_SubsetInfo)

                    process = New CLS_SubSet

                    ' The process list is loaded once and kept on the row object, so opening the
                    ' same row again reuses the first result.
                    If (subset.Processes Is Nothing) Then

                        'Consult all process related to the program
                        subset.Processes = process.GetSubsetProcessList(subset.Id)

                    End If

                    'Display register Options
                    Dim frm As New xEBC560013(subset) With {.AllowEditLayout = True}
                    ' Show is modeless, so the busy flag is released as soon as the form appears
                    ' and several process forms can be open at once.
                    frm.Show()

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Error al procesar los procesos del subconjunto. Detalle: {0}", ex.Message))
            Finally
                'Remove inquiring message
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                'Returns the mouse cursor to the normal status
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub cmdPrimaryKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridControl1.DoubleClick
        ' A double-click goes through the edit button's handler, so it obeys the same busy flag
        ' and focused-row check.
        Me.cmdExportToExcel.PerformClick()
    End Sub

    Private Sub cmdImprimir_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdEditProcess.ItemClick

        If (bEnableEvents) Then

            bEnableEvents = False

            'Change the mouse cursor status to waiting
            Cursor = Cursors.WaitCursor

            Try
                'Display inquiring message
                SetProgramMessage("Procesando la solicitud de impresión.")
                'Send data to the default printer with a preview
                Me.GridControl1.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al procesar la solicitud de impresión. Detalle: {0}", ex.Message))
            Finally
                'Remove inquiring message
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                'Returns the mouse cursor to the normal status
                Cursor = Cursors.Default
            End Try
        End If


    End Sub

    Private Sub cmdExportar_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAddSubProcess.ItemClick
        If (bEnableEvents) Then
            Try

                bEnableEvents = False

                'Change the mouse cursor status to waiting
                Cursor = Cursors.WaitCursor

                Me.SetProgramMessage("Exportando la información hacía Excel.")
                'Export the information to Excel and open the document
                CLS_Excel.ExportAndOpenExcelFile(Me.GridControl1)

            Catch ex As Exception
                MessageBox.Show(String.Format("Error al exportar la información hacia Excel. Detalle: {0}", ex.Message))
            Finally
                'Returns the mouse cursor to the normal status
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdDeleteSubProcess.ItemClick
        ' There is no busy-flag check here; this only opens the grid's search panel.
        Me.GridView1.ShowFindPanel()

    End Sub

    Private Sub cmdOpen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdOpen.ItemClick
        Dim processId As Integer

        If (bEnableEvents) Then

            bEnableEvents = False

            Try

                'Verify if there is selected register
                If (Me.GridView1.GetFocusedRow() IsNot Nothing) Then

                    'Extract selected row Id
                    processId = CInt(Me.GridView1.GetFocusedRowCellValue("Id"))

                    'Make sure that the selected row is update
                    If (processId > 0) Then

                        'Display data entry form.
                        Me.SetProgramMessage("Desplegando el formulario para ingresar información detallada del subconjunto.")
                        Dim objCLS_Process As New CLS_Process
                        ' Opens the detail options for this subset Id under program xEBC280052,
                        ' section Subconjuntos, only for Ids above zero.
                        objCLS_Process.OpenOptionProcesses(CLS_ButtonInfo.eProgramName.xEBC280052.ToString, CLS_ButtonInfo.eSectionProgramName.Subconjunto.ToString, processId, Me, Nothing, True)

                    End If

                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                'Reports no message
                SetProgramMessage(String.Empty)
                'Returns the mouse cursor to the normal status
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#End Region

#Region "Form controls region"
#End Region

End Class
End Namespace
