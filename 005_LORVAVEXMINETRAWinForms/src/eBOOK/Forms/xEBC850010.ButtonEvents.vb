' Handles the command buttons of a book edit form: saving the book header, editing rows of a
' detail grid through eight text boxes, opening schedule and notes dialogs, and running configured
' processes whose parameters are read from the header's first row. Each ribbon handler clears
' bEnableEvents while it runs and restores it in Finally, so a click that arrives while a handler
' is running is ignored. The detail buttons share the ia flag, which tells Cancel whether the
' current row was just added. ClientId, read back from the saved header, feeds the schedule
' dialogs and the notes manager. The frmNotes instance opened by the notes manager is handed to
' the header control just before saving.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.WinForms.Schedule.Forms
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace eBook.Forms
Partial Public Class xEBC850010
    Inherits eBookGeneralRibbonForm

#Region "Variables"
    Private y As DevExpress.XtraEditors.SplitterControl
    ''' <summary>
    ''' Set True only by NewDetailButton_Click after it appends a blank row; Cancel and Accept both
    ''' clear it. While it is True, Cancel deletes the focused row instead of keeping it.
    ''' </summary>
    Private ia As Boolean
    ''' <summary>
    ''' Schedule configuration passed unchanged as InitialScheduleConfiguration to each of the three
    ''' schedule dialogs opened from this file.
    ''' </summary>
    Private ka As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo
    ''' <summary>
    ''' Kept between clicks so notes entered before saving are still available when
    ''' SaveBarButtonItem_ItemClick passes this instance to the header control.
    ''' </summary>
    Protected frmNotes As xEBN180021
#End Region

#Region "Properties"
#End Region

