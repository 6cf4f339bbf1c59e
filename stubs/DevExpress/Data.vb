' Stand-in for DevExpress (DevExpress.Data): sort, summary and filter kinds, and the list access the stand-in's
' grids and lookups share (rows of a DataTable, DataView, BindingSource or plain list, and their field values), and a
' grid view's data controller.
Namespace DevExpress.Data

    Public Enum ColumnSortOrder
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    Public Enum SummaryItemType
        Sum = 0
        Min = 1
        Max = 2
        Count = 3
        Average = 4
        Custom = 5
        None = 6
    End Enum

    Public Enum UnboundColumnType
        Bound = 0
        [Integer] = 1
        [Decimal] = 2
        DateTime = 3
        [String] = 4
        [Boolean] = 5
        [Object] = 6
    End Enum

    Public Enum SummaryMode
        AllRows = 0
        Selection = 1
        Mixed = 2
    End Enum

    ''' <summary>The row bookkeeping of a grid view: rows of the source and their handles.</summary>
    Public Class DataController
        Private ReadOnly fView As DevExpress.XtraGrid.Views.Base.ColumnView
        Public Sub New(view As DevExpress.XtraGrid.Views.Base.ColumnView)
            fView = view
        End Sub
        Public ReadOnly Property VisibleListSourceRowCount As Integer
            Get
                Return fView.DataRowCount
            End Get
        End Property
        Public ReadOnly Property ListSourceRowCount As Integer
            Get
                Return fView.DataRowCount
            End Get
        End Property
        Public Function GetRowHandle(listSourceRowIndex As Integer) As Integer
            Return fView.GetRowHandle(listSourceRowIndex)
        End Function
    End Class

    ''' <summary>Reads the rows and fields of a data source the way the editors and grids bind to it.</summary>
    Public Module DataSourceHelper

        ''' <summary>The rows of a source: DataRowView for tables and views, items for lists.</summary>
        Public Function GetList(source As Object, Optional dataMember As String = Nothing) As IList
            If source Is Nothing Then Return New ArrayList
            If TypeOf source Is DataSet Then
                Dim ds As DataSet = DirectCast(source, DataSet)
                If Not String.IsNullOrEmpty(dataMember) AndAlso ds.Tables.Contains(dataMember) Then Return ds.Tables(dataMember).DefaultView
                If ds.Tables.Count > 0 Then Return ds.Tables(0).DefaultView
                Return New ArrayList
            End If
            If TypeOf source Is DataTable Then Return DirectCast(source, DataTable).DefaultView
            If TypeOf source Is IList Then Return DirectCast(source, IList)
            If TypeOf source Is IListSource Then Return DirectCast(source, IListSource).GetList()
            If TypeOf source Is IEnumerable AndAlso Not TypeOf source Is String Then
                Dim l As New ArrayList
                For Each o As Object In DirectCast(source, IEnumerable)
                    l.Add(o)
                Next
                Return l
            End If
            Return New ArrayList
        End Function

        ''' <summary>The field names of a source.</summary>
        Public Function GetFieldNames(source As Object, Optional dataMember As String = Nothing) As List(Of String)
            Dim names As New List(Of String)
            Dim list As IList = GetList(source, dataMember)
            If TypeOf list Is DataView Then
                For Each c As DataColumn In DirectCast(list, DataView).Table.Columns
                    names.Add(c.ColumnName)
                Next
            ElseIf TypeOf list Is ITypedList Then
                For Each p As PropertyDescriptor In DirectCast(list, ITypedList).GetItemProperties(Nothing)
                    names.Add(p.Name)
                Next
            ElseIf list.Count > 0 AndAlso list(0) IsNot Nothing Then
                For Each p As PropertyDescriptor In TypeDescriptor.GetProperties(list(0))
                    names.Add(p.Name)
                Next
            End If
            Return names
        End Function

        ''' <summary>A field of one row; the row itself when the field name is empty.</summary>
        Public Function GetValue(row As Object, field As String) As Object
            If row Is Nothing Then Return Nothing
            If String.IsNullOrEmpty(field) Then Return row
            If TypeOf row Is DataRowView Then
                Dim drv As DataRowView = DirectCast(row, DataRowView)
                If drv.Row.Table.Columns.Contains(field) Then Return drv(field)
                Return Nothing
            End If
            If TypeOf row Is DataRow Then
                Dim dr As DataRow = DirectCast(row, DataRow)
                If dr.Table.Columns.Contains(field) Then Return dr(field)
                Return Nothing
            End If
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(row).Find(field, True)
            If p Is Nothing Then Return Nothing
            Return p.GetValue(row)
        End Function

        ''' <summary>Sets a field of one row.</summary>
        Public Sub SetValue(row As Object, field As String, value As Object)
            If row Is Nothing OrElse String.IsNullOrEmpty(field) Then Return
            If value Is Nothing Then value = DBNull.Value
            If TypeOf row Is DataRowView Then
                Dim drv As DataRowView = DirectCast(row, DataRowView)
                drv.Row(field) = value
                Return
            End If
            If TypeOf row Is DataRow Then
                DirectCast(row, DataRow)(field) = value
                Return
            End If
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(row).Find(field, True)
            If p IsNot Nothing AndAlso Not p.IsReadOnly Then
                If TypeOf value Is DBNull Then value = Nothing
                If value IsNot Nothing AndAlso Not p.PropertyType.IsInstanceOfType(value) Then
                    Dim t As Type = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
                    value = Convert.ChangeType(value, t)
                End If
                p.SetValue(row, value)
            End If
        End Sub

        ''' <summary>Equality across numeric types and strings, as a lookup matches a key.</summary>
        Public Function ValuesEqual(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse TypeOf a Is DBNull Then Return b Is Nothing OrElse TypeOf b Is DBNull
            If b Is Nothing OrElse TypeOf b Is DBNull Then Return False
            If a.Equals(b) Then Return True
            If IsNumeric(a) AndAlso IsNumeric(b) AndAlso Not TypeOf a Is String AndAlso Not TypeOf b Is String Then
                Return Convert.ToDecimal(a) = Convert.ToDecimal(b)
            End If
            Return String.Equals(Convert.ToString(a), Convert.ToString(b))
        End Function

    End Module

End Namespace

Namespace DevExpress.Data.Filtering

    ''' <summary>A filter criterion kept as its text.</summary>
    Public Class CriteriaOperator
        Public Property Text As String
        Public Shared Function Parse(criteria As String, ParamArray parameters As Object()) As CriteriaOperator
            Return New CriteriaOperator With {.Text = criteria}
        End Function
        Public Shared Overloads Function ToString(op As CriteriaOperator) As String
            If op Is Nothing Then Return String.Empty
            Return op.Text
        End Function
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

End Namespace
