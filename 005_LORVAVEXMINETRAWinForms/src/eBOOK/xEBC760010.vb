' Shows task lists in a DevExpress grid and lets the user add, open, delete, export, preview and
' search them. The load handler creates the shared CLS_TaskList object and fills the grid through
' Refresh_Form, which the add, open and delete handlers call again after they change data. Most
' toolbar handlers run only while bEnableEvents is true and clear it while they work, so a second
' click during a dialog or a long operation is ignored. Their Finally blocks restore the flag and
' the status message even after an error. Row-level actions read the grid's focused row and do
' nothing when no row is focused.
#Region " Imports "

Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.Interfaces


#End Region

Namespace eBook
''' -----------------------------------------------------------------------------
''' <summary>
''' Catalogacion
''' </summary>
''' -----------------------------------------------------------------------------
Public Class xEBC760010

#Region " Initialize Components "

    Public Sub New()
        MyBase.New()
        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
        'Agregue cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

#End Region
#Region " Local Variables "
    ''' <summary>
    ''' Business object for task lists, used by Refresh_Form and the delete handler; it stays
    ''' Nothing until the form's first load creates it.
    ''' </summary>
    Private oTaskList As CLS_TaskList
#End Region
#Region " Form Event "
    ''' <summary>
    ''' Load
    ''' </summary>
    Private Sub Event_Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' bStart limits the setup to the first Load. bEnableEvents is cleared so toolbar handlers
        ' ignore clicks until the setup finishes.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = MyBase.Name
                Try
                    dvdPrintView1.ShowFindPanel()
                    ' Must be created before Refresh_Form, which queries it to bind the grid.
                    oTaskList = New CLS_TaskList
                    Refresh_Form()
                Catch ex As Exception
                    MessageBox.Show(String.Format(TranslateMessageByKey(MsgIdKey.CS_Event_Failure), ex.Message))
                Finally
                    ' Runs after success or failure, so the guard, the status text and the cursor
                    ' are reset even if the setup threw.
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
#End Region
#Region " Buttons Event "
    ''' <summary>
    ''' Despite its name this handles DxBtModify. It opens the detail form xEBC770010 for the
    ''' focused task list, passing the id read from the grid column named by the TaskListId enum
    ''' description. The grid is reloaded after the dialog closes whatever its result, unlike in the
    ''' add handler.
    ''' </summary>
    Private Sub Event_DxBtPrintList_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DxBtModify.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If dvdPrintView1.GetFocusedRow() IsNot Nothing Then
                    Using Frm As New xEBC770010
                        Frm.TaskListId = CType(dvdPrintView1.GetFocusedRowCellValue(EnumHelper.GetDescription(TaskListEnum.TaskListId)), Integer)
                        Frm.ShowDialog()
                    End Using
                    Refresh_Form()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(TranslateMessageByKey(MsgIdKey.eBOOK_TaskList_List_Failure), ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the grid replays the DxBtModify click, so it goes through the same guard and
    ''' focused-row check. A double-click with no focused row does nothing.
    ''' </summary>
    Private Sub Event_DxBtViewTaskList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dvdPrintGrid1.DoubleClick
        DxBtModify.PerformClick()
    End Sub

    Private Sub Event_DxBtAdd_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DxBtAdd.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Using Frm As New xEBC770010
                    ' Reloads only when the dialog returns OK, so a cancelled add leaves the grid
                    ' as it was.
                    If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Refresh_Form()
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format(TranslateMessageByKey(MsgIdKey.eBOOK_TaskList_Add_Failure), ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub Event_DxBtRemove_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DxBtRemove.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The focused row is cast to CLS_TaskListInfo. Nothing means no row is focused,
                ' and then nothing is asked or deleted.
                Dim oTaskListInfo As CLS_TaskListInfo = CType(dvdPrintView1.GetFocusedRow, CLS_TaskListInfo)
                If Not oTaskListInfo Is Nothing Then
                    If MessageBox.Show(String.Format(TranslateMessageByKey(MsgIdKey.eBOOK_TaskList_Remove_Information), oTaskListInfo.Name), _
                                         TranslateMessageByKey(MsgIdKey.Application_Information), _
                                         MessageBoxButtons.YesNo, _
                                         MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Deletion runs only after a Yes, and the grid is reloaded before the
                        ' success message. Refresh_Form catches its own errors, so if the reload
                        ' fails its message is shown and the success message still appears.
                        oTaskList.DeleteTaskList(oTaskListInfo.Id)
                        Refresh_Form()
                        MessageBox.Show(TranslateMessageByKey(MsgIdKey.eBook_TaskListRowDeleted_Success), _
                                              TranslateMessageByKey(MsgIdKey.Application_Success), _
                                              MessageBoxButtons.OK, _
                                              MessageBoxIcon.Information)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(TranslateMessageByKey(MsgIdKey.eBOOK_TaskList_Remove_Failure), ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Despite its name this handles DxBtListCatalogSelection. It opens xEBP180010 for the focused
    ''' task list's Id, and the grid is not reloaded afterwards.
    ''' </summary>
    Private Sub Event_DxBtModify_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DxBtListCatalogSelection.ItemClick
        If bEnableEvents Then

            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim oTaskListInfo As CLS_TaskListInfo = CType(dvdPrintView1.GetFocusedRow, CLS_TaskListInfo)
                If Not oTaskListInfo Is Nothing Then
                    Using Frm As New xEBP180010
                        Frm.TaskList_Id = oTaskListInfo.Id
                        Frm.ShowDialog()
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(TranslateMessageByKey(MsgIdKey.eBOOK_TaskList_Updated_Failure), ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Passes the grid to CLS_Excel, which exports it to an Excel file and opens it. The status bar
    ''' shows a progress message until Finally clears it.
    ''' </summary>
    Private Sub btnPrintCatalogId_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DxBtPrintCatalogId.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.SetProgramMessage(TranslateMessageByKey(MsgIdKey.eBook_ExportingExcel_Information))
                CLS_Excel.ExportAndOpenExcelFile(dvdPrintGrid1)
            Catch ex As Exception
                MessageBox.Show(String.Format(TranslateMessageByKey(MsgIdKey.DefaultException_Error), ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the view's print preview under the event guard. Unlike the other handlers it does not
    ''' change the cursor, and it shows errors as plain information messages.
    ''' </summary>
    Private Sub Event_DxBtViewListCatalog_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DxBtViewListCatalog.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                SetProgramMessage(TranslateMessageByKey(MsgIdKey.Application_LazyOperation_Information))
                dvdPrintView1.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(ex.Message, _
                                TranslateMessageByKey(MsgIdKey.Application_Information), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Despite its name this handles DxBtSetToList. It reopens the grid's find panel without
    ''' checking the event guard.
    ''' </summary>
    Private Sub BarBtnHelp_Find_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DxBtSetToList.ItemClick
        dvdPrintView1.ShowFindPanel()
    End Sub
#End Region
#Region " Helpers "
    ''' <summary>
    ''' Rebinds the grid. Clearing DataSource and refreshing first empties the grid, then FindBy,
    ''' given a new, unfilled CLS_TaskListInfo as criteria, supplies the rows. Errors are caught and
    ''' shown here, so a failed reload never reaches the callers' own catch blocks or their failure
    ''' messages.
    ''' </summary>
    Private Sub Refresh_Form()
        Try
            dvdPrintGrid1.DataSource = Nothing
            dvdPrintGrid1.RefreshDataSource()
            dvdPrintGrid1.DataSource = oTaskList.FindBy(New CLS_TaskListInfo)
            dvdPrintGrid1.RefreshDataSource()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region


End Class
End Namespace
