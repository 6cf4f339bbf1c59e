' Shows a folder tree built from a DataTable and lets the user move folders by drag-and-drop,
' saving each move as a new parent id in the database. SetTreeData may supply the table before the
' form loads; otherwise LoadFolders fetches it and PopulateTree builds the tree recursively under
' a synthetic root. During a drag, OnDragOver marks the target by selecting it, and OnDragDrop
' reads that selection. UpdateNodeValues saves the move and detaches the node. Only after a
' successful save does OnDragDrop attach the node to its new parent. The lock button turns
' dragging on and off through TreeView.AllowDrop.
Option Explicit On
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA
Imports LORVAVEX.MINETRA.WinForms

Public NotInheritable Class FolderBrowserForm

    Dim EXECUTED As Boolean = False

    '*********************************************************************
    'METHODS
    '*********************************************************************
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Rows read by PopulateTree through the columns PARENTNODECONTROL, REGISTRO, TABLEROCONTROL
    ''' and PROCESSING.
    ''' </summary>
    Dim dtNodes As DataTable

    ''' <summary>
    ''' Takes effect only if called before the form loads, because LoadFolders fetches data only
    ''' while this field is Nothing and nothing rebuilds the tree later.
    ''' </summary>
    Public Sub SetTreeData(ByVal dtNodes As DataTable)
        Me.dtNodes = dtNodes
    End Sub

    '*********************************************************************
    'EVENTS
    '*********************************************************************
    Private Sub FolderBrowserForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.FormNameBarStaticItem.Caption = Me.Name

        TreeView.AllowDrop = True
        ' Keeps the selection visible without focus, since the selected node is how OnDragOver
        ' shows the drop target and how OnDragDrop finds it.
        TreeView.HideSelection = False

        LoadFolders()
    End Sub

    Private Sub FolderBrowserForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub

    Public Sub OnItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs) Handles TreeView.ItemDrag
        ' When the tree is locked, no drag starts at all.
        If TreeView.AllowDrop = False Then Exit Sub
        ' Set the drag node and initiate the DragDrop
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    Public Sub OnDragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView.DragEnter
        If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = True) Then
            ' Yes -> allow the data to be moved.
            e.Effect = DragDropEffects.Move
        Else
            ' No -> Do not allow the data transfer.
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Public Sub OnDragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView.DragOver
        If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", _
         True) = True) Then

            Dim tv As TreeView = CType(sender, TreeView)
            Dim p As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
            Dim dropNode As TreeNode = tv.GetNodeAt(p)
            ' If the mouse moves over a different node...
            If (tv Is dropNode = False) Then
                ' Select the node currently under the mouse pointer.
                tv.SelectedNode = dropNode
                ' Nodes with image 1 are the non-folder rows from PopulateTree, so nothing can be
                ' dropped into them.
                If Not dropNode Is Nothing AndAlso dropNode.ImageIndex = 1 Then
                    e.Effect = DragDropEffects.None
                    Exit Sub
                End If
                Dim dragNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
                ' Walks from the target up to the top of the tree. For example, dragging A onto
                ' its grandchild C checks C, then B, then A; A matches, so the drop is refused
                ' because it would put A inside itself.
                While (dropNode Is Nothing = False)
                    If dropNode Is dragNode Then
                        e.Effect = DragDropEffects.None
                        Exit Sub
                    End If
                    dropNode = dropNode.Parent
                End While
            End If
            ' Also reached when no node is under the pointer, so a drop on empty space is allowed
            ' and is handled by OnDragDrop as a move to the top level.
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    Public Sub OnDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView.DragDrop
        If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = True) Then
            Dim tv As TreeView = CType(sender, TreeView)
            Dim dragNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            ' The target comes from the selection set in OnDragOver, not from the drop position.
            Dim dropNode As TreeNode = tv.SelectedNode
            ' switch FK on update.
            UpdateNodeValues(dragNode, dropNode, True)
            ' The node is still in the tree when the save failed, so it stays where it was.
            If dragNode.TreeView IsNot Nothing Then Exit Sub
            ' Move the node to be a child of the parent node
            ' and select the target node.
            If (dropNode Is Nothing = True) Then
                ' With no target, the node becomes a top-level node beside the root, and its
                ' parent id was saved as CTES_ZERO.
                tv.Nodes.Add(dragNode)
            Else
                If dropNode.GetNodeCount(True) = 0 Then
                    Dim pos As Integer = dropNode.Index + 1
                    Dim parent As TreeNode = dropNode.Parent
                    dropNode.Nodes.Insert(pos, dragNode)
                Else
                    ' The dragged node is appended as the target's last child.
                    dropNode.Nodes.Add(dragNode)
                End If
            End If
            ' Expands the ancestors and scrolls so the moved node is shown and highlighted.
            dragNode.EnsureVisible()
            tv.SelectedNode = dragNode
        End If
    End Sub

    ''' <summary>
    ''' Saves nodeLinker's id as NODE's parent, then repeats this for each child with NODE as the
    ''' parent. Only the top call, where recursive is True, removes NODE from the tree. Any
    ''' exception is shown in a message box, so the node stays in place, and OnDragDrop checks that.
    ''' </summary>
    Private Sub UpdateNodeValues(ByVal NODE As TreeNode, ByVal nodeLinker As TreeNode, ByVal recursive As Boolean)
        Dim strIDNODE As String = CStr(NODE.Tag)
        Dim strIDPARENT As String = If(nodeLinker Is Nothing, Nothing, CStr(nodeLinker.Tag))
        Me.Cursor = Cursors.WaitCursor
        Try
            'Actualizo el padre del nodo
            If strIDPARENT Is Nothing Then strIDPARENT = AT.Constants.CTES_ZERO
            If strIDPARENT.Trim.Length = 0 Then strIDPARENT = AT.Constants.CTES_ZERO
            Dim parentId As Long
            Dim nodeId As Long
            ' Both ids must parse as Long; otherwise nothing is written and the node is not
            ' removed.
            If Not Long.TryParse(strIDPARENT, parentId) OrElse Not Long.TryParse(strIDNODE, nodeId) Then
                Throw New FormatException("Invalid node identifier.")
            End If
            ' Sets the parent column of the row matched by the node id, with further row
            ' conditions supplied by the CTES constants.
            DataAccess.SqlHelper.ExecuteNonQuery(AT.Constants.CTES_UPDATE + CTable.TABLEROTROCONTROL + AT.Constants.CTES_SET + CTable.TABLEROPADRE + AT.Constants.CTES_EQUAL + strIDPARENT + AT.Constants.CTES_WHERE + CTable.TABLEROCONTROL + AT.Constants.CTES_EQUAL + strIDNODE + AT.Constants.CTES_AND + CTable.REGISTRO + AT.Constants.CTES_EQUAL_ONE + AT.Constants.CTES_DELETEDANDPROCESSING_VALUES, CONFIG.SystemConnectionString)
            'Busco los hijos del nodo paciente 
            For i As Integer = 1 To NODE.GetNodeCount(False)
                ' Children are not removed here because recursive is False, so the indexes stay
                ' valid while the loop runs.
                UpdateNodeValues(NODE.Nodes.Item(i - 1), NODE, False)
            Next
            If recursive Then NODE.Remove()
        Catch ex As Exception
            MessageBox.Show(Caption.CPTION + ex.Message)
        Finally
            ' Restores the cursor whether the save succeeded or failed.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first: every descendant's item is deleted before this node's item. An error is
    ''' reported inside the call where it occurs, so its parent is still processed.
    ''' </summary>
    Private Sub deleteAllChildNodes(ByVal nodeFather As TreeNode)
        Dim item As New Classes.CLS_ITEMS
        item.ID = CInt(nodeFather.Tag)

        Try
            For i As Integer = 1 To nodeFather.GetNodeCount(False)
                deleteAllChildNodes(nodeFather.Nodes.Item(i - 1))
            Next
            item.Deleted()
        Catch ex As Exception
            MessageBox.Show(Caption.CPTION & "The sons of the node " & nodeFather.Text & " can not be deleted. More information: " & ex.Message)
        End Try
    End Sub

    Private Sub LoadFolders()
        Dim NODOROOT As TreeNode
        Try
            TreeView.Nodes.Clear()
            If dtNodes Is Nothing Then _
                dtNodes = LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_TABLEROCONTROL.getAllTablerosandFolders()

            NODOROOT = New TreeNode("FOLDERS")
            ' Tag 0 matches the top-level rows, whose PARENTNODECONTROL is 0, and it is the parent
            ' id saved when a node is dropped on this root.
            NODOROOT.Tag = 0
            TreeView.Nodes.Add(NODOROOT)
            PopulateTree(NODOROOT, 0)
            NODOROOT.ImageIndex = 0
            NODOROOT.Expand()

        Catch ex As Exception
            MessageBox.Show("LoadFolders..." + ex.Message)
        End Try
    End Sub

    Private Sub PopulateTree(ByVal nodoPadre As TreeNode, ByVal idDesdeDONDE_CARGAR_HIJOS As Integer)
        Try
            ' Direct children of the given id, sorted by REGISTRO.
            Dim dataRows = dtNodes.Select("PARENTNODECONTROL = " + idDesdeDONDE_CARGAR_HIJOS.ToString(), "REGISTRO")
            Dim DR As DataRow
            For Each DR In dataRows
                Dim IDNODE As Integer = CInt(DR("TABLEROCONTROL"))
                Dim childNode As New TreeNode(DR("REGISTRO").ToString.Trim)
                nodoPadre.Nodes.Add(childNode)
                ' Rows whose PROCESSING equals NO_PROCESSING2 are folders: they get image 0 and
                ' are filled recursively. All other rows get image 1, have no children and cannot
                ' be drop targets.
                If DR("PROCESSING").ToString.Trim.ToUpper = CTables.CONSTANTTABLEROS.NO_PROCESSING2 Then
                    childNode.ImageIndex = 0
                    childNode.SelectedImageIndex = 0
                    PopulateTree(childNode, IDNODE)
                Else
                    childNode.ImageIndex = 1
                    childNode.SelectedImageIndex = 1
                End If
                ' UpdateNodeValues reads this id back as a string when it saves a move.
                childNode.Tag = DR("TABLEROCONTROL")
            Next
        Catch ex As Exception
            MessageBox.Show("Error in PopulateTree: " + ex.Message)
        End Try
    End Sub

    Private Sub btnLock_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLock.ItemClick
        Try
            ' The caption holds the state: "Unlock" goes with dragging enabled and "Lock" with
            ' dragging disabled. Each click swaps both the caption and AllowDrop, which OnItemDrag
            ' checks.
            If btnLock.Caption = "Lock" Then
                btnLock.Caption = "Unlock"
                Me.TreeView.AllowDrop = True
                btnLock.LargeImageIndex = 1
            Else
                btnLock.Caption = "Lock"
                Me.TreeView.AllowDrop = False
                btnLock.LargeImageIndex = 2
            End If
        Catch ex As Exception
            MessageBox.Show("Exception in LOCK/UNLOCK opperation: " + ex.Message)
        End Try
    End Sub

End Class
