' Shows integrator configuration records from CLS_IntegradorConfigBAL.GetSimpleReport in a
' DevExpress grid, and bar items act on the colId value of the focused row. Most handlers share
' the bEnableEvents flag as a re-entry guard: they clear it and show a wait cursor before working,
' and restore both in Finally. Child dialogs receive the focused id, and sometimes the entity
' loaded from the business layer. When a dialog returns OK, LoadGrid rebinds the whole grid. Each
' handler is wired by its Handles clause rather than its method name, so several run for items
' whose names differ from their own.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.eBOOK


Namespace eBook.Forms
Partial Public Class xEBC820010

    ''' <summary>
    ''' Handles Activated rather than Load, so it fires every time the form gains focus. bStart
    ''' limits the body to the first activation, and bEnableEvents stays cleared while the grid
    ''' loads so other handlers ignore clicks.
    ''' </summary>
    Private Sub xEBC820010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                ' The title comes from GetModuleName, while the status bar caption shows the
                ' form's design name.
                Me.Text = GetModuleName()
                Me.FormNameBarStaticItem.Caption = Me.Name
                GridView_Seguimiento.ShowFindPanel()
                Try
                    LoadGrid()
                Catch Ex As Exception
                    ' A failed load leaves the form open but disables the bar items that act on
                    ' records, so they cannot run against an unloaded grid.
                    MessageBox.Show(String.Format("Error: {0}", Ex.Message), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.CreateSimpleReportBarButtonItem.Enabled = False
                    Me.ExportarBarButtonItem.Enabled = False
                    Me.xbiExecProgram.Enabled = False
                    Me.EliminarBarButtonItem.Enabled = False
                    Me.EditarBarButtonItem.Enabled = False
                    Me.DuplicarBarButtonItem1.Enabled = False
                    Me.plantillas_email.Enabled = False
                Finally
                    ' Finally runs whether loading succeeds or throws, so the guard flag and
                    ' cursor are always restored.
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs for btn_RefreshGrid and opens the print preview of GridControl_Generales; it does not
    ''' reload data. The guard, wait cursor and Finally restore here are the pattern most handlers
    ''' below follow.
    ''' </summary>
    Private Sub PrintBarButtonItem1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_RefreshGrid.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage(MSG_PER002)
                Me.GridControl_Generales.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for List_ConfigBarButtonItem. It hands the whole grid control to
    ''' CLS_Excel.ExportAndOpenExcelFile, and any exception from the helper surfaces as a message
    ''' box.
    ''' </summary>
    Private Sub ExportarBarButtonItem1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles List_ConfigBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Exportando")
                LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.GridControl_Generales)
            Catch ex As Exception
                MessageBox.Show(String.Format("Error exportando a EXCEL: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' FORM xEBC870011
    ''' </summary>
    Private Sub NuevoBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CreateSimpleReportBarButtonItem.ItemClick
        ' Runs for CreateSimpleReportBarButtonItem. Unlike the edit handlers, it opens xEBC870011
        ' with no id or entity set, and it reloads the grid only when the dialog returns OK, so
        ' cancelling changes nothing here.
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Using ofrm As New xEBC870011
                    If ofrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Me.LoadGrid()
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("Error creando el detalle: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Runs for ExportarBarButtonItem. Its body matches btn_EditarConfiguracion_ItemClick (B_Open),
    ''' so a change to the edit flow has to be made in both.
    ''' </summary>
    Private Sub EditarSeguimientoBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportarBarButtonItem.ItemClick

        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try

                ' A row must exist and be focused before colId is read; otherwise a notice is
                ' shown and no dialog opens.
                If Me.GridView_Seguimiento.RowCount > 0 AndAlso Me.GridView_Seguimiento.GetFocusedRow IsNot Nothing Then
                    Dim idConfiguracion As Integer = Me.GridView_Seguimiento.GetFocusedRowCellValue(Me.colId)

                    ' The stored entity is fetched before the dialog opens and passed along with
                    ' its id, so the dialog starts from the saved record.
                    Dim AdditionalConfigBook As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL().GetEntityObject(idConfiguracion)

                    Using ofrm As New xEBC870011

                        ofrm.idConfiguracion = idConfiguracion
                        ofrm.AdditionalConfigBook = AdditionalConfigBook

                        If ofrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Me.LoadGrid()
                        End If
                    End Using
                Else
                    MessageBox.Show("No has seleccionado ningún registro", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error abriendo el detalle: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' FORM xEBC830010
    ''' </summary>
    Private Sub AsignarCargosBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EliminarBarButtonItem.ItemClick
        ' Runs for EliminarBarButtonItem but deletes nothing. It opens xEBC830010 with the focused
        ' id and reloads the grid if that dialog returns OK.
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If Me.GridView_Seguimiento.RowCount > 0 AndAlso Me.GridView_Seguimiento.GetFocusedRow IsNot Nothing Then
                    Dim idConfiguracion As Integer = Me.GridView_Seguimiento.GetFocusedRowCellValue(Me.colId)
                    Using ofrm As New xEBC830010
                        ofrm.idConfiguracion = idConfiguracion
                        If ofrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Me.LoadGrid()
                        End If
                    End Using
                Else
                    MessageBox.Show("No has seleccionado ningún registro", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error abriendo el detalle: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for xbiExecProgram and carries out deletion: confirm, reload the entity by id, mark it,
    ''' save, then refresh the grid.
    ''' </summary>
    Private Sub EliminarBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles xbiExecProgram.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If Me.GridView_Seguimiento.RowCount > 0 AndAlso Me.GridView_Seguimiento.GetFocusedRow IsNot Nothing Then
                    Dim idConfiguracion As Integer = Me.GridView_Seguimiento.GetFocusedRowCellValue(Me.colId)
                    If MessageBox.Show(String.Format("¿Desea eliminar la configuración seleccionada ? Id: {0}", idConfiguracion), "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim bal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL
                        Dim objConfigBook = bal.GetEntityObject(idConfiguracion)
                        ' A missing entity or a non-positive id gets a message instead of a save,
                        ' so an already marked record is not flipped back to positive.
                        If objConfigBook IsNot Nothing AndAlso objConfigBook.Id > 0 Then
                            ' Deletion is a sign flip saved through the business layer, not a
                            ' removal: id 15 is stored as -15.
                            objConfigBook.Id = objConfigBook.Id * -1
                            bal.Save(objConfigBook)
                            MessageBox.Show("La configuración ha sido marcada como eliminada", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            LoadGrid()
                            ' Leaving from inside Try still runs Finally, so the flag and cursor
                            ' are restored after a successful delete.
                            Exit Sub
                        Else
                            MessageBox.Show("El registro no contiene un identificador válido")
                        End If
                    End If
                Else
                    MessageBox.Show("No has seleccionado ningún registro", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Ocurrió un error eliminando el detalle: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reuses the plantillas_email click, so a double-click opens the same xEBC860010 window for
    ''' the focused row.
    ''' </summary>
    Private Sub GridView_Seguimiento_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView_Seguimiento.DoubleClick
        Me.plantillas_email.PerformClick()
    End Sub

    Private Sub btn_RefreshGrid_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles plantillas_email.ItemClick
        Try
            ' Runs for plantillas_email and for row double-clicks, without the bEnableEvents
            ' guard. An id of 0 or less counts as no selection, in place of the row checks the
            ' other handlers use.
            Dim idIntegrador As Integer = Me.GridView_Seguimiento.GetFocusedRowCellValue(colId)
            If idIntegrador > 0 Then
                Dim winf As New xEBC860010
                With winf
                    ' The embedded control receives the id first. ColumnAutoWidth is turned off on
                    ' both views so that BestFitColumns sizes columns to their content instead of
                    ' stretching them to the view width.
                    .CtrL_SeguimientoEmpresas1.idConfigIntegrador = idIntegrador
                    .CtrL_SeguimientoEmpresas1.ClientGridView.OptionsView.ColumnAutoWidth = False
                    .CtrL_SeguimientoEmpresas1.ClientGridView.BestFitColumns()
                    .CtrL_SeguimientoEmpresas1.XtraSchedulerView.OptionsView.ColumnAutoWidth = False
                    .CtrL_SeguimientoEmpresas1.XtraSchedulerView.BestFitColumns()
                    ' When the parent form is set, the window opens as a modeless MDI child and is
                    ' left open, not disposed here. Without a parent it is shown modally and
                    ' disposed once it closes.
                    If Not ParentForm Is Nothing Then
                        winf.MdiParent = Me.ParentForm
                        winf.Show()
                    Else
                        winf.ShowDialog()
                        winf.Dispose()
                    End If
                    ' The With block keeps its own reference to the form, so clearing winf only
                    ' drops the local variable.
                    winf = Nothing
                End With
            Else
                MessageBox.Show("No has seleccionado ningún registro", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message))
        End Try
    End Sub

    Private Sub xbiExecProgram_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditarBarButtonItem.ItemClick
        ' Runs for EditarBarButtonItem, without the guard, a row check or a Try. The focused id
        ' goes to CLS_Process.OpenOptionProcesses together with the xEB_C82_0002 enum member's
        ' name as text and this form.
        Dim idConfigIntegrador As Integer = Me.GridView_Seguimiento.GetFocusedRowCellValue(colId)
        Call New CLS_Process().OpenOptionProcesses(CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo.eProgramName.xEB_C82_0002.ToString(), String.Empty, idConfigIntegrador, Me, Nothing, True)
    End Sub

    Private Sub btn_EditarConfiguracion_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles B_Open.ItemClick
        ' Runs for B_Open and repeats the edit flow used for ExportarBarButtonItem: load the
        ' entity, open xEBC870011 with it, and reload on OK.
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If Me.GridView_Seguimiento.RowCount > 0 AndAlso Me.GridView_Seguimiento.GetFocusedRow IsNot Nothing Then
                    Dim idConfiguracion As Integer = Me.GridView_Seguimiento.GetFocusedRowCellValue(Me.colId)

                    Dim AdditionalConfigBook As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL().GetEntityObject(idConfiguracion)

                    Using ofrm As New xEBC870011

                        ofrm.idConfiguracion = idConfiguracion
                        ofrm.AdditionalConfigBook = AdditionalConfigBook

                        If ofrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Me.LoadGrid()
                        End If
                    End Using
                Else
                    MessageBox.Show("No has seleccionado ningún registro", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error abriendo el detalle: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub btn_conceptos_Ejecutables_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DuplicarBarButtonItem1.ItemClick
        ' Runs for DuplicarBarButtonItem1. The focused id is wrapped in a new
        ' CLS_SubConjuntosIntegradorInfo, with only IntegradorId set, and xEBC880010 receives that
        ' object rather than the bare id.
        Dim FocusedIntegrador As Integer = Me.GridView_Seguimiento.GetFocusedRowCellValue(colId)
        Dim objCet As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubConjuntosIntegradorInfo
        objCet.IntegradorId = FocusedIntegrador

        Try
            If FocusedIntegrador > 0 Then
                Dim winf As New xEBC880010
                winf.SubConjuntosIntegradorInfo = objCet
                ' Same choice as the plantillas_email handler: a modeless MDI child when a parent
                ' exists, otherwise modal and disposed.
                If Not ParentForm Is Nothing Then
                    winf.MdiParent = Me.ParentForm
                    winf.Show()
                Else
                    winf.ShowDialog()
                    winf.Dispose()
                End If
                winf = Nothing
            Else
                MessageBox.Show("No has seleccionado ningún registro", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message))
        End Try
    End Sub


    ''' <summary>
    ''' Runs for btn_Escaner and only reopens the find panel that the first activation already
    ''' showed.
    ''' </summary>
    Private Sub BuscarBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Escaner.ItemClick
        Me.GridView_Seguimiento.ShowFindPanel()
    End Sub

    ''' <summary>
    ''' Each refresh path in this form ends here: every dialog that returns OK, the delete flow and
    ''' the first activation. The grid's DataSource is replaced with a fresh GetSimpleReport result
    ''' rather than having rows updated in place.
    ''' </summary>
    Private Sub LoadGrid()
        Dim bal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL
        Me.GridControl_Generales.DataSource = bal.GetSimpleReport()
    End Sub

    Private Sub Btn_Emails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles P_schedulerEmails.ItemClick

        ' Only a focused row is required. ProgramSec receives the member name "IntegradorConfig"
        ' from MailTypes as text and IdSec receives the row id; the grid is not reloaded after the
        ' modal dialog closes.
        If Me.GridView_Seguimiento.GetFocusedRow IsNot Nothing Then
            Using frm As New xEBC570011
                frm.ProgramSec = [Enum].GetName(GetType(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_EmailTemplateInfo.MailTypes), CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_EmailTemplateInfo.MailTypes.IntegradorConfig)
                frm.IdSec = Me.GridView_Seguimiento.GetFocusedRowCellValue(colId)
                frm.ShowDialog()
            End Using
        End If
    End Sub


End Class
End Namespace
