' Check-mark selection for a grid view: adds an unbound Boolean column whose check box ticks a row in or out
' of the selection; SelectRow does the same from code. Used by eBOOK/Forms/xAsisCheckBiblio.
Public Class GridCheckMarksSelection

    Private ReadOnly m_View As DevExpress.XtraGrid.Views.Grid.GridView
    Private ReadOnly m_Selection As New ArrayList
    Private ReadOnly m_Column As DevExpress.XtraGrid.Columns.GridColumn

    Public Sub New(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)
        m_View = view
        m_Column = m_View.Columns.Add()
        With m_Column
            .FieldName = "CheckMarkSelection"
            .Caption = "Mark"
            .UnboundType = DevExpress.Data.UnboundColumnType.Boolean
            .ColumnEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
            .VisibleIndex = 0
        End With
        AddHandler m_View.CustomUnboundColumnData, AddressOf View_CustomUnboundColumnData
    End Sub

    Public ReadOnly Property SelectedCount As Integer
        Get
            Return m_Selection.Count
        End Get
    End Property

    Public Function GetSelectedRow(ByVal index As Integer) As Object
        Return m_Selection(index)
    End Function

    Public Sub SelectRow(ByVal rowHandle As Integer, ByVal [select] As Boolean)
        Dim row As Object = m_View.GetRow(rowHandle)
        If row Is Nothing Then Return
        Dim i As Integer = IndexOf(row)
        If [select] AndAlso i < 0 Then
            m_Selection.Add(row)
        ElseIf Not [select] AndAlso i >= 0 Then
            m_Selection.RemoveAt(i)
        End If
    End Sub

    ' A DataView may hand out a new DataRowView for the same row: rows are matched by their DataRow.
    Private Function IndexOf(ByVal row As Object) As Integer
        For i As Integer = 0 To m_Selection.Count - 1
            Dim item As Object = m_Selection(i)
            If item Is row Then Return i
            If TypeOf item Is DataRowView AndAlso TypeOf row Is DataRowView AndAlso DirectCast(item, DataRowView).Row Is DirectCast(row, DataRowView).Row Then Return i
        Next
        Return -1
    End Function

    Private Sub View_CustomUnboundColumnData(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs)
        If e.Column IsNot m_Column Then Return
        Dim row As Object = If(e.Row, m_View.GetRow(e.ListSourceRowIndex))
        If e.IsGetData Then
            e.Value = IndexOf(row) >= 0
        ElseIf row IsNot Nothing Then
            Dim i As Integer = IndexOf(row)
            If CBool(e.Value) AndAlso i < 0 Then m_Selection.Add(row)
            If Not CBool(e.Value) AndAlso i >= 0 Then m_Selection.RemoveAt(i)
        End If
    End Sub

End Class
