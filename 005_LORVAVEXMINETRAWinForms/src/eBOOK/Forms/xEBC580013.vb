' Edits one subset record in a ribbon dialog: a caller may assign Subset before showing it, and on
' the first Activated event the form fills the source-type combos from the enum names, creates an
' empty CLS_SubsetInfo when none was given, loads its process list through CLS_SubSet and binds
' the editors to the subset's properties. For subsets with a positive Id it also restores the
' source and the saved layout of the process grid. The action handlers share bEnableEvents as a
' re-entry guard and show a wait cursor. On failure most of them write to the event log and show a
' message box, and several actions can also be started with F4.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook.Forms
	Partial Public Class xEBC580013
		Inherits eBookGeneralRibbonForm

		''' <summary>
		''' Declared WithEvents so that the Handles clause on FilterCodeBarButtonItem_ItemClick can
		''' attach to its ItemClick event.
		''' </summary>
		Friend WithEvents FilterCodeBarButtonItem As BarButtonItem
		Friend WithEvents FilterWhereClauseBarButtonItem As BarButtonItem

#Region " Properties "
		''' <summary>
		''' Created on the first activation and used there to load the subset's process list.
		''' </summary>
		Private SubsetBusiness As CLS_SubSet
		''' <summary>
		''' If the caller leaves this Nothing, activation fills it with a new CLS_SubsetInfo and the
		''' code editor stays writable. A subset passed in by the caller makes the code read-only.
		''' </summary>
		Private mSubset As CLS_SubsetInfo
		''' <summary>
		''' I assume that the Subset property should be assigned before we call the ShowDialog method
		''' </summary>
		Public Property Subset As CLS_SubsetInfo
			Get
				Return mSubset
			End Get
			Set(value As CLS_SubsetInfo)
				mSubset = value
			End Set
		End Property

		Private mOLAPCubeCfg As CLS_OLAPCubeInfo
		Public Property OLAPCubeCfg As CLS_OLAPCubeInfo
			Get
				Return mOLAPCubeCfg
			End Get
			Set(value As CLS_OLAPCubeInfo)
				mOLAPCubeCfg = value
			End Set
		End Property

		Private mAvailableSources As DataTable
		Public Property AvailableSources As DataTable
			Get
				Return mAvailableSources
			End Get
			Set(value As DataTable)
				mAvailableSources = value
			End Set
		End Property
