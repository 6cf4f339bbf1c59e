' Event handlers and lookup helpers for a form that edits one subset record held in m_gua and
' saved through m_SubSetBal. Most interactive handlers share one pattern: they return early while
' bEnableEvents is False, clear it and show a wait cursor, run their action, and in Finally clear
' the program message, restore the cursor and set bEnableEvents back to True. The save handler
' first pulls control values into m_gua and validates them. It then either requires every
' detail-source input or clears the detail fields, and closes the form with OK only when Save
' returns a non-negative result. The Get…From_gua functions turn ids stored on m_gua into display
' names and return an empty string when the id is absent or not positive.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.Data
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.ComplexTypes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Commons
Imports LORVAVEX.EVRERA.Data
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.Utils
Imports LORVAVEX.MINETRA.WinForms.Objects
Imports DevExpress.XtraBars
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports LORVAVEX.MineTra.Print.Common
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.Minetra.CoreFoundation.Outlook
Imports LORVAVEX.MINETRA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Config.BusinessLayer
Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.eBookQueries.xEBQ80000000
Imports LORVAVEX.MINETRA.WinForms.eBook.Common.CommmonInternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook.Specialized.InternalBooks

Namespace eBook.Forms
    Partial Public Class xEBC580013
        Inherits eBookGeneralRibbonForm

        ''' <summary>
        ''' Business object whose Save persists m_gua; the save handler compares its result against
        ''' zero to decide success.
        ''' </summary>
        Private m_SubSetBal As CLS_SubSet
        ''' <summary>
        ''' Subset record being edited; the processes dialog and the save handler do nothing while
        ''' it is Nothing, and every name lookup reads its ids.
        ''' </summary>
        Private m_gua As CLS_SubsetInfo

        ''' <summary>
        ''' Each of the six OptionCheck handlers maps one check control to the toolbar item with the
        ''' same number, showing it when checked and hiding it otherwise.
        ''' </summary>
        Private Sub OptionCheck1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' sender is typed Object, so Checked is resolved by late binding at run time; a sender
            ' without a Checked member raises an exception here.
            If CBool(sender.Checked) Then
                Me.OptionsToolbar.OptionBarItem1.Visibility = BarItemVisibility.Always
            Else
                Me.OptionsToolbar.OptionBarItem1.Visibility = BarItemVisibility.Never
            End If
        End Sub

        Private Sub OptionCheck2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            If CBool(sender.Checked) Then
                Me.OptionsToolbar.OptionBarItem2.Visibility = BarItemVisibility.Always
            Else
                Me.OptionsToolbar.OptionBarItem2.Visibility = BarItemVisibility.Never
            End If
        End Sub

        Private Sub OptionCheck3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            If CBool(sender.Checked) Then
                Me.OptionsToolbar.OptionBarItem3.Visibility = BarItemVisibility.Always
            Else
                Me.OptionsToolbar.OptionBarItem3.Visibility = BarItemVisibility.Never
            End If
        End Sub

        Private Sub OptionCheck4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            If CBool(sender.Checked) Then
                Me.OptionsToolbar.OptionBarItem4.Visibility = BarItemVisibility.Always
            Else
                Me.OptionsToolbar.OptionBarItem4.Visibility = BarItemVisibility.Never
            End If
        End Sub

        Private Sub OptionCheck5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            If CBool(sender.Checked) Then
                Me.OptionsToolbar.OptionBarItem5.Visibility = BarItemVisibility.Always
            Else
                Me.OptionsToolbar.OptionBarItem5.Visibility = BarItemVisibility.Never
            End If
        End Sub

        Private Sub OptionCheck6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            If CBool(sender.Checked) Then
                Me.OptionsToolbar.OptionBarItem6.Visibility = BarItemVisibility.Always
            Else
                Me.OptionsToolbar.OptionBarItem6.Visibility = BarItemVisibility.Never
            End If
        End Sub

        Private Sub BarButtonItem1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Re-entrancy guard: if another guarded handler is already running, the click is
            ' ignored rather than queued.
            If bEnableEvents = False Then Exit Sub
            ' Clearing the flag before the work means nested events raised by SelectDetailSource,
            ' such as value changes, fall through the guard above.
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try

                Me.SelectDetailSource()

            Catch ex As Exception
                ' The message is built from a resource string with the exception text in slot {0},
                ' then written to the event log and shown, so the user and the log see the same
                ' text.
                Dim sMessage As String = String.Format(My.Resources.COMM_MSG_NOT_OPERATION_NOT_COMPLITE_EXCEPTION_0_, ex.Message)
                CLS_EventLog.WriteToEventLog(sMessage, My.Application.Info.AssemblyName, System.Diagnostics.EventLogEntryType.Error, eWebToolsIDs.exception_text_not_formatted)
                MessageBox.Show(sMessage)
            Finally
                SetProgramMessage(String.Empty)
                ' Restoring the flag in Finally keeps the form responsive after an exception;
                ' leaving it False would silence every guarded handler.
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End Sub

        Private Sub DetailSourceButtonEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If bEnableEvents = False Then Exit Sub
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Only F4 opens the selector; any other key still passes through the guard and the
                ' cursor and message reset.
                If e.KeyCode = Keys.F4 Then
                    Me.SelectDetailSource()
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("The operation could not be completed. {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(sMessage, My.Application.Info.AssemblyName, System.Diagnostics.EventLogEntryType.Error, eWebToolsIDs.exception_text_not_formatted)
                MessageBox.Show(sMessage)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End Sub

        Private Sub ProcessesButtonEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            If bEnableEvents = False Then Exit Sub
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If m_gua IsNot Nothing Then
                    ' Using disposes the dialog once it closes, whatever the result.
                    Using frmProcesses As New xEBC600011()
                        With frmProcesses
                            ' The dialog receives the current processes, and they are written back
                            ' only when it returns OK, so Cancel leaves m_gua unchanged.
                            .Processes = m_gua.Processes
                            If .ShowDialog() = DialogResult.OK Then
                                m_gua.Processes = .Processes
                            End If
                        End With
                    End Using
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("The operation could not be completed. {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(sMessage, My.Application.Info.AssemblyName, System.Diagnostics.EventLogEntryType.Error, eWebToolsIDs.exception_text_not_formatted)
                MessageBox.Show(sMessage)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End Sub

        Private Sub SaveBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
            If bEnableEvents = False Then Exit Sub
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If m_gua IsNot Nothing Then
                    ' Control values are copied into m_gua before ValidateSubset and the detail
                    ' checks below, so those checks act on what is currently on screen.
                    Me.GetSubsetFromControls()
                    If Me.ValidateSubset() Then
                        Try
                            ' With detail enabled, four inputs are required in turn; the first
                            ' missing one shows an information box and stops the save.
                            If Me.DetailCheckEdit.Checked Then
                                If String.IsNullOrEmpty(CStr(Me.DetailSourceEdit.EditValue)) Then
                                    MessageBox.Show("Select the detail source.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    ' Return inside the Try still runs the outer Finally, so the
                                    ' guard flag, cursor and program message are reset even on a
                                    ' validation stop.
                                    Return
                                End If
                                ' Index 0 of the source type combo is treated as no selection, so
                                ' a real type must be at index 1 or later.
                                If Me.DetailSourceTypeComboBox.SelectedIndex = 0 Then
                                    MessageBox.Show("Select the detail source type.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Return
                                End If
                                If String.IsNullOrEmpty(CStr(Me.RelationShipFieldDetEdit.EditValue)) Or String.IsNullOrEmpty(CStr(Me.RelationShipFieldDetEdit.EditValue)) Then
                                    MessageBox.Show("Select the relationship fields.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Return
                                End If
                                If String.IsNullOrEmpty(CStr(Me.RelationShipFieldEncEdit.EditValue)) Then
                                    MessageBox.Show("Select the master relationship field.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Return
                                End If
                            Else
                                ' With detail disabled, the detail link is reset, so a link saved
                                ' earlier is removed on this save; id 0 with NotSet is the same
                                ' empty pair that GetDCFNameFrom_gua tests for on the master
                                ' source.
                                m_gua.SourceIdDetail = 0
                                m_gua.SourceTypeDetail = CLS_SubsetInfo.eSubSetSourceType.NotSet
                                m_gua.RelationShipFieldDet = String.Empty
                                m_gua.RelationShipFieldEnc = String.Empty
                            End If
                            ' A negative Save result leaves the form open with no message; zero or
                            ' more counts as success.
                            If m_SubSetBal.Save(m_gua) >= 0 Then
                                ' DialogResult is set before Close so the caller that opened the
                                ' form can read OK afterwards.
                                Me.DialogResult = DialogResult.OK
                                MessageBox.Show("The data has been saved.", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Me.Close()
                            End If
                        Catch ex As Exception
                            ' Save errors are shown here without going to the event log; the outer
                            ' Catch only sees failures from GetSubsetFromControls or
                            ' ValidateSubset.
                            MessageBox.Show(ex.Message)
                        End Try
                    End If
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("The data could not be saved. {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(sMessage, My.Application.Info.AssemblyName, System.Diagnostics.EventLogEntryType.Error, eWebToolsIDs.exception_text_not_formatted)
                MessageBox.Show(sMessage)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End Sub

        ''' <summary>
        ''' Click, double-click and F4 on the relationship field all lead to SelectRelationShipField
        ''' through the same guarded pattern.
        ''' </summary>
        Private Sub RelationShipFieldButtonEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            If bEnableEvents = False Then Exit Sub
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.SelectRelationShipField()
            Catch ex As Exception
                Dim sMessage As String = String.Format("The operation could not be completed. {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(sMessage, My.Application.Info.AssemblyName, System.Diagnostics.EventLogEntryType.Error, eWebToolsIDs.exception_text_not_formatted)
                MessageBox.Show(sMessage)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End Sub

        Private Sub RelationShipFieldButtonEdit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            If bEnableEvents = False Then Exit Sub
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.SelectRelationShipField()
            Catch ex As Exception
                Dim sMessage As String = String.Format("The operation could not be completed. {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(sMessage, My.Application.Info.AssemblyName, System.Diagnostics.EventLogEntryType.Error, eWebToolsIDs.exception_text_not_formatted)
                MessageBox.Show(sMessage)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End Sub

        Private Sub RelationShipFieldButtonEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
            ' The hint set on entering the field is cleared by the Finally of whichever guarded
            ' handler runs next.
            SetProgramMessage("Select a value.")
        End Sub

        Private Sub RelationShipFieldButtonEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If bEnableEvents = False Then Exit Sub
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If e.KeyCode = Keys.F4 Then
                    Me.SelectRelationShipField()
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("The operation could not be completed. {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(sMessage, My.Application.Info.AssemblyName, System.Diagnostics.EventLogEntryType.Error, eWebToolsIDs.exception_text_not_formatted)
                MessageBox.Show(sMessage)
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End Sub

        ''' <summary>
        ''' Printable characters are swallowed while control characters pass, so typing "a" is
        ''' blocked but Backspace (char 8) and Ctrl shortcuts still reach the editor.
        ''' </summary>
        Private Sub ReadOnlyEdit_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            If Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End Sub

        ''' <summary>
        ''' On leaving, the program message is cleared and an empty value is replaced by 0, so the
        ''' row never keeps a blank text value.
        ''' </summary>
        Private Sub DescripcionRowDet_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
            SetProgramMessage(String.Empty)
            ' Value is read through late binding and compared as text, so only a value whose
            ' ToString is empty is reset.
            If sender.Value.ToString = String.Empty Then
                sender.Value = 0
            End If
        End Sub

        Private Sub DescripcionRowDet_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub

        Private Sub DescripcionRowDet_UnboundExpressionEditorNeeded(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub

        ''' <summary>
        ''' This handler has no bEnableEvents guard, so it refreshes the detail filters even when
        ''' the value changes during a guarded operation.
        ''' </summary>
        Private Sub FilterRowDet_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.ShowFiltersDetFromRelationShip()
        End Sub

        ''' <summary>
        ''' Returns the master source name by type: a book name, a view description or a report
        ''' name. For example, SourceType View with SourceId 12 yields the description of view 12.
        ''' </summary>
        Private Function GetDCFNameFrom_gua() As String
            Dim sDCFName As String = String.Empty
            Try
                If Me.m_gua IsNot Nothing Then
                    ' Returns empty when the type is NotSet or the id is zero or negative; a type
                    ' outside the three cases below also yields empty.
                    If Me.m_gua.SourceType <> CLS_SubsetInfo.eSubSetSourceType.NotSet AndAlso Me.m_gua.SourceId > 0 Then
                        Select Case Me.m_gua.SourceType
                            Case CLS_SubsetInfo.eSubSetSourceType.Book
                                sDCFName = New CLS_Book().GetBook(Me.m_gua.SourceId).Name
                            Case CLS_SubsetInfo.eSubSetSourceType.View
                                sDCFName = New CLS_View(Me.m_gua.SourceId).Description
                            Case CLS_SubsetInfo.eSubSetSourceType.Report
                                sDCFName = New CLS_ReportBAL().GetReportName(Me.m_gua.SourceId)
                        End Select
                    End If
                End If
            Catch ex As Exception
                ' Lookup failures are shown to the user and swallowed, so callers receive an empty
                ' string rather than an exception.
                MessageBox.Show(String.Format(My.Resources.PRS_GUA_CANT_GET_DCF_NAME_BECAUSE_0_, ex.Message))
            End Try
            Return sDCFName
        End Function

        ''' <summary>
        ''' Returns the filter description for FilterId, or empty when m_gua is Nothing or the id is
        ''' not positive.
        ''' </summary>
        Private Function GetFilterNameFrom_gua() As String
            Dim sFilterName As String = String.Empty
            Try
                If Me.m_gua IsNot Nothing AndAlso Me.m_gua.FilterId > 0 Then
                    sFilterName = New CLS_TemplateFilters(Me.m_gua.FilterId).FilterDescription
                End If
            Catch ex As Exception
                ' Unlike the source and signing cycle lookups, the failure is only written to the
                ' console and the exception is rethrown, so callers must handle it.
                Console.WriteLine(String.Format(My.Resources.PRS_GUA_CANT_GET_FILTER_NAME_BECAUSE_0_, ex.Message))
                Throw ex
            End Try
            Return sFilterName
        End Function

        ''' <summary>
        ''' Resolves the email template id stored on m_gua to its name; an id of zero or less
        ''' returns empty.
        ''' </summary>
        Private Function GetEmailTemplateFrom_gua() As String
            Dim sEmailTemplateName As String = String.Empty
            Try
                ' The template business object is created even when m_gua is Nothing, before any
                ' id check.
                Dim oBalTemplate As New CLS_EmailTemplate()
                If Me.m_gua IsNot Nothing Then
                    If Me.m_gua.EmailTemplate > 0 Then
                        sEmailTemplateName = oBalTemplate.GetEmailTemplate(Me.m_gua.EmailTemplate).Name
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format(My.Resources.PRS_GUA_CANT_GET_EMAIL_TEMPLATE_NAME_BECAUSE_0_, ex.Message))
                ' As with the filter lookup, the error goes to the console and propagates to the
                ' caller.
                Throw ex
            End Try
            Return sEmailTemplateName
        End Function

        ''' <summary>
        ''' Resolves the signing cycle id to its Nombre field, returning empty when the id is not
        ''' positive or no cycle is found.
        ''' </summary>
        Private Function GetCicloFirmasNameFrom_gua() As String
            Dim sCicloFirmasName As String = String.Empty
            Try
                Dim oBalCiclo As New CLS_CicloDeFirmasBAL
                Dim oCicloFirmas As CLS_CicloDeFirmasInfo
                If Me.m_gua IsNot Nothing Then
                    If Me.m_gua.IdCicloDeFirmas > 0 Then
                        oCicloFirmas = oBalCiclo.GetEntityObject(Me.m_gua.IdCicloDeFirmas)
                        If oCicloFirmas IsNot Nothing Then
                            sCicloFirmasName = oCicloFirmas.Nombre
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Errors are shown in a message box and swallowed, so the function still returns
                ' the empty string it started with.
                MessageBox.Show(String.Format(My.Resources.PRS_GUA_CANT_GET_SIGNCYCLES_NAME_BECAUSE_0_, ex.Message))
            End Try
            Return sCicloFirmasName
        End Function

    End Class
End Namespace
