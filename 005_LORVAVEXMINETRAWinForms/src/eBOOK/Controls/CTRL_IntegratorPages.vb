' CTRL_IntegratorPages: the pages of one integrator configuration (IntegratorConfigInfo.Pages), as a control. Used
' by xEBC870020 (IntegratorConfigInfo, CargarDatos, Agregar, Editar, Borrar). Like its
' sibling CTRL_IntegratorSubset, it is a grid of the configuration's pages, edited in place.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Namespace eBOOK.Controls
Public Class CTRL_IntegratorPages
    Inherits DevExpress.XtraEditors.XtraUserControl

    Public Property IntegratorConfigInfo As CLS_IntegratorConfig_Info

    Friend ReadOnly GridView_Datos As New DevExpress.XtraGrid.Views.Grid.GridView()
    Private ReadOnly GridControl_Datos As New DevExpress.XtraGrid.GridControl With {.Dock = DockStyle.Fill}

    Public Sub New()
        GridControl_Datos.MainView = GridView_Datos
        Controls.Add(GridControl_Datos)
    End Sub

    Public Sub CargarDatos()
        If IntegratorConfigInfo.Pages Is Nothing Then IntegratorConfigInfo.Pages = New List(Of CLS_IntegratorPage_Info)
        GridControl_Datos.DataSource = Nothing
        GridControl_Datos.DataSource = IntegratorConfigInfo.Pages
    End Sub

    ''' <summary>A new page of the configuration, last in order, focused for editing.</summary>
    Public Sub Agregar()
        CargarDatos()
        IntegratorConfigInfo.Pages.Add(New CLS_IntegratorPage_Info With {.ConfigurationKey = IntegratorConfigInfo.Key, .OrderIndex = IntegratorConfigInfo.Pages.Count})
        CargarDatos()
        GridView_Datos.FocusedRowHandle = IntegratorConfigInfo.Pages.Count - 1
    End Sub

    Public Sub Editar()
        If IsRow(GridView_Datos) Then GridControl_Datos.Focus()
    End Sub

    Public Sub Borrar()
        Dim Page As CLS_IntegratorPage_Info = TryCast(GridView_Datos.GetFocusedRow(), CLS_IntegratorPage_Info)
        If Page Is Nothing Then Exit Sub
        IntegratorConfigInfo.Pages.Remove(Page)
        CargarDatos()
    End Sub
End Class
End Namespace
