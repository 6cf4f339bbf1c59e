Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.WinForms
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms

''' <summary>
''' Fields, setters and event handlers that together edit the filter, period, variable and formula
''' rows of one dashboard, then save them and build its procedure.
''' </summary>
Public NotInheritable Class DashboardConfigForm

#Region " Atributos de Clase "

    ''' <summary>
    ''' Filter rows for the current dashboard, bound to ColumnsGrid. A name moves between this table
    ''' and AvailableTree: AddButton_Click takes it out of the tree and MoveRightButton_Click puts
    ''' it back. While both handlers are used, a column sits in only one of the two places.
    ''' </summary>
    Private myFilterTable As DataTable
    ''' <summary>
    ''' Period rows, mirrored by the nodes of SelectedTree. ToggleButton_Click adds or removes a row
    ''' and a node together. BuildDashboardProcedure reads only the first current row.
    ''' </summary>
    Private myPeriodTable As DataTable
    ''' <summary>
    ''' Variable rows, bound to HostGrid. They share one order sequence with myFormulaTable through
    ''' SetNextOrder. Their label values become the column names that formulas may reference in
    ''' ValidateFormulas.
    ''' </summary>
    Private myVariableTable As DataTable
    ''' <summary>
    ''' Formula rows, bound to RightGrid. The text column holds an expression that ValidateFormulas
    ''' compiles against the variable names before anything is saved.
    ''' </summary>
    Private myFormulaTable As DataTable
    ''' <summary>
    ''' Each CLS_DATA here owns the adapter that filled the matching table. SaveDashboard later
    ''' calls Update on that same adapter, so each pair must stay together for the life of the form.
    ''' </summary>
    Private myFilterData As CLS_DATA
    Private myPeriodData As CLS_DATA
    Private myVariableData As CLS_DATA
    Private myFormulaData As CLS_DATA
    ''' <summary>
    ''' Set to True by any loader that finds existing rows for the dashboard. It decides whether
    ''' cancelling asks for confirmation, which buttons UpdateButtons shows, and whether
    ''' SaveDashboard opens the dashboard form afterwards.
    ''' </summary>
    Private myHasConfiguration As Boolean
    ''' <summary>
    ''' Chooses the starting panel in ShowInitialPanel. The value 2 also makes the first Load call
    ''' SaveButton_Click directly, so the content panel opens already filled.
    ''' </summary>
    Private myOpenMode As Integer
    ''' <summary>
    ''' Re-entrancy guard for CancelForm_Click. It is cleared while one cancel is running and
    ''' restored in the Finally block, so a second click during the database call or the message box
    ''' is ignored.
    ''' </summary>
    Private myCanCancel As Boolean = True
    ''' <summary>
    ''' Stamped into every new row and embedded in every Select filter and SQL statement. With 0,
    ''' CancelForm_Click skips its statement, and the loaders would query for id 0.
    ''' </summary>
    Private myDashboardId As Integer
    ''' <summary>
    ''' Filled by LoadDashboardSource from the dashboard's configuration row. It stays 0 if that row
    ''' lacks a positive source id.
    ''' </summary>
    Private mySourceId As Integer
    ''' <summary>
    ''' Read by SaveButton_Click and by procedure generation. It stays Nothing when
    ''' LoadDashboardSource exits early, so those later string concatenations just add nothing for
    ''' it.
    ''' </summary>
    Private mySourceTableName As String
    ''' <summary>
    ''' Set by SetDashboardName but overwritten by LoadDashboardSource when the configuration row is
    ''' valid. It also becomes part of the generated procedure name.
    ''' </summary>
    Private myDashboardName As String
    ''' <summary>
    ''' Makes the Load body run only once even if Load is raised again. It is cleared in the Finally
    ''' block whatever the outcome.
    ''' </summary>
    Private myFirstLoad As Boolean
    ''' <summary>
    ''' Read only during the first Load, to show or hide ToggleButton and SelectedGroup. It must be
    ''' set before the form is shown.
    ''' </summary>
    Private myShowEditControls As Boolean

#End Region

    ''' <summary>
    ''' Default construction behaves like open mode 0: the root panel is shown first and no
    ''' automatic step runs on load.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        myFirstLoad = True
        myHasConfiguration = False
        myOpenMode = 0
    End Sub

    ''' <summary>
    ''' pOpenMode is kept as given. Only 1 and 2 are told apart later, and any other value acts like
    ''' the default.
    ''' </summary>
    Public Sub New(ByVal pOpenMode As Integer)
        MyBase.New()

        InitializeComponent()

        myFirstLoad = True
        myHasConfiguration = False
        myOpenMode = pOpenMode
    End Sub

