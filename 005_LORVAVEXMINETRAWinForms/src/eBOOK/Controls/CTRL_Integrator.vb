' CTRL_Integrator: the view of one integrator configuration, shown by xEBC860020. What it lists
' can't be known (its callers only set idConfigIntegrador and size the columns of its two views), so it is the plainest
' control the callers can use: a list view and a data view, one above the other.
Namespace eBook.Controls
Public Class CTRL_Integrator
    Inherits DevExpress.XtraEditors.XtraUserControl

    Public Property idConfigIntegrador As Integer

    Public ReadOnly Property ViewLista As DevExpress.XtraGrid.Views.Grid.GridView
    Public ReadOnly Property DataGridView As DevExpress.XtraGrid.Views.Grid.GridView

    Private ReadOnly ListaGridControl As DevExpress.XtraGrid.GridControl
    Private ReadOnly DataGridControl As DevExpress.XtraGrid.GridControl

    Public Sub New()
        ViewLista = New DevExpress.XtraGrid.Views.Grid.GridView()
        DataGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        DataGridControl = New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Fill, .MainView = DataGridView}
        ListaGridControl = New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Top, .Height = 200, .MainView = ViewLista}
        Controls.Add(DataGridControl)
        Controls.Add(ListaGridControl)
        Size = New Size(800, 500)
    End Sub
End Class
End Namespace
