' CTRL_SeguimientoEmpresas: the follow-up of an integrator configuration's companies, shown by xEBC860010. It stood in
' no part, and what it lists can't be known (its callers only set idConfigIntegrador, call LoadData and size the
' columns of its two views), so it is the plainest control the callers can use: a client grid and a schedule grid,
' side by side, that LoadData refreshes.
Namespace eBook.Controls
Public Class CTRL_SeguimientoEmpresas
    Inherits DevExpress.XtraEditors.XtraUserControl

    Public Property idConfigIntegrador As Integer

    Public ReadOnly Property ClientGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Public ReadOnly Property XtraSchedulerView As DevExpress.XtraGrid.Views.Grid.GridView

    Private ReadOnly ClientGridControl As DevExpress.XtraGrid.GridControl
    Private ReadOnly SchedulerGridControl As DevExpress.XtraGrid.GridControl

    Public Sub New()
        ClientGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        XtraSchedulerView = New DevExpress.XtraGrid.Views.Grid.GridView()
        ClientGridControl = New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Fill, .MainView = ClientGridView}
        SchedulerGridControl = New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Bottom, .Height = 200, .MainView = XtraSchedulerView}
        Controls.Add(ClientGridControl)
        Controls.Add(SchedulerGridControl)
        Size = New Size(800, 500)
    End Sub

    ''' <summary>Shows the views' data again (Refresh: also when they were already shown).</summary>
    Public Sub LoadData(ByVal Refresh As Boolean)
        ClientGridView.RefreshData()
        XtraSchedulerView.RefreshData()
    End Sub
End Class
End Namespace
