' EntityGridRows: the grid of the item editors (xEBD130010's and xEBT130010's parameters,
' xEBC770010's items). Mono's DataGridView loses a row typed into the new row of a grid bound to a list, so these
' grids are unbound: one column per property of the item, a row per item, the rows read back into the items on save.
Namespace eBook

    Friend Module EntityGridRows

        ''' <summary>One column per property of T, the keys read-only (the editor sets them), and a row per item.</summary>
        Friend Sub ShowItems(Of T)(ByVal grid As DataGridView, ByVal items As IEnumerable(Of T), ByVal ParamArray keys As String())
            Dim properties = GetType(T).GetProperties()
            For Each p In properties
                grid.Columns(grid.Columns.Add(p.Name, p.Name)).ReadOnly = keys.Contains(p.Name)
            Next
            For Each item In items
                grid.Rows.Add(properties.Select(Function(p) p.GetValue(item, Nothing)).ToArray())
            Next
        End Sub

        ''' <summary>Reads the grid's rows back into items, in order; a row past them is a new item, as newItem makes it.
        ''' A read-only column or an empty cell leaves the item's value as it is.</summary>
        Friend Sub ReadItems(Of T)(ByVal grid As DataGridView, ByVal items As IList(Of T), ByVal newItem As Func(Of T))
            grid.EndEdit()
            For Each row As DataGridViewRow In grid.Rows
                If row.IsNewRow Then Continue For
                If row.Index >= items.Count Then items.Add(newItem())
                For Each p In GetType(T).GetProperties()
                    Dim value = row.Cells(p.Name).Value
                    If grid.Columns(p.Name).ReadOnly OrElse value Is Nothing OrElse (p.PropertyType IsNot GetType(String) AndAlso CStr(value) = String.Empty) Then Continue For
                    p.SetValue(items(row.Index), Convert.ChangeType(value, p.PropertyType), Nothing)
                Next
            Next
        End Sub

    End Module

End Namespace
