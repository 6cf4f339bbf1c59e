' Drives a ribbon form for creating or modifying an internal eBook dashboard and the list of
' parameter questions attached to it. On first activation it creates the business-layer object and
' fills the editors from oDashboardModel, or starts a new model and an empty question list. The
' question list is bound to the grid, where rows are added, focused into the question editors,
' confirmed, cancelled or deleted. Saving reads the editors back into the model and passes the
' model and the question list to CLS_DashboardBAL.Save. The shared bEnableEvents flag is cleared
' while a handler runs, so re-entrant events are ignored.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Common
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Imports LORVAVEX.EVRERA

Imports DevExpress.XtraGrid.Views.Base
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardInfo


Namespace eBOOK.Forms
    Partial Public Class xEBD470010
        Inherits eBookGeneralRibbonForm

        Private QuestionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
        ''' <summary>
        ''' True only when the form was opened without an existing model. It makes activation ask
        ''' the user to save, and it makes deletes skip the database because nothing is stored yet.
        ''' </summary>
        Private bCancelled As Boolean
        ''' <summary>
        ''' Set after btnNew_Click appends a blank question. Invalidate then removes that row, and
        ''' Validate clears the flag so the row is kept.
        ''' </summary>
        Private UsingTemplate As Boolean
        ''' <summary>
        ''' Lookup table for the help repository editor, reloaded on each successful question
        ''' validation. Column 0 gives the value and column 1 gives the display text.
        ''' </summary>
        Private oHelpDT As DataTable
        ''' <summary>
        ''' Created on first activation with the system connection string, and used to save the
        ''' dashboard.
        ''' </summary>
        Private oDashboardModelBAL As CLS_DashboardBAL
        ''' <summary>
        ''' If this is assigned before the form activates, the form opens in modify mode; if it is
        ''' Nothing, a new model is created.
        ''' </summary>
        Private oDashboardModel As CLS_DashboardInfo
        ''' <summary>
        ''' Bound as the grid's data source, so rows added or deleted in the grid change this same
        ''' list, and Save receives it as it stands.
        ''' </summary>
        Private oDashboardQuestions As List(Of CLS_DashboardQuestionInfo)


        ''' <summary>
        ''' Checks run in a fixed order and stop at the first failure, which shows a message and
        ''' returns False. If an exception is caught, the function ends without a Return, so it
        ''' yields the Boolean default, False.
        ''' </summary>
        Private Function ValidaMainDashboardData() As Boolean
            Try
                ' While the directory path item is visible, the dialog is in a mode that this save
                ' does not accept, so validation fails before the fields are checked.
                If DashboardFullPathcc1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always Then
                    MessageBox.Show("You can't select directory in this section! Please select Generic Dashboard.")
                    Return False
                End If


                If String.IsNullOrEmpty(DashboardNameTextEdit.EditValue) Then
                    DashboardNameTextEdit.Focus()
                    MessageBox.Show("Please insert dashboard name!")
                    Return False
                End If

                If String.IsNullOrEmpty(DashboardPathTextEdit.Text) Then
                    DashboardPathTextEdit.Focus()
                    MessageBox.Show("Please select a dashboard file!")
                    Return False
                End If
                ' The path text only names the file. The Tag holds the file content that Save
                ' copies into XMLContent, so an empty Tag means nothing can be stored.
                If String.IsNullOrEmpty(DashboardPathTextEdit.Tag) Then
                    DashboardPathTextEdit.Focus()
                    MessageBox.Show("There is no valid dashboard file content!")
                    Return False
                End If

                Return True
            Catch ex As Exception
                MessageBox.Show(String.Format("An error occurred while validating the dashboard info! Error Message: {0}", ex.Message))
            Finally

            End Try
        End Function

        ''' <summary>
        ''' Checks the six required question fields in order, and focuses the first empty one. The
        ''' date, type and default-value editors are not checked here. An exception makes the
        ''' function fall through and return False.
        ''' </summary>
        Private Function ValidaDashboardQuestionData() As Boolean
            Try
                If String.IsNullOrEmpty(QuestionTitleTextEdit.Text) Then
                    MessageBox.Show("Please insert a valid question title!")
                    QuestionTitleTextEdit.Focus()
                    Return False
                End If
                If String.IsNullOrEmpty(QuestionMinvalueTextEdit.Text) Then
                    MessageBox.Show("Please insert a valid question min value!")
                    QuestionMinvalueTextEdit.Focus()
                    Return False
                End If

                If String.IsNullOrEmpty(QuestionMaxValueTextEdit.Text) Then
                    MessageBox.Show("Please insert a valid question max value!")
                    QuestionMaxValueTextEdit.Focus()
                    Return False
                End If

                If String.IsNullOrEmpty(QuestionSQLForValueTextEdit.Text) Then
                    MessageBox.Show("Please insert a sql statement that will return the value for parameter!")
                    QuestionSQLForValueTextEdit.Focus()
                    Return False
                End If

                If String.IsNullOrEmpty(QuestionSqlForDisplayValueTextEdit.Text) Then
                    QuestionSqlForDisplayValueTextEdit.Focus()
                    MessageBox.Show("Please insert a sql statement that will return the display value for parameter!")
                    Return False
                End If

                If String.IsNullOrEmpty(QuestionParamNameTextEdit.Text) Then
                    QuestionParamNameTextEdit.Focus()
                    MessageBox.Show("Please insert question parameter name!")
                    Return False
                End If

                Return True
            Catch ex As Exception
                MessageBox.Show(String.Format("An error occurred while validating the current question! Error Message: {0}", ex.Message))
            Finally
            End Try
        End Function

        ''' <summary>
        ''' Runs its body once, on the first activation: bStart is cleared at once, and the
        ''' bEnableEvents guard keeps other handlers from reacting while the editors are filled.
        ''' </summary>
        Private Sub FormActivated(sender As Object, e As EventArgs)

            If bStart Then
                bStart = False
                If bEnableEvents Then
                    bEnableEvents = False

                    FormNameBarStaticItem.Caption = Name

                    Cursor = Cursors.WaitCursor

                    Try
                        oDashboardModelBAL = New CLS_DashboardBAL With {.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString}
                        RefreshQuestionEditState()
                        If oDashboardModel IsNot Nothing Then
                            DashboardNameTextEdit.EditValue = oDashboardModel.Name
                            DashboardDescriptionTextEdit.EditValue = oDashboardModel.Description
                            UpdateByPrilazaBox.Checked = oDashboardModel.UpdateByPrilaza
                            DashboardPathTextEdit.Text = oDashboardModel.XMLName
                            DashboardPathTextEdit.Tag = oDashboardModel.XMLContent
                            ' ReloadInterval is stored in seconds. For example, 90 becomes a
                            ' TimeSpan of 00:01:30 and ticks the reload box. A value of 0 or less
                            ' leaves the box unticked.
                            If oDashboardModel.ReloadInterval > 0 Then
                                ReloadDashboardCheckEdit.Checked = True
                                ReloadDashboardIntervalTextEdit.TimeSpan = TimeSpan.FromSeconds(oDashboardModel.ReloadInterval)
                            End If
                            Me.Text = "Modify eBook Dashboard"
                        Else
                            ' A new dashboard starts with a 10-second reload interval, but it only
                            ' takes effect if the user ticks the reload box.
                            ReloadDashboardIntervalTextEdit.TimeSpan = TimeSpan.FromSeconds(10)
                            oDashboardModel = New CLS_DashboardInfo
                            oDashboardQuestions = New List(Of CLS_DashboardQuestionInfo)
                            bCancelled = True
                            Me.Text = "New eBook Dashboard"

                        End If

                        ' This binding must happen before the grid setup, and before btnNew_Click
                        ' casts the DataSource back to List(Of CLS_DashboardQuestionInfo).
                        DashboardQuestionGridCtrl.DataSource = oDashboardQuestions
                        SetUpQuestionGrid()
                        SetUpQuestionTypeBarCbo()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, [GLOBAL].CONFIG.SystemTitle, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Finally
                        ' bEnableEvents is restored before the save prompt below, because the save
                        ' handler does nothing while the flag is False.
                        bStart = False
                        bEnableEvents = True
                        SetProgramMessage(String.Empty)

                        Cursor = Cursors.Default

                        ' For a new dashboard the prompt appears right after the form opens.
                        ' Answering Yes runs the save handler through PerformClick, which
                        ' validates and may close the form.
                        If bCancelled Then
                            If MessageBox.Show("You can't close a new dashboard without saving it! Do you want to save this dashboard?", "Minerva", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                SaveDashboardAction.PerformClick()
                            End If
                        End If
                    End Try
                End If
            End If
        End Sub

        Private Sub SaveDashboardAction_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
            Dim TimeSpanTime As Date

            ' The outer Try resets the cursor, the status message and the event flag whatever
            ' happens. The inner Try reports save errors with the system title.
            If bEnableEvents Then
                Try

                    bEnableEvents = False

                    Cursor = Cursors.WaitCursor

                    SetProgramMessage("Save dashboard...")

                    Try
                        If ValidaMainDashboardData() Then
                            With oDashboardModel
                                .Name = NormalString(DashboardNameTextEdit.EditValue)
                                .Description = DashboardDescriptionTextEdit.EditValue
                                .XMLName = DashboardPathTextEdit.Text
                                .XMLContent = DashboardPathTextEdit.Tag.ToString
                                .UpdateByPrilaza = UpdateByPrilazaBox.Checked

                                ' Every dashboard saved from this form is stored as the internal
                                ' type, whatever type a loaded model had.
                                .Dashboardtype = CLS_DashboardInfo.eDashboardType.DashboardsInternos
                                Dim bReload As Boolean = ReloadDashboardCheckEdit.Checked
                                TimeSpanTime = ReloadDashboardIntervalTextEdit.Time
                                ' The interval editor's Time is a Date, so its time of day is
                                ' turned into seconds. For example, 00:02:00 gives 120. Unticked
                                ' gives 0, which activation reads back as no reload. IIf evaluates
                                ' both branches before choosing one.
                                .ReloadInterval = IIf(bReload, TimeSpanTime.TimeOfDay.TotalSeconds, 0)
                                oDashboardModelBAL.Save(oDashboardModel, oDashboardQuestions)


                                ' The dialog result is set to OK only after Save returns. If Save
                                ' throws, the catch below shows the error and the form stays open.
                                DialogResult = Windows.Forms.DialogResult.OK
                            End With
                            Close()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, [GLOBAL].CONFIG.SystemTitle, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End Try

                Catch ex As Exception
                    MessageBox.Show(String.Format("An error occurred while validating the dashboard info! Error Message: {0}", ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Appends a blank question to the bound list, focuses it as the last row and loads it into
        ''' the editors. UsingTemplate marks it as provisional until Validate or Invalidate runs.
        ''' </summary>
        Private Sub btnNew_Click(sender As Object, e As EventArgs)
            Try
                Dim newParamConfig As New CLS_DashboardQuestionInfo
                DirectCast(DashboardQuestionGridCtrl.DataSource, List(Of CLS_DashboardQuestionInfo)).Add(newParamConfig)
                DashboardQuestionGridCtrl.RefreshDataSource()
                DashboardQuestionGridView.MoveLast()
                SetUpSelectedParamCofigUI()
                UsingTemplate = True
            Catch ex As Exception
                MessageBox.Show(String.Format("An error occurred while creating a new parameter configuration! Error Message: {0}", ex.Message))
            End Try
        End Sub

        Private Sub DashboardQuestionGridView_FocusedRowChanged(sender As Object, e As EventArgs)
            Try
                ' The check for rows avoids loading editors when the grid is empty, for example
                ' after the last row is deleted.
                If DashboardQuestionGridCtrl.DataSource IsNot Nothing AndAlso DashboardQuestionGridView.DataRowCount > 0 Then
                    SetUpSelectedParamCofigUI()
                End If
            Catch ex As Exception

                MessageBox.Show(String.Format("An error occurred while handling selected question! Error Message: {0}", ex.Message))

            End Try
        End Sub


        ''' <summary>
        ''' Asks for confirmation, then removes the focused question from the grid and from the
        ''' bound list.
        ''' </summary>
        Private Sub DeletePchemaAction_Click(sender As Object, e As EventArgs)
            If bEnableEvents Then
                Try

                    bEnableEvents = False

                    Cursor = Cursors.WaitCursor

                    If DashboardQuestionGridCtrl.DataSource IsNot Nothing Then
                        If DashboardQuestionGridView.RowCount > 0 Then
                            If MessageBox.Show("Do you want to delete the current question?", "Minerva", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                ' This is a separate business-layer instance and not the shared
                                ' oDashboardModelBAL.
                                Dim oParamConfigBAL As New CLS_DashboardBAL
                                ' The cell value is converted implicitly to Integer, so a blank
                                ' row's Id becomes whatever default the entity gives it.
                                Dim nId As Integer = DashboardQuestionGridView.GetFocusedRowCellValue("Id")

                                Try
                                    ' A new dashboard has no stored questions, so only the grid
                                    ' row is removed. When editing, the database delete runs
                                    ' first, and if it throws, the row stays in the grid.
                                    If Not bCancelled Then
                                        oParamConfigBAL.DeleteQuestion(nId)
                                    End If

                                    DashboardQuestionGridView.DeleteRow(DashboardQuestionGridView.FocusedRowHandle)
                                    DashboardQuestionGridCtrl.RefreshDataSource()

                                Catch ex As Exception
                                    MessageBox.Show(String.Format("An error occurred while deleting question! Error Message: {0}", ex.Message))
                                End Try
                            End If
                        End If
                    End If

                Catch ex As Exception
                    MessageBox.Show(String.Format("An error occurred while deleting question! Error Message: {0}", ex.Message))
                Finally
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub


        ''' <summary>
        ''' Confirms the edited question. When the required fields pass, it marks each editor valid,
        ''' rebinds the help lookup and clears UsingTemplate so the appended row is kept.
        ''' </summary>
        Private Sub Validate(sender As Object, e As EventArgs)
            Try
                If ValidaDashboardQuestionData() Then
                    SetValidResultToEdit(QuestionTitleTextEdit, "[]")
                    SetValidResultToEdit(QuestionMinvalueTextEdit, "[]")
                    SetValidResultToEdit(QuestionMaxValueTextEdit, "[]")
                    SetValidResultToEdit(QuestionSQLForValueTextEdit, "[]")
                    SetValidResultToEdit(QuestionDateDefaultDateTextEdit, "[]")
                    SetValidResultToEdit(QuestionTypeBarCbo, "[]")
                    SetValidResultToEdit(QuestionDateShowDateTextEdit, "EditFormat flag or property should be dimentioned 'yyyymmdd'[]")
                    SetValidResultToEdit(QuestionSqlForDisplayValueTextEdit, "EditFormat flag or property should be dimentioned 'yyyymmdd'[]")
                    SetValidResultToEdit(QuestionParamNameTextEdit, "EditFormat flag or property should be dimentioned 'yyyymmdd'[]")
                    SetValidResultToEdit(QuestionTenorShowDateTextEdit, "EditFormat flag or property should be dimentioned 'yyyymm'[]")
                    SetValidResultToEdit(QuestionDefaultValueTextEdit, "EditFormat flag or property should be dimentioned 'yyyymmdd'[]")

                    Dim oHelp As New CLS_HELP
                    oHelpDT = oHelp.GetSimpleHelpTable()
                    ' The display and value members are taken by position from the help table, so
                    ' column 1 is shown and column 0 is stored.
                    With HelpRepositoryItemLookUpEdit
                        .DataSource = oHelpDT
                        .DisplayMember = oHelpDT.Columns(1).ColumnName
                        .ValueMember = oHelpDT.Columns(0).ColumnName
                    End With

                    RefreshQuestionEditState()
                    UsingTemplate = False

                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("An error occurred while validating the current register! Error Message: {0}", ex.Message))
            Finally
            End Try
        End Sub


        ''' <summary>
        ''' Cancels the edit by marking the editors invalid. If the focused row is the blank
        ''' question added by btnNew_Click, that row is also removed from the grid and from the
        ''' bound list.
        ''' </summary>
        Private Sub Invalidate(sender As Object, e As EventArgs)
            Try
                SetInvalidResultToEdit(QuestionTitleTextEdit, "[]")
                SetInvalidResultToEdit(QuestionMinvalueTextEdit, "[]")
                SetInvalidResultToEdit(QuestionMaxValueTextEdit, "[]")
                SetInvalidResultToEdit(QuestionSQLForValueTextEdit, "[]")
                SetInvalidResultToEdit(QuestionDateDefaultDateTextEdit, "[]")
                SetInvalidResultToEdit(QuestionTypeBarCbo, "[]")
                SetInvalidResultToEdit(QuestionDateShowDateTextEdit, "EditFormat flag or property should be dimentioned 'yyyymmdd'[]")
                SetInvalidResultToEdit(QuestionSqlForDisplayValueTextEdit, "EditFormat flag or property should be dimentioned 'yyyymmdd'[]")
                SetInvalidResultToEdit(QuestionParamNameTextEdit, "EditFormat flag or property should be dimentioned 'yyyymmdd'[]")
                SetInvalidResultToEdit(QuestionTenorShowDateTextEdit, "EditFormat flag or property should be dimentioned 'yyyymm'[]")
                SetInvalidResultToEdit(QuestionDefaultValueTextEdit, "EditFormat flag or property should be dimentioned 'yyyymmdd'[]")

                ' This depends on focus still being on the appended row. btnNew_Click moves focus
                ' to it, but if focus has changed since, a different row would be deleted.
                If UsingTemplate Then
                    If DashboardQuestionGridView.DataSource IsNot Nothing AndAlso DashboardQuestionGridView.DataRowCount > 0 Then
                        DashboardQuestionGridView.DeleteRow(DashboardQuestionGridView.FocusedRowHandle)
                    End If
                End If

                UsingTemplate = False
                RefreshQuestionEditState()
            Catch ex As Exception
                MessageBox.Show(String.Format("An error occurred while cancelling the current editing process! Error Message: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' The button click and the double-click open the F4 action directly, without the
        ''' bEnableEvents guard that the key handler uses.
        ''' </summary>
        Private Sub QuestionSQLForValueTextEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs)
            F4KeyPressMethod(sender)
        End Sub

        Private Sub QuestionSQLForValueTextEdit_DoubleClick(sender As Object, e As EventArgs)
            F4KeyPressMethod(sender)
        End Sub

        Private Sub F4Key_PreviewKeyDown(sender As Object, e As KeyEventArgs)
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor

                    ' Only F4 starts the action. Other keys just toggle the guard and the cursor.
                    If e.KeyCode = Keys.F4 Then
                        F4KeyPressMethod(sender)
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("An error occurred while cancelling the current editing process! Error Message: {0}", ex.Message))
                Finally
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End Sub

        Private Sub QuestionSQLForValueTextEdit_MouseEnter(sender As Object, e As EventArgs)
            SetProgramMessage("Press [F4] to get Visual Sql Writer!")
        End Sub

        ''' <summary>
        ''' Clears the F4 hint. If the question type combo has no text, its Tag is also reset to 0.
        ''' </summary>
        Private Sub QuestionSQLForValueTextEdit_MouseLeave(sender As Object, e As EventArgs)
            SetProgramMessage(String.Empty)
            If String.IsNullOrEmpty(QuestionTypeBarCbo.Text) Then
                QuestionTypeBarCbo.Tag = 0
            End If
        End Sub
    End Class
End Namespace
