' Lists the users whose User_Work_Group equals RequestParameter in a read-only grid, and opens a
' UserInitialsForm for a row when it is double-clicked. The caller must set RequestParameter,
' TopValue and BottomValue before the form loads, because MainForm_Load copies the two values into
' labels and passes the parameter to LoadData. LoadData copies each queried Users row into a
' five-column table bound to ResultsGrid, and the double-click handler reads the first column,
' Initials, back out of it.
Imports LORVAVEX.EVRERA

Public Class MainForm

    Public RequestParameter As String
    Public TopValue As String
    Public BottomValue As String

    Public Sub New()
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()
    End Sub

    Private Sub ExitButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        MyBase.Dispose()
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            TopValueLabel.Text = TopValue
            BottomValueLabel.Text = BottomValue

            Application.DoEvents()

            ' The wait cursor is set and DoEvents is called so the labels repaint and the cursor
            ' shows before the query blocks the UI thread.
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            LoadData(RequestParameter)

            Application.DoEvents()

            Cursor = Cursors.Default
            Application.DoEvents()

            FillerPanel.Text = "Ready"
        Catch ex As Exception
            ' LoadData catches its own query and fill errors, so this mostly reports failures
            ' raised outside that inner Try, such as when the data object is constructed.
            MessageBox.Show(String.Format("Load Error" & ControlChars.Cr & "{0}", ex.Message))
        End Try
    End Sub

    Private Sub LoadData(ByVal strRequest As String)
        Dim dcColumn As DataColumn
        Dim dtMain As New DataTable
        dcColumn = New DataColumn
        Dim i As Integer
        Dim dtTemp As New DataTable
        Dim drRow As DataRow
        Dim clsDB As New DataAccess.CLS_DATA([GLOBAL].CONFIG.PassConnectionString)

        'Set Name and Caption for every Column
        dcColumn.ColumnName = "Initials"
        dcColumn.Caption = "Initials"
        dtMain.Columns.Add(dcColumn)

        dcColumn = New DataColumn
        dcColumn.ColumnName = "Last Name"
        dcColumn.Caption = "Last Name"
        dtMain.Columns.Add(dcColumn)

        dcColumn = New DataColumn
        dcColumn.ColumnName = "First Name"
        dcColumn.Caption = "First Name"
        dtMain.Columns.Add(dcColumn)

        dcColumn = New DataColumn
        dcColumn.ColumnName = "MI"
        dcColumn.Caption = "MI"
        dtMain.Columns.Add(dcColumn)

        dcColumn = New DataColumn
        dcColumn.ColumnName = "LORVAVEX User"
        dcColumn.Caption = "LORVAVEX User"
        dtMain.Columns.Add(dcColumn)

        Try
            ' Doubling each single quote keeps the value inside the string literal, so A'B is sent
            ' as 'A''B'.
            Dim strSQLSelectQuery As String = "select * from Users where User_Work_Group = '" & Replace(strRequest, "'", "''") & "'"
            clsDB.SetDataAdapter_(strSQLSelectQuery)
            clsDB.DataAdapter.Fill(dtTemp)

            ' The loop runs from 1 to Count and reads row i - 1, so an empty result adds no rows
            ' and leaves an empty grid. ToString turns a DBNull into an empty string before Trim.
            For i = 1 To dtTemp.Rows.Count
                drRow = dtMain.NewRow
                drRow.Item("Initials") = dtTemp.Rows(i - 1).Item("User_Initials").ToString.Trim
                drRow.Item("Last Name") = dtTemp.Rows(i - 1).Item("User_Last_Name").ToString.Trim
                drRow.Item("First Name") = dtTemp.Rows(i - 1).Item("User_First_Name").ToString.Trim
                drRow.Item("MI") = dtTemp.Rows(i - 1).Item("User_MI").ToString.Trim
                drRow.Item("LORVAVEX User") = dtTemp.Rows(i - 1).Item("User_LORVAVEX").ToString.Trim
                dtMain.Rows.Add(drRow)
            Next

            ResultsGrid.DataSource = dtMain

            ' Binding a DataTable shows its DefaultView, so turning off delete, add and edit here
            ' makes the grid read-only even though it is set after binding.
            dtMain.DefaultView.AllowDelete = False
            dtMain.DefaultView.AllowNew = False
            dtMain.DefaultView.AllowEdit = False
        Catch ex As Exception
            MessageBox.Show("Data Load Error" & ControlChars.Cr & ex.Message)
        End Try
    End Sub

    Private Sub ResultsGrid_Navigate(ByVal sender As Object, ByVal e As NavigateEventArgs) Handles ResultsGrid.Navigate

    End Sub

    Private Sub ResultsGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultsGrid.DoubleClick
        Dim frmUser As UserInitialsForm = Nothing
        ' The check skips an unbound or empty grid, where CurrentRowIndex would point at no row.
        If ResultsGrid.DataSource IsNot Nothing AndAlso CType(ResultsGrid.DataSource, DataTable).Rows.Count <> 0 Then
            Try
                frmUser = New UserInitialsForm
                ' Column 0 is Initials because it is the first column LoadData adds, so reordering
                ' those columns changes what is passed.
                frmUser.UserInitialsParm = ResultsGrid.Item(ResultsGrid.CurrentRowIndex, 0).ToString.Trim
                frmUser.ShowDialog()
            Catch ex As Exception
                MessageBox.Show("Open Error" & ControlChars.Cr & ex.Message, "Error")
            Finally
                frmUser.Dispose()
            End Try
        End If
    End Sub

End Class
