' Stand-in for DevExpress (DevExpress.XtraGrid.Views.Base, .Views.Grid, .Views.Grid.ViewInfo): the views of a
' GridControl. A view's rows are the rows of its grid's DataSource, row handles their indexes (a new row added by
' AddNewRow has GridControl.NewItemRowHandle until UpdateCurrentRow). Cell values are read and written in the
' source itself. Options and appearances keep what is set. The find panel is a text box above the grid's rows, shown
' by ShowFindPanel or while OptionsFind.AlwaysVisible is set, hidden (and emptied) by HideFindPanel: while it holds
' text, the view's rows are only those in which a visible column's displayed text contains it (case ignored), and
' row handles, RowCount and the focused row refer to the rows shown.
Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ShowFilterPanelMode
        [Default] = 0
        ShowAlways = 1
        Never = 2
    End Enum

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

    Public Class FocusedColumnChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevFocusedColumn As DevExpress.XtraGrid.Columns.GridColumn, focusedColumn As DevExpress.XtraGrid.Columns.GridColumn)
            Me.PrevFocusedColumn = prevFocusedColumn
            Me.FocusedColumn = focusedColumn
        End Sub
        Public ReadOnly Property PrevFocusedColumn As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property FocusedColumn As DevExpress.XtraGrid.Columns.GridColumn
    End Class

    Public Delegate Sub FocusedColumnChangedEventHandler(sender As Object, e As FocusedColumnChangedEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As DevExpress.XtraGrid.Columns.GridColumn, value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Public Sub New(column As DevExpress.XtraGrid.Columns.GridColumn, value As Object, displayText As String, listSourceRowIndex As Integer)
            Me.Column = column
            Me.Value = value
            Me.DisplayText = displayText
            Me.ListSourceRowIndex = listSourceRowIndex
        End Sub
        Public ReadOnly Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
        Public ReadOnly Property ListSourceRowIndex As Integer
    End Class

    Public Delegate Sub CustomColumnDisplayTextEventHandler(sender As Object, e As CustomColumnDisplayTextEventArgs)

    Public Class ValidateRowEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, row As Object)
            Me.RowHandle = rowHandle
            Me.Row = row
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = String.Empty
    End Class

    Public Delegate Sub ValidateRowEventHandler(sender As Object, e As ValidateRowEventArgs)

    Public Class InvalidRowExceptionEventArgs
        Inherits EventArgs
        Public Property ErrorText As String
        Public Property ExceptionMode As DevExpress.XtraEditors.Controls.ExceptionMode
        Public Property RowHandle As Integer
        Public Property Row As Object
        Public Property Exception As Exception
    End Class

    Public Delegate Sub InvalidRowExceptionEventHandler(sender As Object, e As InvalidRowExceptionEventArgs)

    Public Class InitNewRowEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
    End Class

    Public Delegate Sub InitNewRowEventHandler(sender As Object, e As InitNewRowEventArgs)

    Public Class RowObjectEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, row As Object)
            Me.RowHandle = rowHandle
            Me.Row = row
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
    End Class

    Public Delegate Sub RowObjectEventHandler(sender As Object, e As RowObjectEventArgs)

    Public Class CustomColumnDataEventArgs
        Inherits EventArgs
        Public Sub New(column As DevExpress.XtraGrid.Columns.GridColumn, listSourceRowIndex As Integer, value As Object, isGetData As Boolean)
            Me.Column = column
            Me.ListSourceRowIndex = listSourceRowIndex
            Me.Value = value
            Me.IsGetData = isGetData
        End Sub
        Public ReadOnly Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public Property Value As Object
        Public ReadOnly Property IsGetData As Boolean
        Public ReadOnly Property IsSetData As Boolean
            Get
                Return Not IsGetData
            End Get
        End Property
        Public Property Row As Object
    End Class

    Public Delegate Sub CustomColumnDataEventHandler(sender As Object, e As CustomColumnDataEventArgs)


    Public Class ColumnViewOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AutoPopulateColumns As Boolean = True
        Public Property AllowAddRows As DevExpress.Utils.DefaultBoolean
        Public Property AllowDeleteRows As DevExpress.Utils.DefaultBoolean
        Public Property AutoExpandAllGroups As Boolean
        Public Property AllowIncrementalSearch As Boolean
    End Class

    Public Class ColumnViewOptionsView
        Public Property ShowViewCaption As Boolean
        Public Property ShowFilterPanelMode As ShowFilterPanelMode
    End Class

    Public Class ColumnViewOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property EnableAppearanceHideSelection As Boolean = True
        Public Property MultiSelectMode As DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode
        Public Property ShowCheckBoxSelectorInColumnHeader As DevExpress.Utils.DefaultBoolean
        Public Property ShowCheckBoxSelectorInGroupRow As DevExpress.Utils.DefaultBoolean
    End Class

    Public Class ColumnViewOptionsFind
        Public Property AlwaysVisible As Boolean
        Public Property AllowFindPanel As Boolean = True
        Public Property ShowCloseButton As Boolean = True
        Public Property Behavior As Integer
        Public Property Condition As Integer
    End Class

    Public Class ColumnViewOptionsFilter
    End Class

    Public Class ColumnViewOptionsLayout
        Public ReadOnly Property Columns As New OptionsColumnLayout
    End Class

    Public Class OptionsColumnLayout
        Public Property RemoveOldColumns As Boolean = True
    End Class

    ''' <summary>The rows that a view's find panel leaves, with the fields of its source's rows (the grid binds them alike).</summary>
    Friend Class FoundRows
        Inherits ArrayList
        Implements ITypedList
        Private ReadOnly fSource As IList
        Friend Sub New(source As IList)
            fSource = source
        End Sub
        Public Function GetItemProperties(listAccessors As PropertyDescriptor()) As PropertyDescriptorCollection Implements ITypedList.GetItemProperties
            Return ListBindingHelper.GetListItemProperties(fSource)
        End Function
        Public Function GetListName(listAccessors As PropertyDescriptor()) As String Implements ITypedList.GetListName
            Return String.Empty
        End Function
    End Class

    ''' <summary>The base of all views: the grid it belongs to, its layout and its mouse and key events.</summary>
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Protected fInit As Integer
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event GotFocus As EventHandler
        Public Event LostFocus As EventHandler
        Public Event DataSourceChanged As EventHandler
        Public Event Layout As EventHandler

        Public Property GridControl As GridControl
        Public Property Name As String = String.Empty
        Public Property ViewCaption As String = String.Empty
        Public Property Tag As Object
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property ActiveFilterString As String = String.Empty
        Public Property ActiveFilterEnabled As Boolean = True
        Public ReadOnly Property OptionsLayout As New ColumnViewOptionsLayout

        Public Overridable ReadOnly Property RowCount As Integer
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property IsFocusedView As Boolean
            Get
                Return GridControl IsNot Nothing AndAlso GridControl.ContainsFocus
            End Get
        End Property

        Public ReadOnly Property IsLoading As Boolean
            Get
                Return fInit > 0
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            fInit += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If fInit > 0 Then fInit -= 1
            If fInit = 0 AndAlso GridControl IsNot Nothing Then GridControl.RefreshView()
        End Sub

        Public Sub BeginUpdate()
            fInit += 1
        End Sub

        Public Sub EndUpdate()
            EndInit()
        End Sub

        Public Sub CancelUpdate()
            EndUpdate()
        End Sub

        Public Overridable Sub RefreshData()
            If GridControl IsNot Nothing Then GridControl.RefreshView()
        End Sub

        Public Sub Invalidate()
            If GridControl IsNot Nothing Then GridControl.Invalidate()
        End Sub

        Public Sub Focus()
            If GridControl IsNot Nothing Then GridControl.Grid.Focus()
        End Sub

        Public Sub SaveLayoutToXml(fileName As String)
        End Sub
        Public Sub SaveLayoutToXml(fileName As String, options As Object)
        End Sub
        Public Sub SaveLayoutToStream(stream As IO.Stream)
        End Sub
        Public Sub SaveLayoutToStream(stream As IO.Stream, options As Object)
        End Sub
        Public Sub RestoreLayoutFromXml(fileName As String)
        End Sub
        Public Sub RestoreLayoutFromXml(fileName As String, options As Object)
        End Sub
        Public Sub RestoreLayoutFromStream(stream As IO.Stream)
        End Sub
        Public Sub RestoreLayoutFromStream(stream As IO.Stream, options As Object)
        End Sub
        Public Sub ShowPrintPreview()
        End Sub
        Public Sub Print()
        End Sub
        Public Sub PrintDialog()
        End Sub
        Public Sub ExportToXlsx(filePath As String)
            WriteWorkbook(filePath)
        End Sub
        Public Sub ExportToXlsx(filePath As String, options As Object)
            WriteWorkbook(filePath)
        End Sub
        Public Sub ExportToXls(filePath As String)
            WriteWorkbook(filePath)
        End Sub
        Public Sub ExportToXls(filePath As String, options As Object)
            WriteWorkbook(filePath)
        End Sub

        ''' <summary>Writes the view's visible columns and rows, as displayed, to a workbook (through ClosedXML): Office Open XML under whatever name is given, .xls too.</summary>
        Protected Overridable Sub WriteWorkbook(filePath As String)
            Dim v As ColumnView = TryCast(Me, ColumnView)
            Using wb As New ClosedXML.Excel.XLWorkbook
                Dim ws = wb.Worksheets.Add(If(String.IsNullOrEmpty(ViewCaption), "Sheet1", ViewCaption))
                If v IsNot Nothing Then
                    Dim cols As List(Of DevExpress.XtraGrid.Columns.GridColumn) = v.VisibleColumns
                    For c As Integer = 0 To cols.Count - 1
                        ws.Cell(1, c + 1).Value = cols(c).Caption
                    Next
                    For r As Integer = 0 To v.RowCount - 1
                        For c As Integer = 0 To cols.Count - 1
                            ws.Cell(r + 2, c + 1).Value = v.GetRowCellDisplayText(r, cols(c))
                        Next
                    Next
                End If
                Using ms As New IO.MemoryStream()
                    wb.SaveAs(ms)
                    IO.File.WriteAllBytes(filePath, ms.ToArray())
                End Using
            End Using
        End Sub
        Public Sub ExportToPdf(filePath As String)
        End Sub
        Public Sub ExportToPdf(filePath As String, options As Object)
        End Sub

        Friend Overridable Sub OnDataSourceChanged()
            RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
        End Sub
        Friend Overridable Sub OnGridCurrentChanged()
        End Sub
        Friend Overridable Sub OnGridSelectionChanged()
        End Sub
        Friend Overridable Sub OnGridCellValueChanged(rowIndex As Integer, columnIndex As Integer)
        End Sub
        Friend Overridable Sub OnGridCellClick(e As DataGridViewCellMouseEventArgs)
        End Sub
        Friend Overridable Sub SyncGridFocus()
        End Sub
        Friend Sub RaiseClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub
        Friend Sub RaiseDoubleClick(e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub
        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub
        Friend Sub RaiseKeyUp(e As KeyEventArgs)
            RaiseEvent KeyUp(Me, e)
        End Sub
        Friend Sub RaiseKeyPress(e As KeyPressEventArgs)
            RaiseEvent KeyPress(Me, e)
        End Sub
        Friend Sub RaiseMouseDown(e As MouseEventArgs)
            RaiseEvent MouseDown(Me, e)
        End Sub
        Friend Sub RaiseMouseUp(e As MouseEventArgs)
            RaiseEvent MouseUp(Me, e)
        End Sub
    End Class

    ''' <summary>A view of rows and columns over the grid's data source.</summary>
    Public MustInherit Class ColumnView
        Inherits BaseView

        Private fFocused As Integer
        Private fFindShown As Boolean
        ' The rows that the find panel's text leaves shown; Nothing while it holds none.
        Private fFound As IList
        Private fFocusedColumn As DevExpress.XtraGrid.Columns.GridColumn
        Private ReadOnly fSelected As New List(Of Integer)
        Private fNewRow As Object
        Private fSyncing As Boolean
        Private ReadOnly fUnbound As New Dictionary(Of String, Object)

        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event FocusedColumnChanged As FocusedColumnChangedEventHandler
        Public Event FocusedRowObjectChanged As EventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event CellValueChanging As CellValueChangedEventHandler
        Public Event CustomColumnDisplayText As CustomColumnDisplayTextEventHandler
        Public Event CustomUnboundColumnData As CustomColumnDataEventHandler
        Public Event ValidateRow As ValidateRowEventHandler
        Public Event InvalidRowException As InvalidRowExceptionEventHandler
        Public Event InitNewRow As InitNewRowEventHandler
        Public Event RowUpdated As RowObjectEventHandler
        Public Event RowDeleted As EventHandler
        Public Event SelectionChanged As DevExpress.Data.SelectionChangedEventHandler
        Public Event ColumnFilterChanged As EventHandler
        Public Event RowCountChanged As EventHandler

        Public Sub New()
            Columns = New DevExpress.XtraGrid.Columns.GridColumnCollection(Me)
        End Sub

        Public ReadOnly Property Columns As DevExpress.XtraGrid.Columns.GridColumnCollection
        Public ReadOnly Property SortInfo As New DevExpress.XtraGrid.Columns.GridColumnSortInfoCollection
        Public ReadOnly Property FormatRules As New GridFormatRuleCollection
        Public ReadOnly Property OptionsBehavior As New DevExpress.XtraGrid.Views.Grid.GridOptionsBehavior
        Public ReadOnly Property OptionsSelection As New DevExpress.XtraGrid.Views.Grid.GridOptionsSelection
        Public ReadOnly Property OptionsFind As New ColumnViewOptionsFind
        Public ReadOnly Property OptionsFilter As New DevExpress.XtraGrid.Views.Grid.GridOptionsFilter
        Public ReadOnly Property FilterPanelText As String
            Get
                Return ActiveFilterString
            End Get
        End Property

        ''' <summary>The rows of the grid's data source.</summary>
        Friend ReadOnly Property SourceRows As IList
            Get
                If GridControl Is Nothing Then Return New ArrayList
                Return DevExpress.Data.GetList(GridControl.DataSource, GridControl.DataMember)
            End Get
        End Property

        ''' <summary>The rows shown: those of the source, or those that the find panel's text leaves.</summary>
        Public ReadOnly Property Rows As IList
            Get
                If fFound IsNot Nothing Then Return fFound
                Return SourceRows
            End Get
        End Property

        Public ReadOnly Property DataSource As Object
            Get
                If GridControl Is Nothing Then Return Nothing
                Return GridControl.DataSource
            End Get
        End Property

        Public ReadOnly Property DataController As DevExpress.Data.DataController
            Get
                Return New DevExpress.Data.DataController(Me)
            End Get
        End Property

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public Overrides ReadOnly Property RowCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>The handle of a row object of the source, GridControl.InvalidRowHandle when absent.</summary>
        Public Function FindRow(row As Object) As Integer
            Dim list As IList = Rows
            For i As Integer = 0 To list.Count - 1
                Dim r As Object = list(i)
                If Object.Equals(r, row) OrElse (TypeOf r Is DataRowView AndAlso DirectCast(r, DataRowView).Row Is row) Then Return i
            Next
            Return GridControl.InvalidRowHandle
        End Function

        Public Sub InvertRowSelection(rowHandle As Integer)
            If IsRowSelected(rowHandle) Then UnselectRow(rowHandle) Else SelectRow(rowHandle)
        End Sub

        Public ReadOnly Property IsFindPanelVisible As Boolean
            Get
                Return fFindShown OrElse OptionsFind.AlwaysVisible
            End Get
        End Property

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return (rowHandle >= 0 AndAlso rowHandle < Rows.Count) OrElse (rowHandle = GridControl.NewItemRowHandle AndAlso fNewRow IsNot Nothing)
        End Function

        Public Function IsDataRow(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < Rows.Count
        End Function

        Public Function IsGroupRow(rowHandle As Integer) As Boolean
            Return False
        End Function

        Public Function GetDataSourceRowIndex(rowHandle As Integer) As Integer
            If IsDataRow(rowHandle) Then Return If(fFound Is Nothing, rowHandle, SourceRows.IndexOf(fFound(rowHandle)))
            Return -1
        End Function

        Public Function GetFocusedDataSourceRowIndex() As Integer
            Return GetDataSourceRowIndex(FocusedRowHandle)
        End Function

        Public Function GetRowHandle(dataSourceIndex As Integer) As Integer
            Dim list As IList = SourceRows
            If dataSourceIndex < 0 OrElse dataSourceIndex >= list.Count Then Return GridControl.InvalidRowHandle
            If fFound Is Nothing Then Return dataSourceIndex
            Dim h As Integer = fFound.IndexOf(list(dataSourceIndex))
            Return If(h < 0, GridControl.InvalidRowHandle, h)
        End Function

        Public Function GetVisibleIndex(rowHandle As Integer) As Integer
            If IsDataRow(rowHandle) Then Return rowHandle
            Return -1
        End Function

        ''' <summary>The focused row's handle; GridControl.InvalidRowHandle when there are no rows.</summary>
        Public Property FocusedRowHandle As Integer
            Get
                If fFocused = GridControl.NewItemRowHandle AndAlso fNewRow IsNot Nothing Then Return fFocused
                Dim n As Integer = Rows.Count
                If n = 0 Then Return GridControl.InvalidRowHandle
                If fFocused < 0 Then Return GridControl.InvalidRowHandle
                If fFocused >= n Then Return n - 1
                Return fFocused
            End Get
            Set(value As Integer)
                Dim prev As Integer = FocusedRowHandle
                fFocused = value
                Dim now As Integer = FocusedRowHandle
                If Not OptionsSelection.MultiSelect Then
                    fSelected.Clear()
                    If IsDataRow(now) Then fSelected.Add(now)
                End If
                SyncGridFocus()
                If prev <> now Then
                    RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, now))
                    RaiseEvent FocusedRowObjectChanged(Me, EventArgs.Empty)
                End If
            End Set
        End Property

        Public Property FocusedColumn As DevExpress.XtraGrid.Columns.GridColumn
            Get
                If fFocusedColumn Is Nothing Then Return Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).FirstOrDefault()
                Return fFocusedColumn
            End Get
            Set(value As DevExpress.XtraGrid.Columns.GridColumn)
                Dim prev As DevExpress.XtraGrid.Columns.GridColumn = fFocusedColumn
                fFocusedColumn = value
                If prev IsNot value Then RaiseEvent FocusedColumnChanged(Me, New FocusedColumnChangedEventArgs(prev, value))
            End Set
        End Property

        Public ReadOnly Property VisibleColumns As List(Of DevExpress.XtraGrid.Columns.GridColumn)
            Get
                Return Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
            End Get
        End Property

        Public Function GetRow(rowHandle As Integer) As Object
            If rowHandle = GridControl.NewItemRowHandle Then Return fNewRow
            Dim list As IList = Rows
            If rowHandle < 0 OrElse rowHandle >= list.Count Then Return Nothing
            Return list(rowHandle)
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(FocusedRowHandle)
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Dim r As Object = GetRow(rowHandle)
            If TypeOf r Is DataRowView Then Return DirectCast(r, DataRowView).Row
            Return TryCast(r, DataRow)
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(FocusedRowHandle)
        End Function

        Private Function FieldOf(column As Object) As String
            If TypeOf column Is DevExpress.XtraGrid.Columns.GridColumn Then Return DirectCast(column, DevExpress.XtraGrid.Columns.GridColumn).FieldName
            Return Convert.ToString(column)
        End Function

        Private Function ColumnOf(column As Object) As DevExpress.XtraGrid.Columns.GridColumn
            If TypeOf column Is DevExpress.XtraGrid.Columns.GridColumn Then Return DirectCast(column, DevExpress.XtraGrid.Columns.GridColumn)
            Return Columns.ColumnByFieldName(Convert.ToString(column))
        End Function

        ''' <summary>A cell's value: the field of the row, or for an unbound column what CustomUnboundColumnData gives.</summary>
        Public Function GetRowCellValue(rowHandle As Integer, column As Object) As Object
            Dim row As Object = GetRow(rowHandle)
            If row Is Nothing Then Return Nothing
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = ColumnOf(column)
            Dim field As String = FieldOf(column)
            If col IsNot Nothing AndAlso Not col.IsDataColumn Then
                Dim key As String = rowHandle & ":" & field
                Dim v As Object = Nothing
                fUnbound.TryGetValue(key, v)
                Dim e As New CustomColumnDataEventArgs(col, rowHandle, v, True) With {.Row = row}
                RaiseEvent CustomUnboundColumnData(Me, e)
                Return e.Value
            End If
            Return DevExpress.Data.GetValue(row, field)
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, column As Object) As String
            Dim v As Object = GetRowCellValue(rowHandle, column)
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = ColumnOf(column)
            Dim text As String
            If col IsNot Nothing AndAlso col.ColumnEdit IsNot Nothing Then
                text = col.ColumnEdit.GetDisplayText(v)
            ElseIf col IsNot Nothing Then
                text = col.DisplayFormat.GetDisplayText(v)
            Else
                text = If(v Is Nothing OrElse TypeOf v Is DBNull, String.Empty, Convert.ToString(v))
            End If
            Dim e As New CustomColumnDisplayTextEventArgs(col, v, text, GetDataSourceRowIndex(rowHandle))
            RaiseEvent CustomColumnDisplayText(Me, e)
            Return e.DisplayText
        End Function

        Public Sub SetRowCellValue(rowHandle As Integer, column As Object, value As Object)
            Dim row As Object = GetRow(rowHandle)
            If row Is Nothing Then Return
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = ColumnOf(column)
            Dim field As String = FieldOf(column)
            RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(rowHandle, col, value))
            If col IsNot Nothing AndAlso Not col.IsDataColumn Then
                fUnbound(rowHandle & ":" & field) = value
                RaiseEvent CustomUnboundColumnData(Me, New CustomColumnDataEventArgs(col, rowHandle, value, False) With {.Row = row})
            Else
                DevExpress.Data.SetValue(row, field, value)
            End If
            If GridControl IsNot Nothing Then GridControl.Grid.Invalidate()
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, col, value))
        End Sub

        Public Function GetFocusedRowCellValue(column As Object) As Object
            Return GetRowCellValue(FocusedRowHandle, column)
        End Function

        Public Function GetFocusedRowCellDisplayText(column As Object) As String
            Return GetRowCellDisplayText(FocusedRowHandle, column)
        End Function

        Public Sub SetFocusedRowCellValue(column As Object, value As Object)
            SetRowCellValue(FocusedRowHandle, column, value)
        End Sub

        ' ---- selection ----

        Public Function GetSelectedRows() As Integer()
            If Not OptionsSelection.MultiSelect Then
                Dim f As Integer = FocusedRowHandle
                If IsValidRowHandle(f) Then Return New Integer() {f}
                Return New Integer() {}
            End If
            Return fSelected.Where(Function(h) IsDataRow(h)).OrderBy(Function(h) h).ToArray()
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Function IsRowSelected(rowHandle As Integer) As Boolean
            Return GetSelectedRows().Contains(rowHandle)
        End Function

        Public Sub SelectRow(rowHandle As Integer)
            If Not IsDataRow(rowHandle) OrElse fSelected.Contains(rowHandle) Then Return
            If Not OptionsSelection.MultiSelect Then
                FocusedRowHandle = rowHandle
                Return
            End If
            fSelected.Add(rowHandle)
            SyncGridSelection()
            RaiseEvent SelectionChanged(Me, New DevExpress.Data.SelectionChangedEventArgs(CollectionChangeAction.Add, rowHandle))
        End Sub

        Public Sub UnselectRow(rowHandle As Integer)
            If fSelected.Remove(rowHandle) Then
                SyncGridSelection()
                RaiseEvent SelectionChanged(Me, New DevExpress.Data.SelectionChangedEventArgs(CollectionChangeAction.Remove, rowHandle))
            End If
        End Sub

        Public Sub SelectRange(startRowHandle As Integer, endRowHandle As Integer)
            For h As Integer = Math.Min(startRowHandle, endRowHandle) To Math.Max(startRowHandle, endRowHandle)
                If IsDataRow(h) AndAlso Not fSelected.Contains(h) Then fSelected.Add(h)
            Next
            SyncGridSelection()
            RaiseEvent SelectionChanged(Me, New DevExpress.Data.SelectionChangedEventArgs(CollectionChangeAction.Refresh, GridControl.InvalidRowHandle))
        End Sub

        Public Sub SelectAll()
            SelectRange(0, Rows.Count - 1)
        End Sub

        Public Sub ClearSelection()
            fSelected.Clear()
            SyncGridSelection()
            RaiseEvent SelectionChanged(Me, New DevExpress.Data.SelectionChangedEventArgs(CollectionChangeAction.Refresh, GridControl.InvalidRowHandle))
        End Sub

        ' ---- row changes ----

        Public Sub DeleteRow(rowHandle As Integer)
            Dim row As Object = GetRow(rowHandle)
            If row Is Nothing Then Return
            If TypeOf row Is DataRowView Then
                DirectCast(row, DataRowView).Delete()
            Else
                Dim list As IList = SourceRows
                If Not list.IsFixedSize AndAlso Not list.IsReadOnly Then list.Remove(row)
            End If
            RaiseEvent RowDeleted(Me, EventArgs.Empty)
            RefreshData()
            FocusedRowHandle = Math.Min(rowHandle, Rows.Count - 1)
        End Sub

        Public Sub DeleteSelectedRows()
            For Each h As Integer In GetSelectedRows().OrderByDescending(Function(x) x)
                DeleteRow(h)
            Next
        End Sub

        ''' <summary>Starts a new row (handle GridControl.NewItemRowHandle) and raises InitNewRow.</summary>
        Public Sub AddNewRow()
            Dim list As IList = SourceRows
            If TypeOf list Is DataView Then
                fNewRow = DirectCast(list, DataView).AddNew()
            ElseIf TypeOf list Is IBindingList AndAlso DirectCast(list, IBindingList).AllowNew Then
                fNewRow = DirectCast(list, IBindingList).AddNew()
            Else
                Return
            End If
            Dim prev As Integer = FocusedRowHandle
            fFocused = GridControl.NewItemRowHandle
            RaiseEvent InitNewRow(Me, New InitNewRowEventArgs(GridControl.NewItemRowHandle))
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, fFocused))
        End Sub

        ''' <summary>Ends the edit of the focused row: validates it and commits a new row.</summary>
        Public Function UpdateCurrentRow() As Boolean
            Dim h As Integer = FocusedRowHandle
            Dim row As Object = GetRow(h)
            If row Is Nothing Then Return True
            Dim ve As New ValidateRowEventArgs(h, row)
            RaiseEvent ValidateRow(Me, ve)
            If Not ve.Valid Then
                RaiseEvent InvalidRowException(Me, New InvalidRowExceptionEventArgs With {.ErrorText = ve.ErrorText, .RowHandle = h, .Row = row})
                Return False
            End If
            If TypeOf row Is DataRowView Then DirectCast(row, DataRowView).EndEdit()
            If TypeOf row Is IEditableObject AndAlso Not TypeOf row Is DataRowView Then DirectCast(row, IEditableObject).EndEdit()
            If h = GridControl.NewItemRowHandle Then
                fNewRow = Nothing
                Dim idx As Integer = Rows.IndexOf(row)
                RefreshData()
                fFocused = idx
                SyncGridFocus()
                RaiseEvent RowUpdated(Me, New RowObjectEventArgs(idx, row))
            Else
                RaiseEvent RowUpdated(Me, New RowObjectEventArgs(h, row))
            End If
            Return True
        End Function

        Public Sub MoveFirst()
            FocusedRowHandle = 0
        End Sub

        Public Sub MoveLast()
            FocusedRowHandle = Rows.Count - 1
        End Sub

        Public Sub MoveLastVisible()
            MoveLast()
        End Sub

        Public Sub MoveNext()
            If FocusedRowHandle < Rows.Count - 1 Then FocusedRowHandle = FocusedRowHandle + 1
        End Sub

        Public Sub MovePrev()
            If FocusedRowHandle > 0 Then FocusedRowHandle = FocusedRowHandle - 1
        End Sub

        Public Sub MoveBy(delta As Integer)
            FocusedRowHandle = Math.Max(0, Math.Min(Rows.Count - 1, FocusedRowHandle + delta))
        End Sub

        Public Sub ClearColumnsFilter()
            ActiveFilterString = String.Empty
            RaiseEvent ColumnFilterChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub ShowFindPanel()
            fFindShown = True
            RefreshData()
        End Sub

        Public Sub HideFindPanel()
            fFindShown = False
            If GridControl IsNot Nothing AndAlso Not IsFindPanelVisible Then GridControl.FindBox.Text = String.Empty
            RefreshData()
        End Sub

        ''' <summary>Keeps, while the find panel is shown and holds text, the source's rows in which a visible column's
        ''' displayed text contains it (case ignored).</summary>
        Friend Sub ApplyFind()
            fFound = Nothing
            Dim text As String = If(GridControl IsNot Nothing AndAlso IsFindPanelVisible, GridControl.FindBox.Text, String.Empty)
            If text = String.Empty Then Return
            Dim found As New FoundRows(Rows)
            Dim cols As List(Of DevExpress.XtraGrid.Columns.GridColumn) = VisibleColumns
            For h As Integer = 0 To Rows.Count - 1
                If cols.Any(Function(c) GetRowCellDisplayText(h, c).IndexOf(text, StringComparison.CurrentCultureIgnoreCase) >= 0) Then found.Add(GetRow(h))
            Next
            fFound = found
        End Sub

        Public Sub SetColumnError(column As DevExpress.XtraGrid.Columns.GridColumn, errorText As String)
        End Sub

        ''' <summary>Adds a column for each field of the data source.</summary>
        Public Sub PopulateColumns()
            PopulateColumns(DataSource)
        End Sub

        Public Sub PopulateColumns(source As Object)
            BeginUpdate()
            Columns.Clear()
            Dim i As Integer = 0
            For Each n As String In DevExpress.Data.GetFieldNames(source)
                Dim c As DevExpress.XtraGrid.Columns.GridColumn = Columns.AddField(n)
                c.VisibleIndex = i
                i += 1
            Next
            EndUpdate()
        End Sub

        Friend Sub OnColumnsChanged()
            If fInit = 0 AndAlso GridControl IsNot Nothing Then GridControl.RefreshView()
        End Sub

        Friend Overrides Sub OnDataSourceChanged()
            If Columns.Count = 0 AndAlso OptionsBehavior.AutoPopulateColumns AndAlso DataSource IsNot Nothing Then PopulateColumns()
            ApplyFind()
            MyBase.OnDataSourceChanged()
            fSelected.Clear()
            Dim now As Integer = FocusedRowHandle
            fFocused = 0
            Dim after As Integer = FocusedRowHandle
            If Not OptionsSelection.MultiSelect AndAlso IsDataRow(after) Then fSelected.Add(after)
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(GridControl.InvalidRowHandle, after))
            RaiseEvent RowCountChanged(Me, EventArgs.Empty)
        End Sub

        ' ---- the hosted DataGridView ----

        Friend Overrides Sub SyncGridFocus()
            If GridControl Is Nothing OrElse fSyncing Then Return
            Dim g As DataGridView = GridControl.Grid
            Dim h As Integer = FocusedRowHandle
            fSyncing = True
            Try
                If h >= 0 AndAlso h < g.Rows.Count AndAlso g.Columns.Count > 0 Then
                    Dim col As Integer = If(g.CurrentCell Is Nothing, FirstVisibleColumn(g), g.CurrentCell.ColumnIndex)
                    If col >= 0 Then g.CurrentCell = g.Rows(h).Cells(col)
                End If
            Catch ex As InvalidOperationException
            Finally
                fSyncing = False
            End Try
        End Sub

        Private Shared Function FirstVisibleColumn(g As DataGridView) As Integer
            For Each c As DataGridViewColumn In g.Columns
                If c.Visible Then Return c.Index
            Next
            Return -1
        End Function

        Private Sub SyncGridSelection()
            If GridControl Is Nothing Then Return
            fSyncing = True
            Try
                For Each r As DataGridViewRow In GridControl.Grid.Rows
                    r.Selected = fSelected.Contains(r.Index)
                Next
            Finally
                fSyncing = False
            End Try
        End Sub

        Friend Overrides Sub OnGridCurrentChanged()
            If fSyncing Then Return
            Dim g As DataGridView = GridControl.Grid
            If g.CurrentCell Is Nothing Then Return
            fSyncing = True
            Try
                Dim col As DevExpress.XtraGrid.Columns.GridColumn = TryCast(g.Columns(g.CurrentCell.ColumnIndex).Tag, DevExpress.XtraGrid.Columns.GridColumn)
                If col IsNot Nothing Then FocusedColumn = col
                FocusedRowHandle = g.CurrentCell.RowIndex
            Finally
                fSyncing = False
            End Try
        End Sub

        Friend Overrides Sub OnGridSelectionChanged()
            If fSyncing OrElse Not OptionsSelection.MultiSelect Then Return
            fSelected.Clear()
            For Each r As DataGridViewRow In GridControl.Grid.SelectedRows
                fSelected.Add(r.Index)
            Next
            RaiseEvent SelectionChanged(Me, New DevExpress.Data.SelectionChangedEventArgs(CollectionChangeAction.Refresh, GridControl.InvalidRowHandle))
        End Sub

        Friend Overrides Sub OnGridCellValueChanged(rowIndex As Integer, columnIndex As Integer)
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = TryCast(GridControl.Grid.Columns(columnIndex).Tag, DevExpress.XtraGrid.Columns.GridColumn)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowIndex, col, GetRowCellValue(rowIndex, col)))
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum GridMultiSelectMode
        RowSelect = 0
        CellSelect = 1
        CheckBoxRowSelect = 2
    End Enum

    Public Enum NewItemRowPosition
        None = 0
        Top = 1
        Bottom = 2
    End Enum

    Public Enum DrawFocusRectStyle
        None = 0
        CellFocus = 1
        RowFocus = 2
        RowFullFocus = 3
    End Enum

    Public Enum GroupDrawMode
        [Default] = 0
        Standard = 1
        Office = 2
    End Enum

    Public Class GridOptionsBehavior
        Inherits DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior
    End Class

    Public Class GridOptionsSelection
        Inherits DevExpress.XtraGrid.Views.Base.ColumnViewOptionsSelection
    End Class

    Public Class GridOptionsFilter
        Inherits DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFilter
    End Class

    Public Class GridOptionsView
        Inherits DevExpress.XtraGrid.Views.Base.ColumnViewOptionsView
        Public Property ShowGroupPanel As Boolean = True
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ShowFooter As Boolean
        Public Property ShowIndicator As Boolean = True
        Public Property RowAutoHeight As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property NewItemRowPosition As NewItemRowPosition
        Public Property ShowDetailButtons As Boolean = True
        Public Property GroupDrawMode As GroupDrawMode
        Public Property BestFitMaxRowCount As Integer = -1
        Public Property ShowPreview As Boolean
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowGroup As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowQuickHideColumns As Boolean = True
    End Class

    Public Class GridOptionsMenu
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property ShowAutoFilterRowItem As Boolean = True
        Public Property ShowAddNewSummaryItem As DevExpress.Utils.DefaultBoolean
        Public Property ShowConditionalFormattingItem As Boolean
    End Class

    Public Class GridOptionsDetail
        Public Property ShowDetailTabs As Boolean = True
    End Class

    Public Class GridOptionsPrint
        Public Property PrintFooter As Boolean = True
        Public Property UsePrintStyles As Boolean = True
        Public Property AutoWidth As Boolean = True
        Public Property ExpandAllDetails As Boolean
        Public Property ExpandAllGroups As Boolean = True
        Public Property PrintDetails As Boolean
        Public Property PrintPreview As Boolean
        Public Property EnableAppearanceOddRow As Boolean
    End Class

    Public Class GridOptionsNavigation
        Public Property AutoFocusNewRow As Boolean
    End Class

    Public Class GridOptionsClipboard
        Public Property AllowHtmlFormat As DevExpress.Utils.DefaultBoolean
        Public Property CopyCollapsedData As DevExpress.Utils.DefaultBoolean
        Public Property PasteMode As DevExpress.Export.PasteMode
        Public Property ClipboardMode As DevExpress.Export.ClipboardMode
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property FocusedRow As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property HeaderPanel As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Row As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property SelectedRow As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property GroupPanel As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property GroupFooter As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property FooterPanel As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Empty As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property ViewCaption As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Preview As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property FilterPanel As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property GroupButton As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class RowClickEventArgs
        Inherits MouseEventArgs
        Public Sub New(e As MouseEventArgs, rowHandle As Integer)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public Property Handled As Boolean
        Public ReadOnly Property HitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
    End Class

    Public Delegate Sub RowClickEventHandler(sender As Object, e As RowClickEventArgs)

    Public Class RowCellClickEventArgs
        Inherits MouseEventArgs
        Public Sub New(e As MouseEventArgs, rowHandle As Integer, column As DevExpress.XtraGrid.Columns.GridColumn, cellValue As Object)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property CellValue As Object
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub RowCellClickEventHandler(sender As Object, e As RowCellClickEventArgs)

    Public Class RowStyleEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, appearance As DevExpress.Utils.AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public Property HighPriority As Boolean
    End Class

    Public Delegate Sub RowStyleEventHandler(sender As Object, e As RowStyleEventArgs)

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs
        Public Property Menu As Object
        Public Property MenuType As GridMenuType
        Public Property HitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
        Public Property Point As Point
        Public Property Allow As Boolean = True
    End Class

    Public Delegate Sub PopupMenuShowingEventHandler(sender As Object, e As PopupMenuShowingEventArgs)

    ''' <summary>The table view: rows and columns, with the grid view's own options and events.</summary>
    Public Class GridView
        Inherits DevExpress.XtraGrid.Views.Base.ColumnView

        Public Event RowClick As RowClickEventHandler
        Public Event RowCellClick As RowCellClickEventHandler
        Public Event RowStyle As RowStyleEventHandler
        Public Event PopupMenuShowing As PopupMenuShowingEventHandler

        Public Sub New()
        End Sub

        Public Sub New(grid As GridControl)
            Me.GridControl = grid
        End Sub

        Public ReadOnly Property Appearance As New GridViewAppearances
        Public Shadows ReadOnly Property OptionsBehavior As GridOptionsBehavior
            Get
                Return MyBase.OptionsBehavior
            End Get
        End Property
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property OptionsDetail As New GridOptionsDetail
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation
        Public ReadOnly Property OptionsClipboard As New GridOptionsClipboard
        Public Property GroupPanelText As String = String.Empty
        Public Property Images As Object
        Public Property FocusRectStyle As DrawFocusRectStyle
        Public Property RowHeight As Integer = -1
        Public Property NewItemRowText As String

        Private fGroupCount As Integer
        ''' <summary>The grouped columns: those with a GroupIndex, else the first GroupCount entries of SortInfo (as the designer sets it).</summary>
        Public Property GroupCount As Integer
            Get
                Dim n As Integer = Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Count(Function(c) c.GroupIndex >= 0)
                If n = 0 Then Return Math.Min(fGroupCount, SortInfo.Count)
                Return n
            End Get
            Set(value As Integer)
                fGroupCount = Math.Max(0, value)
            End Set
        End Property

        Public ReadOnly Property GroupedColumns As List(Of DevExpress.XtraGrid.Columns.GridColumn)
            Get
                Return Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Where(Function(c) c.GroupIndex >= 0).OrderBy(Function(c) c.GroupIndex).ToList()
            End Get
        End Property

        Public ReadOnly Property IsEditing As Boolean
            Get
                Return GridControl IsNot Nothing AndAlso GridControl.Grid.IsCurrentCellInEditMode
            End Get
        End Property

        Public Sub ExpandAllGroups()
        End Sub
        Public Sub BestFitColumns()
        End Sub
        Public Sub BestFitColumns(applyAutoWidth As Boolean)
        End Sub

        ''' <summary>What is under a point of the grid.</summary>
        Public Function CalcHitInfo(pt As Point) As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            Dim hi As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.HitPoint = pt, .View = Me}
            If GridControl Is Nothing Then Return hi
            Dim h As DataGridView.HitTestInfo = GridControl.Grid.HitTest(pt.X, pt.Y)
            Select Case h.Type
                Case DataGridViewHitTestType.Cell
                    hi.RowHandle = h.RowIndex
                    hi.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowCell
                    hi.Column = TryCast(GridControl.Grid.Columns(h.ColumnIndex).Tag, DevExpress.XtraGrid.Columns.GridColumn)
                Case DataGridViewHitTestType.RowHeader
                    hi.RowHandle = h.RowIndex
                    hi.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowIndicator
                Case DataGridViewHitTestType.ColumnHeader
                    hi.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Column
                    hi.Column = TryCast(GridControl.Grid.Columns(h.ColumnIndex).Tag, DevExpress.XtraGrid.Columns.GridColumn)
                Case Else
                    hi.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.EmptyRow
            End Select
            Return hi
        End Function

        Public Function CalcHitInfo(x As Integer, y As Integer) As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            Return CalcHitInfo(New Point(x, y))
        End Function

        Friend Overrides Sub OnGridCellClick(e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 Then Return
            Dim me2 As New MouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            RaiseEvent RowClick(Me, New RowClickEventArgs(me2, e.RowIndex))
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = Nothing
            If e.ColumnIndex >= 0 Then col = TryCast(GridControl.Grid.Columns(e.ColumnIndex).Tag, DevExpress.XtraGrid.Columns.GridColumn)
            RaiseEvent RowCellClick(Me, New RowCellClickEventArgs(me2, e.RowIndex, col, If(col Is Nothing, Nothing, GetRowCellValue(e.RowIndex, col))))
            If e.Button = MouseButtons.Right Then
                RaiseEvent PopupMenuShowing(Me, New PopupMenuShowingEventArgs With {.MenuType = GridMenuType.Row, .Point = New Point(e.X, e.Y), .HitInfo = New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.RowHandle = e.RowIndex, .Column = col, .HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowCell, .View = Me}})
            End If
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo

    Public Enum GridHitTest
        None = 0
        Row = 1
        RowCell = 2
        RowIndicator = 3
        Column = 4
        ColumnButton = 5
        GroupPanel = 6
        EmptyRow = 7
        Footer = 8
        RowGroupButton = 9
        FilterPanel = 10
        RowDetail = 11
    End Enum

    ''' <summary>What is under a point: the row, the column and the part of the grid.</summary>
    Public Class GridRowInfo
        Public Property RowHandle As Integer
        ''' <summary>The row of the source: its DataRow for a table, else the list item.</summary>
        Public Property RowKey As Object
    End Class

    Public Class GridHitInfo
        Public ReadOnly Property RowInfo As GridRowInfo
            Get
                Dim v As DevExpress.XtraGrid.Views.Base.ColumnView = TryCast(View, DevExpress.XtraGrid.Views.Base.ColumnView)
                If v Is Nothing OrElse Not v.IsDataRow(RowHandle) Then Return Nothing
                Return New GridRowInfo With {.RowHandle = RowHandle, .RowKey = If(CObj(v.GetDataRow(RowHandle)), v.GetRow(RowHandle))}
            End Get
        End Property
        Public Property RowHandle As Integer = DevExpress.XtraGrid.GridControl.InvalidRowHandle
        Public Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public Property HitTest As GridHitTest
        Public Property HitPoint As Point
        Public Property View As DevExpress.XtraGrid.Views.Base.BaseView
        Public ReadOnly Property InRow As Boolean
            Get
                Return HitTest = GridHitTest.Row OrElse HitTest = GridHitTest.RowCell OrElse HitTest = GridHitTest.RowIndicator
            End Get
        End Property
        Public ReadOnly Property InRowCell As Boolean
            Get
                Return HitTest = GridHitTest.RowCell
            End Get
        End Property
        Public ReadOnly Property InDataRow As Boolean
            Get
                Return InRow AndAlso RowHandle >= 0
            End Get
        End Property
        Public ReadOnly Property InGroupRow As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property InColumn As Boolean
            Get
                Return HitTest = GridHitTest.Column
            End Get
        End Property
        Public ReadOnly Property InColumnPanel As Boolean
            Get
                Return HitTest = GridHitTest.Column OrElse HitTest = GridHitTest.ColumnButton
            End Get
        End Property
        Public ReadOnly Property InFooter As Boolean
            Get
                Return HitTest = GridHitTest.Footer
            End Get
        End Property
        Public ReadOnly Property InGroupPanel As Boolean
            Get
                Return HitTest = GridHitTest.GroupPanel
            End Get
        End Property
        Public ReadOnly Property IsValid As Boolean
            Get
                Return HitTest <> GridHitTest.None
            End Get
        End Property
    End Class

End Namespace
