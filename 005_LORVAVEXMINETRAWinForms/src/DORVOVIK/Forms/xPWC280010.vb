' Shows a ribbon form that lists job positions ("Puestos") in a grid and offers toolbar actions on
' the focused row. The grid is filled by LoadDataGVPuestos from CLS_PUESTO.GetAllPuestos_ when the
' form loads. It is filled again after the create, edit and delete paths, so changes made there
' show up in the list. The edit, delete and specification actions all read the focused row's
' position code from colPOSITION_CODE. Handler names do not match the buttons they serve
' (btnPrint_ItemClick handles btnAprobar), so the Handles clause is what decides which button runs
' each method.
Imports LORVAVEX.MINETRA.WinForms.Common
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports LORVAVEX.EVRERA.Classes

Namespace DORVOVIK.Forms
Public Class xPWC280010
    Inherits eBookGeneralRibbonForm
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Both flags must be set for the load body to run. They are cleared while loading and
        ' restored in Finally, so a load error still leaves the form ready for events.
        If Me.bStart Then
            Me.bStart = False
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                DirectCast(Me.FormNameBarStaticItem, BarItem).Caption = Me.Name
                ' Opens the find panel up front so the list can be searched as soon as it appears.
                GVPuestos.ShowFindPanel()
                SetProgramMessage("Cargando la lista de Puestos, espere un momento por favor...")
                Try
                    LoadDataGVPuestos()
                Catch ex As Exception
                    ' A load failure is only reported to the user. The form stays open with
                    ' whatever the grid held before.
                    MessageBox.Show(ex.Message, "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    Me.bEnableEvents = True
                    Me.bStart = True
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub bntNewPuesto_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnNew.ItemClick
        ' PositionCodeParm is left unset here, unlike the edit paths. The grid is reloaded after
        ' the dialog closes, whatever the dialog's result.
        Dim dlg As New xPWC120011
        dlg.ShowDialog()
        dlg.Dispose()
        LoadDataGVPuestos()
    End Sub

    Private Sub btnEditPuesto_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnEdit.ItemClick
        'evento que llama a la ventana xPWC120011 para editar
        'enviar parametro al editar 
        Dim dlg As New xPWC120011
        ' The dialog is created before this check and disposed either way. It is shown and the
        ' grid reloaded only when a row is focused.
        If GVPuestos.GetFocusedDataRow IsNot Nothing Then
            Dim PositionId As Integer = CInt(GVPuestos.GetFocusedRowCellValue(colPOSITION_CODE))
            dlg.PositionCodeParm = PositionId
            dlg.ShowDialog()
            LoadDataGVPuestos()
        End If
        dlg.Dispose()
    End Sub


    Private Sub btnDeletePuesto_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDel.ItemClick
        Dim PuestoId As Integer
        Try
            If GVPuestos.GetFocusedRow IsNot Nothing Then
                PuestoId = CInt(GVPuestos.GetFocusedRowCellValue(colPOSITION_CODE))
                ' Only codes above zero reach the confirmation prompt. Any other value does
                ' nothing.
                If PuestoId > 0 Then

                    If MessageBox.Show("Realmente desea eliminar el Puesto?", "AVISO", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                        ' A success message appears only when Delete returns a count above zero.
                        ' The grid is reloaded after a confirmed delete either way.
                        If CLS_PUESTO.GetPuestoById_(PuestoId).Delete > 0 Then
                            MessageBox.Show("Eliminado con EXITO.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        LoadDataGVPuestos()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnPrint_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnAprobar.ItemClick
        ' Previews the grid view as currently filtered and sorted.
        GVPuestos.ShowPrintPreview()
    End Sub

    Private Sub btnFind_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSpecification.ItemClick
        GVPuestos.ShowFindPanel()
    End Sub

    Private Sub btnExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnHistory.ItemClick
        'exportar filtrado
        Dim Strfilename As String
        ' Exports the grid control to an Excel file through the shared helper, which also opens
        ' it.
        Strfilename = LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(GCPuestos)
    End Sub

    ''' <summary>
    ''' Double-clicking the grid control runs the same steps as the edit button.
    ''' </summary>
    Private Sub GVPuestos_DoubleClick(sender As Object, e As EventArgs) Handles GCPuestos.DoubleClick
        'evento que llama a la ventana xPWC120011 para editar
        'enviar parametro al editar 
        Dim dlg As New xPWC120011
        If GVPuestos.GetFocusedDataRow IsNot Nothing Then
            Dim PositionId As Integer = CInt(GVPuestos.GetFocusedRowCellValue(colPOSITION_CODE))
            dlg.PositionCodeParm = PositionId
            dlg.ShowDialog()
            LoadDataGVPuestos()
        End If
        dlg.Dispose()
    End Sub

    Private Sub btnSpecification_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCatalogos.ItemClick
        'evento que llama a la ventana xPWC190011 para capturar las especificaciones
        'SE ENVIA COMO PARAMETRO en el PosId EL ID_POSICION
        If GVPuestos.GetFocusedRow IsNot Nothing Then
            Dim PuestoId As Integer = CInt(GVPuestos.GetFocusedRowCellValue(colPOSITION_CODE))
            Dim Puesto As New CLS_PUESTO
            ' The position is read again by its ID rather than taken from grid cells. Clave,
            ' Descripcion and ID therefore come from that record, with ID passed as text.
            Puesto = CLS_PUESTO.GetPuestoById_(PuestoId)
            If Puesto IsNot Nothing Then
                ' The dialog opens only if a record came back with a positive ID.
                If Puesto.ID > 0 Then
                    Dim dlg As New xPWC190011 With {
                        .PosName = Puesto.Clave,
                        .PosDesc = Puesto.Descripcion,
                        .PosId = CStr(Puesto.ID)
                    }
                    dlg.ShowDialog()
                    dlg.Dispose()
                End If
            End If
        End If
    End Sub

    Private Sub btnCatalogos_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnPuestoTrasver.ItemClick
        'evento que llama a la ventana xESC150011 para ver los catalogos en la grid y 
        'se envia como parametro suggestedUser la descripcion del puesto
        If GVPuestos.GetFocusedRow IsNot Nothing Then
            ' The focused row's description is passed to the catalog dialog as suggestedUser.
            Dim strSuggestedUser As String = GVPuestos.GetFocusedRowCellValue(colPOSITION_DESCRIPTION).ToString
            Dim dlg As New LORVAVEX.MINETRA.WinForms.Welravia.Forms.xESC150011 With {
                .suggestedUser = strSuggestedUser
            }
            dlg.ShowDialog()
            dlg.Dispose()
        End If
    End Sub

    Private Sub LoadDataGVPuestos()
        Dim oTable As DataTable = CLS_PUESTO.GetAllPuestos_
        ' Each call replaces the data source with a new table, which discards the previous rows.
        ' The columns are then best-fitted to the new contents.
        GCPuestos.DataSource = oTable
        GVPuestos.BestFitColumns()
    End Sub

End Class
End Namespace
