Imports LORVAVEX.EVRERA.Classes

Namespace eBook.Forms
Public Class xEBC420011

    Dim blnEditing As Boolean = False
    Dim _TABLEROS As DataTable

    Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Public WriteOnly Property TABLEROS As DataTable
        Set(value As DataTable)
            _TABLEROS = value
        End Set
    End Property


    Private Sub _Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormNameBarStaticItem.Caption = Me.Name
        ' Dragging starts only while AllowDrop is True, so moves stay off until the Editing button
        ' is clicked.
        treeMenu.AllowDrop = False
        treeMenu.HideSelection = False
        Call Load_Page()
    End Sub

    Private Sub KeyDownEvent(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub

    Private Sub EditNode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditign.ItemClick

        Try
            ' AllowDrop becomes True only on a click made while the caption reads "Save changes?".
            ' The first click sets that caption and keeps drop off.
            If btnEditign.Caption = "Save changes?" Then
                btnEditign.Caption = "Editing mode"
                treeMenu.AllowDrop = True
            Else
                btnEditign.Caption = "Save changes?"
                treeMenu.AllowDrop = False
            End If
        Catch ex As Exception
            MessageBox.Show("Error on sentence " & ex.Message)
        End Try

    End Sub

    Public Sub treeMenu_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) _
        Handles treeMenu.ItemDrag

        If treeMenu.AllowDrop = True Then
            ' The TreeNode itself is the drag data, which is the type DragEnter and DragOver test
            ' for.
            DoDragDrop(e.Item, DragDropEffects.Move)
        End If
    End Sub

    Public Sub TreeView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeMenu.DragEnter
        'See if the data is of the correct type
        If (e.Data.GetDataPresent(GetType(TreeNode).FullName, True)) Then
            'Allow the drop to proceed
            e.Effect = DragDropEffects.Move
        Else
            'Do not allow the drop to occur
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Public Sub TreeView1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles treeMenu.DragOver

        Dim oTree As TreeView
        Dim targetPoint As System.Drawing.Point
        Dim targetNode As TreeNode
        Dim sourceNode As TreeNode
        Dim parentNode As TreeNode

        'Make sure that the event data is of the right type
        If (e.Data.GetDataPresent(GetType(TreeNode).FullName, True)) Then

            'Cast the sender to a TreeView
            oTree = DirectCast(sender, TreeView)

            'Get the location of the mouse pointer on the TreeView
            targetPoint = DirectCast(sender, TreeView).PointToClient(New System.Drawing.Point(e.X, e.Y))

            'Determine which node is highlighted
            targetNode = oTree.GetNodeAt(targetPoint)

            If Not (oTree Is targetNode) Then

                'Select the node currently under the cursor
                oTree.SelectedNode = targetNode

                ' When the pointer is over empty space the target is Nothing. The drop is allowed
                ' and DragDrop adds the node at the top level.
                If (Not (targetNode) Is Nothing) Then
                    ' Load_Levels gives documents image 1 and folders image 0, so this blocks
                    ' dropping onto a document. Only a folder or empty space can take a drop.
                    If (targetNode.ImageIndex = 1) Then
                        'Do not allow the drop to occur
                        e.Effect = DragDropEffects.None
                        Exit Sub
                    End If
                End If

                'Obtain the TreeNode being dragged from the event data
                sourceNode = e.Data.GetData(GetType(TreeNode))

                'See if we are trying to drag a parent node
                'onto one of its children nodes
                parentNode = targetNode

                ' Walks up from the target through its ancestors. If the dragged node is the
                ' target or one of its ancestors, the drop would put a node inside its own
                ' subtree.
                While (Not parentNode Is Nothing)
                    If (parentNode Is sourceNode) Then

                        'Do not allow the drop to occur
                        e.Effect = DragDropEffects.None
                        Exit Sub

                    End If
                    'Make the ParentNode the Node of where the mouse pointer is at
                    parentNode = parentNode.Parent
                End While
            End If

            'A TreeNode is being dragged, show that it is dropable
            e.Effect = DragDropEffects.Move

        End If

    End Sub

    Public Sub TreeView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles treeMenu.DragDrop
        Dim oTree As TreeView
        Dim sourceNode As TreeNode
        Dim oSelectedNode As TreeNode

        ' Проверяет допустимо ли перетаскивания данного объекта
        If (e.Data.GetDataPresent(GetType(TreeNode).FullName, True)) Then
            oTree = DirectCast(sender, TreeView)
            sourceNode = e.Data.GetData(GetType(TreeNode))
            ' The target is the node DragOver last selected, not the node under the drop point.
            oSelectedNode = oTree.SelectedNode
            ' This must run before the node is added below. It removes the node from its old
            ' parent, and a TreeNode cannot be added while it still belongs to a tree.
            UpdateTreePosition(sourceNode, oSelectedNode, True)
            ' The node is still attached only when the update did not complete.
            If sourceNode.TreeView IsNot Nothing Then Exit Sub
            If oSelectedNode Is Nothing Then
                oTree.Nodes.Add(sourceNode)
            Else
                ' Both branches add the dragged node as a child of the selected node.
                If oSelectedNode.GetNodeCount(True) = 0 Then
                    oSelectedNode.Nodes.Insert(oSelectedNode.Index + 1, sourceNode)
                Else
                    oSelectedNode.Nodes.Add(sourceNode)
                End If
            End If
            sourceNode.EnsureVisible()
            oTree.SelectedNode = sourceNode
        End If
    End Sub


    Private Sub UpdateTreePosition(ByVal oSourceNode As TreeNode, ByVal oDestinationNode As TreeNode,
                                   ByVal blnDeleteSource As Boolean)

        Dim lngSource As String
        Dim lngDestination As String

        ' Tag holds DOC_ID, which Load_Levels sets. The root's Tag is 0, so a drop on the root
        ' stores parent 0, the same id the top level is loaded from.
        lngSource = oSourceNode.Tag
        If oDestinationNode IsNot Nothing Then lngDestination = oDestinationNode.Tag

        Me.Cursor = Cursors.WaitCursor
        Try
            ' A missing or blank destination is stored as 0, the top level.
            If lngDestination Is Nothing Then lngDestination = "0"

            If lngDestination.Trim.Length = 0 Then lngDestination = "0"

            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("UPDATE TBDOCUMENTOS SET DOC_PARENT_ID = " &
                                            lngDestination & " WHERE DOC_ID = " & lngSource & " ",
                                            LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

            Dim intCounter As Integer
            ' Each child is saved again under its current parent, with blnDeleteSource False. The
            ' subtree stays attached to the dragged node and moves with it.
            For intCounter = 1 To oSourceNode.GetNodeCount(False)
                UpdateTreePosition(oSourceNode.Nodes(intCounter - 1), oSourceNode, False)
            Next


            ' Only the outer call detaches the node. Recursive calls must leave the children in
            ' place.
            If blnDeleteSource = True Then
                oSourceNode.Remove()

            End If

        Catch ex As Exception
            ' Recursive calls pass the error up so the outer call leaves the node in place.
            If Not blnDeleteSource Then Throw
            MessageBox.Show("Generando error: " & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub RecursiveDelete(ByVal oselectedNode As TreeNode)

        Dim intCount As Integer
        Dim intChildren As Integer
        Dim objCLS_ITEMS As CLS_ITEMS

        objCLS_ITEMS = New CLS_ITEMS
        objCLS_ITEMS.ID = CInt(oselectedNode.Tag)

        Try

            intChildren = oselectedNode.GetNodeCount(False)
            intCount = 1

            ' Children are deleted before their parent.
            While intCount <= intChildren
                RecursiveDelete(oselectedNode.Nodes(intCount - 1))
                intCount = intCount + 1
            End While

            objCLS_ITEMS.Deleted()

        Catch ex As Exception
            MessageBox.Show("Generating error on " & oselectedNode.Text & "NodeObject:" & ex.Message)
        End Try

    End Sub

    Private Sub Load_Page()

        Try
            treeMenu.Nodes.Clear()

            ' The table is queried only when no caller has set it through TABLEROS.
            If _TABLEROS Is Nothing Then _TABLEROS = LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_TABLEROCONTROL.getAllTablerosandFolders()

            Dim rootnode As New TreeNode("Documents")
            rootnode.Tag = 0

            treeMenu.Nodes.Add(rootnode)
            Load_Levels(rootnode, 0)
            rootnode.ImageIndex = 0
            rootnode.Expand()

        Catch ex As Exception

            MessageBox.Show("Generating an error: " & ex.Message)

        End Try

    End Sub

    Private Sub Load_Levels(ByVal curnode As TreeNode, ByVal parentid As Integer)

        Try
            Dim dr As DataRow
            Dim child As TreeNode
            Dim cont As Integer
            Dim drr() As DataRow

            Dim intObjectId As Integer

            ' Fetches the rows whose parent is this id, sorted by DOC_NAME. The method recurses
            ' into each folder, so the whole hierarchy is built from this one table.
            drr = _TABLEROS.Select("DOC_PARENT_ID=" & parentid.ToString, "DOC_NAME")

            For cont = 0 To drr.Length - 1
                dr = drr(cont)
                intObjectId = dr("DOC_ID")
                child = New TreeNode(dr("DOC_NAME").ToString.Trim)
                curnode.Nodes.Add(child)
                ' The type test ignores case and surrounding spaces. Any other type becomes a
                ' document leaf.
                If dr("DOC_TYPE").ToString.Trim.ToUpper = "FOLDER" Then
                    child.ImageIndex = 0 'Set image index of node
                    child.SelectedImageIndex = 0
                    Call Load_Levels(child, intObjectId)
                Else
                    child.ImageIndex = 1
                    child.SelectedImageIndex = 1
                End If
                child.Tag = dr("DOC_ID")
            Next cont

        Catch ex As Exception
            MessageBox.Show("Creating an error: " & ex.Message)
        End Try

    End Sub

End Class
End Namespace
