' Wraps a DevExpress GridView, switching it to checkbox multi-select and keeping an ArrayList of
' the selected data-row handles. Setting View removes the SelectionChanged handler from the old
' view and adds it to the new one. The selection methods here forward to the view. Its
' SelectionChanged event then rebuilds the list. GetSelectedRow, GetSelectedHandler and
' IsGroupIndexSelected take a position in that list, not a row handle, so they reflect the view
' only after the event has run.
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Repository


Namespace Common
	Public Class GridCheckBoxRowSelector
		Public Delegate Sub CheckValueChangedEventHandler(sender As Object, rowHandle As Integer)

#Region ""
		Protected m_view As GridView
		Protected selection As New ArrayList()
		Private checkMark As GridColumn
		Private LockSelectionChangeEvent As Boolean = False
#End Region

#Region ""
		Public Sub New()
		End Sub

		Public Sub New(view As GridView)
			Me.New()
			Me.View = view
		End Sub

#End Region

		#Region "Properties"
		Public ReadOnly Property IsSelectedAll() As Boolean
			Get
				' Counts only non-group handles against visible data rows; for example, 5 visible
				' data rows with all 5 checked gives True. A view must be attached, since View is
				' read directly.
				Return selection.Count = View.DataController.VisibleListSourceRowCount
			End Get
		End Property

		Public Property View() As GridView
			Get
				Return m_view
			End Get
			Set(value As GridView)
				' Assigning the same view returns early, so its handler is not removed and added
				' again.
				If m_view Is value Then Return
				' The list is not cleared here, so it keeps the old view's handles until the new
				' view raises SelectionChanged.
				[Detach]()
				Attach(value)
			End Set
		End Property

		Public ReadOnly Property CheckMarkColumn() As GridColumn
			Get
				Return checkMark
			End Get
		End Property

		Public ReadOnly Property SelectedCount() As Integer
			Get
				Return selection.Count
			End Get
		End Property

#End Region

#Region "event CheckValueChanged"
		Public Event CheckValueChanged As CheckValueChangedEventHandler
#End Region

#Region "public methods"
		Public Function GetSelectedRow(index As Integer) As Object
			' An index outside the list throws ArgumentOutOfRangeException.
			Return m_view.GetRow(CInt(selection(index)))
		End Function
		''' <summary>获取 CheckBox选中行的索引下标（行在ListSource中的索引）</summary>
		Public Function GetSelectedIndex(row As Object) As Integer
			Dim index As Integer = m_view.FindRow(row)
			' Returns -1 when the row's handle is not in the list.
			Return selection.IndexOf(index)
		End Function
		''' <summary>先GetSelectedIndex，然后 GetSelectedHandler  获取view中的 RowHandle</summary>
		Public Function GetSelectedHandler(index As Object) As Integer
			Return CInt(selection(CType(index, Integer)))
		End Function

		''' <summary>清除选择focusedRow</summary>
		Public Sub ClearSelection()
			m_view.ClearSelection()
		End Sub

		''' <summary>选择所有行</summary>
		Public Sub SelectAll()
			m_view.SelectAll()
		End Sub

		''' <summary>选择组行</summary>
		Public Sub SelectGroup(rowHandle As Integer, [select] As Boolean)
			If Not m_view.IsGroupRow(rowHandle) Then
				Return
			End If
			' Selecting a row that is already selected is skipped, so no SelectionChanged is
			' raised for it.
			If m_view.IsRowSelected(rowHandle) AndAlso [select] Then
				Return
			End If
			If [select] Then
				m_view.SelectRow(rowHandle)
			Else
				m_view.UnselectRow(rowHandle)
			End If
		End Sub


		''' <summary>选择行</summary>
		Public Sub SelectRow(rowHandle As Integer, [select] As Boolean)
			If m_view.IsRowSelected(rowHandle) AndAlso [select] Then Return
			If [select] Then
				m_view.SelectRow(rowHandle)
			Else
				m_view.UnselectRow(rowHandle)
			End If
		End Sub

		''' <summary>反转行选择</summary>
		Public Sub InvertRowSelection(rowHandle As Integer)
			m_view.InvertRowSelection(rowHandle)
		End Sub

		''' <summary>判断是否组行及是否选中</summary>
		Public Function IsGroupRowSelected(rowHandle As Integer) As Boolean
			If m_view.IsGroupRow(rowHandle) Then
				Return m_view.IsRowSelected(rowHandle)
			End If
			Return False
		End Function

		''' <summary>索引是否组行索引</summary>
		Public Function IsGroupIndexSelected(index As Integer) As Boolean
			Return m_view.IsGroupRow(GetSelectedHandler(index))
		End Function

		''' <summary>是否行被选择</summary>
		Public Function IsRowSelected(rowHandle As Integer) As Boolean
			Return m_view.IsRowSelected(rowHandle)
		End Function

		''' <summary>移除行选择索引</summary>
		Public Sub RemoveSelection(rowHandle As Integer)
			' Changes only the local list; the view still shows the row as selected, and the next
			' SelectionChanged adds it back.
			If selection.Contains(rowHandle) Then
				selection.Remove(rowHandle)
			End If
		End Sub
#End Region

		''' <summary>Attach the specified view.</summary>
		Protected Overridable Sub Attach(view As GridView)
			If view IsNot Nothing Then
				view.OptionsSelection.MultiSelect = True
				view.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
				' Shows a select-all checkbox in the column header and one in each group row.
				view.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.True
				view.OptionsSelection.ShowCheckBoxSelectorInGroupRow = DevExpress.Utils.DefaultBoolean.True

				view.Appearance.SelectedRow.BackColor = SystemColors.Highlight
				view.Appearance.SelectedRow.ForeColor = SystemColors.HighlightText

				' Matched by column Name among visible columns only; if none matches, checkMark
				' stays Nothing.
				checkMark = view.VisibleColumns.FirstOrDefault(Function(column) column.Name = "CheckMark")

				m_view = view
				' The handler is added only after m_view is set, so the list always follows the
				' attached view.
				AddHandler m_view.SelectionChanged, AddressOf gridView_SelectionChanged
			End If
		End Sub


		''' <summary>Detach this instance.</summary>
		Protected Overridable Sub [Detach]()
			If m_view IsNot Nothing Then
				RemoveHandler m_view.SelectionChanged, AddressOf gridView_SelectionChanged
				m_view = Nothing
			End If
		End Sub

		Private Sub gridView_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs)
			' The flag drops any SelectionChanged raised while the list is being rebuilt.
			If LockSelectionChangeEvent Then
				Return
			End If
			LockSelectionChangeEvent = True
			Dim tempview As GridView = CType(sender, GridView)
			' The list is rebuilt from scratch on each change instead of being updated
			' incrementally.
			selection.Clear()
			Dim rows() As Integer = tempview.GetSelectedRows()
			For Each row As Integer In rows
				' Group rows are left out; for example, selected handles {-1, 0, 2}, where -1 is a
				' group row, give the list {0, 2}.
				If tempview.IsGroupRow(row) Then
					Continue For
				End If
				selection.Add(row)
			Next
			LockSelectionChangeEvent = False
		End Sub

	End Class

End Namespace
