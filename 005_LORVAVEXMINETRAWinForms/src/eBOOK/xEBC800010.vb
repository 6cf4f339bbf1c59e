' Shows every policy configuration in a DevExpress grid and lets the user preview, export, search,
' inspect, add, edit or delete them from ribbon buttons. Each handler runs only while
' bEnableEvents is true and clears it for its own duration, which keeps clicks from overlapping.
' The Finally block restores the flag, the cursor and the status message, so an exception does not
' leave the form locked. Load must run first, because it creates _policyBAL, and
' LoadConfigurations and the delete handler both depend on it. After every dialog or deletion, the
' grid is rebound from the business layer.
Imports LORVAVEX.MINETRA.WinForms.Common.Classes

Namespace eBook
Public Class xEBC800010


#Region "Ribbon Buttons"
    Private Sub btnPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPreviewGrid.ItemClick
        ' The same guard is used in every handler except the find-panel button, so one operation
        ' cannot start while another is still running.
        If bEnableEvents Then
            Try
                bEnableEvents = False
                SetProgramMessage("Generando vista previa...")
                ' Previews only the rows the grid currently shows, so any find-panel filter or
                ' sorting carries into the preview.
                GridView1.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "MINETRA", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    Private Sub btnExportToExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExportGridToExcel.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Exportando reporte a Excel...")
                ' Exports the grid control itself, which means the Excel output follows the grid's
                ' current view rather than the raw data source.
                CLS_Excel.ExportAndOpenExcelFile(GridControl1)
            Catch ex As Exception
                MessageBox.Show(String.Format("Error tratando de Exportar a Excel." & vbNewLine & vbNewLine & "Mensaje original: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub btnDetail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDetalle.ItemClick
        Dim ConfigurationId As Integer
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' With no focused row, for example on an empty grid, the handler does nothing and
                ' shows no message.
                If Not GridView1.GetFocusedRow Is Nothing Then
                    ' Reads the key of the focused row from its ConfigurationId column, and the
                    ' detail form then loads that record by this key.
                    ConfigurationId = CInt(GridView1.GetFocusedRowCellValue("ConfigurationId"))
                    Using frm As xEBC790010 = New xEBC790010()
                        frm.ConfigurationId = ConfigurationId
                        ' The dialog is modal, so this handler and the guard stay active until it
                        ' closes, and Using disposes the form afterwards.
                        frm.ShowDialog()
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error cargando el detalle de la configuración." & vbNewLine & vbNewLine & "Mensaje original: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub btnFind_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnFindPanel.ItemClick
        Me.GridView1.ShowFindPanel()
    End Sub
#End Region

    Private Sub xEBC800010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bStart makes the load logic run only once, even if Load is raised again.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Me.Name
                Me.GridView1.ShowFindPanel()
                Try
                    ' The business-layer object has to exist before LoadConfigurations runs, and
                    ' the delete handler reuses this same instance.
                    Me._policyBAL = New Global.LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PolicyBAL()
                    LoadConfigurations()
                Catch ex As Exception
                    MessageBox.Show(String.Format("Error cargando el formulario." & vbNewLine & vbNewLine & "Mensaje original: {0}", ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub btnAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAdd.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Using frm As xEBC810010 = New xEBC810010
                    frm.ShowDialog()
                End Using
                ' Reloads whether or not the user saved anything, because the dialog result is not
                ' checked.
                LoadConfigurations()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error ingresando datos." & vbNewLine & vbNewLine & "Mensaje original: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub btnEdit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnEdit.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' AndAlso skips the confirmation prompt when no row is focused, and Cancel leaves
                ' the grid unchanged.
                If Not GridView1.GetFocusedRow Is Nothing AndAlso MessageBox.Show("¿Desea modificar la configuración seleccionada?", "Modificar", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                    Using frm As xEBC810010 = New xEBC810010()
                        ' Passes the focused row object directly to the editor, which switches it
                        ' into edit mode; add mode leaves this property unset.
                        frm.PolicyConfigInfo = GridView1.GetFocusedRow
                        frm.ShowDialog()
                    End Using
                    LoadConfigurations()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error cargando el formulario." & vbNewLine & vbNewLine & "Mensaje original: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub btnDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnEliminar.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If Not GridView1.GetFocusedRow Is Nothing Then
                    ' This assignment has no explicit cast, so a focused row of any other type
                    ' throws here, and the Catch below reports it.
                    Dim CurrentConfig As Global.LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyConfigInfo = GridView1.GetFocusedRow
                    If MessageBox.Show(String.Format("¿Está seguro que desea eliminar la configuración {0}?", CurrentConfig.Name), "Confirmar eliminación", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Me._policyBAL.Delete(CurrentConfig)
                        ' Reloads before the success message, so the deleted row is already gone
                        ' by the time the user sees the confirmation.
                        LoadConfigurations()
                        MessageBox.Show("La configuración fue eliminada correctamente.", "Eliminar", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error eliminando datos." & vbNewLine & vbNewLine & "Mensaje original: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Set only in Load, so until Load has run it is Nothing.
    ''' </summary>
    Private _policyBAL As Global.LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PolicyBAL
    Private Sub LoadConfigurations()
        ' Clearing the source and pumping messages lets the grid drop its old rows before the new
        ' list is bound.
        Me.GridControl1.DataSource = Nothing
        System.Windows.Forms.Application.DoEvents()
        Me.GridControl1.DataSource = Me._policyBAL.GetAllConfigurations()
        ' Forces the grid to redraw from the new source, even if the returned list object is the
        ' same instance as before.
        Me.GridControl1.RefreshDataSource()
        System.Windows.Forms.Application.DoEvents()
    End Sub
End Class
End Namespace
