' Fills a grid from a table built from the ViewConfig property when the form loads, and exports
' that grid to Excel on a toolbar click. Both handlers share the bEnableEvents flag: each runs
' only while it is True, clears it during the work, and restores it and the cursor in Finally.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects

Partial Public Class xCRC220012
    Public Property ViewConfig As CLS_ClientSubsetInfo
    Private Sub xCRC220012_Load(sender As Object, e As EventArgs) Handles Me.Load
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                ' If ViewConfig was not set before the form loaded, the grid is left without a
                ' data source and no message is shown.
                If ViewConfig Is Nothing = False Then
                    GridControl1.DataSource = CLS_ClientSubsetBAL.GetViewTable(ViewConfig)
                End If
            Catch ex As Exception
                MessageBox.Show($"no se puede cargar el listado por el siguiente error: {ex.Message}")
            Finally
                SetProgramMessage(String.Empty)
                ' Resetting the flag here, even after an error, keeps later handlers from being
                ' skipped for good.
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub btnExportarExcel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnExportarExcel.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Espere unos segundos mientras se exporta el listado a Excel...")
                Common.Classes.CLS_Excel.ExportAndOpenExcelFile(GridControl1)
            Catch ex As Exception
                MessageBox.Show($"La impresión falló por el siguiente error: {ex.Message}")
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
End Class
