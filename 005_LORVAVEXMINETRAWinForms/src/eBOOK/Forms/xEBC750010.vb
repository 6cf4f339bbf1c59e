' Ribbon form that lists button records in a grid, filtered by ProcessInfo, and lets the user add,
' edit, delete, print-preview and export them to Excel. Setup runs on the form's first activation
' and fills the grid through LoadData. Add and edit open an xEBC750011 dialog and reload the grid
' when it returns OK, while delete saves the focused record with its Id negated. Each ribbon
' handler uses the inherited bEnableEvents flag as a busy guard: it clears the flag on entry and
' restores it, the cursor and the status message in its Finally block.
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports Helper = LORVAVEX.MINETRA.WinForms.My.Resources.Helper

Namespace eBook.Forms
    Partial Public Class xEBC750010
        Inherits eBookGeneralRibbonForm

        ''' <summary>
        ''' Filter passed to FindBy when the grid loads, and the source the insert dialog starts
        ''' from. LoadData creates an empty instance when this is Nothing, so FindBy never receives
        ''' a null filter.
        ''' </summary>
        Public Property ProcessInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo

        ''' <summary>
        ''' Handed only to the insert dialog; the edit dialog never receives it.
        ''' </summary>
        Public Property ShowGeneralInfoGroup As Boolean

#Region "Initialize GUI and Language"

        Public Sub New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' LoadData catches its own errors, so the Catch here only sees failures from
        ''' ShowFindPanel.
        ''' </summary>
        Private Sub InitGUI()
            Try
                ProcessButtonsView.ShowFindPanel()
                LoadData()

            Catch ex As Exception
                MessageBox.Show(String.Format(Helper.MSG0022, ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                ' Activated cleared the flag before calling this method; without this reset every
                ' ribbon handler would stay disabled.
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End Sub

        Private Sub xEBC750010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
            ' bStart lets the setup run once, on the first activation. Later activations, such as
            ' returning from a dialog, skip it.
            If bStart Then
                bStart = False
                If bEnableEvents Then
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    Text = p.Ea()

                    FormNameBarStaticItem.Caption = Name.ToString()

                    InitGUI()
                End If
            End If
        End Sub
#End Region

        Private Sub btnProcesses_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnInsertButton.ItemClick
            ' Ignores clicks while another handler is running. The Finally block sets the flag
            ' back even when an exception is thrown.
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try
                    Using windowForm As New xEBC750011()
                        ' The dialog starts from the result of CopyPropertyValues on the current
                        ' filter, not from ProcessInfo itself.
                        windowForm.ProcessInfo = DirectCast(LORVAVEX.EVRERA.BusinessLayer.CLS_Reflection.CopyPropertyValues(ProcessInfo),
                            CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo)
                        ' Resetting Id to 0 keeps the new entry from carrying the filter's Id.
                        windowForm.ProcessInfo.Id = 0
                        windowForm.ShowGeneralInfoGroup = ShowGeneralInfoGroup
                        If windowForm.ShowDialog() = DialogResult.OK Then
                            LoadData()
                        End If
                    End Using

                Catch ex As Exception
                    MessageBox.Show(String.Format(Helper.MSG0023, ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub btnEditButton_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnEditButton.ItemClick
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try
                    ' With an empty grid or no focused row, the click does nothing, and the
                    ' Finally block still restores the guard.
                    If ProcessButtonsView.RowCount > 0 AndAlso ProcessButtonsView.GetFocusedRow IsNot Nothing Then

                        Using windowForm As New xEBC750011

                            ' The dialog receives the grid's own row object rather than a copy.
                            ' Its edits therefore reach the bound row, and LoadData reloads the
                            ' grid only on OK.
                            windowForm.ProcessInfo =
                                CType(ProcessButtonsView.GetFocusedRow(), CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo)

                            If windowForm.ShowDialog() = DialogResult.OK Then
                                LoadData()
                            End If
                        End Using
                    End If

                Catch ex As Exception
                    MessageBox.Show(String.Format(Helper.MSG0024, ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub btnDeleteButton_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDeleteButton.ItemClick

            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                Try
                    ' Nothing happens if the grid is unbound or no row has focus. The user must
                    ' also answer Yes to the confirmation below.
                    If GridControl1.DataSource IsNot Nothing AndAlso ProcessButtonsView.GetFocusedRow IsNot Nothing Then

                        If MessageBox.Show(Helper.MSG0025, Helper.MSG0026, MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question) = DialogResult.Yes Then

                            Dim deleteProcessInfo = TryCast(ProcessButtonsView.GetFocusedRow(),
                               CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo)

                            Dim deleteProcess As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button

                            If deleteProcessInfo IsNot Nothing Then
                                ' Deletion is requested by saving the record with its Id negated;
                                ' for example, Id 42 is sent to Save as -42.
                                deleteProcessInfo.Id = deleteProcessInfo.Id * -1
                                Try
                                    deleteProcess.Save(deleteProcessInfo)
                                Catch
                                    ' If Save fails, negating again restores 42 on the row still
                                    ' shown in the grid. The exception is then rethrown to the
                                    ' outer Catch, which shows the message.
                                    deleteProcessInfo.Id = deleteProcessInfo.Id * -1
                                    Throw
                                End Try
                                ' The reload replaces the data source, so the row object left
                                ' holding -42 is no longer displayed.
                                LoadData()
                                MessageBox.Show(Helper.MSG0027, Helper.MSG0028, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    End If

                Catch ex As Exception
                    MessageBox.Show(String.Format(Helper.MSG0029, ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub btnExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnExport.ItemClick
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try
                    SetProgramMessage(Helper.MSG0031)
                    ' Despite this handler's name, it opens the grid's print preview rather than
                    ' writing a file.
                    GridControl1.ShowPrintPreview()
                Catch ex As Exception
                    MessageBox.Show(String.Format(Helper.MSG0030, ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub btnExport_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles btnRefresh.ItemClick
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Try
                    SetProgramMessage(Helper.MSG0020)
                    ' Bound to btnRefresh, this handler exports the grid's contents to an Excel
                    ' file through CLS_Excel.
                    CLS_Excel.ExportAndOpenExcelFile(GridControl1)
                Catch ex As Exception
                    MessageBox.Show(String.Format(Helper.MSG0032, ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub btnRefresh_ItemClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
            ' A double-click goes through the edit button's handler, so it uses the same busy
            ' guard and focused-row checks.
            btnEditButton.PerformClick()
        End Sub

        Private Sub btnFilter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnPreview.ItemClick
            ' Bound to btnPreview, this handler only reopens the grid's find panel and does not
            ' touch bEnableEvents.
            ProcessButtonsView.ShowFindPanel()
        End Sub

        Private Sub LoadData()
            Try
                SetProgramMessage(Helper.MSG0033)
                If ProcessInfo Is Nothing Then
                    ProcessInfo = New CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo
                End If
                ' FindBy returns the records matching the filter, and that result becomes the data
                ' source. RefreshDataSource then makes the view redraw from it.
                GridControl1.DataSource =
                    New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button().FindBy(ProcessInfo)

                GridControl1.RefreshDataSource()

            Catch ex As Exception
                ' Errors are shown here and not rethrown, so callers continue as if the load had
                ' succeeded.
                MessageBox.Show(String.Format(Helper.MSG0034, ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Left empty; the form's setup runs on first activation instead of on Load.
        ''' </summary>
        Private Sub xEBC750010_Load(sender As Object, e As EventArgs) Handles Me.Load
        End Sub
    End Class
End Namespace