#End Region

		Private Sub xEBC580013_Activated(sender As Object, e As EventArgs) Handles Me.Activated
			' Activated fires every time the form regains focus, so bStart is cleared at once and
			' the setup below runs only on the first activation.
			If bStart Then
				bStart = False
				If bEnableEvents Then
					' While this is False, the handlers in this class that test bEnableEvents do
					' nothing, so changes made by the bindings and SelectedIndex assignments below
					' start no edits.
					bEnableEvents = False
					Me.Cursor = Cursors.WaitCursor
					Try
						Me.Text = r37p.Ea
						Me.FormNameBarStaticItem.Caption = Me.Name
						Me.SubsetBusiness = New CLS_SubSet
						' Enum.GetNames returns names ordered by underlying value, so both combos
						' hold the source types in value order.
						Dim sourceTypes As String() = System.Enum.GetNames(GetType(CLS_SubsetInfo.eSubSetSourceType))
						For Each sourceType As String In sourceTypes
							Me.cboSourceType.Properties.Items.Add(sourceType)
							Me.cbeSourceType.Properties.Items.Add(sourceType)
						Next
						If Me.mSubset IsNot Nothing Then
							Me.teCode.Properties.ReadOnly = True
						Else
							Me.mSubset = New CLS_SubsetInfo
						End If
						' The step above guarantees mSubset is set, so this block runs for a new
						' subset as well as for one passed in.
						If Me.Subset IsNot Nothing Then
							Me.mSubset.Processes = Me.SubsetBusiness.GetSubsetProcessList(Me.mSubset.Id)
							Me.rgSourceType.DataBindings.Add(yv8.Ea, Me.mSubset, yn7.Ea)
							' The enum value is used directly as the list index, which matches
							' only while the enum values run 0, 1, 2… in the order the names were
							' added. For example, value 1 selects the second name added.
							Me.cboSourceType.SelectedIndex = CInt(Me.mSubset.SourceType)
							Me.cbeSource.DataBindings.Add(yr8.Ea, Me.mSubset, yg8.Ea)
							' Text is assigned after the binding is attached, so the editor shows
							' the result of GetSubsetValue rather than the value the binding first
							' pushed.
							Me.cbeSource.Text = GetSubsetValue()
							Me.sleQuery.DataBindings.Add(yr8.Ea, Me.mSubset, yl8.Ea)
							Me.sleQuery.Text = GetWhereClause()
							Me.mseProcessList.DataBindings.Add(yz8.Ea, Me.mSubset, ym8.Ea)
							Me.mseProcessListNames.DataBindings.Add(yz8.Ea, Me.mSubset, yh8.Ea)
							Me.cbeGroupBy1.DataBindings.Add(yz8.Ea, Me.mSubset, yk8.Ea)
							Me.cbeGroupBy2.DataBindings.Add(yz8.Ea, Me.mSubset, yi8.Ea)
							Me.cbeGroupBy3.DataBindings.Add(yz8.Ea, Me.mSubset, yf8.Ea)
							Me.ceUseStandardProcesses.DataBindings.Add(yz8.Ea, Me.mSubset, yp8.Ea)
							Me.ceIncludeDiagrams.DataBindings.Add(yz8.Ea, Me.mSubset, yu8.Ea)
							Me.tbeMinRowsForPivot.DataBindings.Add(yz8.Ea, Me.mSubset, yq5.Ea)
							Me.tbeMaxRowsForOLAP.DataBindings.Add(yz8.Ea, Me.mSubset, yq8.Ea)
							Me.ceOnlyCurrentProcess.DataBindings.Add(yz8.Ea, Me.mSubset, yr5.Ea)
							Me.teSubsetValueSource.DataBindings.Add(yr8.Ea, Me.mSubset, yx8.Ea)
							Me.teSubsetValueSource.Text = GetSubsetValueSourceType()
							Me.teReportName.DataBindings.Add(yr8.Ea, Me.mSubset, yc8.Ea)
							Me.teReportName.Text = GetReportName()
							Me.teCode.Text = Me.mSubset.Code
							Me.ceIncludeOLAPCurrentProcess.DataBindings.Add(yz8.Ea, Me.mSubset, yp6.Ea)
							' This uses the same index rule as cboSourceType, but applied to
							' SourceTypeDetail and the second combo.
							Me.cbeSourceType.SelectedIndex = CInt(Me.mSubset.SourceTypeDetail)
							Me.seReportName.DataBindings.Add(yr8.Ea, Me.mSubset, yb8.Ea)
							Me.seReportName.Text = GetReportSource()
							Me.cboReportSourceDetail.DataBindings.Add(yv8.Ea, Me.mSubset, yc8.Ea)
							Me.cbeIdentificadorDeReporte.DataBindings.Add(yv8.Ea, Me.mSubset, yc8.Ea)

							' Restore Grid Layout
							If Me.mSubset.Id > 0 Then
								Me.SetSubsetSource(CInt(Me.mSubset.SourceType), Me.mSubset.SourceId)
								If Not String.IsNullOrEmpty(String.Format(r37p.EX, Me.Subset.Id)) Then
									Me.SetProgramMessage(r37p.Eb)
									' The grid layout is keyed by the grid view's name plus the
									' subset Id as a string, so each subset keeps its own column
									' layout.
									CLS_ControlsLayouts.RestoreLayout(r37p.EW, Me.ucSubsetProcesses.ProcessGridView.Name, CStr(Me.Subset.Id), Me.ucSubsetProcesses.ProcessGridView)
								End If
							End If
							' The grid is made read-only whether or not a layout was restored.
							' Best-fit runs last so that column widths suit the loaded rows.
							Me.ucSubsetProcesses.ProcessGridView.OptionsBehavior.Editable = False
							Me.ucSubsetProcesses.ProcessGridView.OptionsBehavior.ReadOnly = True
							Me.ucSubsetProcesses.ProcessGridView.BestFitColumns()
						End If
						' This is still inside the Try, so any failure in the binding steps above
						' skips it.
						EnableControlsFromGroupState()
					Catch ex As Exception
						Dim label As String = $"Error general al iniciar la forma... {ex.Message}"
						' The error is logged before the message box, so the entry is written even
						' if the user never dismisses the box.
						CLS_EventLog.WriteToEventLog(label, r37p.Du, System.Diagnostics.EventLogEntryType.Error, r37p.Eg)
						MessageBox.Show(label)
					Finally
						Me.SetProgramMessage(String.Empty)
						' Resetting the flag in Finally keeps the other handlers working after a
						' failed start.
						Me.bEnableEvents = True
						Me.Cursor = Cursors.Default
					End Try
				End If
			End If
		End Sub

		''' <summary>
		''' Para cambiar la hora de la actualización de la barra de estado.
		''' </summary>
		Private Sub mRefreshDates_DataSourceChanged(sender As Object, e As EventArgs)
			' sender is typed Object, so Tag is read by late binding. Whatever the data source
			' stored in Tag becomes the caption.
			Me.ucSubsetProcesses.RefreshDatesBarStaticItem.Caption = sender.Tag
		End Sub

		Private Sub FilterCodeBarButtonItem_ItemClick(sender As Object, e As EventArgs) Handles FilterCodeBarButtonItem.ItemClick
			' The previous source selection is cleared before the process list is rebuilt.
			Me.cbeSource.Tag = 0
			Me.cbeSource.Text = String.Empty
			' Index 0 is the first source-type name in enum order. That choice fills the plain
			' process grid, and any other choice loads the OLAP processes.
			If Me.cboSourceType.SelectedIndex = 0 Then
				Me.popGrvProcessList()
			Else
				Me.GetProcessesOLAP()
			End If
		End Sub

		''' <summary>
		''' All the guarded handlers follow the same pattern: skip if another action is running,
		''' clear the flag, and show a wait cursor. The flag and cursor are restored in Finally even
		''' if the action throws.
		''' </summary>
		Private Sub rbeSource_ButtonClick(sender As Object, e As ButtonPressedEventArgs)
			If Me.bEnableEvents Then
				Me.bEnableEvents = False
				Me.Cursor = Cursors.WaitCursor
				Try
					Me.btnEditSubset()
				Catch ex As Exception
					Dim label As String = $"Error al editar el subconjunto{vbCrLf}{ex.Message}"
					CLS_EventLog.WriteToEventLog(label, r37p.Du, System.Diagnostics.EventLogEntryType.Error, r37p.Eg)
					MessageBox.Show(label)
				Finally
					Me.SetProgramMessage(String.Empty)
					Me.bEnableEvents = True
					Me.Cursor = Cursors.Default
				End Try
			End If
		End Sub

		Private Sub btnEditSubset_Click(sender As Object, e As EventArgs)
			If Me.bEnableEvents Then
				Me.bEnableEvents = False
				Me.Cursor = Cursors.WaitCursor
				Try
					Me.btnEditSubset()
				Catch ex As Exception
					Dim label As String = $"Error al editar el subconjunto {ex.Message}"
					CLS_EventLog.WriteToEventLog(label, r37p.Du, System.Diagnostics.EventLogEntryType.Error, r37p.Eg)
					MessageBox.Show(label)
				Finally
					Me.SetProgramMessage(String.Empty)
					Me.bEnableEvents = True
					Me.Cursor = Cursors.Default
				End Try
			End If
		End Sub

		Private Sub dlgAddProcess_ButtonClick(sender As Object, e As ButtonPressedEventArgs)
			If Me.bEnableEvents Then
				Me.bEnableEvents = False
				Me.Cursor = Cursors.WaitCursor
				Try
					Me.AddProcessEdit()
				Catch ex As Exception
					Dim label As String = $"Error al agregar un proceso{vbCrLf}{ex.Message}"
					CLS_EventLog.WriteToEventLog(label, r37p.Du, System.Diagnostics.EventLogEntryType.Error, r37p.Eg)
					MessageBox.Show(label)
				Finally
					Me.SetProgramMessage(String.Empty)
					Me.bEnableEvents = True
					Me.Cursor = Cursors.Default
				End Try
			End If
		End Sub

		Private Sub btnAdd1Process_Click(sender As Object, e As EventArgs)
			If Me.bEnableEvents Then
				Me.bEnableEvents = False
				Me.Cursor = Cursors.WaitCursor
				Try
					Me.AddProcessEdit()
				Catch ex As Exception
					Dim label As String = $"Error al agregar un proceso{ex.Message}"
					CLS_EventLog.WriteToEventLog(label, r37p.Du, System.Diagnostics.EventLogEntryType.Error, r37p.Eg)
					MessageBox.Show(label)
				Finally
					Me.SetProgramMessage(String.Empty)
					Me.bEnableEvents = True
					Me.Cursor = Cursors.Default
				End Try
			End If
		End Sub

		Private Sub dlgDeleteProcess_ButtonClick(sender As Object, e As ButtonPressedEventArgs)
			If Me.bEnableEvents Then
				Me.bEnableEvents = False
				Me.Cursor = Cursors.WaitCursor
				Try
					Me.DeleteProcessEdit()
				Catch ex As Exception
					Dim label As String = $"Error al remover el proceso{vbCrLf}{ex.Message}"
					CLS_EventLog.WriteToEventLog(label, r37p.Du, System.Diagnostics.EventLogEntryType.Error, r37p.Eg)
					MessageBox.Show(label)
				Finally
					Me.SetProgramMessage(String.Empty)
					Me.bEnableEvents = True
					Me.Cursor = Cursors.Default
				End Try
			End If
		End Sub

		''' <summary>
		''' No wait cursor is set here, yet Finally still resets it to Default. Errors are only
		''' shown to the user, not written to the event log.
		''' </summary>
		Private Sub btnList_ButtonClick(sender As Object, e As ButtonPressedEventArgs)
			If Me.bEnableEvents Then
				Me.bEnableEvents = False
				Try
					Me.SetProgramMessage(r37p.EY)
					CLS_BasicHelps.GetCicloDeFirmasHelp(sender)
				Catch ex As Exception
					MessageBox.Show(ex.Message)
				Finally
					Me.SetProgramMessage(String.Empty)
					Me.Cursor = Cursors.Default
					Me.bEnableEvents = True
				End Try
			End If
		End Sub
		''' <summary>
		''' Only F4 opens the help. Any other key still toggles the flag and clears the status
		''' message.
		''' </summary>
		Private Sub mbtnList_KeyUp(sender As Object, e As KeyEventArgs)
			If Me.bEnableEvents Then
				Me.bEnableEvents = False
				Try
					If e.KeyCode = Keys.F4 Then
						Me.SetProgramMessage(r37p.EY)
						CLS_BasicHelps.GetCicloDeFirmasHelp(sender)
					End If
				Catch ex As Exception
					MessageBox.Show(ex.Message)
				Finally
					Me.SetProgramMessage(String.Empty)
					Me.Cursor = Cursors.Default
					Me.bEnableEvents = True
				End Try
			End If
		End Sub

		Private Sub btnList_MouseEnter(sender As Object, e As EventArgs)
			Me.SetProgramMessage(String.Empty)
		End Sub
		''' <summary>
		''' On hover, a hint for the add action is shown in the status area.
		''' </summary>
		Private Sub dlgAddProcess_MouseEnter(sender As Object, e As EventArgs)
			Me.SetProgramMessage(r37p.EZ)
		End Sub

		''' <summary>
		''' F4 opens the same subset editor as the button.
		''' </summary>
		Private Sub rbeSource_KeyUp(sender As Object, e As KeyEventArgs)
			If Me.bEnableEvents Then
				Me.bEnableEvents = False
				Me.Cursor = Cursors.WaitCursor
				Try
					If e.KeyCode = Keys.F4 Then
						Me.btnEditSubset()
					End If
				Catch ex As Exception
					Dim label As String = $"Error al editar el subconjunto{vbCrLf}{ex.Message}"
					CLS_EventLog.WriteToEventLog(label, r37p.Du, System.Diagnostics.EventLogEntryType.Error, r37p.Eg)
					MessageBox.Show(label)
				Finally
					Me.SetProgramMessage(String.Empty)
					Me.bEnableEvents = True
					Me.Cursor = Cursors.Default
				End Try
			End If
		End Sub
		''' <summary>
		''' F4 runs the same add-process action as btnAdd1Process_Click.
		''' </summary>
		Private Sub btnAdd1Process_KeyUp(sender As Object, e As KeyEventArgs)
			If Me.bEnableEvents Then
				Me.bEnableEvents = False
				Me.Cursor = Cursors.WaitCursor
				Try
					If e.KeyCode = Keys.F4 Then
						Me.AddProcessEdit()
					End If
				Catch ex As Exception
					Dim label As String = $"Error al agregar un proceso{vbCrLf}{ex.Message}"
					CLS_EventLog.WriteToEventLog(label, r37p.Du, System.Diagnostics.EventLogEntryType.Error, r37p.Eg)
					MessageBox.Show(label)
				Finally
					Me.SetProgramMessage(String.Empty)
					Me.bEnableEvents = True
					Me.Cursor = Cursors.Default
				End Try
			End If
		End Sub

		''' <summary>
		''' Printable characters are swallowed while control characters pass. For example, typing
		''' "a" is discarded but Backspace (character 8) still reaches the editor, so attached
		''' editors accept no typed text.
		''' </summary>
		Private Sub BlockTyping_KeyPress(sender As Object, e As KeyPressEventArgs)
			If Not Char.IsControl(e.KeyChar) Then
				e.Handled = True
			End If
		End Sub

		Private Sub cfOnlyCurrentProcess_CheckedChanged(sender As Object, e As EventArgs)
			' Checked is read by late binding on the Object sender. It controls whether the ribbon
			' item in the process control is shown or hidden.
			If sender.Checked Then
				Me.ucSubsetProcesses.rcOLAPOnlyCurrentProcess.Visibility = BarItemVisibility.Always
			Else
				Me.ucSubsetProcesses.rcOLAPOnlyCurrentProcess.Visibility = BarItemVisibility.Never
			End If
		End Sub
	End Class

End Namespace
