' Stand-in for DevExpress (DevExpress.XtraVerticalGrid): the property grid is the WinForms PropertyGrid; its row
' objects keep what is set.
Namespace DevExpress.XtraVerticalGrid.Rows

    Public Class RowProperties
        Public Property FieldName As String
        Public Property Caption As String
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property RowEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property Value As Object
        Public ReadOnly Property Format As New DevExpress.Utils.FormatInfo
    End Class

    Public Class BaseRow
        Inherits Component
        Public Property Name As String
        Public Property Visible As Boolean = True
        Public Property Height As Integer
        Public Property Expanded As Boolean = True
        Public ReadOnly Property Properties As New RowProperties
        Public ReadOnly Property ChildRows As New VGridRows
    End Class

    Public Class EditorRow
        Inherits BaseRow
    End Class

    Public Class CategoryRow
        Inherits BaseRow
    End Class

    Public Class VGridRows
        Inherits List(Of BaseRow)
        Public Overloads Sub AddRange(rows As BaseRow())
            MyBase.AddRange(rows)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraVerticalGrid

    Public Class PropertyGridControl
        Inherits PropertyGrid
        Implements ISupportInitialize
        Public ReadOnly Property Rows As New DevExpress.XtraVerticalGrid.Rows.VGridRows
        Public ReadOnly Property RepositoryItems As New DevExpress.XtraEditors.Repository.RepositoryItemCollection
        Public Property OptionsView As New Object
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