#Region " Propiedades "

    ''' <summary>
    ''' Must be called before the form is shown, because Load uses this id to fill all four tables
    ''' and the source columns.
    ''' </summary>
    Public Sub SetDashboardId(ByVal pDashboardId As Integer)
        myDashboardId = pDashboardId
    End Sub

    ''' <summary>
    ''' Only a starting value. LoadDashboardSource replaces it with the name stored in the
    ''' configuration row when that row passes its checks.
    ''' </summary>
    Public Sub SetDashboardName(ByVal pDashboardName As String)
        myDashboardName = pDashboardName
    End Sub

    Public Function GetShowEditControls() As Boolean
        Return myShowEditControls
    End Function

    ''' <summary>
    ''' Has effect only if called before the first Load, which is the only place the flag is read.
    ''' </summary>
    Public Sub SetShowEditControls(ByVal pShowEditControls As Boolean)
        myShowEditControls = pShowEditControls
    End Sub

#End Region

#Region " Eventos del Formulario "

    ''' <summary>
    ''' Shared by two buttons. With an existing configuration it simply disposes the form. Without
    ''' one it asks for confirmation first. It then runs a statement against the system database
    ''' that carries the dashboard id, sets DialogResult to Cancel and closes.
    ''' </summary>
    Private Sub CancelForm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelFormButton.Click, AltCancelButton.Click
        ' Ignores clicks while a previous cancel is still inside its Try block. Message boxes pump
        ' messages, so a second click could otherwise arrive during the prompt.
        If myCanCancel Then
            Try
                myCanCancel = False
                Me.Cursor = Cursors.WaitCursor
                If myHasConfiguration Then
                    Me.Dispose()
                Else
                    If MessageBox.Show(StringResources.a(-439564790), StringResources.a(-439600100), MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                        ' An id of 0 means there is nothing stored to act on, so the statement is
                        ' skipped and only the dialog result is set.
                        If myDashboardId > 0 Then
                            SqlHelper.ExecuteNonQuery(StringResources.a(-439564685) & CStr(myDashboardId), CONFIG.SystemConnectionString)
                        End If
                        Me.DialogResult = DialogResult.Cancel
                        Me.Dispose()
                    End If
                End If
            Catch ex As Exception
                ' Every handler in this form reports failures the same way: a resource text, the
                ' failing method taken from TargetSite, a separator, then the exception message.
                MessageBox.Show(StringResources.a(-439569997) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                ' The guard is reset even after Dispose, so the flag is left consistent on every
                ' path.
                myCanCancel = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The loaders run in a fixed order that matters. Filters are loaded before
    ''' LoadDashboardSource, because IsFilterColumn uses them to keep chosen columns out of
    ''' AvailableTree. Variables and formulas are loaded before the source, so the grids and
    ''' SetNextOrder have their tables ready. Periods come last and fill SelectedTree.
    ''' </summary>
    Private Sub DashboardConfigForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            If myFirstLoad Then
                Me.Cursor = Cursors.WaitCursor
                ToggleButton.Visible = myShowEditControls
                SelectedGroup.Visible = myShowEditControls
                FormNameBarStaticItem.Caption = Me.Name
                ShowInitialPanel()
                LoadFilterColumns()
                LoadVariables()
                LoadFormulas()
                LoadDashboardSource(myDashboardId)
                LoadPeriods()
                ' In open mode 2 the list-building step of SaveButton_Click runs immediately.
                ' AvailableTree has already been filled by then, and ExistsInAvailableTree depends
                ' on it.
                If myOpenMode = 2 Then
                    SaveButton_Click(SaveButton, New EventArgs())
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439564630) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs even when a loader throws. The form is marked as loaded and the buttons follow
            ' whatever myHasConfiguration the loaders managed to set.
            myFirstLoad = False
            StatusLabel.Visible = False
            UpdateButtons()
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Moves the name selected in AvailableTree into myFilterTable as a new filter row, then
    ''' renumbers the order column. Nothing happens when there is no selection or when the name is
    ''' already used as a filter column or filter value. Nothing happens either once Rows.Count
    ''' reaches 9, and that count includes rows marked deleted.
    ''' </summary>
    Private Sub AddButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddButton.Click
        Dim myNewRow As DataRow
        Dim myNode As TreeNode = New TreeNode()
        Try
            If AvailableTree.SelectedNode IsNot Nothing AndAlso myFilterTable.Rows.Count < 9 AndAlso Not IsFilterColumn(AvailableTree.SelectedNode.Text.Trim()) AndAlso Not IsFilterValue(AvailableTree.SelectedNode.Text.Trim()) Then
                myNewRow = myFilterTable.NewRow()
                ' The row's label is the trimmed node text. The same text is compared against
                ' later by IsFilterColumn and turned back into a node by MoveRightButton_Click.
                myNewRow(StringResources.a(-439598860)) = AvailableTree.SelectedNode.Text.Trim()
                myNewRow(StringResources.a(-439571858)) = StringResources.a(-439571869)
                myNewRow(StringResources.a(-439564649)) = myDashboardId
                myFilterTable.Rows.Add(myNewRow)
                ' The node is removed only after the row was added, so if adding throws, the name
                ' stays in the tree.
                AvailableTree.Nodes.Remove(AvailableTree.SelectedNode)
                ' Gives 1..n to the current rows again, so a new filter always lands at the next
                ' position.
                RenumberRows(myFilterTable)
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439564567) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Undoes AddButton_Click for the filter on the current ColumnsGrid row. It finds the row by
    ''' dashboard id and by the value in grid column 1, deletes it, returns its label to
    ''' AvailableTree as a new node, then renumbers the rest. Column 1 is the order column in
    ''' LeftTableStyle, so the lookup depends on order numbers staying unique, which RenumberRows
    ''' ensures.
    ''' </summary>
    Private Sub MoveRightButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MoveRightButton.Click
        Dim myFoundRows As DataRow()
        Dim myRow As DataRow
        Dim myNode As TreeNode = New TreeNode()
        Try
            If myFilterTable.Rows.Count > 0 Then
                myFoundRows = myFilterTable.Select(StringResources.a(-439564580) & CStr(myDashboardId) & StringResources.a(-439564488) & ColumnsGrid(ColumnsGrid.CurrentRowIndex, 1))
                If myFoundRows.Length > 0 Then
                    myRow = myFoundRows(0)
                    myNode.Text = Trim(CStr(myRow(StringResources.a(-439598860))))
                    myNode.Tag = Trim(CStr(myRow(StringResources.a(-439598860))))
                    ' Delete marks a loaded row for removal at the next adapter Update, and
                    ' removes a row added in this session at once. Either way it drops out of
                    ' CurrentRows-based Selects.
                    myFoundRows(0).Delete()
                    AvailableTree.Nodes.Add(myNode)
                    ColumnsGrid.Update()
                    ' Example: current orders 1,2,3 with row 2 removed leaves 1,3, which become
                    ' 1,2.
                    RenumberRows(myFilterTable)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439564540) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Moves one period between AvailableTree and SelectedTree. ToggleButton.ImageIndex records the
    ''' direction: 0 means no period is chosen yet, and 1 means one is. Adding a period creates a
    ''' row with order 0 and switches the image to 1. Removing one deletes the matching row and
    ''' switches it back to 0. LoadPeriods also sets the image to 1 when stored periods exist.
    ''' </summary>
    Private Sub ToggleButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToggleButton.Click
        Dim myFoundRows As DataRow()
        Dim myNewRow As DataRow
        Dim myNode As TreeNode = New TreeNode()
        Try
            If ToggleButton.ImageIndex = 0 Then
                If AvailableTree.SelectedNode IsNot Nothing Then
                    myNewRow = myPeriodTable.NewRow()
                    myNewRow(StringResources.a(-439598860)) = AvailableTree.SelectedNode.Text.Trim()
                    myNewRow(StringResources.a(-439571858)) = StringResources.a(-439564428)
                    myNewRow(StringResources.a(-439598815)) = 0
                    myNewRow(StringResources.a(-439564649)) = myDashboardId
                    myPeriodTable.Rows.Add(myNewRow)
                    ' The node is cloned before removal because a TreeNode cannot belong to two
                    ' trees. The removed original is then discarded.
                    myNode = CType(AvailableTree.SelectedNode.Clone(), TreeNode)
                    AvailableTree.Nodes.Remove(AvailableTree.SelectedNode)
                    SelectedTree.Nodes.Add(myNode)
                    ToggleButton.ImageIndex = 1
                End If
            Else
                If SelectedTree.SelectedNode IsNot Nothing Then
                    myNode = CType(SelectedTree.SelectedNode.Clone(), TreeNode)
                    SelectedTree.Nodes.Remove(SelectedTree.SelectedNode)
                    AvailableTree.Nodes.Add(myNode)
                    If myPeriodTable.Rows.Count > 0 Then
                        ' The row is found by dashboard id and the node text inside a quoted
                        ' filter expression. A label containing the quote character would make the
                        ' expression invalid, and the Catch below would report it.
                        myFoundRows = myPeriodTable.Select(StringResources.a(-439564472) & CStr(myDashboardId) & StringResources.a(-439564380) & myNode.Text.Trim() & StringResources.a(-439606835))
                        If myFoundRows.Length > 0 Then
                            myFoundRows(0).Delete()
                        End If
                    End If
                    ToggleButton.ImageIndex = 0
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439564403) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Both the exit and the OK buttons go through the full validation and save path. There is no
    ''' way to leave through these buttons without saving.
    ''' </summary>
    Private Sub ExitButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitButton.Click, OkButton.Click
        SaveDashboard()
    End Sub

    ''' <summary>
    ''' Adds the name selected in ListTree as a new variable row, then removes it from the tree. The
    ''' table holds at most 17 current variables, and a name already present among current rows is
    ''' silently skipped. The row gets the next order from SetNextOrder, which is shared with
    ''' formulas. It gets False in one flag column, and True in a second flag column only when the
    ''' loaded table has that column.
    ''' </summary>
    Private Sub DeleteButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteButton.Click
        Dim myNewRow As DataRow
        Dim myNode As TreeNode = New TreeNode()
        Try
            If ListTree.SelectedNode IsNot Nothing Then
                ' The Select with CurrentRows counts only live rows, so deleted variables free
                ' their slots. Example: 17 live rows means the 18th is refused with the
                ' information message.
                If myVariableTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows).Length < 18 Then
                    If myVariableTable.Select(StringResources.a(-439564292) & ListTree.SelectedNode.Text.Trim() & StringResources.a(-439606835), String.Empty, DataViewRowState.CurrentRows).Length = 0 Then
                        ' Names equal in upper case to this resource value are refused with a
                        ' message instead of being added.
                        If ListTree.SelectedNode.Text.Trim().ToUpper() <> StringResources.a(-439564342) AndAlso ListTree.SelectedNode.Text.Trim().ToUpper() <> StringResources.a(-439564342) Then
                            myNewRow = myVariableTable.NewRow()
                            myNewRow(StringResources.a(-439598860)) = ListTree.SelectedNode.Text.Trim()
                            myNewRow(StringResources.a(-439571858)) = StringResources.a(-439564325)
                            myNewRow(StringResources.a(-439564336)) = False
                            ' The column is optional in the stored table, so both this assignment
                            ' and the grid column in LoadVariables depend on its presence.
                            If myVariableTable.Columns.Contains(StringResources.a(-439565278)) Then
                                myNewRow(StringResources.a(-439565278)) = True
                            End If
                            myNewRow(StringResources.a(-439564649)) = myDashboardId
                            ' Must run before Rows.Add. SetNextOrder looks at the existing rows,
                            ' and a row already added would be counted in the maximum.
                            SetNextOrder(myNewRow)
                            myVariableTable.Rows.Add(myNewRow)
                            ListTree.Nodes.Remove(ListTree.SelectedNode)
                        Else
                            MessageBox.Show(StringResources.a(-439565299), StringResources.a(-439609017), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                Else
                    MessageBox.Show(StringResources.a(-439565148), StringResources.a(-439609017), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439565085) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the variable on the current HostGrid row. The row is matched through grid column 1,
    ''' its order. Its label goes back to ListTree, the remaining variables are renumbered, and
    ''' every formula row matched by a filter built from that label is deleted too. A blank order
    ''' cell shows a warning instead.
    ''' </summary>
    Private Sub RefreshButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshButton.Click
        Dim myFoundRows As DataRow()
        Dim myName As String
        Dim myNode As TreeNode = New TreeNode()
        myName = String.Empty
        Try
            If HostGrid.CurrentRowIndex >= 0 Then
                If HostGrid(HostGrid.CurrentRowIndex, 1).ToString().Trim() <> String.Empty Then
                    If myVariableTable.Rows.Count > 0 Then
                        ' The order value from the grid is appended to the filter unquoted, so the
                        ' filter only works while the cell holds a number. NumericOrder_KeyPress
                        ' limits what can be typed there.
                        myFoundRows = myVariableTable.Select(StringResources.a(-439565097) & CStr(myDashboardId) & StringResources.a(-439564488) & HostGrid(HostGrid.CurrentRowIndex, 1))
                        If myFoundRows.Length > 0 Then
                            myName = myFoundRows(0)(StringResources.a(-439598860)).ToString().Trim()
                            myNode.Text = myName
                            myNode.Tag = myName
                            myFoundRows(0).Delete()
                            ListTree.Nodes.Add(myNode)
                            HostGrid.Update()
                            ' Renumbering covers variables only. Formulas keep their numbers, so
                            ' after this the shared sequence can have gaps or repeats that the
                            ' Leave handlers check for.
                            RenumberRows(myVariableTable)
                        End If
                    End If
                    ' Runs only when a variable was actually removed, because myName stays empty
                    ' otherwise.
                    If myFormulaTable.Rows.Count > 0 AndAlso myName.Trim() <> String.Empty Then
                        myFoundRows = myFormulaTable.Select(StringResources.a(-439565004) & myName & StringResources.a(-439599060), String.Empty, DataViewRowState.CurrentRows)
                        For Each myFormulaRow As DataRow In myFoundRows
                            myFormulaRow.Delete()
                        Next
                    End If
                Else
                    MessageBox.Show(StringResources.a(-439565029), StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439564962) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the root panel again. This is the way back after SaveButton_Click switched to the
    ''' content panel.
    ''' </summary>
    Private Sub ClearButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearButton.Click
        RootPanel.BringToFront()
        ContentPanel.SendToBack()
    End Sub

    ''' <summary>
    ''' Switches to the content panel and rebuilds ListTree from a query on mySourceTableName. It
    ''' keeps only names that are still in AvailableTree, are not used as a filter value, and are
    ''' not already variables. Tree membership is compared case-insensitively, while the two Select
    ''' checks compare as the DataTable does.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click
        Dim myTable As DataTable
        Dim myRow As DataRow
        Try
            RootPanel.SendToBack()
            ContentPanel.BringToFront()
            ' The tree is cleared first, so repeated clicks rebuild the list instead of adding
            ' duplicate nodes.
            ListTree.Nodes.Clear()
            ' mySourceTableName is joined into the SQL text, so it must hold whatever
            ' LoadDashboardSource read. If that step stopped early, the value is Nothing and the
            ' statement is built without it.
            myTable = SqlHelper.ExecuteDatatable(StringResources.a(-439564913) & mySourceTableName & StringResources.a(-439564843), CONFIG.SystemConnectionString)
            If myTable IsNot Nothing Then
                If myTable.Rows.Count > 0 Then
                    For Each myRow In myTable.Rows
                        If ExistsInAvailableTree(myRow(StringResources.a(-439605613)).ToString().Trim()) Then
                            If Not IsFilterValue(myRow(StringResources.a(-439605613)).ToString().Trim()) AndAlso Not IsVariableColumn(myRow(StringResources.a(-439605613)).ToString().Trim()) Then
                                Dim myNode As TreeNode = New TreeNode()
                                myNode.Text = myRow(StringResources.a(-439605613)).ToString().Trim()
                                myNode.Tag = myRow(StringResources.a(-439605613)).ToString().Trim()
                                ListTree.Nodes.Add(myNode)
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439563683) & ex.TargetSite.Name.Trim() & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a new formula row with an empty expression. It takes the next order from the shared
    ''' sequence and builds its label from a fixed prefix followed by that order. Example: the
    ''' highest order among variables and formulas is 5, so the row gets order 6 and a label ending
    ''' in 6.
    ''' </summary>
    Private Sub MoveUpButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MoveUpButton.Click
        Dim myNewRow As DataRow
        Try
            myNewRow = myFormulaTable.NewRow()
            ' The label needs a value before SetNextOrder runs. It is then replaced once the order
            ' is known.
            myNewRow(StringResources.a(-439598860)) = String.Empty
            myNewRow(StringResources.a(-439571858)) = StringResources.a(-439587479)
            myNewRow(StringResources.a(-439564649)) = myDashboardId
            SetNextOrder(myNewRow)
            myNewRow(StringResources.a(-439598860)) = StringResources.a(-439563595) & myNewRow(StringResources.a(-439598815))
            myFormulaTable.Rows.Add(myNewRow)
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439563642) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the formula on the current RightGrid row, matched by dashboard id and the order in
    ''' grid column 1. A blank order cell shows a warning instead. After the delete, only HostGrid
    ''' is asked to update.
    ''' </summary>
    Private Sub EditButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EditButton.Click
        Dim myFoundRows As DataRow()
        Dim myNode As TreeNode = New TreeNode()
        Try
            If RightGrid(RightGrid.CurrentRowIndex, 1).ToString().Trim() <> String.Empty Then
                If myFormulaTable.Rows.Count > 0 Then
                    myFoundRows = myFormulaTable.Select(StringResources.a(-439563529) & CStr(myDashboardId) & StringResources.a(-439564488) & RightGrid(RightGrid.CurrentRowIndex, 1))
                    If myFoundRows.Length > 0 Then
                        Dim myRow As DataRow = myFoundRows(0)
                        myFoundRows(0).Delete()
                        HostGrid.Update()
                    End If
                End If
            Else
                MessageBox.Show(StringResources.a(-439563567), StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439563414) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Attached to the variable text column. It lets through letters and control characters such as
    ''' backspace, and marks every other character as handled so the text box never receives it.
    ''' </summary>
    Private Sub LetterOnly_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            If Not Char.IsLetter(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439563432) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " Cargar Parametros del Tablero "

    ''' <summary>
    ''' Reads the dashboard's configuration row, then its source row, then the columns of the source
    ''' table. Each stage must pass before the next one runs: two required values are not null, the
    ''' source id is numeric and positive, and the source table name is not blank. If any stage
    ''' fails, a specific warning is shown and the method stops, leaving mySourceId or
    ''' mySourceTableName unset. On success, every source column that is not a filter and is not a
    ''' reserved name (except one named exception) becomes a node in AvailableTree.
    ''' </summary>
    Private Sub LoadDashboardSource(ByVal pDashboardId As Integer)
        Dim myRow As DataRow
        Dim myColumn As DataColumn
        Dim myConfigTable As DataTable
        Dim mySourceTable As DataTable
        Dim myColumnsTable As DataTable
        Try
            StatusLabel.Text = StringResources.a(-439563379)
            ' DoEvents repaints the status label before each slow query. Without it the label
            ' would only update after the method returns.
            Application.DoEvents()
            myConfigTable = SqlHelper.ExecuteDatatable(StringResources.a(-439563269) & CStr(pDashboardId), CONFIG.SystemConnectionString)
            If myConfigTable IsNot Nothing AndAlso myConfigTable.Rows.Count > 0 Then
                myRow = myConfigTable.Rows(0)
                If Not IsDBNull(myRow(StringResources.a(-439590951))) AndAlso Not IsDBNull(myRow(StringResources.a(-439590968))) Then
                    ' Relies on late binding for the comparison with 0, so the value must convert
                    ' to a number. The IsNumeric test just before it makes sure it can.
                    If Not IsDBNull(myRow(StringResources.a(-439554402))) AndAlso IsNumeric(myRow(StringResources.a(-439554402))) AndAlso myRow(StringResources.a(-439554402)) > 0 Then
                        mySourceId = CInt(myRow(StringResources.a(-439554402)))
                        myDashboardName = myRow(StringResources.a(-439595103)).ToString().Trim()
                        StatusLabel.Text = StringResources.a(-439564240)
                        Application.DoEvents()
                        ' These queries go through the shared AppGlobals.PrimaryData adapter, not
                        ' the system connection used elsewhere. Setting its adapter here replaces
                        ' whatever command it held before.
                        AppGlobals.PrimaryData.SetDataAdapter_(StringResources.a(-439564161) & CStr(mySourceId))
                        mySourceTable = New DataTable(StringResources.a(-439564119))
                        AppGlobals.PrimaryData.DataAdapter.Fill(mySourceTable)
                        If mySourceTable.Rows.Count > 0 Then
                            myRow = mySourceTable.Rows(0)
                            If IsDBNull(myRow(StringResources.a(-439560054))) OrElse myRow(StringResources.a(-439560054)).ToString().Trim() = String.Empty Then
                                MessageBox.Show(StringResources.a(-439563975), StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Else
                                StatusLabel.Text = StringResources.a(-439564103)
                                Application.DoEvents()
                                mySourceTableName = myRow(StringResources.a(-439560054)).ToString().Trim()
                                AppGlobals.PrimaryData.SetDataAdapter_(StringResources.a(-439564058) & mySourceTableName)
                                myColumnsTable = New DataTable(StringResources.a(-439571142))
                                ' Only the column list of myColumnsTable is used to build the
                                ' tree. Its rows are shown in LeftGrid and DetailGrid.
                                AppGlobals.PrimaryData.DataAdapter.Fill(myColumnsTable)
                                If myColumnsTable.Columns.Count > 0 Then
                                    For Each myColumn In myColumnsTable.Columns
                                        If Not IsFilterColumn(myColumn.ColumnName.Trim()) Then
                                            ' Reserved names are skipped except the single name
                                            ' compared in upper case here, which is always
                                            ' offered.
                                            If Not ModFunciones.isReservedName(myColumn.ColumnName.Trim()) OrElse myColumn.ColumnName.Trim().ToUpper() = StringResources.a(-439590515) Then
                                                Dim myNode As TreeNode = New TreeNode()
                                                myNode.Text = Trim(myColumn.ColumnName.Trim())
                                                myNode.Tag = Trim(myColumn.ColumnName.Trim())
                                                AvailableTree.Nodes.Add(myNode)
                                            End If
                                        End If
                                    Next
                                    ' Both grids are bound to the same table instance, so they
                                    ' share its data.
                                    LeftGrid.DataSource = myColumnsTable
                                    DetailGrid.DataSource = myColumnsTable
                                Else
                                    MessageBox.Show(StringResources.a(-439564087), StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End If
                            End If
                        Else
                            MessageBox.Show(StringResources.a(-439563913) & CStr(mySourceId) & StringResources.a(-439563843), StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    Else
                        MessageBox.Show(StringResources.a(-439563896), StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    MessageBox.Show(StringResources.a(-439563780), StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show(StringResources.a(-439562701) & CStr(myDashboardId) & StringResources.a(-439562733), StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439562630) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the filter rows for the dashboard and builds the three ColumnsGrid column styles. If
    ''' rows already exist, the configuration is marked as existing and the buttons that change the
    ''' filter set are disabled. An existing filter set can therefore only be edited through its
    ''' text column.
    ''' </summary>
    Private Sub LoadFilterColumns()
        Dim myEnableColumn As CLS_GridColumnEnable
        Dim myColumnStyles(3) As DataGridTextBoxColumn
        Try
            myFilterData = New CLS_DATA(CONFIG.SystemConnectionString)
            myFilterData.SetDataAdapter_(StringResources.a(-439562582) & CStr(myDashboardId) & StringResources.a(-439562600))
            myFilterTable = New DataTable(StringResources.a(-439573421))
            myFilterData.DataAdapter.Fill(myFilterTable)
            If myFilterTable.Rows.Count > 0 Then
                CancelFormButton.Visible = True
                AddButton.Enabled = False
                MoveRightButton.Enabled = False
                ToggleButton.Enabled = False
                myHasConfiguration = True
            End If

            ' The label column is read-only and not editable, so filter names are changed only by
            ' moving them between the tree and the grid.
            myEnableColumn = New CLS_GridColumnEnable(1)
            myEnableColumn.HeaderText = StringResources.a(-439575429)
            myEnableColumn.MappingName = StringResources.a(-439598860)
            myEnableColumn.NullText = String.Empty
            myEnableColumn.ReadOnly = True
            myEnableColumn.Editable = False
            myEnableColumn.Width = CInt(ColumnsGrid.Width - ((ColumnsGrid.Width - ColumnsGrid.RowHeaderWidth) * 0.6 + 5) - ColumnsGrid.RowHeaderWidth)
            LeftTableStyle.GridColumnStyles.Add(myEnableColumn)

            myColumnStyles(1) = New DataGridTextBoxColumn()
            myColumnStyles(1).HeaderText = StringResources.a(-439562545)
            myColumnStyles(1).MappingName = StringResources.a(-439598815)
            myColumnStyles(1).NullText = String.Empty
            myColumnStyles(1).ReadOnly = True
            myColumnStyles(1).Width = CInt(ColumnsGrid.Width - ((ColumnsGrid.Width - ColumnsGrid.RowHeaderWidth) * 0.8 + 5) - ColumnsGrid.RowHeaderWidth)
            LeftTableStyle.GridColumnStyles.Add(myColumnStyles(1))

            myColumnStyles(2) = New DataGridTextBoxColumn()
            myColumnStyles(2).HeaderText = StringResources.a(-439557634)
            myColumnStyles(2).MappingName = StringResources.a(-439598795)
            ' The value column is the editable one. Besides typing, F4 or a double-click opens
            ' ShowFilterHelp to pick from the available columns.
            myColumnStyles(2).TextBox.MaxLength = 200
            myColumnStyles(2).NullText = StringResources.a(-439562557)
            myColumnStyles(2).Width = CInt(ColumnsGrid.Width - ((ColumnsGrid.Width - ColumnsGrid.RowHeaderWidth) * 0.6 + 5) - ColumnsGrid.RowHeaderWidth)
            LeftTableStyle.GridColumnStyles.Add(myColumnStyles(2))
            AddHandler myColumnStyles(2).TextBox.KeyDown, AddressOf FilterText_KeyDown
            AddHandler myColumnStyles(2).TextBox.DoubleClick, AddressOf FilterText_DoubleClick

            ' A DataGridTableStyle applies only when its MappingName equals the bound table's
            ' name. The table was created with that name above, so the custom columns replace the
            ' default ones.
            LeftTableStyle.MappingName = myFilterTable.TableName
            ColumnsGrid.TableStyles.Clear()
            ColumnsGrid.TableStyles.Add(LeftTableStyle)
            ColumnsGrid.DataSource = myFilterTable
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439562449) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the variable rows and builds HostGrid's column styles: label, order, text, an optional
    ''' flag and a second flag. Adding and deleting rows through the grid is switched off, so rows
    ''' change only through the form's own buttons.
    ''' </summary>
    Private Sub LoadVariables()
        Dim myBoolColumn As DataGridBoolColumn
        Dim myEnableColumn As CLS_GridColumnEnable
        Dim myColumnStyles(3) As DataGridTextBoxColumn
        Try
            myVariableData = New CLS_DATA(CONFIG.SystemConnectionString)
            myVariableData.SetDataAdapter_(StringResources.a(-439562582) & CStr(myDashboardId) & StringResources.a(-439562493))
            myVariableTable = New DataTable(StringResources.a(-439614809))
            myVariableData.DataAdapter.Fill(myVariableTable)
            If myVariableTable.Rows.Count > 0 Then
                CancelFormButton.Visible = True
                myHasConfiguration = True
            End If

            ' The constructor argument is the number of styles already in ColumnsTableStyle. If
            ' this method ran twice, the styles added on the first run would shift it.
            myEnableColumn = New CLS_GridColumnEnable(ColumnsTableStyle.GridColumnStyles.Count)
            myEnableColumn.Editable = False
            myEnableColumn.HeaderText = StringResources.a(-439575429)
            myEnableColumn.MappingName = StringResources.a(-439598860)
            myEnableColumn.NullText = String.Empty
            myEnableColumn.ReadOnly = True
            myEnableColumn.Width = 130
            ColumnsTableStyle.GridColumnStyles.Add(myEnableColumn)

            myColumnStyles(1) = New DataGridTextBoxColumn()
            myColumnStyles(1).HeaderText = StringResources.a(-439569462)
            myColumnStyles(1).MappingName = StringResources.a(-439598815)
            myColumnStyles(1).NullText = String.Empty
            myColumnStyles(1).Alignment = HorizontalAlignment.Center
            myColumnStyles(1).Width = 35
            ColumnsTableStyle.GridColumnStyles.Add(myColumnStyles(1))
            ' The order cell accepts only keys that DataUtilities.FilterKeyCode allows. On leaving
            ' it, VariableOrder_Leave rejects a blank or clashing order.
            AddHandler myColumnStyles(1).TextBox.KeyPress, AddressOf NumericOrder_KeyPress
            AddHandler myColumnStyles(1).TextBox.Leave, AddressOf VariableOrder_Leave

            myColumnStyles(2) = New DataGridTextBoxColumn()
            myColumnStyles(2).HeaderText = StringResources.a(-439562373)
            myColumnStyles(2).MappingName = StringResources.a(-439598795)
            myColumnStyles(2).NullText = String.Empty
            myColumnStyles(2).TextBox.MaxLength = 200
            myColumnStyles(2).Width = 130
            ColumnsTableStyle.GridColumnStyles.Add(myColumnStyles(2))
            AddHandler myColumnStyles(2).TextBox.KeyPress, AddressOf LetterOnly_KeyPress

            ' Shown only when the stored table has the column. DeleteButton_Click makes the same
            ' check before writing it.
            If myVariableTable.Columns.Contains(StringResources.a(-439565278)) Then
                myBoolColumn = New DataGridBoolColumn()
                myBoolColumn.HeaderText = StringResources.a(-439562417)
                myBoolColumn.MappingName = StringResources.a(-439565278)
                myBoolColumn.NullText = String.Empty
                ' NullValue True means a null in this column is displayed as checked. AllowNull
                ' False removes the third, null state from the check box.
                myBoolColumn.NullValue = True
                myBoolColumn.AllowNull = False
                myBoolColumn.Width = 65
                ColumnsTableStyle.GridColumnStyles.Add(myBoolColumn)
            End If

            myBoolColumn = New DataGridBoolColumn()
            myBoolColumn.HeaderText = StringResources.a(-439562402)
            myBoolColumn.MappingName = StringResources.a(-439564336)
            myBoolColumn.NullText = String.Empty
            myBoolColumn.NullValue = False
            myBoolColumn.AllowNull = False
            myBoolColumn.Width = 50
            ColumnsTableStyle.GridColumnStyles.Add(myBoolColumn)

            ColumnsTableStyle.MappingName = myVariableTable.TableName
            HostGrid.TableStyles.Clear()
            HostGrid.TableStyles.Add(ColumnsTableStyle)
            HostGrid.DataSource = myVariableTable
            ' Only the DefaultView is restricted. The table itself still accepts rows added in
            ' code.
            myVariableTable.DefaultView.AllowNew = False
            myVariableTable.DefaultView.AllowDelete = False
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439562449) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the stored periods and shows each one as a node in SelectedTree. If at least one
    ''' period exists, the toggle image switches to 1, so the next toggle click removes a period
    ''' instead of adding one.
    ''' </summary>
    Private Sub LoadPeriods()
        Try
            myPeriodData = New CLS_DATA(CONFIG.SystemConnectionString)
            myPeriodData.SetDataAdapter_(StringResources.a(-439562582) & CStr(myDashboardId) & StringResources.a(-439562416))
            myPeriodTable = New DataTable(StringResources.a(-439577862))
            myPeriodData.DataAdapter.Fill(myPeriodTable)
            For Each myRow As DataRow In myPeriodTable.Rows
                Dim myNode As TreeNode = New TreeNode()
                myNode.Text = Trim(CStr(myRow(StringResources.a(-439598860))))
                myNode.Tag = Trim(CStr(myRow(StringResources.a(-439598860))))
                SelectedTree.Nodes.Add(myNode)
                ToggleButton.ImageIndex = 1
            Next
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439562449) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the formula rows and builds RightGrid's three column styles. The expression column
    ''' cannot be typed in: BlockKeyPress swallows every character, and its text is set only through
    ''' ShowColumnMapping, opened with F4 or a double-click. GotFocus and Leave show and clear a
    ''' program message.
    ''' </summary>
    Private Sub LoadFormulas()
        Dim myColumnStyles(3) As DataGridTextBoxColumn
        Try
            myFormulaData = New CLS_DATA(CONFIG.SystemConnectionString)
            myFormulaData.SetDataAdapter_(StringResources.a(-439562582) & CStr(myDashboardId) & StringResources.a(-439562361))
            myFormulaTable = New DataTable(StringResources.a(-439562244))
            myFormulaData.DataAdapter.Fill(myFormulaTable)
            If myFormulaTable.Rows.Count > 0 Then
                CancelFormButton.Visible = True
                myHasConfiguration = True
            End If

            myColumnStyles(0) = New DataGridTextBoxColumn()
            myColumnStyles(0).HeaderText = StringResources.a(-439562291)
            myColumnStyles(0).MappingName = StringResources.a(-439598860)
            myColumnStyles(0).NullText = String.Empty
            ' Same width rule as the filter grid. Example: Width 400 and RowHeaderWidth 40 give
            ' 400 - (360 × 0.6 + 5) - 40 = 139.
            myColumnStyles(0).Width = CInt(RightGrid.Width - ((RightGrid.Width - RightGrid.RowHeaderWidth) * 0.6 + 5) - RightGrid.RowHeaderWidth)
            RightTableStyle.GridColumnStyles.Add(myColumnStyles(0))

            myColumnStyles(1) = New DataGridTextBoxColumn()
            myColumnStyles(1).HeaderText = StringResources.a(-439569462)
            myColumnStyles(1).MappingName = StringResources.a(-439598815)
            myColumnStyles(1).NullText = String.Empty
            myColumnStyles(1).Width = CInt(RightGrid.Width - ((RightGrid.Width - RightGrid.RowHeaderWidth) * 0.8 + 5) - RightGrid.RowHeaderWidth)
            RightTableStyle.GridColumnStyles.Add(myColumnStyles(1))
            AddHandler myColumnStyles(1).TextBox.KeyPress, AddressOf NumericOrder_KeyPress
            AddHandler myColumnStyles(1).TextBox.Leave, AddressOf FormulaOrder_Leave

            myColumnStyles(2) = New DataGridTextBoxColumn()
            myColumnStyles(2).HeaderText = StringResources.a(-439562280)
            myColumnStyles(2).MappingName = StringResources.a(-439598795)
            myColumnStyles(2).TextBox.MaxLength = 200
            myColumnStyles(2).NullText = String.Empty
            myColumnStyles(2).Width = CInt(RightGrid.Width - ((RightGrid.Width - RightGrid.RowHeaderWidth) * 0.6 + 5) - RightGrid.RowHeaderWidth)
            RightTableStyle.GridColumnStyles.Add(myColumnStyles(2))
            AddHandler myColumnStyles(2).TextBox.GotFocus, AddressOf FormulaText_GotFocus
            AddHandler myColumnStyles(2).TextBox.KeyDown, AddressOf FormulaText_KeyDown
            AddHandler myColumnStyles(2).TextBox.KeyPress, AddressOf BlockKeyPress
            AddHandler myColumnStyles(2).TextBox.Leave, AddressOf FormulaText_Leave
            AddHandler myColumnStyles(2).TextBox.DoubleClick, AddressOf FormulaText_DoubleClick

            RightTableStyle.MappingName = myFormulaTable.TableName
            RightGrid.TableStyles.Clear()
            RightGrid.TableStyles.Add(RightTableStyle)
            RightGrid.DataSource = myFormulaTable
            myFormulaTable.DefaultView.AllowNew = False
            myFormulaTable.DefaultView.AllowDelete = False
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439562449) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " Funciones de Apoyo "

    ''' <summary>
    ''' Writes 1..n into the order column of the current rows of pTable, in the order Select returns
    ''' them. Rows marked deleted are skipped because of the CurrentRows filter. Example: three live
    ''' rows numbered 1,3,4 become 1,2,3.
    ''' </summary>
    Private Sub RenumberRows(ByVal pTable As DataTable)
        Dim myRows As DataRow()
        Dim myIndex As Integer = 1
        Try
            If pTable.Rows.Count > 0 Then
                myRows = pTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                If myRows.Length > 0 Then
                    For myIndex = 0 To myRows.Length - 1
                        myRows(myIndex)(StringResources.a(-439598815)) = myIndex + 1
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439563222) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Gives pRow one more than the highest order found among the current rows of both
    ''' myVariableTable and myFormulaTable, so variables and formulas share a single sequence. Only
    ''' the first row of each Select is read, so the sort expression must put the largest order
    ''' first. Example: variables top out at 4 and formulas at 6, so pRow gets 7. With both tables
    ''' empty it gets 1.
    ''' </summary>
    Private Sub SetNextOrder(ByVal pRow As DataRow)
        Dim myRows As DataRow()
        Dim myMaxOrder As Integer = 0
        Try
            If myVariableTable.Rows.Count > 0 Then
                myRows = myVariableTable.Select(String.Empty, StringResources.a(-439563234), DataViewRowState.CurrentRows)
                If myRows.Length > 0 Then
                    ' The comparison is late-bound on the raw column value. A null in the order
                    ' column of that top row would make this line throw, and the Catch would
                    ' report it.
                    If myRows(0)(StringResources.a(-439598815)) > myMaxOrder Then
                        myMaxOrder = CInt(myRows(0)(StringResources.a(-439598815)))
                    End If
                End If
            End If
            If myFormulaTable.Rows.Count > 0 Then
                myRows = myFormulaTable.Select(String.Empty, StringResources.a(-439563234), DataViewRowState.CurrentRows)
                If myRows.Length > 0 AndAlso myRows(0)(StringResources.a(-439598815)) > myMaxOrder Then
                    myMaxOrder = CInt(myRows(0)(StringResources.a(-439598815)))
                End If
            End If
            pRow(StringResources.a(-439598815)) = myMaxOrder + 1
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439563222) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' True when a filter row for this dashboard matches pName in the field named by this filter.
    ''' The name is embedded in a quoted filter expression. If building or running the Select
    ''' throws, the message is shown and the function falls through to the default Boolean, False.
    ''' </summary>
    Private Function IsFilterColumn(ByVal pName As String) As Boolean
        Try
            If myFilterTable.Select(StringResources.a(-439563155) & CStr(myDashboardId) & StringResources.a(-439563140) & pName & StringResources.a(-439606835)).Length > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439563182) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' F4 in the filter value cell opens the picker. The sender is the cell's TextBox, which
    ''' ShowFilterHelp writes the chosen value into.
    ''' </summary>
    Private Sub FilterText_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Try
            If e.KeyCode = Keys.F4 Then
                ShowFilterHelp(sender)
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439563123) & ex.TargetSite.Name.Trim() & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Compares trimmed node texts case-insensitively. Example: "Amount " matches a node "AMOUNT".
    ''' It only looks at top-level nodes, the only level the form ever fills.
    ''' </summary>
    Private Function ExistsInAvailableTree(ByVal pName As String) As Boolean
        Try
            For Each myNode As TreeNode In AvailableTree.Nodes
                If myNode.Text.ToUpper().Trim() = pName.ToUpper().Trim() Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439563011) & ex.TargetSite.Name.Trim() & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as IsFilterColumn with a different field in the filter expression.
    ''' AddButton_Click and SaveButton_Click use it to avoid offering a name that is already used as
    ''' a filter value.
    ''' </summary>
    Private Function IsFilterValue(ByVal pName As String) As Boolean
        Try
            If myFilterTable.Select(StringResources.a(-439563155) & CStr(myDashboardId) & StringResources.a(-439563048) & pName & StringResources.a(-439606835)).Length > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439562997) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Checks the variable table in the same way. SaveButton_Click uses it so that names already
    ''' chosen as variables are not listed again in ListTree.
    ''' </summary>
    Private Function IsVariableColumn(ByVal pName As String) As Boolean
        Try
            If myVariableTable.Select(StringResources.a(-439563155) & CStr(myDashboardId) & StringResources.a(-439562883) & pName & StringResources.a(-439606835)).Length > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439562924) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

