' Moves documents between two DevExpress grids on a ribbon form: GridView1, bound to W, is the
' source, and GridView2 is the target. On load the form requires aa to be set. It fills a content
' text from today's date, the signer group's key, aa.NextFol and the user's initials, then tunes
' GridView1's columns and preloads the ids held in ba. The add and remove handlers copy
' Id_CtrlDocto and the designed template fields from the focused source row into a new target row,
' commit it, delete the source row and re-sort. Add-all repeats this for each row under a wait
' form, and each handler shows exceptions in a message box.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Partial Public Class xEBD440010
    Inherits eBookGeneralRibbonForm

    <DebuggerBrowsable(DebuggerBrowsableState.Never)>
    Private y As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Set as the data source of GridControl1 on load, so it supplies the rows of GridView1.
    ''' </summary>
    <DebuggerBrowsable(DebuggerBrowsableState.Never)>
    Private W As System.Data.DataView
    ''' <summary>
    ''' Read only when aa is Nothing, to pick the exception text from its cycle type.
    ''' </summary>
    <DebuggerBrowsable(DebuggerBrowsableState.Never)>
    Private X As CLS_CicloDeFirmasInfo
    ''' <summary>
    ''' Must be set before Load: Serie and NextFol fill the series and next-folio boxes, and NextFol
    ''' also goes into the content text; when it is Nothing, Load raises an error instead.
    ''' </summary>
    <DebuggerBrowsable(DebuggerBrowsableState.Never)>
    Private aa As CLS_MatriculaInfo
    ''' <summary>
    ''' Ids passed to AddDocById on load; an empty array skips preloading and only best-fits both
    ''' grids.
    ''' </summary>
    <DebuggerBrowsable(DebuggerBrowsableState.Never)>
    Private ba As Integer()

    ''' <summary>
    ''' Any exception below, including the deliberate ones raised when aa is missing, stops loading
    ''' at that point and is shown in a message box.
    ''' </summary>
    Private Sub xEBD440010_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.Text = My.Resources.xEBD440010
            Me.FormNameBarStaticItem.Caption = Me.Name


            If Not aa Is Nothing Then
                Me.LookUpSerie.Text = aa.Serie
                Me.txtNextFol.Text = aa.NextFol
            Else
                ' With no aa, the message depends on X: when X is set, the text says whether the
                ' cycle uses a series; otherwise a generic message is thrown.
                If Not Me.X Is Nothing Then
                    Throw New Exception(String.Format(My.Resources.xEBD440010_Exception1, If(X.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.CicloConSerie, My.Resources.xEBD440010_ConSeri, My.Resources.xEBD440010_SinSerie)))
                Else
                    Throw New Exception(My.Resources.xEBD440010_Exception2)
                End If

            End If

            Dim GrupoFirmantesInst As New CLS_GruposFirmantesBAL
            Dim GrupoFirmantesInfoVacio As New CLS_GruposFirmantesInfo
            ' A GrupoFirmanteId of zero or less uses a fresh, empty CLS_GruposFirmantesInfo
            ' instead of a lookup, so its default Clave goes into the text.
            Dim GrupoFirmantesInfo As CLS_GruposFirmantesInfo = If(Me.GrupoFirmanteId <= 0, GrupoFirmantesInfoVacio, GrupoFirmantesInst.GetEntityObject(Me.GrupoFirmanteId))

            ' aa cannot be Nothing here because the Else branch above always throws.
            Me.TextBox13.Text() = String.Format(My.Resources.xEBD440010_ContentDocument, Now.ToShortDateString(), String.Format(My.Resources.xEBD440010_0, GrupoFirmantesInfo.Clave, Me.aa.NextFol), LORVAVEX.EVRERA.[GLOBAL].gUsuario.Iniciales)

            Me.GridView1.ViewCaption = My.Resources.xEBD440010_FindDocuments
            Me.GridView2.ViewCaption = My.Resources.xEBD440010_DocumentosAFirmar
            Me.GridControl1.DataSource = Me.W

            ' Drops whichever column is last in GridView1 after W is bound, so the column removed
            ' depends on the column order of the bound data.
            Me.GridView1.Columns.RemoveAt(Me.GridView1.Columns.Count - 1)
            Me.ConfigRowStyle(Me.GridView1)

            ' Column tuning runs only for a positive m_GrupoFirmanteId; Movimiento and
            ' FechaMovimiento are hidden in both branches, and FechaFirmaContrato only when
            ' GetDigitalizadorActive returns true.
            If m_GrupoFirmanteId > 0 Then
                Dim dUser = (New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL).GetDigitalizadorActive(CicloFirmasInfo.Id, m_GrupoFirmanteId)
                If dUser Then

                    Me.GridView1.Columns("Movimiento").Visible = False
                    Me.GridView1.Columns("FechaMovimiento").Visible = False
                    Me.GridView1.Columns("FechaFirmaContrato").Visible = False

                    If CicloFirmasInfo.ActivarFirmaLote Then
                        ' SelectorGrid is checked for Nothing before use and is hidden whenever
                        ' batch signing is on.
                        If Not Me.GridView1.Columns("SelectorGrid") Is Nothing Then
                            Me.GridView1.Columns("SelectorGrid").Visible = False
                        End If
                    End If

                Else
                    Me.GridView1.Columns("Movimiento").Visible = False
                    Me.GridView1.Columns("FechaMovimiento").Visible = False
                    If CicloFirmasInfo.ActivarFirmaLote Then
                        If Not Me.GridView1.Columns("SelectorGrid") Is Nothing Then
                            Me.GridView1.Columns("SelectorGrid").Visible = False
                        End If
                    End If
                End If

                ConfigColumns(Me.GridView1)
            End If
            Me.InitDataTable()
            Me.PanelControl1.AutoSize = True
            If Me.ba.Length > 0 Then
                ' The wait form appears only for 30 or more ids: 29 ids load without it, while 30
                ' show it with the find-documents caption.
                If (Me.ba.Length >= 30) Then
                    If Not Me.WaitFormInstance.IsSplashFormVisible Then
                        WaitFormInstance.ShowWaitForm()
                        WaitFormInstance.SetWaitFormCaption(My.Resources.xEBD440010_FindDocuments)
                    End If
                End If

                Me.AddDocById(Me.ba)

                ' Closed only if visible, since with fewer than 30 ids it was never shown.
                If WaitFormInstance.IsSplashFormVisible Then
                    WaitFormInstance.CloseWaitForm()
                End If
            Else
                Me.GridView1.BestFitColumns()
                Me.GridView2.BestFitColumns()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)

            ' Closing here keeps a failure inside AddDocById from leaving the wait form on screen.
            If Me.WaitFormInstance.IsSplashFormVisible Then
                Me.WaitFormInstance.CloseWaitForm()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Moves the focused GridView1 row into GridView2; FillView and FillSortIdView get 0 here and 1
    ''' from add-all, and both run before any row is touched.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            If (Me.GridView1.RowCount > 0) Then

                Me.FillView(0)
                Me.FillSortIdView(0)

                Dim iId As Integer = Me.GridView1.FocusedRowHandle
                Dim dr As DataRowView = GridView1.GetRow(iId)
                ' AddNewRow focuses the new row, so the FocusedRowHandle read right after it is
                ' the handle to fill.
                Me.GridView2.AddNewRow()
                Dim iRowHandle As Integer = Me.GridView2.FocusedRowHandle
                Dim oFields = CargaCampos()

                Dim Column As DevExpress.XtraGrid.Columns.GridColumn
                Column = Me.GridView1.Columns.ColumnByFieldName("Id_CtrlDocto")
                ' The value copied comes from whichever of these columns was found.
                If Column Is Nothing Then Column = Me.GridView1.Columns.ColumnByFieldName("DocumentoPadre")
                If Column Is Nothing Then Column = Me.GridView1.Columns.ColumnByFieldName("")
                If (Not Column Is Nothing) AndAlso (Not oFields Is Nothing) Then
                    ' Whichever source column matched, the value is written to the target's
                    ' Id_CtrlDocto column.
                    Me.GridView2.SetRowCellValue(iRowHandle, "Id_CtrlDocto", dr.Item(Column.FieldName))
                    For Each oField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In oFields
                        ' Only Designed_Fields entries are copied, using Description as the column
                        ' name on both sides; a description with no column in the source row makes
                        ' dr.Item throw, and the Catch reports it.
                        If oField.SectionType = "Designed_Fields" Then
                            Me.GridView2.SetRowCellValue(iRowHandle, oField.Description, dr.Item(oField.Description))
                        End If
                    Next
                End If

                ' The new row is committed before the source row is deleted, after every value has
                ' been read from dr.
                Me.GridView2.UpdateCurrentRow()
                Me.GridView1.DeleteRow(iId)
                Me.GridView2.BestFitColumns()

                ' SortColumnsById gets 1 after a move into GridView2 and 0 after a move back into
                ' GridView1.
                Me.SortColumnsById(1)

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Moves every GridView1 row into GridView2 with the same per-row copy as btnAdd_Click.
    ''' </summary>
    Private Sub btnAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If (Me.GridView1.DataRowCount > 0) Then

                Me.FillView(1)
                Me.FillSortIdView(1)

                Dim I As Integer = Me.GridView1.RowCount
                ' bEnableEvents stays off for the whole loop and is set back to True on both the
                ' normal and the exception paths.
                If Me.bEnableEvents Then Me.bEnableEvents = False

                If Me.GridView1.RowCount >= 30 Then
                    If Not Me.WaitFormInstance.IsSplashFormVisible Then
                        WaitFormInstance.ShowWaitForm()
                        WaitFormInstance.SetWaitFormCaption(My.Resources.xEBD440010_FindDocuments)
                    End If
                End If

                ' The loop bound is evaluated once, and each pass takes whichever row is focused
                ' after the previous delete; with 3 rows it runs three times, showing 1, 2 and 3
                ' of 3.
                For K = 0 To Me.GridView1.RowCount - 1
                    If WaitFormInstance.IsSplashFormVisible Then
                        WaitFormInstance.SetWaitFormDescription(String.Format(My.Resources.xEBD440010_Searching_Row, K + 1, I))
                    End If

                    Dim iId As Integer = Me.GridView1.FocusedRowHandle
                    Dim dr As DataRowView = GridView1.GetRow(iId)

                    Me.GridView2.AddNewRow()
                    Dim iRowHandle As Integer = Me.GridView2.FocusedRowHandle
                    ' CargaCampos is called again for every row moved.
                    Dim oFields = CargaCampos()

                    Dim Column As DevExpress.XtraGrid.Columns.GridColumn
                    Column = Me.GridView1.Columns.ColumnByFieldName("Id_CtrlDocto")
                    If Column Is Nothing Then Column = Me.GridView1.Columns.ColumnByFieldName("DocumentoPadre")
                    If Column Is Nothing Then Column = Me.GridView1.Columns.ColumnByFieldName("")
                    If (Not Column Is Nothing) AndAlso (Not oFields Is Nothing) Then
                        Me.GridView2.SetRowCellValue(iRowHandle, "Id_CtrlDocto", dr.Item(Column.FieldName))
                        For Each oField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In oFields
                            If oField.SectionType = "Designed_Fields" Then
                                Me.GridView2.SetRowCellValue(iRowHandle, oField.Description, dr.Item(oField.Description))
                            End If
                        Next
                    End If

                    Me.GridView2.UpdateCurrentRow()
                    Me.GridView1.DeleteRow(iId)
                    Me.SortColumnsById(1)

                Next

                Me.GridView2.BestFitColumns()

            End If

            ' Placed outside the If, so it also runs when there was nothing to move.
            If Me.WaitFormInstance.IsSplashFormVisible Then
                Me.WaitFormInstance.CloseWaitForm()
            End If

            Me.bEnableEvents = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If Me.WaitFormInstance.IsSplashFormVisible Then
                Me.WaitFormInstance.CloseWaitForm()
            End If

            Me.bEnableEvents = True

        End Try
    End Sub

    ''' <summary>
    ''' The reverse of btnAdd_Click: moves the focused GridView2 row back into GridView1, without
    ''' calling FillView or FillSortIdView first.
    ''' </summary>
    Private Sub ButtonEdit1_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If (Me.GridView2.RowCount > 0) Then

                Dim iId As Integer = Me.GridView2.FocusedRowHandle
                Dim dr As DataRowView = GridView2.GetRow(iId)
                Me.GridView1.AddNewRow()
                Dim iRowHandle As Integer = Me.GridView1.FocusedRowHandle
                Dim oFields = CargaCampos()

                Dim Column As DevExpress.XtraGrid.Columns.GridColumn
                Column = Me.GridView2.Columns.ColumnByFieldName("Id_CtrlDocto")
                If Column Is Nothing Then Column = Me.GridView2.Columns.ColumnByFieldName("DocumentoPadre")
                If Column Is Nothing Then Column = Me.GridView2.Columns.ColumnByFieldName("")

                If (Not Column Is Nothing) AndAlso (Not oFields Is Nothing) Then
                    Me.GridView1.SetRowCellValue(iRowHandle, "Id_CtrlDocto", dr.Item(Column.FieldName))
                    For Each oField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In oFields
                        If oField.SectionType = "Designed_Fields" Then
                            Me.GridView1.SetRowCellValue(iRowHandle, oField.Description, dr.Item(oField.Description))
                        End If
                    Next
                End If

                Me.GridView1.UpdateCurrentRow()
                Me.GridView2.DeleteRow(iId)
                Me.GridView1.BestFitColumns()

                Me.SortColumnsById(0)

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Sub
End Class
