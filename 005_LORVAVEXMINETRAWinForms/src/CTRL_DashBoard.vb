''' <summary>
''' CTRL_DashBoard: the dashboard grid that EC340020 hosts.
''' It shows CLS_DashBoard's presentation table, drills down on a double-clicked row through
''' GetDrillDownTable, and keeps the shown tables on a stack so NavigateBack can return.
''' </summary>
Public Class CTRL_DashBoard
    Inherits UserControl

    Public WithEvents dgvDashBoard As DataGridView
    Private m_DashBoard As CLS_DashBoard
    Private m_Principal As DataTable
    Private ReadOnly m_History As New Stack(Of DataTable)

    Public Sub New()
        dgvDashBoard = New DataGridView With {.Dock = DockStyle.Fill, .Name = "dgvDashBoard", .ReadOnly = True,
            .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
        Controls.Add(dgvDashBoard)
    End Sub

    Public Property DashBoard As CLS_DashBoard
        Get
            Return m_DashBoard
        End Get
        Set(value As CLS_DashBoard)
            m_DashBoard = value
        End Set
    End Property

    Public Property DashBoardId As Integer
    Public Property ShowBackHomeButton As Boolean
    Public Property StabarInfo As ToolStripStatusLabel
    ' The designer's switches for the control's own toolbar and panels, which EC340020 keeps hidden.
    Public Property ShowDashBoardInfoPanel As Boolean
    Public Property ShowDrillDownInfoLabel As Boolean
    Public Property ShowFormattedExcelButton As Boolean
    Public Property ShowModifyTablesButton As Boolean
    Public Property ShowNavigateBackButton As Boolean
    Public Property ShowOptionsMenuStrip As Boolean
    Public Property ShowRefreshButton As Boolean
    Public Property ShowToolbar As Boolean

    Private Sub ShowTable(Table As DataTable)
        dgvDashBoard.DataSource = Table
    End Sub

    Public Sub PopulatePrincipalDashBoard()
        m_History.Clear()
        m_Principal = If(m_DashBoard Is Nothing, Nothing, m_DashBoard.GetInitialPresentation())
        ShowTable(m_Principal)
    End Sub

    Public Sub ReloadPrincipalDashBoard()
        m_History.Clear()
        If m_Principal Is Nothing Then PopulatePrincipalDashBoard() Else ShowTable(m_Principal)
    End Sub

    Public Sub NavigateBack()
        If m_History.Count > 0 Then ShowTable(m_History.Pop()) Else ShowTable(m_Principal)
    End Sub

    ''' <summary>The principal table is written to the dashboard's ExcelPath (nothing when blank).</summary>
    Public Sub SavePrincipalToExcel()
        If m_DashBoard Is Nothing OrElse String.IsNullOrEmpty(m_DashBoard.ExcelPath) Then Exit Sub
        CLS_DashBoard.ExportDashBoardPresentation2Excel(m_Principal, m_DashBoard.ExcelPath)
    End Sub

    ''' <summary>Unless the dashboard allows zeros, rows whose numbers are all zero are hidden.</summary>
    Public Sub ApplyShowZerosConfiguration()
        If m_DashBoard Is Nothing OrElse m_DashBoard.AllowZeros Then Exit Sub
        For Each row As DataGridViewRow In dgvDashBoard.Rows
            Dim numbers = row.Cells.Cast(Of DataGridViewCell)().Where(Function(c) IsNumeric(c.Value)).ToList()
            If numbers.Count > 0 AndAlso numbers.All(Function(c) CDec(c.Value) = 0D) Then
                dgvDashBoard.CurrentCell = Nothing
                row.Visible = False
            End If
        Next
    End Sub

    ''' <summary>The dashboard's workspace asks its filters and rebuilds its tables, then the principal table is read again.</summary>
    Public Sub RefreshWorkSpace()
        If m_DashBoard Is Nothing Then Exit Sub
        If New Global.LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_WORKSPACE(m_DashBoard.WorkSpaceId).refresh() Then PopulatePrincipalDashBoard()
    End Sub

    Public Sub ShowFormattedExcelFile()
        If m_DashBoard Is Nothing Then Exit Sub
        Dim path As String = m_DashBoard.DownloadFormattedExcelFile()
        If Not String.IsNullOrEmpty(path) Then Process.Start(path)
    End Sub

    ''' <summary>The dashboard's workspace asks its report questions and rebuilds its tables, then the principal table is read again.</summary>
    Public Sub ModifyTables(arg1 As String, arg2 As String)
        If m_DashBoard Is Nothing Then Exit Sub
        If New Global.LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_WORKSPACE(m_DashBoard.WorkSpaceId).ModifyTables(Nothing, Nothing, arg1, arg2) Then PopulatePrincipalDashBoard()
    End Sub

    ''' <summary>The grid's table is kept as XML in the Temp folder for the Crystal report.</summary>
    Public Sub saveTempTableCrystal(Grid As DataGridView)
        Dim table = TryCast(Grid.DataSource, DataTable)
        If table Is Nothing Then Exit Sub
        Dim folder As String = IO.Path.Combine(Environment.CurrentDirectory, "Temp")
        IO.Directory.CreateDirectory(folder)
        If String.IsNullOrEmpty(table.TableName) Then table.TableName = "DashBoard"
        table.WriteXml(IO.Path.Combine(folder, "DashBoard" & DashBoardId & ".xml"), XmlWriteMode.WriteSchema)
    End Sub

    Private Sub dgvDashBoard_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDashBoard.CellDoubleClick
        If m_DashBoard Is Nothing OrElse e.RowIndex < 0 Then Exit Sub
        Dim shown = TryCast(dgvDashBoard.DataSource, DataTable)
        If shown Is Nothing OrElse shown.Columns.Count = 0 Then Exit Sub
        Dim row = shown.Rows(e.RowIndex)
        Dim result = m_DashBoard.GetDrillDownTable(CStr(row(0)), dgvDashBoard.Columns(e.ColumnIndex).Name, m_Principal, shown.Columns(0).ColumnName)
        Dim nextTable = TryCast(result, DataTable)
        If nextTable IsNot Nothing Then
            m_History.Push(shown)
            ShowTable(nextTable)
        End If
    End Sub
End Class
