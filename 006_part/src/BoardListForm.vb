''' <summary>
''' The board (dashboard) list of the secondary menu: MainRibbonForm
''' opens it in mode 1 (load the logs) and in mode 0 (assign for import) with the advanced mode
''' held by its busy flag, and DataUtilities.OpenDashboard opens it in mode 1 for one dashboard.
''' No file of the suite holds its layout or its data, so it opens empty under its caption.
''' </summary>
Public NotInheritable Class BoardListForm
    Inherits DevExpress.XtraEditors.XtraForm

    Private ReadOnly _mode As Integer
    Private ReadOnly _dashboardId As Integer
    Private _advancedMode As Boolean

    Public Sub New(ByVal mode As Integer)
        Me.New(mode, 0)
    End Sub

    Public Sub New(ByVal mode As Integer, ByVal dashboardId As Integer)
        MyBase.New()
        _mode = mode
        _dashboardId = dashboardId
        Me.Name = "BoardListForm"
        Me.Text = "Tableros"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(640, 420)
    End Sub

    Public Sub SetAdvancedMode(ByVal value As Boolean)
        _advancedMode = value
    End Sub

End Class
