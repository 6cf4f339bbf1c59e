' Lists integrator configuration records in a grid and lets the user create, edit, delete,
' preview, export and open a detail viewer for them. The grid is filled on the form's first
' activation and reloaded through TraerInfo after every dialog that returns OK and after each
' delete. Create and edit both go through the xEBC870020 dialog. Nearly every toolbar handler
' shares the bEnableEvents flag as a re-entry guard: it is cleared on entry and restored in
' Finally, so a failure cannot leave the form unresponsive. Permissions are fetched once, on first
' use, and decide whether preview and export are enabled.
Option Strict On
Option Explicit On

Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.Common.CtrlCommon
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks


Namespace eBOOK.Forms
Public Class xEBC820020

    ''' <summary>
    ''' Backing field for Permissions. It is Nothing until the property getter first runs, and the
    ''' getter then fills it and keeps it.
    ''' </summary>
    Private Permisos As CLS_PERMISOS

#Region "Load Info"

    Private Sub xEBC820020_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' bStart makes this run once, so the grid is not reloaded each time the form regains
        ' focus.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                'Message
                Me.Text = "Configuración Integrador"
                ' The status bar caption shows the form's Name.
                Me.FormNameBarStaticItem.Caption = Me.Name
                'Datasource
                Me.grdViewLista.ShowFindPanel()
                Try
                    ' Permissions are checked before data is loaded. If either step throws, the
                    ' Catch below disables the action items, so the user cannot act on a grid that
                    ' failed to load.
                    Me.ValidPermisosGenerales()
                    Me.TraerInfo()
                Catch ex As Exception
                    MessageBox.Show(String.Format("Ocurrió un error al cargar la información: {0}", ex.Message), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' These items stay disabled for the life of the form, because the load path
                    ' runs only once.
                    Me.ru3NuevoItem.Enabled = False
                    Me.ru3EditarItem.Enabled = False
                    Me.rub_Cancelar.Enabled = False
                    Me.ExcelItem.Enabled = False
                    Me.SaveLayoutItem.Enabled = False
                    Me.btnFilterClear.Enabled = False
                    Me.AccionesMasivasBarButtonItem.Enabled = False
                Finally
                    ' Restoring bEnableEvents here is required: if it stayed False, every handler
                    ' that checks it would silently do nothing.
                    Me.SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub


#End Region

#Region "Actions Main Menu"

    Private Sub btnVistaPreliminar_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrevisualizarBarButtonItem.ItemClick
        ' Same guard as the other handlers: a second click while the preview is being built finds
        ' bEnableEvents False and is ignored.
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                Me.SetProgramMessage("Generando vista preliminar...")
                Me.grdLista.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al generar la vista preliminar: {0}", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub


    Private Sub btnExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ProgramarEnvioBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                Me.SetProgramMessage("Exportando a Excel...")
                ' The export takes whatever the grid currently holds, including any filter the
                ' user applied through the find panel.
                CLS_Excel.ExportAndOpenExcelFile(Me.grdLista)
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al exportar a Excel: {0}", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    Private Sub btnNuevo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ru3NuevoItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                Using _frm As New xEBC870020
                    ' Only an OK result reloads the grid; a cancelled dialog leaves the current
                    ' rows as they are.
                    If _frm.ShowDialog() = DialogResult.OK Then
                        Me.TraerInfo()
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al crear el registro: {0}", ex.Message))
            Finally
                'Info
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ItemGeneralEditar_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ru3EditarItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                ' Both checks are needed. An empty grid can still have no focused row, and reading
                ' m_Id without one would yield no usable Id.
                If Me.grdViewLista.RowCount > 0 AndAlso Me.grdViewLista.GetFocusedRow IsNot Nothing Then
                    Dim Id As Integer = CInt(Me.grdViewLista.GetFocusedRowCellValue(Me.m_Id))
                    Dim _Register As New CLS_IntegratorConfig_BAL
                    ' The record is reloaded from the business layer rather than read from grid
                    ' cells. The dialog receives both the Id and the loaded object.
                    Dim _Obj As CLS_IntegratorConfig_Info = _Register.GetIntegratorConfig(Id)
                    Using _frm As New xEBC870020
                        _frm.idConfiguracion = Id
                        _frm.IntegratorConfigInfo = _Obj
                        If _frm.ShowDialog() = DialogResult.OK Then
                            Me.TraerInfo()
                        End If
                    End Using
                Else
                    MessageBox.Show("Seleccione un registro.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al editar el registro: {0}", ex.Message))
            Finally
                'Info
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    Private Sub btnCancelarOrden_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles rub_Cancelar.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                If Me.grdViewLista.RowCount > 0 AndAlso Me.grdViewLista.GetFocusedRow IsNot Nothing Then
                    Dim idConfiguracion As Integer = CInt(Me.grdViewLista.GetFocusedRowCellValue(Me.m_Id))
                    ' Nothing is deleted unless the user answers Yes; No simply falls through to
                    ' the Finally block.
                    If MessageBox.Show(String.Format("¿Desea eliminar la configuración {0}?", idConfiguracion), "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Dim _Register As New CLS_IntegratorConfig_BAL()
                        Dim _Obj As CLS_IntegratorConfig_Info = _Register.GetIntegratorConfig(idConfiguracion)
                        ' Delete is called with the record's Key, not the grid Id, and only when
                        ' the lookup returned a record whose Id is positive. A missing record
                        ' shows a message and deletes nothing.
                        If _Obj IsNot Nothing AndAlso _Obj.Id > 0 Then
                            _Register.Delete(_Obj.Key)
                            'Info
                            MessageBox.Show("El registro se eliminó correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' Reloading removes the deleted row from the grid.
                            Me.TraerInfo()
                        Else
                            MessageBox.Show("No se encontró el registro.")
                        End If
                    End If
                Else
                    MessageBox.Show("Seleccione un registro.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al eliminar el registro: {0}", ex.Message))
            Finally
                'Info
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try

        End If
    End Sub

    Private Sub ViewLista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewLista.DoubleClick
        ' A double-click goes through the detail button by PerformClick, so both take the same
        ' path. It happens only when ModFunciones.IsRow accepts the view.
        If ModFunciones.IsRow(Me.grdViewLista) Then
            Me.AccionesMasivasBarButtonItem.PerformClick()
        End If
    End Sub


    ''' <summary>
    ''' Unlike the other handlers, this one runs without the bEnableEvents guard and without the
    ''' wait cursor. If the focused cell value comes back as Nothing, CInt turns it into 0 and the
    ''' Else branch shows the selection message.
    ''' </summary>
    Private Sub btnDetalleBoton_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AccionesMasivasBarButtonItem.ItemClick
        Try
            Dim oId As Integer = CInt(Me.grdViewLista.GetFocusedRowCellValue(Me.m_Id))
            If oId > 0 Then
                Dim Visor As New xEBC860020
                With Visor
                    ' The viewer control is told which configuration to show before the form is
                    ' displayed. Auto column width is switched off on both of its views, so
                    ' columns keep their own widths.
                    .CTRL_Integrator1.idConfigIntegrador = oId
                    .CTRL_Integrator1.DataGridView.OptionsView.ColumnAutoWidth = False
                    .CTRL_Integrator1.ViewLista.OptionsView.ColumnAutoWidth = False
                    'se incluyo una verificacion por que si siempre te lo estaba creando
                    'cada vez que mandabas a llamar la pantalla
                    If Not Me.ParentForm Is Nothing Then
                        Visor.MdiParent = Me.ParentForm
                        Visor.Show()
                    Else
                        Visor.ShowDialog()
                        Visor.Dispose()
                    End If
                    ' The With block holds its own reference to the form, so clearing Visor only
                    ' drops the local variable.
                    Visor = Nothing
                End With
            Else
                MessageBox.Show("Seleccione un registro.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al mostrar el detalle: {0}", ex.Message))
        End Try
    End Sub


#End Region

#Region "Helper and validar acciones"

    ''' <summary>
    '''llenar grid principal
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TraerInfo()
        Dim _BAL As New CLS_IntegratorConfig_BAL()
        ' Assigning a new DataSource replaces the grid's rows with the current result of
        ' GetSimpleReport.
        Me.grdLista.DataSource = _BAL.GetSimpleReport()
    End Sub

    Private Sub ValidPermisosGenerales()
        Try
            ' Permission 4 gates the export and preview items. When it is absent, this method
            ' changes nothing, so those items keep their designer state.
            If Permissions.HasPermission(4) Then
                Me.ProgramarEnvioBarButtonItem.Enabled = True
                Me.ProgramarEnvioBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.PrevisualizarBarButtonItem.Enabled = True
                Me.PrevisualizarBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            End If
        Catch ex As Exception
            ' Wrapped and rethrown so that the Activated handler's Catch reports it and disables
            ' the toolbar.
            Throw New Exception(String.Format("Error al verificar los permisos: {0}", ex.Message))
        End Try
    End Sub

#End Region

#Region "Propiedades"

    Public Property Permissions() As LORVAVEX.EVRERA.Classes.CLS_PERMISOS
        Get
            ' Fetched lazily, once, for the logged-in user's login and the code "EBC820020". With
            ' no current user the fetch is skipped.
            If Me.Permisos Is Nothing AndAlso LORVAVEX.EVRERA.[GLOBAL].gUsuario IsNot Nothing Then
                Me.Permisos = LORVAVEX.EVRERA.Classes.CLS_PERMISOS.GetPermissions(LORVAVEX.EVRERA.[GLOBAL].gUsuario.Login, "EBC820020")
            End If

            ' Falls back to an empty CLS_PERMISOS when no user is logged in or the fetch returned
            ' Nothing, so the getter never returns Nothing.
            If Me.Permisos Is Nothing Then
                Me.Permisos = New CLS_PERMISOS
            End If

            Return Me.Permisos
        End Get
        Set(ByVal value As LORVAVEX.EVRERA.Classes.CLS_PERMISOS)
            ' Callers can inject permissions. Assigning Nothing makes the next read fetch them
            ' again.
            Me.Permisos = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Handles RefrescarItem with the same edit flow as ru3EditarItem. It reloads the record, opens
    ''' xEBC870020 with it and refreshes the grid on OK.
    ''' </summary>
    Private Sub EditarConfiguraciónBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefrescarItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                If grdViewLista.RowCount > 0 AndAlso Me.grdViewLista.GetFocusedRow IsNot Nothing Then
                    Dim Id As Integer = CInt(Me.grdViewLista.GetFocusedRowCellValue(Me.m_Id))
                    Dim _Register As New CLS_IntegratorConfig_BAL
                    Dim _Obj As CLS_IntegratorConfig_Info = _Register.GetIntegratorConfig(Id)
                    Using _frm As New xEBC870020
                        _frm.idConfiguracion = Id
                        _frm.IntegratorConfigInfo = _Obj
                        If _frm.ShowDialog() = DialogResult.OK Then
                            Me.TraerInfo()
                        End If
                    End Using
                Else
                    MessageBox.Show("Seleccione un registro.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al editar la configuración: {0}", ex.Message))
            Finally
                'Info
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    Private Sub EnviarCorreosDirectamenteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EnviarCorreosDirectamenteBarButtonItem.ItemClick
        ' This item only opens the grid's find panel; it sends nothing.
        Me.grdViewLista.ShowFindPanel()
    End Sub

    Private Sub ConfiguracionBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ConfiguracionBarButtonItem.ItemClick
        ' Runs only with a focused row, and without the bEnableEvents guard. Any exception is not
        ' caught here and propagates to the caller.
        If Me.grdViewLista.GetFocusedRow IsNot Nothing Then
            Dim _frm As New xEBC570011()
            Try
                ' ProgramSec receives the enum member's name as a string, not its numeric value,
                ' and IdSec receives the focused row's Id. The Finally disposes the dialog even if
                ' this setup throws.
                _frm.ProgramSec = [Enum].GetName(GetType(CLS_EmailTemplateInfo.MailTypes), CLS_EmailTemplateInfo.MailTypes.TrackeingInformation)
                _frm.IdSec = CInt(Me.grdViewLista.GetFocusedRowCellValue(Me.m_Id))
                _frm.ShowDialog()
            Finally
                _frm.Dispose()
            End Try
        End If
    End Sub

End Class
End Namespace