#Region "Events"

    ''' <summary>
    ''' Validates in two steps, b() then qa(), saves through the header control, and closes the form
    ''' with DialogResult OK only when the saved header yields a positive ClientId.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.SetProgramMessage(My.Resources.gUI_Validating)

                Me.b()

                ' Returning here still runs the Finally block, so the status message, cursor and
                ' bEnableEvents are restored even when validation fails.
                If Not Me.qa() Then Return

                Me.SetProgramMessage(My.Resources.gUI_SavingInformation)

                ' Must happen before Save so the header control receives the notes form that the
                ' notes manager created.
                Me.BookHeaderXtraUserControlPrincipal.frmNotes = Me.frmNotes

                If BookHeaderXtraUserControlPrincipal.Save Then
                    ' ClientId is overwritten only when the saved row has a CCId; a null CCId
                    ' keeps whatever value ClientId already had.
                    If Not IsDBNull(BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable.Rows(0).Item(My.Resources.db_CCId)) Then
                        ' CInt throws if the trimmed text is not a valid integer; the outer Catch
                        ' then reports it as a save exception.
                        ClientId = CInt(BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable.Rows(0).Item(My.Resources.db_CCId).ToString.Trim)
                    End If
                    ' If ClientId is still zero or negative after a successful save, the form
                    ' stays open and no message is shown.
                    If ClientId > 0 Then
                        Me.BookHeaderXtraUserControlPrincipal.Focus()
                        Me.ta()
                        Me.j()

                        MessageBox.Show(My.Resources.gUI_SaveDone, My.Resources.gUI_SaveMCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        ' Errors while refreshing the management form are swallowed so they cannot
                        ' stop the event from being raised and the form from closing.
                        Try
                            If Not ManagementForm Is Nothing Then ManagementForm.CtrL_SeguimientoEmpresas1.LoadData(True)
                        Catch
                        End Try
                        RaiseEvent AfterEditFormSaved(New EventArgs)

                        Me.Close()
                    End If
                Else
                    MessageBox.Show(My.Resources.gUI_SaveError, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(My.Resources.gUI_SaveException, ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Appends an empty row to the grid's DataTable, focuses it, marks it as new through ia, and
    ''' then calls c(), the same step Edit runs on an existing row.
    ''' </summary>
    Private Sub NewDetailButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Me.DetailsGridControl.DataSource IsNot Nothing Then
                ' The grid source is cast to DataTable; any other source type throws here and is
                ' reported through the Catch.
                With CType(Me.DetailsGridControl.DataSource, DataTable)
                    .Rows.Add(.NewRow)
                    Me.DetailsGridView.MoveLast()
                    ia = True
                    Me.c()
                End With
            Else
                MessageBox.Show(My.Resources.gUI_No_Rows_Grid)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.gUI_ErrorAffectedRow, ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Resets each detail editor through b(); DetailTextEdit8 gets db_EmptyZeroPrefix and the other
    ''' seven get db_EmptyString. Afterwards, if the row was added by New, it is removed again.
    ''' </summary>
    Private Sub CancelDetailButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Me.b(Me.DetailTextEdit1, My.Resources.db_EmptyString)
            Me.b(Me.DetailTextEdit6, My.Resources.db_EmptyString)
            Me.b(Me.DetailTextEdit3, My.Resources.db_EmptyString)
            Me.b(Me.DetailTextEdit2, My.Resources.db_EmptyString)
            Me.b(Me.DetailTextEdit5, My.Resources.db_EmptyString)
            Me.b(Me.DetailTextEdit7, My.Resources.db_EmptyString)
            Me.b(Me.DetailTextEdit4, My.Resources.db_EmptyString)
            Me.b(Me.DetailTextEdit8, My.Resources.db_EmptyZeroPrefix)

            ' Only a row created by New is deleted; cancelling an edit of an existing row leaves
            ' that row in the grid.
            If ia Then
                If Me.DetailsGridView.DataSource IsNot Nothing Then
                    If Me.DetailsGridView.DataRowCount > 0 Then
                        Me.DetailsGridView.DeleteRow(Me.DetailsGridView.FocusedRowHandle)
                    End If
                End If
            End If

            ia = False
            ' d() ends both the Cancel and the Accept paths, after ia has been cleared.
            Me.d()
        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.gUI_ErrorAffectedRow, ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when a data source exists and ra() returns True. It then applies each editor
    ''' through a(), with the same defaults that Cancel passes to b().
    ''' </summary>
    Private Sub AcceptDetailButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Me.DetailsGridControl.DataSource IsNot Nothing AndAlso Me.ra() Then
                Me.a(Me.DetailTextEdit1, My.Resources.db_EmptyString)
                Me.a(Me.DetailTextEdit6, My.Resources.db_EmptyString)
                Me.a(Me.DetailTextEdit3, My.Resources.db_EmptyString)
                Me.a(Me.DetailTextEdit2, My.Resources.db_EmptyString)
                Me.a(Me.DetailTextEdit5, My.Resources.db_EmptyString)
                Me.a(Me.DetailTextEdit7, My.Resources.db_EmptyString)
                Me.a(Me.DetailTextEdit4, My.Resources.db_EmptyString)
                Me.a(Me.DetailTextEdit8, My.Resources.db_EmptyZeroPrefix)
                ' Clearing ia here keeps a later Cancel from deleting the row that was just
                ' accepted.
                ia = False
                Me.d()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.gUI_ErrorAffectedRow, ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Calls c() only when the grid has at least one data row; with an empty grid the click does
    ''' nothing.
    ''' </summary>
    Private Sub EditDetailButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Me.DetailsGridControl.DataSource IsNot Nothing Then
                If Me.DetailsGridView.DataRowCount > 0 Then
                    Me.c()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.gUI_ErrorFinding, ex.Message))
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the focused row only after the user answers Yes to the confirmation prompt.
    ''' </summary>
    Private Sub DeleteDetailButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Me.DetailsGridView.DataSource IsNot Nothing Then
                If Me.DetailsGridView.DataRowCount > 0 Then
                    If MessageBox.Show(My.Resources.gUI_DeleteConfirmation, My.Resources.gUI_ConfirmationOptionCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Me.DetailsGridView.DeleteRow(Me.DetailsGridView.FocusedRowHandle)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.gUI_ErrorDeletingRow, ex.Message))
            Exit Sub
        End Try
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Opens the xSCC140011 schedule dialog modally with the shared configuration, the current user
    ''' and ClientId as Help1Answer. It does nothing if sa() returns False, and Finally still
    ''' restores the cursor and the event flag.
    ''' </summary>
    Private Sub eSchCalendar(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If Not Me.sa() Then Return
                Using f As New xSCC140011()
                    f.InitialScheduleConfiguration = ka
                    f.UserId = gUsuario.ID
                    f.Help1Answer = ClientId
                    f.ShowDialog()
                End Using

            Catch ex2 As Exception
                MessageBox.Show(String.Format(My.Resources.gUI_ErrorProcessRequest, ex2.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same flow as eSchCalendar, but it opens xSCC150011 and passes ClientId through HelpId1.
    ''' </summary>
    Private Sub CtrlSchCalendar(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If Not Me.sa() Then Return
                Using f As New xSCC150011()
                    f.InitialScheduleConfiguration = ka
                    f.UserId = gUsuario.ID
                    f.HelpId1 = ClientId
                    f.ShowDialog()
                End Using

            Catch ex2 As Exception
                MessageBox.Show(String.Format(My.Resources.gUI_ErrorProcessRequest, ex2.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Reads the button's CLS_ButtonInfo from its Tag and builds a Hashtable of parameters from row
    ''' 0 of the header table. That table is passed to CLS_Process.ExecuteProcess. Any exception,
    ''' including a duplicate key in Hashtable.Add, is reported and the process is not run.
    ''' </summary>
    Private Sub btnProcess(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor

            Try
                Dim objButton As CLS_ButtonInfo = CType(e.Item, DevExpress.XtraBars.BarButtonItem).Tag
                Me.SetProgramMessage(My.Resources.gUI_Validating)
                Dim objParameters As New Collections.Hashtable
                Dim ParamCol() As String = Nothing
                Dim theTable As DataTable = Me.BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable
                Dim InternalBooolean As Boolean
                Dim MinetraBoolean As Boolean

                ' Only the SQL and sqlForm process types count as internal; every other type
                ' leaves InternalBooolean False.
                If objButton.ProcessType = CLS_ButtonInfo.eType.SQL Then
                    InternalBooolean = True
                Else
                    InternalBooolean = objButton.ProcessType = CLS_ButtonInfo.eType.sqlForm
                End If

                If InternalBooolean Or objButton.MinetraOptionType = CLS_OptionTypeInfo.eMinetraElement.Form Then
                    ' ExeParameters is a space-separated list of column names. A name containing
                    ' SHOWME has the marker removed and gets an "@" prefix as its key. For
                    ' example, "SHOWMECCId Name" yields the keys "@CCId" and "Name", each holding
                    ' that column's value from row 0. Names that are not header columns are
                    ' skipped.
                    ParamCol = objButton.ExeParameters.Trim.Split(" ")
                    If Not ParamCol Is Nothing AndAlso
                       ParamCol.Count > 0 Then
                        Dim FormParamCol() As String = ParamCol
                        For i As Integer = 0 To FormParamCol.Length - 1
                            Dim aux As String = FormParamCol(i)
                            ' Splitting on single spaces leaves empty tokens where spaces repeat;
                            ' this check skips them.
                            If Not String.IsNullOrEmpty(aux) Then
                                Dim ShowVariables As Boolean = InStr(aux, "SHOWME") > 0
                                aux = aux.Replace("SHOWME", String.Empty)
                                If Not String.IsNullOrEmpty(aux) Then
                                    If theTable.Columns.Contains(aux) Then
                                        objParameters.Add(IIf(ShowVariables, String.Format("@{0}", aux), aux), theTable.Rows(0).Item(aux))
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If

                ' Runs after the ExeParameters pass, so both passes add to the same Hashtable. A
                ' name produced twice makes Add throw.
                If objButton.ProcessType = CLS_ButtonInfo.eType.Reports Then
                    ' MinetraParameters is a ";" list of entries, each split on "=".
                    Dim ReportParamCol() As String = objButton.MinetraParameters.Trim.Split(";")
                    For i As Integer = 0 To ReportParamCol.Length - 1
                        ParamCol = ReportParamCol(i).Trim.Split("=")
                        If Not ParamCol Is Nothing Then
                            If ParamCol.Count > 0 Then
                                ' For the Reports, Form and Scripts option types, only entries of
                                ' the form key=column are used. The key is taken as written and
                                ' the value comes from the column named on the right, with SHOWME
                                ' removed. For example, "Id=SHOWMECCId" adds key "Id" with row 0's
                                ' CCId. Entries without exactly one "=" are ignored.
                                Select Case objButton.MinetraOptionType
                                    Case CLS_OptionTypeInfo.eMinetraElement.Reports, CLS_OptionTypeInfo.eMinetraElement.Form, CLS_OptionTypeInfo.eMinetraElement.Scripts
                                        If ParamCol.Length = 2 Then
                                            Dim strParamName As String = ParamCol(1).Replace("SHOWME", String.Empty)
                                            If theTable.Columns.Contains(strParamName) Then objParameters.Add(ParamCol(0), theTable.Rows(0).Item(strParamName))
                                        End If
                                    ' Any other option type treats every part of the entry, on
                                    ' both sides of "=", as a column name, with the same
                                    ' SHOWME/"@" rule used for ExeParameters. For example, "A=B"
                                    ' adds both A and B if both columns exist.
                                    Case Else
                                        For CurrentParam As Integer = 0 To ParamCol.Length - 1
                                            Dim strParamName As String = ParamCol(CurrentParam)
                                            If Not String.IsNullOrEmpty(strParamName) Then
                                                MinetraBoolean = InStr(strParamName, "SHOWME") > 0
                                                strParamName = strParamName.Replace("SHOWME", String.Empty)
                                                If Not String.IsNullOrEmpty(strParamName) Then
                                                    If theTable.Columns.Contains(strParamName) Then
                                                        objParameters.Add(IIf(MinetraBoolean, String.Format("@{0}", strParamName), strParamName), theTable.Rows(0).Item(strParamName))
                                                    End If
                                                End If
                                            End If
                                        Next
                                End Select
                            End If
                        End If
                    Next
                End If

                Dim p As New CLS_Process
                p.ExecuteProcess(objButton, objParameters)
            Catch ex As Exception
                MessageBox.Show(String.Format(My.Resources.gUI_CommandExecError, ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub Btn_SchSchedule(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage(My.Resources.gUI_PreparingConFilter)
                ' The list dialog opens only for a positive ClientId and is filtered to rows whose
                ' CCId equals it; otherwise the click does nothing visible.
                If ClientId > 0 Then
                    Using f As New xSCC100011()
                        f.InitialScheduleConfiguration = ka
                        f.DesiredFilter = String.Format("CCId = {0}", ClientId)
                        f.GridTitle = String.Format("Detalle Seguimiento Empresas {0}", ClientId)
                        f.ShowDialog()
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub Btn_NoteManager(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage(My.Resources.gUI_LoadingNotesManager)
                ' The existing notes form is reused unless there is none or it was last closed
                ' with Cancel. In that case it is disposed and rebuilt for the header table, using
                ' ClientId, or 0 when the book has no positive ClientId yet.
                If frmNotes Is Nothing OrElse frmNotes.DialogResult = Windows.Forms.DialogResult.Cancel Then
                    If frmNotes IsNot Nothing Then frmNotes.Dispose()
                    If ClientId > 0 Then
                        Me.frmNotes = New xEBN180021(Me.BookHeaderXtraUserControlPrincipal.Book.HeaderTableName, ClientId)
                    Else
                        frmNotes = New xEBN180021(Me.BookHeaderXtraUserControlPrincipal.Book.HeaderTableName, 0)
                    End If
                End If
                ' ShowDialog does not dispose the form when it closes, so the instance and its
                ' entries remain available to the later save.
                frmNotes.ShowDialog(Me)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
#End Region
End Class
End Namespace
