
Namespace eBook
    ''' <summary>
    ''' Runs a help (look-up table, CLS_TabEstInfo): shows the help table's rows, filtered, in a list and writes
    ''' the chosen row's first field into the target control; with Multiple, the chosen values joined by commas.
    ''' Used by field columns, filter bars and capture forms.
    ''' </summary>
    Public Class CLS_PERFORMHELP

        Private ReadOnly m_Help As CLS_TabEstInfo
        Private ReadOnly m_Multiple As Boolean
        Private ReadOnly m_BookId As Integer

        Public Property TargetTextBox As Control
        Public Property ParentFilter As String

        Public Sub New(ByVal Target As Control, ByVal Help As CLS_TabEstInfo, ByVal Multiple As Boolean, ByVal Filter As String, ByVal BookId As Integer)
            TargetTextBox = Target
            m_Help = Help
            m_Multiple = Multiple
            ParentFilter = Filter
            m_BookId = BookId
        End Sub

        Public Sub PerformHelp()
            PerformHelp(Nothing)
        End Sub

        Public Sub PerformHelp(ByVal ConnectionString As String)
            Dim rows As List(Of DataRowView) = ShowHelp(m_Help, ParentFilter, m_Multiple, ConnectionString)
            If rows.Count = 0 OrElse TargetTextBox Is Nothing Then Return
            TargetTextBox.Text = String.Join(",", rows.Select(Function(r) r.Item(0).ToString.Trim).ToArray)
        End Sub

        ''' <summary>The row the user chose from the help, or Nothing.</summary>
        Public Function SelectFromHelp(ByVal Help As CLS_TabEstInfo, ByVal Filter As String) As DataRowView
            Dim rows As List(Of DataRowView) = ShowHelp(Help, Filter, False, Nothing)
            If rows.Count = 0 Then Return Nothing
            Return rows(0)
        End Function

        Private Shared Function ShowHelp(ByVal Help As CLS_TabEstInfo, ByVal Filter As String, ByVal Multiple As Boolean, ByVal ConnectionString As String) As List(Of DataRowView)
            Dim chosen As New List(Of DataRowView)
            Dim helpBAL As New CLS_HELP
            If Not String.IsNullOrEmpty(ConnectionString) Then helpBAL.ConnectionString = ConnectionString
            Dim table As DataTable = helpBAL.GetHelpTable(Help, Filter)
            If table Is Nothing Then Return chosen
            Using frm As New Form, grid As New DataGridView, ok As New Button
                frm.Text = Help.Description
                frm.StartPosition = FormStartPosition.CenterParent
                frm.Size = New Size(600, 400)
                grid.Dock = DockStyle.Fill
                grid.ReadOnly = True
                grid.AllowUserToAddRows = False
                grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                grid.MultiSelect = Multiple
                grid.DataSource = table.DefaultView
                ok.Text = "OK"
                ok.Dock = DockStyle.Bottom
                ok.DialogResult = DialogResult.OK
                frm.AcceptButton = ok
                frm.Controls.Add(grid)
                frm.Controls.Add(ok)
                Dim headers() As String = {Help.Header1, Help.Header2, Help.Header3, Help.Header4, Help.Header5, Help.Header6}
                AddHandler frm.Shown, Sub()
                                          For i As Integer = 0 To Math.Min(headers.Length, grid.Columns.Count) - 1
                                              If Not String.IsNullOrEmpty(headers(i)) Then grid.Columns(i).HeaderText = headers(i)
                                          Next
                                      End Sub
                AddHandler grid.CellDoubleClick, Sub(s, e)
                                                     If e.RowIndex >= 0 Then frm.DialogResult = DialogResult.OK
                                                 End Sub
                If frm.ShowDialog() <> DialogResult.OK Then Return chosen
                For Each r As DataGridViewRow In grid.SelectedRows
                    chosen.Add(DirectCast(r.DataBoundItem, DataRowView))
                Next
                chosen.Reverse()
            End Using
            Return chosen
        End Function

    End Class
End Namespace
