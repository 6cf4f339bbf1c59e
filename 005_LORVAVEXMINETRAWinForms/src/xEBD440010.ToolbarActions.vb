' Moves rows from the detail grid Grv_Contenido into the master grid Grv_Contenido_Master, signs
' the folios left in the detail grid, and handles the ribbon's print preview, Excel export and
' find-panel actions. The bEnableEvents flag guards the handlers and is cleared during long work
' so that other handlers gated on it do nothing. Signing needs oCicloDeFirmas loaded with a
' positive Id. Saving the lot, updating the series and the optional report then run only when
' bIsOwner is set.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports xBook.Common
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.WinForms.Common.Classes

Partial Public Class xEBD440010
    Inherits eBookGeneralRibbonForm

    Private Btn_Firmar As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' When set, the form disposes and closes itself once Sign_Click finishes, whether signing
    ''' succeeded or failed.
    ''' </summary>
    Private bFirmarServer As Boolean
    Private oMatriculaBAL As CLS_MatriculaBAL
    ''' <summary>
    ''' Gates the lot save, the series update and the report offer that follow signing.
    ''' </summary>
    Private bIsOwner As Boolean
    Public ReportBAL As CLS_ReportBAL
    Private oCicloDeFirmas As CLS_CicloDeFirmasInfo
    ''' <summary>
    ''' Its Serie is passed to oMatriculaBAL.UpdateFol after a successful lot save.
    ''' </summary>
    Private oMatricula As CLS_MatriculaInfo