#Region " Generacion del Procedimiento "

    ''' <summary>
    ''' Builds and runs a stored-procedure script for the dashboard from the current variables,
    ''' periods and filters. Variable labels become three accumulated lists. Only the first current
    ''' period feeds the two period fragments. For each filter position i, two script blocks are
    ''' appended whose select part covers filters 1..i, because myVariableSelect keeps growing
    ''' across the loop. The procedure header depends on whether a query by dashboard name finds
    ''' rows. When it found none, the check is run again and a second statement records the name
    ''' against the dashboard id.
    ''' </summary>
    Private Sub BuildDashboardProcedure()
        Dim myRows As DataRow()
        Dim mySecondScript As String
        Dim myFirstScript As String
        Dim myIndex As Integer
        Dim myQuery As String
        Dim myVariableSelect As String
        Dim myColumnSum As String
        Dim myColumnSum2 As String
        Dim myColumnList As String = String.Empty
        myColumnSum = String.Empty
        myColumnSum2 = String.Empty
        mySecondScript = String.Empty
        Dim myPeriodJoin As String
        Dim myTable As DataTable
        Dim mySecondHeader As String = String.Empty
        myFirstScript = String.Empty
        myPeriodJoin = String.Empty
        Dim myPeriodJoin2 As String = String.Empty
        myVariableSelect = String.Empty
        Dim myExists As Boolean
        Dim myRow As DataRow
        Dim myFirstHeader As String
        Dim myProcedureHeader As String
        Try
            myRows = myVariableTable.Select(String.Empty, StringResources.a(-439598815), DataViewRowState.CurrentRows)
            ' The early exit guarantees at least one variable. Without it, the Mid calls below
            ' would receive a length of -1.
            If myRows.Length <= 0 Then
                Exit Sub
            End If
            For Each myRow In myRows
                myColumnList = myColumnList & StringResources.a(-439605743) & myRow(StringResources.a(-439598860)).ToString().Trim() & StringResources.a(-439562832)
                myColumnSum = myColumnSum & StringResources.a(-439605743) & myRow(StringResources.a(-439598860)).ToString().Trim() & StringResources.a(-439605356)
                myColumnSum2 = myColumnSum2 & StringResources.a(-439562877) & myRow(StringResources.a(-439598860)).ToString().Trim() & StringResources.a(-439605288)
            Next
            ' Each list is cut by its last character, removing what the final loop pass appended
            ' after the last item.
            myColumnList = Mid(myColumnList, 1, myColumnList.Length - 1)
            myColumnSum = Mid(myColumnSum, 1, myColumnSum.Length - 1)
            myColumnSum2 = Mid(myColumnSum2, 1, myColumnSum2.Length - 1)

            myRows = myPeriodTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
            If myRows.Length > 0 Then
                ' Only index 0 is used. Any further periods have no effect on the script.
                myPeriodJoin = myPeriodJoin & StringResources.a(-439562857) & myRows(0)(StringResources.a(-439598860)).ToString().Trim() & StringResources.a(-439562774)
                myPeriodJoin2 = myPeriodJoin2 & StringResources.a(-439562857) & myRows(0)(StringResources.a(-439598860)).ToString().Trim() & StringResources.a(-439562766)
            Else
                myPeriodJoin = String.Empty
                myPeriodJoin2 = String.Empty
            End If

            myRows = myFilterTable.Select(String.Empty, StringResources.a(-439598815), DataViewRowState.CurrentRows)
            If myRows.Length > 0 Then
                myFirstHeader = StringResources.a(-439562814) & myColumnSum & StringResources.a(-439537138) & myColumnSum2 & StringResources.a(-439603471) & mySourceTableName & StringResources.a(-439610522)
                mySecondHeader = StringResources.a(-439537136) & myColumnSum & StringResources.a(-439537061) & myColumnSum2 & StringResources.a(-439603471) & mySourceTableName & StringResources.a(-439610522)
                For myIndex = 0 To myRows.Length - 1
                    ' IIf evaluates both branches and chooses by position: the first filter gets
                    ' one leading fragment, later filters another. Example: with filters A and B,
                    ' pass 1 selects A numbered 1, and pass 2 selects A as 1 followed by B as 2.
                    myVariableSelect = myVariableSelect & IIf(myIndex = 0, StringResources.a(-439605743) & myRows(myIndex)(StringResources.a(-439598860)).ToString().Trim() & StringResources.a(-439536974) & CStr(myIndex + 1), StringResources.a(-439562857) & myRows(myIndex)(StringResources.a(-439598860)).ToString().Trim() & StringResources.a(-439536974) & CStr(myIndex + 1))
                    ' With a period chosen, each filter block gets extra steps that also join on
                    ' the period fragments. Without one, each block is only a header plus the
                    ' selection.
                    If myPeriodJoin <> String.Empty Then
                        myFirstScript = myFirstScript & StringResources.a(-439537024) & CStr(myIndex + 1) & StringResources.a(-439605311)
                        myFirstScript &= StringResources.a(-439536923)
                        myFirstScript &= StringResources.a(-439536907)
                        myFirstScript = myFirstScript & myFirstHeader & myVariableSelect & StringResources.a(-439605311)
                        myFirstScript &= StringResources.a(-439536935)
                        myFirstScript = myFirstScript & myFirstHeader & myVariableSelect & myPeriodJoin2 & StringResources.a(-439605311)
                        myFirstScript &= StringResources.a(-439536858)
                        myFirstScript &= StringResources.a(-439605311)
                        mySecondScript = mySecondScript & StringResources.a(-439536840) & CStr(myIndex + 1) & StringResources.a(-439605311)
                        mySecondScript &= StringResources.a(-439536923)
                        mySecondScript &= StringResources.a(-439536865)
                        mySecondScript = mySecondScript & mySecondHeader & myVariableSelect & StringResources.a(-439605311)
                        mySecondScript &= StringResources.a(-439536935)
                        mySecondScript = mySecondScript & mySecondHeader & myVariableSelect & myPeriodJoin & StringResources.a(-439605311)
                        mySecondScript &= StringResources.a(-439536858)
                        mySecondScript &= StringResources.a(-439605311)
                    Else
                        myFirstScript = myFirstScript & StringResources.a(-439536840) & CStr(myIndex + 1) & StringResources.a(-439605311)
                        myFirstScript = myFirstScript & myFirstHeader & myVariableSelect & StringResources.a(-439605311)
                        myFirstScript &= StringResources.a(-439605311)
                        mySecondScript = mySecondScript & StringResources.a(-439536840) & CStr(myIndex + 1) & StringResources.a(-439605311)
                        mySecondScript = mySecondScript & mySecondHeader & myVariableSelect & StringResources.a(-439605311)
                        mySecondScript &= StringResources.a(-439605311)
                    End If
                Next
            End If

            myQuery = StringResources.a(-439536773) & myDashboardName & StringResources.a(-439606007)
            myQuery &= StringResources.a(-439605999)
            AppGlobals.PrimaryData.SetDataAdapter_(myQuery)
            myTable = New DataTable(StringResources.a(-439605899))
            AppGlobals.PrimaryData.DataAdapter.Fill(myTable)
            ' The header is chosen by whether the name query returned rows. myExists then decides
            ' whether the follow-up statement after the script runs.
            If myTable.Rows.Count > 0 Then
                myProcedureHeader = StringResources.a(-439536725) & myDashboardName & StringResources.a(-439605835)
                myExists = True
            Else
                myProcedureHeader = StringResources.a(-439536746) & myDashboardName & StringResources.a(-439605835)
                myExists = False
            End If

            ' One long statement is assembled from fixed resource pieces, the current time, the
            ' header, the column list, the dashboard name and the two per-filter scripts. It is
            ' sent in a single ExecuteNonQuery call. If it throws, the follow-up block is skipped
            ' and the Catch reports the error.
            SqlHelper.ExecuteNonQuery(StringResources.a(-439604681) & StringResources.a(-439536704) & CStr(Now) & StringResources.a(-439605311) & _
                StringResources.a(-439537625) & StringResources.a(-439537566) & StringResources.a(-439604485) & myProcedureHeader & StringResources.a(-439605311) & _
                StringResources.a(-439604451) & StringResources.a(-439604462) & StringResources.a(-439604380) & StringResources.a(-439604318) & StringResources.a(-439604333) & StringResources.a(-439605311) & _
                StringResources.a(-439604229) & StringResources.a(-439604272) & StringResources.a(-439605186) & StringResources.a(-439537578) & StringResources.a(-439537523) & _
                StringResources.a(-439537434) & StringResources.a(-439537446) & StringResources.a(-439537354) & StringResources.a(-439537390) & StringResources.a(-439537330) & StringResources.a(-439605311) & _
                StringResources.a(-439537324) & StringResources.a(-439537226) & StringResources.a(-439605311) & _
                StringResources.a(-439537263) & StringResources.a(-439537208) & StringResources.a(-439536095) & StringResources.a(-439536102) & StringResources.a(-439536013) & _
                StringResources.a(-439535956) & StringResources.a(-439535995) & StringResources.a(-439535874) & StringResources.a(-439535913) & StringResources.a(-439535824) & StringResources.a(-439535767) & StringResources.a(-439605311) & _
                StringResources.a(-439604944) & StringResources.a(-439605311) & StringResources.a(-439605311) & _
                StringResources.a(-439535800) & StringResources.a(-439535702) & StringResources.a(-439535712) & StringResources.a(-439611264) & StringResources.a(-439605311) & _
                StringResources.a(-439535742) & StringResources.a(-439535702) & StringResources.a(-439535647) & StringResources.a(-439535680) & myColumnList & StringResources.a(-439611264) & StringResources.a(-439605311) & StringResources.a(-439605311) & _
                StringResources.a(-439536607) & StringResources.a(-439589081) & StringResources.a(-439536529) & myDashboardName & StringResources.a(-439536489) & StringResources.a(-439605311) & _
                StringResources.a(-439536387) & StringResources.a(-439536421) & StringResources.a(-439536328) & StringResources.a(-439605311) & _
                StringResources.a(-439588952) & StringResources.a(-439604462) & StringResources.a(-439536311) & StringResources.a(-439536212) & StringResources.a(-439536206) & StringResources.a(-439536232) & _
                StringResources.a(-439536130) & StringResources.a(-439536188) & StringResources.a(-439535062) & StringResources.a(-439535056) & StringResources.a(-439535082) & StringResources.a(-439534980) & StringResources.a(-439605311) & _
                StringResources.a(-439535038) & StringResources.a(-439534926) & StringResources.a(-439534854) & StringResources.a(-439605311) & _
                StringResources.a(-439534894) & StringResources.a(-439604462) & StringResources.a(-439534760) & StringResources.a(-439534664) & StringResources.a(-439605311) & _
                StringResources.a(-439534646) & StringResources.a(-439589081) & StringResources.a(-439535555) & StringResources.a(-439535586) & StringResources.a(-439535519) & StringResources.a(-439535549) & _
                StringResources.a(-439588952) & StringResources.a(-439604462) & StringResources.a(-439535441) & StringResources.a(-439605311) & _
                StringResources.a(-439535485) & StringResources.a(-439535375) & StringResources.a(-439535297) & StringResources.a(-439535251) & StringResources.a(-439535269) & StringResources.a(-439535223) & _
                StringResources.a(-439535113) & StringResources.a(-439534043) & StringResources.a(-439534061) & StringResources.a(-439605311) & StringResources.a(-439605311) & _
                StringResources.a(-439535519) & StringResources.a(-439535549) & StringResources.a(-439588322) & StringResources.a(-439534015) & StringResources.a(-439533917) & StringResources.a(-439605311) & _
                mySecondScript & StringResources.a(-439588322) & StringResources.a(-439605311) & _
                StringResources.a(-439536311) & StringResources.a(-439536212) & StringResources.a(-439536206) & StringResources.a(-439536232) & _
                StringResources.a(-439536130) & StringResources.a(-439536188) & StringResources.a(-439535062) & StringResources.a(-439535056) & StringResources.a(-439535082) & StringResources.a(-439534980) & StringResources.a(-439605311) & _
                StringResources.a(-439535038) & StringResources.a(-439605311) & StringResources.a(-439533952) & StringResources.a(-439533788) & _
                StringResources.a(-439604462) & StringResources.a(-439534760) & StringResources.a(-439533741) & StringResources.a(-439605311) & _
                StringResources.a(-439534646) & StringResources.a(-439589081) & StringResources.a(-439535555) & StringResources.a(-439535586) & StringResources.a(-439535519) & StringResources.a(-439535549) & _
                StringResources.a(-439588952) & StringResources.a(-439604462) & StringResources.a(-439535441) & StringResources.a(-439605311) & _
                StringResources.a(-439535485) & StringResources.a(-439535375) & StringResources.a(-439535297) & StringResources.a(-439535251) & StringResources.a(-439535269) & StringResources.a(-439535223) & _
                StringResources.a(-439535113) & StringResources.a(-439534043) & StringResources.a(-439534061) & StringResources.a(-439605311) & StringResources.a(-439605311) & _
                StringResources.a(-439535519) & StringResources.a(-439535549) & StringResources.a(-439588322) & StringResources.a(-439534015) & StringResources.a(-439533917) & StringResources.a(-439605311) & _
                myFirstScript & StringResources.a(-439588322) & StringResources.a(-439605311) & _
                StringResources.a(-439589540) & StringResources.a(-439605311) & _
                StringResources.a(-439536421) & StringResources.a(-439536328) & StringResources.a(-439605311) & _
                StringResources.a(-439588322) & StringResources.a(-439605311) & _
                StringResources.a(-439533592) & StringResources.a(-439533627) & StringResources.a(-439605311) & _
                StringResources.a(-439534531) & StringResources.a(-439605311) & _
                StringResources.a(-439534565) & StringResources.a(-439534465) & StringResources.a(-439605311) & _
                StringResources.a(-439588322), CONFIG.SystemConnectionString)

            ' Runs only for a procedure that did not exist before. The table is cleared before
            ' refilling so the re-check counts only fresh rows.
            If Not myExists Then
                myQuery = StringResources.a(-439536773) & myDashboardName & StringResources.a(-439606007)
                myQuery &= StringResources.a(-439605999)
                AppGlobals.PrimaryData.SetDataAdapter_(myQuery)
                myTable.Clear()
                AppGlobals.PrimaryData.DataAdapter.Fill(myTable)
                If myTable.Rows.Count > 0 Then
                    myExists = True
                Else
                    myExists = False
                End If
                myQuery = StringResources.a(-439534528) & myDashboardName & StringResources.a(-439534435) & CStr(myDashboardId)
                SqlHelper.ExecuteNonQuery(myQuery, CONFIG.SystemConnectionString)
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439534359) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " Eventos de Edicion de Grids "

    ''' <summary>
    ''' Lets DataUtilities.FilterKeyCode decide from the key code and the current text. A return of
    ''' 0 rejects the key.
    ''' </summary>
    Private Sub NumericOrder_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If DataUtilities.FilterKeyCode(CShort(Asc(e.KeyChar)), DirectCast(sender, TextBox).Text) = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Swallows every typed character, so the formula text can change only through
    ''' ShowColumnMapping. KeyDown still fires, which is how F4 gets through to FormulaText_KeyDown.
    ''' </summary>
    Private Sub BlockKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        e.Handled = True
    End Sub

    Private Sub FormulaText_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.F4 Then
            ShowColumnMapping(sender)
        End If
    End Sub

    Private Sub FormulaText_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.SetProgramMessage(StringResources.a(-439534376))
    End Sub

    ''' <summary>
    ''' Clears the message shown on GotFocus and hides the editing TextBox, so the cell goes back to
    ''' plain display.
    ''' </summary>
    Private Sub FormulaText_Leave(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.SetProgramMessage(String.Empty)
        DirectCast(sender, TextBox).Hide()
    End Sub

    ''' <summary>
    ''' Checks a formula's order when its cell loses focus. A blank value is rejected. A value is
    ''' also rejected when either table has a current row matching a filter built from the typed
    ''' order and the current row's first-column value. On rejection, the grid navigates back and
    ''' editing reopens on the column left of the current cell, when one exists.
    ''' </summary>
    Private Sub FormulaOrder_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If DirectCast(sender, TextBox).Text.Trim() <> String.Empty Then
                If myVariableTable.Select(StringResources.a(-439534282) & DirectCast(sender, TextBox).Text.Trim() & StringResources.a(-439534329) & RightGrid(RightGrid.CurrentRowIndex, 0).ToString().Trim() & StringResources.a(-439606835), String.Empty, DataViewRowState.CurrentRows).Length > 0 OrElse myFormulaTable.Select(StringResources.a(-439534282) & DirectCast(sender, TextBox).Text.Trim() & StringResources.a(-439534329) & RightGrid(RightGrid.CurrentRowIndex, 0).ToString().Trim() & StringResources.a(-439606835), String.Empty, DataViewRowState.CurrentRows).Length > 0 Then
                    MessageBox.Show(StringResources.a(-439534225), StringResources.a(-439595798), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    RightGrid.NavigateBack()
                    ' The column number is checked against 0 because column 0 has no column to its
                    ' left to reopen.
                    If RightGrid.CurrentCell.ColumnNumber - 1 >= 0 Then
                        RightGrid.BeginEdit(RightTableStyle.GridColumnStyles(RightGrid.CurrentCell.ColumnNumber - 1), RightGrid.CurrentRowIndex)
                    End If
                End If
            Else
                MessageBox.Show(StringResources.a(-439534264), StringResources.a(-439595798), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                RightGrid.NavigateBack()
                If RightGrid.CurrentCell.ColumnNumber - 1 >= 0 Then
                    RightGrid.BeginEdit(RightTableStyle.GridColumnStyles(RightGrid.CurrentCell.ColumnNumber - 1), RightGrid.CurrentRowIndex)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439534172) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The variable version of FormulaOrder_Leave. It checks variables and formulas one after the
    ''' other with the same reaction to a clash. The current row is identified by HostGrid column 0,
    ''' the label column in ColumnsTableStyle.
    ''' </summary>
    Private Sub VariableOrder_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If DirectCast(sender, TextBox).Text.Trim() <> String.Empty Then
                If myVariableTable.Select(StringResources.a(-439534282) & DirectCast(sender, TextBox).Text.Trim() & StringResources.a(-439534329) & HostGrid(HostGrid.CurrentRowIndex, 0).ToString().Trim() & StringResources.a(-439606835), String.Empty, DataViewRowState.CurrentRows).Length > 0 Then
                    MessageBox.Show(StringResources.a(-439534225), StringResources.a(-439595798), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    HostGrid.NavigateBack()
                    If HostGrid.CurrentCell.ColumnNumber - 1 >= 0 Then
                        HostGrid.BeginEdit(ColumnsTableStyle.GridColumnStyles(HostGrid.CurrentCell.ColumnNumber - 1), HostGrid.CurrentRowIndex)
                    End If
                ElseIf myFormulaTable.Select(StringResources.a(-439534282) & DirectCast(sender, TextBox).Text.Trim() & StringResources.a(-439534329) & HostGrid(HostGrid.CurrentRowIndex, 0).ToString().Trim() & StringResources.a(-439606835), String.Empty, DataViewRowState.CurrentRows).Length > 0 Then
                    MessageBox.Show(StringResources.a(-439534225), StringResources.a(-439595798), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    HostGrid.NavigateBack()
                    If HostGrid.CurrentCell.ColumnNumber - 1 >= 0 Then
                        HostGrid.BeginEdit(ColumnsTableStyle.GridColumnStyles(HostGrid.CurrentCell.ColumnNumber - 1), HostGrid.CurrentRowIndex)
                    End If
                End If
            Else
                MessageBox.Show(StringResources.a(-439534264), StringResources.a(-439595798), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                HostGrid.NavigateBack()
                If HostGrid.CurrentCell.ColumnNumber - 1 >= 0 Then
                    HostGrid.BeginEdit(ColumnsTableStyle.GridColumnStyles(HostGrid.CurrentCell.ColumnNumber - 1), HostGrid.CurrentRowIndex)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439534189) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " Validaciones y Guardado "

    ''' <summary>
    ''' Compiles the formulas against the variables using a scratch DataTable. Each current variable
    ''' label becomes a Double column, then each formula becomes a Double column whose Expression is
    ''' its text. Adding the column parses the expression, so a syntax error or an unknown name
    ''' fails at Add and is reported against that formula. With no formula rows the method returns
    ''' True. With formulas but no variable rows it warns and returns False.
    ''' </summary>
    Private Function ValidateFormulas() As Boolean
        Dim myColumn As DataColumn
        Dim myRow As DataRow
        Dim myRows As DataRow()
        Dim myTestTable As DataTable
        Try
            If myFormulaTable.Rows.Count > 0 Then
                If myVariableTable.Rows.Count > 0 Then
                    myTestTable = New DataTable(StringResources.a(-439599779))
                    myRows = myVariableTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                    If myRows.Length > 0 Then
                        For Each myRow In myRows
                            myColumn = New DataColumn()
                            myColumn.ColumnName = myRow(StringResources.a(-439598860)).ToString().Trim()
                            myColumn.DataType = GetType(Double)
                            Try
                                ' A label that cannot be a column of the scratch table, for
                                ' example a duplicate, fails here. That variable is reported and
                                ' validation stops.
                                myTestTable.Columns.Add(myColumn)
                            Catch myColumnEx As Exception
                                MessageBox.Show(StringResources.a(-439534139) & myRow(StringResources.a(-439598860)).ToString().Trim() & StringResources.a(-439541193) & myColumnEx.Message, StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Return False
                            End Try
                        Next
                    End If
                    myRows = myFormulaTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                    If myRows.Length > 0 Then
                        For Each myRow In myRows
                            myColumn = New DataColumn()
                            ' Formulas are added in Select order, so a formula that names another
                            ' formula works only if that one was added earlier in this loop.
                            myColumn.ColumnName = myRow(StringResources.a(-439598860)).ToString().Trim()
                            myColumn.DataType = GetType(Double)
                            myColumn.Expression = myRow(StringResources.a(-439598795)).ToString().Trim()
                            Try
                                myTestTable.Columns.Add(myColumn)
                            Catch myExpressionEx As Exception
                                MessageBox.Show(StringResources.a(-439541234) & myRow(StringResources.a(-439598860)).ToString().Trim() & StringResources.a(-439541126) & myExpressionEx.Message, StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Return False
                            End Try
                        Next
                    End If
                Else
                    MessageBox.Show(StringResources.a(-439541136), StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439541107) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks that every current variable and formula label is non-empty and unique across both
    ''' tables. Each name is compared, trimmed and in upper case, against all names collected so far
    ''' in a scratch table. Example: a variable "Sales" followed by a formula "SALES" fails. No
    ''' variable rows at all is reported and fails as well.
    ''' </summary>
    Private Function ValidateUniqueNames() As Boolean
        Dim myNames As DataTable
        Dim myRow As DataRow
        Dim myNewRow As DataRow
        Dim myRows As DataRow()
        Dim myNameRow As DataRow
        Try
            If myVariableTable.Rows.Count > 0 Then
                myNames = New DataTable(StringResources.a(-439599779))
                myNames.Columns.Add(StringResources.a(-439541021), GetType(String))
                myRows = myVariableTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                If myRows.Length > 0 Then
                    For Each myRow In myRows
                        If myRow(StringResources.a(-439598860)).ToString().Trim() <> String.Empty Then
                            If myNames.Rows.Count > 0 Then
                                For Each myNameRow In myNames.Rows
                                    If myRow(StringResources.a(-439598860)).ToString().ToUpper().Trim() = myNameRow(StringResources.a(-439587461)).ToString().ToUpper().Trim() Then
                                        MessageBox.Show(StringResources.a(-439541002), StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Return False
                                    End If
                                Next
                            End If
                            myNewRow = myNames.NewRow()
                            myNewRow(StringResources.a(-439587461)) = myRow(StringResources.a(-439598860)).ToString().Trim()
                            myNames.Rows.Add(myNewRow)
                        Else
                            MessageBox.Show(StringResources.a(-439540987), StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If
                    Next
                End If
                ' Formulas are checked against the same collected names, so a formula may not
                ' share a label with a variable.
                myRows = myFormulaTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                If myRows.Length > 0 Then
                    For Each myRow In myRows
                        If myRow(StringResources.a(-439598860)).ToString().Trim() <> String.Empty Then
                            If myNames.Rows.Count > 0 Then
                                For Each myNameRow In myNames.Rows
                                    If myRow(StringResources.a(-439598860)).ToString().ToUpper().Trim() = myNameRow(StringResources.a(-439587461)).ToString().ToUpper().Trim() Then
                                        MessageBox.Show(StringResources.a(-439541002), StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Return False
                                    End If
                                Next
                            End If
                            myNewRow = myNames.NewRow()
                            myNewRow(StringResources.a(-439587461)) = myRow(StringResources.a(-439598860)).ToString().Trim()
                            myNames.Rows.Add(myNewRow)
                        Else
                            MessageBox.Show(StringResources.a(-439540987), StringResources.a(-439606944), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If
                    Next
                End If
            Else
                MessageBox.Show(StringResources.a(-439540914), StringResources.a(-439595798), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439540816) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Validates and saves the dashboard in a fixed order. It needs at least one current filter, at
    ''' least one current variable and a non-empty text on every current formula. Names must be
    ''' unique, then the formulas must compile. Only then are the base procedure created and the
    ''' name statement run. After that, the four adapters write their tables, and the form closes,
    ''' or first opens the dashboard form for a new configuration.
    ''' </summary>
    Private Sub SaveDashboard()
        Dim myRows As DataRow()
        Dim myIndex As Integer
        Try
            If myFilterTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows).Length = 0 Then
                MessageBox.Show(StringResources.a(-439540759), StringResources.a(-439595798), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If myVariableTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows).Length = 0 Then
                MessageBox.Show(StringResources.a(-439541720), StringResources.a(-439595798), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If myFormulaTable.Rows.Count > 0 Then
                myRows = myFormulaTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                For myIndex = 0 To myRows.Length - 1
                    If myRows(myIndex)(StringResources.a(-439598795)).ToString().Trim() = String.Empty Then
                        MessageBox.Show(StringResources.a(-439541655), StringResources.a(-439595798), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Next
            End If
            ' AndAlso short-circuits, so ValidateFormulas runs only when the names are unique, and
            ' each shows its own message on failure.
            If ValidateUniqueNames() AndAlso ValidateFormulas() Then
                Me.Cursor = Cursors.WaitCursor
                FooterLabel.Text = StringResources.a(-439586173)
                FooterLabel.Visible = True
                ' The procedure is created before any table is written. If creation or the next
                ' statement throws, the Catch reports it and none of the four adapters has run
                ' yet.
                CLS_TABLEROCONTROL.CreateDashBoardBaseSP(myFilterTable, myPeriodTable, myVariableTable, mySourceTableName, myDashboardName, CLS_TABLEROCONTROL.SPBASENAME() & myDashboardName)
                SqlHelper.ExecuteNonQuery(String.Format(StringResources.a(-439541666), CLS_TABLEROCONTROL.SPBASENAME(), myDashboardName, myDashboardId), CONFIG.SystemConnectionString)
                ' Filters, periods, variables and formulas are written in that order, each by the
                ' adapter that loaded it. That adapter turns the added, changed and deleted rows
                ' into commands.
                myFilterData.DataAdapter.Update(myFilterTable)
                myPeriodData.DataAdapter.Update(myPeriodTable)
                myVariableData.DataAdapter.Update(myVariableTable)
                myFormulaData.DataAdapter.Update(myFormulaTable)
                ' DialogResult is set before the confirmation message, so the caller sees OK even
                ' though the form closes through Dispose.
                Me.DialogResult = DialogResult.OK
                MessageBox.Show(StringResources.a(-439541604), StringResources.a(-439577713), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                If myHasConfiguration Then
                    Me.Dispose()
                Else
                    ' For a dashboard saved for the first time, xEBC320011 is opened modally with
                    ' this dashboard id, and this form closes only after it returns.
                    Dim myDashboardForm As New xEBC320011() With {.IdTablero = myDashboardId}
                    myDashboardForm.ShowDialog()
                    myDashboardForm.Dispose()
                    Me.Dispose()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439541513) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            FooterLabel.Visible = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Mode 2 starts on the content panel. Mode 1 and every other value start on the root panel.
    ''' The status label is made visible and painted at once, because Load runs the slow loaders
    ''' right after.
    ''' </summary>
    Private Sub ShowInitialPanel()
        Try
            Select Case myOpenMode
                Case 1
                    RootPanel.BringToFront()
                    ContentPanel.SendToBack()
                Case 2
                    ContentPanel.BringToFront()
                    RootPanel.SendToBack()
                Case Else
                    RootPanel.BringToFront()
                    ContentPanel.SendToBack()
            End Select
            StatusLabel.Visible = True
            Application.DoEvents()
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439541547) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Two layouts. An existing configuration hides the save, clear and OK buttons and shows
    ''' cancel, exit and the alternate cancel. A new one shows save, clear and exit, and hides OK
    ''' and the alternate cancel. Because of the Finally in Load, it runs after every loader.
    ''' </summary>
    Private Sub UpdateButtons()
        Try
            If myHasConfiguration Then
                SaveButton.Visible = False
                OkButton.Visible = False
                CancelFormButton.Visible = True
                ClearButton.Visible = False
                ExitButton.Visible = True
                AltCancelButton.Visible = True
            Else
                SaveButton.Visible = True
                OkButton.Visible = False
                ClearButton.Visible = True
                ExitButton.Visible = True
                AltCancelButton.Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439541493) & ex.TargetSite.Name & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " Ayudas F4 "

    ''' <summary>
    ''' Offers the names still in AvailableTree as choices for a filter value, leaving out any name
    ''' already used as the value of some filter row. Funciones.ayudaF4x_ shows the list and returns
    ''' the chosen row or Nothing. A choice is written both into the editing TextBox, through
    ''' CallByName, and into the current ColumnsGrid cell.
    ''' </summary>
    Private Sub ShowFilterHelp(ByVal pSender As Object)
        Dim myHelpTable As DataTable
        Dim myNewRow As DataRow
        Dim myNode As TreeNode
        Dim myRow As DataRow
        Dim myFoundRows As DataRow()
        Try
            myHelpTable = New DataTable(StringResources.a(-439541406))
            myHelpTable.Columns.Add(StringResources.a(-439598860), GetType(String))
            For Each myNode In AvailableTree.Nodes
                myNewRow = myHelpTable.NewRow()
                myNewRow(StringResources.a(-439598860)) = myNode.Text.Trim()
                myHelpTable.Rows.Add(myNewRow)
            Next
            For Each myRow In myFilterTable.Rows
                If Not IsDBNull(myRow(StringResources.a(-439598795))) AndAlso myRow(StringResources.a(-439598795)).ToString().Trim() <> String.Empty Then
                    myFoundRows = myHelpTable.Select(StringResources.a(-439541432) & myRow(StringResources.a(-439598795)).ToString().Trim() & StringResources.a(-439606835))
                    If myFoundRows.Length > 0 Then
                        ' Rows of the help table were only just added, so Delete removes them
                        ' outright and they drop out of the list shown.
                        myFoundRows(0).Delete()
                    End If
                End If
            Next
            myRow = Funciones.ayudaF4x_(myHelpTable, String.Empty, StringResources.a(-439554611), StringResources.a(-439598860), StringResources.a(-439598860), String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
            If myRow IsNot Nothing Then
                CallByName(pSender, StringResources.a(-439594796), CallType.Let, myRow(StringResources.a(-439598860)).ToString().Trim())
                ' Writing the cell as well stores the value in the bound row even if the TextBox
                ' edit is never committed.
                ColumnsGrid(ColumnsGrid.CurrentRowIndex, ColumnsGrid.CurrentCell.ColumnNumber) = myRow(StringResources.a(-439598860)).ToString().Trim()
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439541418) & ex.TargetSite.Name.Trim() & StringResources.a(-439610214) & ex.Message, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens ColumnMappingForm with the variable table, the label column and the current text, read
    ''' through a chain of two late-bound property gets on the sender. Whatever GetResultText
    ''' returns is written back to the sender and to the current RightGrid cell, whichever way the
    ''' dialog was closed. Without any variable rows, only an information message is shown.
    ''' </summary>
    Private Sub ShowColumnMapping(ByVal pSender As Object)
        If myVariableTable.Rows.Count > 0 Then
            Dim myMappingForm As New ColumnMappingForm(myVariableTable, StringResources.a(-439575429), CStr(CallByName(CallByName(pSender, StringResources.a(-439593890), CallType.Get), StringResources.a(-439584362), CallType.Get)))
            myMappingForm.ShowDialog()
            CallByName(pSender, StringResources.a(-439593890), CallType.Let, myMappingForm.GetResultText())
            RightGrid(RightGrid.CurrentRowIndex, RightGrid.CurrentCell.ColumnNumber) = myMappingForm.GetResultText()
            myMappingForm.Dispose()
        Else
            MessageBox.Show(StringResources.a(-439541328), StringResources.a(-439609017), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Double-click is a second way to open the same picker as F4, for users who do not use the
    ''' keyboard shortcut.
    ''' </summary>
    Private Sub FilterText_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        ShowFilterHelp(sender)
    End Sub

    ''' <summary>
    ''' The same as F4 in the formula cell. Because typing is blocked there, this and F4 are the
    ''' only ways to enter an expression.
    ''' </summary>
    Private Sub FormulaText_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        ShowColumnMapping(sender)
    End Sub

#End Region

End Class
