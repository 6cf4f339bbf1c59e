' Stand-in for ECsoft's DataGridEx (ECsoft.Windows.Forms), a WinForms DataGrid that lets the user reorder its columns
' by dragging a column header onto another. The library can't be had; this one does that on WinForms' DataGrid:
' ColumnStartDrag and ColumnSequenceChanging can cancel, ColumnSequenceChanged reports the columns' MappingNames.
' Columns are reordered in the grid's table style for the shown table (or its first one); without a table style
' the grid shows the data source's order and nothing is moved.

Namespace ECsoft.Windows.Forms

    Public Class ColumnStartDragEventArgs
        Inherits CancelEventArgs

        Public Sub New(columnIndex As Integer)
            Me.ColumnIndex = columnIndex
        End Sub

        Public ReadOnly Property ColumnIndex As Integer
    End Class

    Public Class ColumnSequenceChangingEventArgs
        Inherits CancelEventArgs

        Public Sub New(destinationColumnIndex As Integer)
            Me.DestinationColumnIndex = destinationColumnIndex
        End Sub

        Public ReadOnly Property DestinationColumnIndex As Integer
    End Class

    Public Class ColumnSequenceChangedEventArgs
        Inherits EventArgs

        Public Sub New(sourceColumnName As String, destinationColumnName As String)
            Me.SourceColumnName = sourceColumnName
            Me.DestinationColumnName = destinationColumnName
        End Sub

        Public ReadOnly Property SourceColumnName As String
        Public ReadOnly Property DestinationColumnName As String
    End Class

    Public Class DataGridEx
        Inherits WinForms.DataGrid

        Private _dragColumn As Integer = -1

        ''' <summary>Whether dragging a column header onto another moves the column there.</summary>
        <DefaultValue(False)>
        Public Property AllowUserToOrderColumns As Boolean

        Public Event ColumnStartDrag As EventHandler(Of ColumnStartDragEventArgs)
        Public Event ColumnSequenceChanging As EventHandler(Of ColumnSequenceChangingEventArgs)
        Public Event ColumnSequenceChanged As EventHandler(Of ColumnSequenceChangedEventArgs)

        Protected Overrides Sub OnMouseDown(e As WinForms.MouseEventArgs)
            _dragColumn = -1
            If AllowUserToOrderColumns AndAlso e.Button = WinForms.MouseButtons.Left Then
                Dim hit As HitTestInfo = HitTest(e.X, e.Y)
                If hit.Type = HitTestType.ColumnHeader AndAlso hit.Column >= 0 Then
                    Dim args As New ColumnStartDragEventArgs(hit.Column)
                    RaiseEvent ColumnStartDrag(Me, args)
                    If Not args.Cancel Then _dragColumn = hit.Column
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As WinForms.MouseEventArgs)
            Dim source As Integer = _dragColumn
            _dragColumn = -1
            If source >= 0 Then
                Dim hit As HitTestInfo = HitTest(e.X, e.Y)
                If hit.Type = HitTestType.ColumnHeader AndAlso hit.Column >= 0 AndAlso hit.Column <> source Then MoveColumn(source, hit.Column)
            End If
            MyBase.OnMouseUp(e)
        End Sub

        ''' <summary>Moves the column at source to destination, after ColumnSequenceChanging lets it.</summary>
        Private Sub MoveColumn(source As Integer, destination As Integer)
            Dim style As WinForms.DataGridTableStyle = ShownTableStyle()
            If style Is Nothing OrElse source >= style.GridColumnStyles.Count OrElse destination >= style.GridColumnStyles.Count Then Return
            Dim args As New ColumnSequenceChangingEventArgs(destination)
            RaiseEvent ColumnSequenceChanging(Me, args)
            If args.Cancel Then Return
            Dim columns As List(Of WinForms.DataGridColumnStyle) = style.GridColumnStyles.Cast(Of WinForms.DataGridColumnStyle)().ToList()
            Dim moved As WinForms.DataGridColumnStyle = columns(source)
            Dim target As WinForms.DataGridColumnStyle = columns(destination)
            columns.RemoveAt(source)
            columns.Insert(destination, moved)
            style.GridColumnStyles.Clear()
            style.GridColumnStyles.AddRange(columns.ToArray())
            RaiseEvent ColumnSequenceChanged(Me, New ColumnSequenceChangedEventArgs(moved.MappingName, target.MappingName))
        End Sub

        Private Function ShownTableStyle() As WinForms.DataGridTableStyle
            If TableStyles.Count = 0 Then Return Nothing
            Dim manager = TryCast(If(DataSource Is Nothing OrElse BindingContext Is Nothing, Nothing, BindingContext(DataSource, DataMember)), WinForms.CurrencyManager)
            Dim list = TryCast(manager?.List, ITypedList)
            Dim name As String = If(list Is Nothing, String.Empty, list.GetListName(Nothing))
            Return If(TableStyles.Contains(name), TableStyles(name), TableStyles(0))
        End Function
    End Class

End Namespace