#Region " Eventos "

    ''' <summary>
    ''' Each pass takes the focused row of Grv_Contenido, appends it to the master grid and deletes
    ''' it from the detail grid. A VB For evaluates its end bound once, so the pass count is the row
    ''' count at entry. For example, 3 rows give 3 passes, each removing one row.
    ''' </summary>
    Private Sub myRefillFolioColumn(root As Object, e As EventArgs)

        Try

            Dim lRowCount As Integer

            If Grv_Contenido.RowCount > 0 Then

                lRowCount = Grv_Contenido.RowCount

                ' Turns off the guard so that handlers checking bEnableEvents ignore the grid
                ' changes made by the bulk move.
                If bEnableEvents Then bEnableEvents = False

                ' The wait form appears only for 30 or more rows; smaller moves run without it.
                If Grv_Contenido.RowCount >= 30 Then
                    If Not SplashScreenManager1.IsSplashFormVisible Then
                        SplashScreenManager1.ShowWaitForm()
                        SplashScreenManager1.SetWaitFormCaption(y.a(182752467))
                    End If
                End If

                For lCurrentRowId As Integer = 0 To Grv_Contenido.RowCount - 1

                    If SplashScreenManager1.IsSplashFormVisible Then
                        ' Shows one-based progress. On the first pass with 40 rows, the values 1
                        ' and 40 are formatted in.
                        SplashScreenManager1.SetWaitFormDescription(String.Format(y.a(182753148), lCurrentRowId + 1, lRowCount))
                    End If

                    Dim lRowIndex As Integer = Grv_Contenido.FocusedRowHandle
                    Dim row As DataRowView = CType(Grv_Contenido.GetRow(lRowIndex), DataRowView)

                    Grv_Contenido_Master.AddNewRow()
                    Dim lFocusedIndexRow As Integer = Grv_Contenido_Master.FocusedRowHandle
                    ' CargaCampos is called again on every pass, so each row is copied using the
                    ' field set current at that moment.
                    Dim gclFields As CLS_Template_Field_Collection = CargaCampos()

                    Dim gcFolio As GridColumn = Grv_Contenido.Columns.ColumnByFieldName(y.a(183251657))
                    If IsNothing(gcFolio) Then
                        gcFolio = Grv_Contenido.Columns.ColumnByFieldName(y.a(183251412))
                    End If

                    If IsNothing(gcFolio) Then
                        gcFolio = Grv_Contenido.Columns.ColumnByFieldName(y.a(183288637))
                    End If

                    ' Any of the three folio columns enables the copy, and the folio value is
                    ' read from whichever of them was found.
                    If Not IsNothing(gcFolio) AndAlso Not IsNothing(gclFields) Then
                        Grv_Contenido_Master.SetRowCellValue(lFocusedIndexRow, y.a(183251657), row(gcFolio.FieldName))
                        For Each gField As CLS_Template_Fields In gclFields
                            ' Only fields of this one section type are copied, and the field's
                            ' Description is used as the column name in both grids.
                            If CStr(gField.SectionType) = y.a(183307476) Then 'Campos del libro.
                                Grv_Contenido_Master.SetRowCellValue(lFocusedIndexRow, gField.Description, row(gField.Description))
                            End If
                        Next
                    End If

                    ' The new master row is committed before the source row is deleted, and the
                    ' grid is re-sorted so the next pass sees a consistent order.
                    Grv_Contenido_Master.UpdateCurrentRow()
                    Grv_Contenido.DeleteRow(lRowIndex)
                    Call SortColumnsById(0)

                Next

                Grv_Contenido_Master.BestFitColumns()

                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.CloseWaitForm()
                End If

                ' Events are re-enabled only inside the non-empty branch, matching the place where
                ' they were turned off.
                bEnableEvents = True

            End If

        Catch ex As Exception
            ' On failure the wait form is closed and events are re-enabled so the form is not left
            ' blocked.
            MessageBox.Show(ex.Message, y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Information)
            If SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.CloseWaitForm()
            End If
            bEnableEvents = True
        End Try
    End Sub

#End Region

#Region " Funciones de impresión "

    Private Sub Sign_Click(root As Object, e As ItemClickEventArgs)

        ' Ignores clicks while another guarded operation is running, which prevents re-entrant
        ' signing.
        If Not bEnableEvents Then Exit Sub

        bEnableEvents = False

        Try
            SetProgramMessage(y.a(183442318))

            ' A missing signature cycle, or one whose Id is not positive, skips signing and shows
            ' a message with the Id, or an empty string when the cycle is Nothing.
            If oCicloDeFirmas IsNot Nothing AndAlso oCicloDeFirmas.Id > 0 Then

                If Grv_Contenido.RowCount > 0 Then

                    Dim arrayFoliosLibroActivos As Integer()
                    ' ReDim takes the upper bound, so 5 rows give indices 0 through 4.
                    ReDim arrayFoliosLibroActivos(Grv_Contenido.RowCount - 1)

                    SetProgramMessage(y.a(183442269))

                    For i As Integer = 0 To Grv_Contenido.RowCount - 1

                        ' The folio cell is converted to Integer. An empty or non-numeric cell
                        ' throws here and is reported by the outer Catch.
                        arrayFoliosLibroActivos(i) = CType(Grv_Contenido.GetRowCellValue(i, y.a(183251657)), Integer)

                    Next

                    If arrayFoliosLibroActivos.Length > 0 Then

                        ' Receives every folio still present in the detail grid, with 0 passed as
                        ' the third argument.
                        FirmarDocumento(oCicloDeFirmas, arrayFoliosLibroActivos, 0)

                        If bIsOwner Then

                            SetProgramMessage(y.a(182752557))
                            ' A failed lot save is turned into an exception so that the series
                            ' update and the success message are skipped.
                            If Not SaveLote() Then
                                Throw New Exception(y.a(182752517))
                            End If

                            SetProgramMessage(y.a(182752627))
                            oMatriculaBAL.UpdateFol(oMatricula.Serie)

                            MessageBox.Show(y.a(183441434), y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Information)

                            ' A report is offered only when the cycle names a positive report id.
                            If Not IsDBNull(oCicloDeFirmas.ReporteLotes) AndAlso oCicloDeFirmas.ReporteLotes > 0 Then

                                If MessageBox.Show(y.a(182752584), y.a(183250218), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                                    Dim oReport As CLS_ReportInfo = ReportBAL.GetReport(oCicloDeFirmas.ReporteLotes)
                                    Dim oVariables As List(Of CLS_ReportQuestionInfo) = ReportBAL.GetReportVariables(oCicloDeFirmas.ReporteLotes)

                                    Dim Report As New CLS_Report
                                    Dim arrParametros As New ArrayList

                                    If Not String.IsNullOrWhiteSpace(Txt_Titulo.Text) Then

                                        ' The report runs only with a non-blank title and exactly
                                        ' one report variable, and the title is its sole
                                        ' parameter. Any other case, or a report failure, shows
                                        ' the same message.
                                        If oVariables IsNot Nothing AndAlso oVariables.Count = 1 Then

                                            arrParametros.Add(Txt_Titulo.Text)

                                            Try
                                                Report.PerformReport(oReport.Id, arrParametros, 0)
                                            Catch
                                                MessageBox.Show(y.a(182752693), y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Information)
                                            End Try

                                        Else
                                            MessageBox.Show(y.a(182752693), y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If

                                    Else
                                        MessageBox.Show(y.a(182752693), y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    End If

                                End If

                            End If

                        End If

                    Else
                        Throw New Exception(y.a(182752760))
                    End If

                End If

            Else
                MessageBox.Show(String.Format(y.a(183441579), If(oCicloDeFirmas IsNot Nothing, oCicloDeFirmas.Id.ToString(), String.Empty)), y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format(y.a(182749744), ex.Message))
        Finally
            ' Runs on every path: it clears the status text, restores the cursor and re-enables
            ' events before the optional self-close.
            SetProgramMessage(String.Empty)
            Me.Cursor = Cursors.Default
            bEnableEvents = True
            If bFirmarServer Then
                Me.Dispose()
                Me.Close()
            End If
        End Try

    End Sub

    Private Sub PrintPreview_Click(root As Object, e As ItemClickEventArgs)

        If Not bEnableEvents Then Exit Sub

        bEnableEvents = False
        ' The wait cursor is set before the row check, so it is restored in Finally even when
        ' there is nothing to preview.
        Me.Cursor = Cursors.WaitCursor

        Try

            ' With an empty grid the handler does nothing, apart from resetting the status and
            ' cursor.
            If Grv_Contenido.RowCount > 0 Then
                SetProgramMessage(y.a(183400311))
                Me.Grc_Contenido.ShowPrintPreview()
            End If

        Catch ex As Exception

            MessageBox.Show(String.Format(y.a(183441955), ex.Message))

        Finally
            Me.SetProgramMessage(String.Empty)
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub ExportToXls_Click(root As Object, e As ItemClickEventArgs)

        If Not bEnableEvents Then Exit Sub

        Try

            ' Unlike the preview, the guard and wait cursor are set only when there are rows to
            ' export. Finally still resets them either way.
            If Grv_Contenido.RowCount > 0 Then

                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                SetProgramMessage(y.a(183444873))
                CLS_Excel.ExportAndOpenExcelFile(Grc_Contenido)

            End If

        Catch ex As Exception

            MessageBox.Show(String.Format(y.a(183444977), ex.Message))

        Finally
            Me.SetProgramMessage(String.Empty)
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try

    End Sub

    Private Sub MoveToFind_Click(root As Object, e As ItemClickEventArgs)

        ' The master grid's find-panel state decides the toggle, and both grids are set together
        ' so they stay in step.
        If Grv_Contenido_Master.IsFindPanelVisible Then
            Grv_Contenido_Master.OptionsFind.AlwaysVisible = False
            Grv_Contenido.OptionsFind.AlwaysVisible = False
        Else
            Grv_Contenido_Master.OptionsFind.AlwaysVisible = True
            Grv_Contenido.OptionsFind.AlwaysVisible = True
        End If

    End Sub

#End Region

End Class
