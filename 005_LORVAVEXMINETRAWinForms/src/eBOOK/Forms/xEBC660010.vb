' Lists tree-structure configuration records in a DevExpress grid, and from the toolbar it opens
' child dialogs for the focused record, deletes it, prints the grid, exports it or starts a
' process on it. The records are loaded on the first activation through a CLS_BookTreeStructCfg
' instance kept in a field. The handlers that reload or delete go through that same instance, so
' they depend on activation having run first. Every toolbar handler except the find button is
' gated by the shared bEnableEvents flag. Each one clears the flag on entry and restores it in
' Finally, so a click that arrives while another handler is running is ignored.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Namespace eBook.Forms
Partial Public Class xEBC660010
#Region "Variables"
    ''' <summary>
    ''' Created in the Activated handler and reused by the other handlers for FindBy and Delete
    ''' calls.
    ''' </summary>
    Private oCLS_BookTreeStructCfg As CLS_BookTreeStructCfg

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Activated fires every time the form regains focus, so bStart limits the loading below to the
    ''' first activation.
    ''' </summary>
    Private Sub xEBC660010_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        'Si es la primera ejecución del programa
        If bStart Then
            ' bStart is cleared before bEnableEvents is checked. If the first activation arrives
            ' while events are disabled, the one-time load is used up and the grid is not filled.
            bStart = False
            'Evento controlado
            If bEnableEvents Then
                bEnableEvents = False
                'Cursor de progreso
                Cursor = Cursors.WaitCursor
                Try
                    'Encabezado del formulario.
                    Me.Text = GetFormCaption()
                    'Caption
                    FormNameBarStaticItem.Caption = Me.Name
                    ' The find panel is opened at start-up, and FindBarButtonItem can reopen it
                    ' later.
                    TreeStructCfgGridView.ShowFindPanel()
                    SetProgramMessage(My.Resources.eBookGeneralResMx.smCarganding)
                    'Initialize the objects
                    Me.oCLS_BookTreeStructCfg = New CLS_BookTreeStructCfg()
                    ' FindBy receives a freshly constructed criteria object with none of its
                    ' properties set, and its result becomes the grid's data source.
                    TreeStructCfgGridControl.DataSource = oCLS_BookTreeStructCfg.FindBy(New CLS_BookTreeStructCfgInfo())
                Catch ex As Exception
                    ' The resource text is formatted with the exception message, written to the
                    ' event log under the product name and event id from resources, and then shown
                    ' to the user.
                    Dim LoadMsg As String = String.Format(My.Resources.eBookGeneralResMx.msmErrorLoad, ex.Message)
                    CLS_EventLog.WriteToEventLog(LoadMsg, My.Resources.eBookGeneralResMx.smProductName, EventLogEntryType.Error, My.Resources.eBookGeneralResMx.smEventID)
                    MessageBox.Show(LoadMsg)
                Finally
                    ' Finally runs after both success and failure, so the status text, the event
                    ' guard and the cursor are always reset.
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens xEBC650010 modally and reloads the grid only when it closes with OK and exposes a
    ''' TreeCfg whose Id is positive.
    ''' </summary>
    Private Sub BarButtonItem1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        'Si la ejecución de eventos está habilitada
        If bEnableEvents Then
            'Activa la bandera
            bEnableEvents = False
            'Indica el cursor de ejecución del sistema
            Cursor = Cursors.WaitCursor
            Try
                ' Using disposes the dialog once ShowDialog returns, after its TreeCfg has been
                ' read.
                Using frm As New xEBC650010
                    If frm.ShowDialog() = DialogResult.OK Then
                        ' AndAlso keeps Id from being read when TreeCfg is Nothing. For example,
                        ' OK with Id 0 leaves the grid as it was.
                        If frm.TreeCfg Is Nothing = False AndAlso frm.TreeCfg.Id > 0 Then
                            'Obtiene la configuración del menu
                            TreeStructCfgGridControl.DataSource = oCLS_BookTreeStructCfg.FindBy(New CLS_BookTreeStructCfgInfo())
                            ' The grid is redrawn after the new data source is assigned so the
                            ' reloaded rows appear.
                            TreeStructCfgGridControl.RefreshDataSource()
                        End If
                    End If
                End Using
            Catch ex As Exception
                Dim Msg As String = String.Format(My.Resources.eBookGeneralResMx.msmProcError, ex.Message)
                CLS_EventLog.WriteToEventLog(Msg, My.Resources.eBookGeneralResMx.smProductName, EventLogEntryType.Error, My.Resources.eBookGeneralResMx.smEventID)
                MessageBox.Show(Msg)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reads the Id cell of the focused row, fetches that record again and picks a dialog by
    ''' BookCategoryId. For example, Id 12 with BookCategoryId 3 opens xEBD110010, while
    ''' BookCategoryId 0 opens xEBC670010. Neither path reloads the grid afterwards.
    ''' </summary>
    Private Sub OpenCfgBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles OpenCfgBarButtonItem.ItemClick
        'Si la ejecución de eventos está habilitada
        If bEnableEvents Then
            'Activa la bandera
            bEnableEvents = False
            Try
                'Obtiene el nodo seleccionado
                If TreeStructCfgGridView.GetFocusedRow Is Nothing = False Then
                    'Obtiene la estructura del árbol
                    Dim oRetCLS_BookTreeStructCfgInfo As New CLS_BookTreeStructCfgInfo
                    ' A separate local business object is used here instead of the form's field.
                    Dim odCLS_BookTreeStructCfg As New CLS_BookTreeStructCfg
                    ' The column is looked up by the name stored in the smId resource. A value
                    ' CInt cannot convert throws and is handled by the Catch below, and an Id of 0
                    ' or less skips both dialogs.
                    Dim RepCfgId As Integer = CInt(TreeStructCfgGridView.GetFocusedRowCellValue(My.Resources.eBookGeneralResMx.smId))
                    'Valida el Identificador de la configuración
                    If RepCfgId > 0 Then
                        ' The record passed on is the one GetEntityObject returns for the Id, not
                        ' the grid's row object.
                        oRetCLS_BookTreeStructCfgInfo = odCLS_BookTreeStructCfg.GetEntityObject(RepCfgId)
                        If oRetCLS_BookTreeStructCfgInfo.BookCategoryId > 0 Then
                            ' A positive BookCategoryId sends the record to xEBD110010 through its
                            ' TreeConfg property.
                            Using frm As xEBD110010 = New xEBD110010
                                frm.TreeConfg = oRetCLS_BookTreeStructCfgInfo
                                frm.ShowDialog()
                            End Using
                        Else
                            'si es configuracion de reporte
                            If TreeStructCfgGridView.RowCount > 0 Then
                                If TreeStructCfgGridView.GetFocusedRow Is Nothing = False Then
                                    ' Any other category value sends the same record to xEBC670010
                                    ' through TreeStructCfg.
                                    Using frm As New xEBC670010
                                        frm.TreeStructCfg = oRetCLS_BookTreeStructCfgInfo
                                        frm.ShowDialog()
                                    End Using
                                End If
                            End If

                        End If
                    End If
                End If
            Catch ex As Exception
                ' Failures here are reported with the msmErrorCheck text, which the other handlers
                ' do not use.
                Dim Msg As String = String.Format(My.Resources.eBookGeneralResMx.msmErrorCheck, ex.Message)
                CLS_EventLog.WriteToEventLog(Msg, My.Resources.eBookGeneralResMx.smProductName, EventLogEntryType.Error, My.Resources.eBookGeneralResMx.smEventID)
                MessageBox.Show(Msg)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Hands the grid's focused row object itself to xEBC680010 and reloads the grid from the
    ''' database when the dialog returns OK.
    ''' </summary>
    Private Sub EditCfgBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditCfgBarButtonItem.ItemClick
        'Si la ejecución de eventos está habilitada
        If bEnableEvents Then
            'Activa la bandera
            bEnableEvents = False
            'Indica el cursor de ejecución del sistema
            Cursor = Cursors.WaitCursor
            Try
                ' Nothing happens unless a data source is bound, it has at least one row and a row
                ' has focus.
                If TreeStructCfgGridControl.DataSource Is Nothing = False Then
                    If TreeStructCfgGridView.RowCount > 0 Then
                        If TreeStructCfgGridView.GetFocusedRow Is Nothing = False Then
                            Using frm As New xEBC680010
                                ' CType throws InvalidCastException if the focused row is not a
                                ' CLS_BookTreeStructCfgInfo, and that exception is caught below.
                                frm.TreeCfg = CType(TreeStructCfgGridView.GetFocusedRow, CLS_BookTreeStructCfgInfo)
                                If frm.ShowDialog() = DialogResult.OK Then
                                    'Obtiene la configuración del menu
                                    TreeStructCfgGridControl.DataSource = oCLS_BookTreeStructCfg.FindBy(New CLS_BookTreeStructCfgInfo())
                                    TreeStructCfgGridControl.RefreshDataSource()
                                End If
                            End Using
                        End If
                    End If
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format(My.Resources.eBookGeneralResMx.msmProcError, ex.Message)
                CLS_EventLog.WriteToEventLog(Msg, My.Resources.eBookGeneralResMx.smProductName, EventLogEntryType.Error, My.Resources.eBookGeneralResMx.smEventID)
                MessageBox.Show(Msg)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation using the record's Title, deletes it by Id, reloads the grid and
    ''' reports success. Errors are only shown, not logged.
    ''' </summary>
    Private Sub DeleteBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        'Evita ejecución de eventos
        If bEnableEvents Then
            bEnableEvents = False
            Try
                'Declara el objeto que almacena la entidad
                Dim oBookTreeStructCfgInfo As CLS_BookTreeStructCfgInfo = CType(TreeStructCfgGridView.GetFocusedRow, CLS_BookTreeStructCfgInfo)
                If oBookTreeStructCfgInfo Is Nothing = False Then
                    ' Answering No leaves both the data and the grid untouched.
                    If MessageBox.Show(String.Format(My.Resources.eBookGeneralResMx.msmConfirmDelete, oBookTreeStructCfgInfo.Title), My.Resources.eBookGeneralResMx.smCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        'Elimina la entidad
                        SetProgramMessage(My.Resources.eBookGeneralResMx.smDeletting)
                        ' The delete must finish before the reload so the grid no longer shows the
                        ' removed row.
                        oCLS_BookTreeStructCfg.Delete(oBookTreeStructCfgInfo.Id)
                        TreeStructCfgGridControl.DataSource = oCLS_BookTreeStructCfg.FindBy(New CLS_BookTreeStructCfgInfo())
                        'Refrescar el grid
                        TreeStructCfgGridControl.RefreshDataSource()
                        ' The success message appears only after the reload, so a reload failure
                        ' skips it and goes to the Catch.
                        MessageBox.Show(My.Resources.eBookGeneralResMx.msmRegisterDeleted, My.Resources.eBookGeneralResMx.smRegisterDeleted, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                'Elimina el mensaje del programa
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the grid's own print preview while the status bar displays the exporting text.
    ''' </summary>
    Private Sub PrintPreviewBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        'Evita ejecución de eventos
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage(My.Resources.eBookGeneralResMx.smExporting)
                TreeStructCfgGridControl.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                'Elimina el mensaje del programa
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The grid control itself, with its current columns and rows, is passed to
    ''' CLS_Excel.ExportAndOpenExcelFile.
    ''' </summary>
    Private Sub ExportExcelBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        'Evita ejecución de eventos
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage(My.Resources.eBookGeneralResMx.smExporting)
                CLS_Excel.ExportAndOpenExcelFile(TreeStructCfgGridControl)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                'Elimina el mensaje del programa
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Opens xEBC750010 with a CLS_ButtonInfo built from the focused record's Id plus fixed program
    ''' and section names. Without a focused row it shows a message instead.
    ''' </summary>
    Private Sub ProcessBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ProcessBarButtonItem.ItemClick
        Dim oBookTreeStructCfgInfo As CLS_BookTreeStructCfgInfo
        'Evita ejecución de eventos
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage(My.Resources.eBookGeneralResMx.smLoading)
                oBookTreeStructCfgInfo = CType(TreeStructCfgGridView.GetFocusedRow, CLS_BookTreeStructCfgInfo)
                If oBookTreeStructCfgInfo Is Nothing = False Then
                    ' Enum ToString yields the member name, so ProgramName becomes "eBookC660" and
                    ' ProgramSectionName becomes "CONANDA".
                    Using frmReportEntry2 As New xEBC750010() With {
                        .ProcessInfo = New CLS_ButtonInfo() With {
                            .IdConfiguracion = oBookTreeStructCfgInfo.Id,
                            .ProgramName = CLS_ButtonInfo.eProgramName.eBookC660.ToString(),
                            .ProgramSectionName = CLS_ButtonInfo.eSectionProgramName.CONANDA.ToString()
                        }
                    }
                        ' Passing Me makes this form the owner of the modal dialog.
                        frmReportEntry2.ShowDialog(Me)
                    End Using
                Else
                    ' Shown when no row has focus.
                    MessageBox.Show(My.Resources.eBookGeneralResMx.smConsoweltOption)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' This handler is not gated by bEnableEvents, so it responds even while another handler is
    ''' running.
    ''' </summary>
    Private Sub FindBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FindBarButtonItem.ItemClick
        TreeStructCfgGridView.ShowFindPanel()
    End Sub

End Class
End Namespace
