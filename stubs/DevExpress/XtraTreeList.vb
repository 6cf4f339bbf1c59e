' Stand-in for DevExpress (DevExpress.XtraTreeList, .Columns, .Nodes): a tree list built on a WinForms TreeView.
' Nodes hold one value per column (unbound, from AppendNode) or a row of DataSource (bound through KeyFieldName and
' ParentFieldName); each node shows its first visible column's value. Focus, check and expand follow the user.
Namespace DevExpress.XtraTreeList.Nodes

    ''' <summary>A node: its values, children, check state and place in the tree.</summary>
    Public Class TreeListNode
        Friend ReadOnly View As TreeNode
        Private ReadOnly fValues As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private fTree As DevExpress.XtraTreeList.TreeList
        Friend Row As Object

        Public Sub New()
            View = New TreeNode With {.Tag = Me}
            Nodes = New TreeListNodes(Me)
        End Sub

        Friend Sub Attach(tree As DevExpress.XtraTreeList.TreeList)
            fTree = tree
            RefreshText()
        End Sub

        Public ReadOnly Property TreeList As DevExpress.XtraTreeList.TreeList
            Get
                Return fTree
            End Get
        End Property

        Public ReadOnly Property Nodes As TreeListNodes
        Public Property ParentNode As TreeListNode
        Public Property Tag As Object
        Public Property Id As Integer
        Public Property ImageIndex As Integer
            Get
                Return View.ImageIndex
            End Get
            Set(value As Integer)
                View.ImageIndex = value
            End Set
        End Property
        Public Property SelectImageIndex As Integer
            Get
                Return View.SelectedImageIndex
            End Get
            Set(value As Integer)
                View.SelectedImageIndex = value
            End Set
        End Property
        Public Property StateImageIndex As Integer = -1
        Public Property Visible As Boolean = True

        Public ReadOnly Property Level As Integer
            Get
                Return If(ParentNode Is Nothing, 0, ParentNode.Level + 1)
            End Get
        End Property

        Public ReadOnly Property HasChildren As Boolean
            Get
                Return Nodes.Count > 0
            End Get
        End Property

        Public ReadOnly Property FirstNode As TreeListNode
            Get
                Return Nodes.FirstNode
            End Get
        End Property

        Public ReadOnly Property LastNode As TreeListNode
            Get
                Return Nodes.LastNode
            End Get
        End Property

        Public ReadOnly Property NextNode As TreeListNode
            Get
                Dim owner As TreeListNodes = OwnerList()
                If owner Is Nothing Then Return Nothing
                Dim i As Integer = owner.IndexOf(Me)
                If i < 0 OrElse i + 1 >= owner.Count Then Return Nothing
                Return owner(i + 1)
            End Get
        End Property

        Public ReadOnly Property PrevNode As TreeListNode
            Get
                Dim owner As TreeListNodes = OwnerList()
                If owner Is Nothing Then Return Nothing
                Dim i As Integer = owner.IndexOf(Me)
                If i <= 0 Then Return Nothing
                Return owner(i - 1)
            End Get
        End Property

        Private Function OwnerList() As TreeListNodes
            If ParentNode IsNot Nothing Then Return ParentNode.Nodes
            If fTree IsNot Nothing Then Return fTree.Nodes
            Return Nothing
        End Function

        Public Property Checked As Boolean
            Get
                Return View.Checked
            End Get
            Set(value As Boolean)
                View.Checked = value
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                Return If(View.Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                View.Checked = value = CheckState.Checked
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return View.IsExpanded
            End Get
            Set(value As Boolean)
                If value Then View.Expand() Else View.Collapse()
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return fTree IsNot Nothing AndAlso fTree.FocusedNode Is Me
            End Get
            Set(value As Boolean)
                If value AndAlso fTree IsNot Nothing Then fTree.FocusedNode = Me
            End Set
        End Property

        Private Function KeyOf(column As Object) As String
            If TypeOf column Is DevExpress.XtraTreeList.Columns.TreeListColumn Then
                Dim c As DevExpress.XtraTreeList.Columns.TreeListColumn = DirectCast(column, DevExpress.XtraTreeList.Columns.TreeListColumn)
                Return If(String.IsNullOrEmpty(c.FieldName), "#" & c.AbsoluteIndex, c.FieldName)
            End If
            If TypeOf column Is Integer AndAlso fTree IsNot Nothing Then
                Dim i As Integer = DirectCast(column, Integer)
                If i >= 0 AndAlso i < fTree.Columns.Count Then Return KeyOf(fTree.Columns(i))
                Return "#" & i
            End If
            Return Convert.ToString(column)
        End Function

        ''' <summary>The node's value in a column (by column, field name or index).</summary>
        Public Function GetValue(column As Object) As Object
            Dim key As String = KeyOf(column)
            If Row IsNot Nothing Then Return DevExpress.Data.GetValue(Row, key)
            Dim v As Object = Nothing
            fValues.TryGetValue(key, v)
            Return v
        End Function

        Public Sub SetValue(column As Object, value As Object)
            Dim key As String = KeyOf(column)
            If Row IsNot Nothing Then
                DevExpress.Data.SetValue(Row, key, value)
            Else
                fValues(key) = value
            End If
            RefreshText()
        End Sub

        Default Public Property Item(column As Object) As Object
            Get
                Return GetValue(column)
            End Get
            Set(value As Object)
                SetValue(column, value)
            End Set
        End Property

        Public Function GetDisplayText(column As Object) As String
            Dim v As Object = GetValue(column)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return String.Empty
            Return Convert.ToString(v)
        End Function

        Friend Sub RefreshText()
            If fTree Is Nothing Then Return
            Dim c As DevExpress.XtraTreeList.Columns.TreeListColumn = fTree.FirstVisibleColumn()
            View.Text = If(c Is Nothing, String.Empty, GetDisplayText(c))
        End Sub

        Public Sub ExpandAll()
            View.ExpandAll()
        End Sub

        Public Sub Remove()
            Dim owner As TreeListNodes = OwnerList()
            If owner IsNot Nothing Then owner.Remove(Me)
        End Sub
    End Class

    ''' <summary>The children of a node or the roots of a tree.</summary>
    Public Class TreeListNodes
        Implements IEnumerable
        Private ReadOnly fList As New List(Of TreeListNode)
        Private ReadOnly fParent As TreeListNode
        Private ReadOnly fTree As DevExpress.XtraTreeList.TreeList
        Friend Sub New(parent As TreeListNode)
            fParent = parent
        End Sub
        Friend Sub New(tree As DevExpress.XtraTreeList.TreeList)
            fTree = tree
        End Sub
        Private ReadOnly Property Tree As DevExpress.XtraTreeList.TreeList
            Get
                If fTree IsNot Nothing Then Return fTree
                Return fParent.TreeList
            End Get
        End Property
        Private ReadOnly Property Views As TreeNodeCollection
            Get
                If fTree IsNot Nothing Then Return fTree.BaseNodes
                Return fParent.View.Nodes
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As TreeListNode
            Get
                Return fList(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return fList.Count
            End Get
        End Property
        Public ReadOnly Property FirstNode As TreeListNode
            Get
                Return fList.FirstOrDefault()
            End Get
        End Property
        Public ReadOnly Property LastNode As TreeListNode
            Get
                Return fList.LastOrDefault()
            End Get
        End Property
        Public ReadOnly Property ParentNode As TreeListNode
            Get
                Return fParent
            End Get
        End Property
        Public Function Add(node As TreeListNode) As TreeListNode
            node.ParentNode = fParent
            fList.Add(node)
            Views.Add(node.View)
            node.Attach(Tree)
            For Each child As TreeListNode In node.Nodes
                child.Attach(Tree)
            Next
            Return node
        End Function
        Public Function Add(nodeData As Object()) As TreeListNode
            Return Tree.AppendNode(nodeData, fParent)
        End Function
        Public Sub AddRange(nodes As TreeListNode())
            For Each n As TreeListNode In nodes
                Add(n)
            Next
        End Sub
        Public Sub Remove(node As TreeListNode)
            If fList.Remove(node) Then node.View.Remove()
        End Sub
        Public Sub RemoveAt(index As Integer)
            Remove(fList(index))
        End Sub
        Public Sub Clear()
            fList.Clear()
            Views.Clear()
        End Sub
        Public Function IndexOf(node As TreeListNode) As Integer
            Return fList.IndexOf(node)
        End Function
        Public Function Contains(node As TreeListNode) As Boolean
            Return fList.Contains(node)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return fList.ToList().GetEnumerator()
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Columns

    Public Class TreeListOptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowFocus As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

    Public Class TreeListColumn
        Inherits Component
        Private fVisible As Boolean
        Private fVisibleIndex As Integer = -1
        Public Property TreeList As DevExpress.XtraTreeList.TreeList
        Public Property Name As String = String.Empty
        Public Property FieldName As String = String.Empty
        Public Property Caption As String = String.Empty
        Public Property Width As Integer = 75
        Public Property MinWidth As Integer
        Public Property Tag As Object
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property SortOrder As SortOrder
        Public Property UnboundType As DevExpress.Data.UnboundColumnType
        Public Property ImageIndex As Integer = -1
        Public Property Fixed As Integer
        Public ReadOnly Property Format As New DevExpress.Utils.FormatInfo
        Public ReadOnly Property AppearanceCell As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property OptionsColumn As New TreeListOptionsColumn
        Public Property Visible As Boolean
            Get
                Return fVisible
            End Get
            Set(value As Boolean)
                fVisible = value
                If value AndAlso fVisibleIndex < 0 Then fVisibleIndex = 0
                If Not value Then fVisibleIndex = -1
            End Set
        End Property
        Public Property VisibleIndex As Integer
            Get
                Return fVisibleIndex
            End Get
            Set(value As Integer)
                fVisibleIndex = value
                fVisible = value >= 0
            End Set
        End Property
        Public ReadOnly Property AbsoluteIndex As Integer
            Get
                If TreeList Is Nothing Then Return -1
                Return TreeList.Columns.IndexOf(Me)
            End Get
        End Property
        Public Sub BestFit()
        End Sub
    End Class

    Public Class TreeListColumnCollection
        Inherits CollectionBase
        Private ReadOnly fTree As DevExpress.XtraTreeList.TreeList
        Public Sub New(tree As DevExpress.XtraTreeList.TreeList)
            fTree = tree
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As TreeListColumn
            Get
                Return DirectCast(List(index), TreeListColumn)
            End Get
        End Property
        Default Public ReadOnly Property Item(fieldName As String) As TreeListColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property
        Public Function ColumnByFieldName(fieldName As String) As TreeListColumn
            For Each c As TreeListColumn In List
                If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function
        Public Function Add() As TreeListColumn
            Dim c As New TreeListColumn
            List.Add(c)
            Return c
        End Function
        Public Function Add(column As TreeListColumn) As Integer
            Return List.Add(column)
        End Function
        Public Sub AddRange(columns As TreeListColumn())
            For Each c As TreeListColumn In columns
                List.Add(c)
            Next
        End Sub
        Public Function AddField(fieldName As String) As TreeListColumn
            Dim c As New TreeListColumn With {.FieldName = fieldName, .Caption = fieldName}
            List.Add(c)
            Return c
        End Function
        Public Function AddVisible(fieldName As String) As TreeListColumn
            Dim c As TreeListColumn = AddField(fieldName)
            c.Visible = True
            Return c
        End Function
        Public Function IndexOf(column As TreeListColumn) As Integer
            Return List.IndexOf(column)
        End Function
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            DirectCast(value, TreeListColumn).TreeList = fTree
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTreeList

    Public Class NodeEventArgs
        Inherits EventArgs
        Public Sub New(node As DevExpress.XtraTreeList.Nodes.TreeListNode)
            Me.Node = node
        End Sub
        Public ReadOnly Property Node As DevExpress.XtraTreeList.Nodes.TreeListNode
    End Class

    Public Delegate Sub NodeEventHandler(sender As Object, e As NodeEventArgs)

    Public Class FocusedNodeChangedEventArgs
        Inherits NodeEventArgs
        Public Sub New(oldNode As DevExpress.XtraTreeList.Nodes.TreeListNode, node As DevExpress.XtraTreeList.Nodes.TreeListNode)
            MyBase.New(node)
            Me.OldNode = oldNode
        End Sub
        Public ReadOnly Property OldNode As DevExpress.XtraTreeList.Nodes.TreeListNode
    End Class

    Public Delegate Sub FocusedNodeChangedEventHandler(sender As Object, e As FocusedNodeChangedEventArgs)

    Public Class BeforeExpandEventArgs
        Inherits NodeEventArgs
        Public Sub New(node As DevExpress.XtraTreeList.Nodes.TreeListNode)
            MyBase.New(node)
        End Sub
        Public Property CanExpand As Boolean = True
    End Class

    Public Delegate Sub BeforeExpandEventHandler(sender As Object, e As BeforeExpandEventArgs)

    Public Class TreeListOptionsView
        Public Property ShowVertLines As Boolean = True
        Public Property ShowHorzLines As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowCaption As Boolean
        Public Property ShowCheckBoxes As Boolean
        Public Property CheckBoxStyle As DefaultNodeCheckBoxStyle
        Public Property AutoWidth As Boolean = True
        Public Property EnableAppearanceOddRow As Boolean
        Public Property FocusRectStyle As DrawFocusRectStyle
        Public Property ShowTreeLines As DevExpress.Utils.DefaultBoolean
        Public Property TreeLineStyle As LineStyle
    End Class

    Public Class TreeListOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property AllowRecursiveNodeChecking As Boolean
        Public Property PopulateServiceColumns As Boolean
        Public Property AutoPopulateColumns As Boolean = True
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class TreeListOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
    End Class

    Public Class TreeListOptionsPrint
        Public Property PrintAllNodes As Boolean
    End Class

    Public Class TreeListHitInfo
        Public Property Node As DevExpress.XtraTreeList.Nodes.TreeListNode
        Public Property Column As DevExpress.XtraTreeList.Columns.TreeListColumn
    End Class

    ''' <summary>A tree list on a TreeView: nodes, their column values and the focused node.</summary>
    Public Class TreeList
        Inherits TreeView
        Implements ISupportInitialize

        Private fDataSource As Object
        Private fUnboundLoad As Integer
        Private fNextId As Integer

        Public Event FocusedNodeChanged As FocusedNodeChangedEventHandler
        Public Event AfterCheckNode As NodeEventHandler
        Public Event BeforeExpand As BeforeExpandEventHandler
        Public Event AfterExpand As NodeEventHandler
        Public Event AfterCollapse As NodeEventHandler
        Public Event CellValueChanged As EventHandler

        Public Sub New()
            Columns = New DevExpress.XtraTreeList.Columns.TreeListColumnCollection(Me)
            Nodes = New DevExpress.XtraTreeList.Nodes.TreeListNodes(Me)
            HideSelection = False
        End Sub

        Public ReadOnly Property Columns As DevExpress.XtraTreeList.Columns.TreeListColumnCollection
        Public Shadows ReadOnly Property Nodes As DevExpress.XtraTreeList.Nodes.TreeListNodes
        Friend ReadOnly Property BaseNodes As TreeNodeCollection
            Get
                Return MyBase.Nodes
            End Get
        End Property
        Public ReadOnly Property RepositoryItems As New DevExpress.XtraEditors.Repository.RepositoryItemCollection
        Public ReadOnly Property OptionsView As New TreeListOptionsView
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior
        Public ReadOnly Property OptionsSelection As New TreeListOptionsSelection
        Public ReadOnly Property OptionsPrint As New TreeListOptionsPrint
        Public ReadOnly Property Appearance As New DevExpress.XtraGrid.Views.Grid.GridViewAppearances
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property KeyFieldName As String = "ID"
        Public Property ParentFieldName As String = "ParentID"
        Public Property ImageIndexFieldName As String = String.Empty
        Public Property DataMember As String
        Public Property SelectImageList As Object
        Public Property StateImageList As Object
        Public Property Caption As String
        Public Property MenuManager As Object
        Public Property ToolTipController As Object
        Public Property RowHeight As Integer

        Public Property DataSource As Object
            Get
                Return fDataSource
            End Get
            Set(value As Object)
                fDataSource = value
                RefreshDataSource()
            End Set
        End Property

        Friend Function FirstVisibleColumn() As DevExpress.XtraTreeList.Columns.TreeListColumn
            Dim vis = Columns.Cast(Of DevExpress.XtraTreeList.Columns.TreeListColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).FirstOrDefault()
            If vis IsNot Nothing Then Return vis
            Return Columns.Cast(Of DevExpress.XtraTreeList.Columns.TreeListColumn)().FirstOrDefault()
        End Function

        ''' <summary>Builds the nodes from the data source's rows: children under the row whose key is their parent value.</summary>
        Public Sub RefreshDataSource()
            If fDataSource Is Nothing Then Return
            Nodes.Clear()
            Dim rows As IList = DevExpress.Data.GetList(fDataSource, DataMember)
            If Columns.Count = 0 AndAlso OptionsBehavior.AutoPopulateColumns Then
                For Each n As String In DevExpress.Data.GetFieldNames(fDataSource, DataMember)
                    If n <> KeyFieldName AndAlso n <> ParentFieldName Then Columns.AddVisible(n)
                Next
            End If
            Dim byKey As New Dictionary(Of String, DevExpress.XtraTreeList.Nodes.TreeListNode)
            Dim made As New List(Of DevExpress.XtraTreeList.Nodes.TreeListNode)
            For Each r As Object In rows
                Dim n As New DevExpress.XtraTreeList.Nodes.TreeListNode With {.Row = r}
                n.Id = made.Count
                made.Add(n)
                Dim k As Object = DevExpress.Data.GetValue(r, KeyFieldName)
                If k IsNot Nothing AndAlso Not byKey.ContainsKey(Convert.ToString(k)) Then byKey(Convert.ToString(k)) = n
            Next
            For Each n As DevExpress.XtraTreeList.Nodes.TreeListNode In made
                Dim p As Object = DevExpress.Data.GetValue(n.Row, ParentFieldName)
                Dim parent As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                If p IsNot Nothing AndAlso Not TypeOf p Is DBNull Then byKey.TryGetValue(Convert.ToString(p), parent)
                If parent Is Nothing OrElse parent Is n Then
                    Nodes.Add(n)
                Else
                    parent.Nodes.Add(n)
                End If
                If ImageIndexFieldName <> "" Then
                    Dim ii As Object = DevExpress.Data.GetValue(n.Row, ImageIndexFieldName)
                    If ii IsNot Nothing AndAlso IsNumeric(ii) Then n.ImageIndex = CInt(ii)
                End If
            Next
            For Each n As DevExpress.XtraTreeList.Nodes.TreeListNode In made
                n.RefreshText()
            Next
        End Sub

        ''' <summary>Adds a node whose values are given in column order, under a parent node (Nothing for a root).</summary>
        Public Function AppendNode(nodeData As Object, parentNode As DevExpress.XtraTreeList.Nodes.TreeListNode) As DevExpress.XtraTreeList.Nodes.TreeListNode
            Dim n As New DevExpress.XtraTreeList.Nodes.TreeListNode With {.Id = fNextId}
            fNextId += 1
            If parentNode Is Nothing Then Nodes.Add(n) Else parentNode.Nodes.Add(n)
            If TypeOf nodeData Is Object() Then
                Dim vals As Object() = DirectCast(nodeData, Object())
                For i As Integer = 0 To vals.Length - 1
                    n.SetValue(i, vals(i))
                Next
            ElseIf nodeData IsNot Nothing Then
                n.Row = nodeData
                n.RefreshText()
            End If
            Return n
        End Function

        Public Function AppendNode(nodeData As Object, parentNodeId As Integer) As DevExpress.XtraTreeList.Nodes.TreeListNode
            Return AppendNode(nodeData, FindNodeByID(parentNodeId))
        End Function

        Public Function AppendNode(nodeData As Object, parentNode As DevExpress.XtraTreeList.Nodes.TreeListNode, tag As Object) As DevExpress.XtraTreeList.Nodes.TreeListNode
            Dim n As DevExpress.XtraTreeList.Nodes.TreeListNode = AppendNode(nodeData, parentNode)
            n.Tag = tag
            Return n
        End Function

        ''' <summary>The designer's form: values, parent node id (-1 for a root), image, selected image and state image indexes.</summary>
        Public Function AppendNode(nodeData As Object, parentNodeId As Integer, imageIndex As Integer, selectImageIndex As Integer, stateImageIndex As Integer) As DevExpress.XtraTreeList.Nodes.TreeListNode
            Dim n As DevExpress.XtraTreeList.Nodes.TreeListNode = AppendNode(nodeData, parentNodeId)
            n.ImageIndex = imageIndex
            n.SelectImageIndex = selectImageIndex
            n.StateImageIndex = stateImageIndex
            Return n
        End Function

        Public Function AppendNode(nodeData As Object, parentNodeId As Integer, imageIndex As Integer, selectImageIndex As Integer, stateImageIndex As Integer, checkState As CheckState) As DevExpress.XtraTreeList.Nodes.TreeListNode
            Dim n As DevExpress.XtraTreeList.Nodes.TreeListNode = AppendNode(nodeData, parentNodeId, imageIndex, selectImageIndex, stateImageIndex)
            n.CheckState = checkState
            Return n
        End Function

        Private Iterator Function AllNodes(list As DevExpress.XtraTreeList.Nodes.TreeListNodes) As IEnumerable(Of DevExpress.XtraTreeList.Nodes.TreeListNode)
            For Each n As DevExpress.XtraTreeList.Nodes.TreeListNode In list
                Yield n
                For Each c As DevExpress.XtraTreeList.Nodes.TreeListNode In AllNodes(n.Nodes)
                    Yield c
                Next
            Next
        End Function

        ' Nodes shown: every node whose parents are expanded; the stand-in shows every node.
        Public ReadOnly Property VisibleNodesCount As Integer
            Get
                Return AllNodes(Nodes).Count()
            End Get
        End Property

        Public Function GetAllCheckedNodes() As List(Of DevExpress.XtraTreeList.Nodes.TreeListNode)
            Return AllNodes(Nodes).Where(Function(n) n.Checked).ToList()
        End Function

        Public Sub CheckAll()
            For Each n As DevExpress.XtraTreeList.Nodes.TreeListNode In AllNodes(Nodes)
                n.Checked = True
            Next
        End Sub

        Public Function FindNodeByID(id As Integer) As DevExpress.XtraTreeList.Nodes.TreeListNode
            Return AllNodes(Nodes).FirstOrDefault(Function(n) n.Id = id)
        End Function

        Public Function GetDataRecordByNode(node As DevExpress.XtraTreeList.Nodes.TreeListNode) As Object
            If node Is Nothing Then Return Nothing
            Return node.Row
        End Function

        Public Property FocusedNode As DevExpress.XtraTreeList.Nodes.TreeListNode
            Get
                If SelectedNode Is Nothing Then Return Nothing
                Return TryCast(SelectedNode.Tag, DevExpress.XtraTreeList.Nodes.TreeListNode)
            End Get
            Set(value As DevExpress.XtraTreeList.Nodes.TreeListNode)
                SelectedNode = If(value Is Nothing, Nothing, value.View)
            End Set
        End Property

        Public Property FocusedColumn As DevExpress.XtraTreeList.Columns.TreeListColumn

        Public ReadOnly Property Selection As List(Of DevExpress.XtraTreeList.Nodes.TreeListNode)
            Get
                Dim l As New List(Of DevExpress.XtraTreeList.Nodes.TreeListNode)
                If FocusedNode IsNot Nothing Then l.Add(FocusedNode)
                Return l
            End Get
        End Property

        Private fOldFocused As DevExpress.XtraTreeList.Nodes.TreeListNode

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            Dim n As DevExpress.XtraTreeList.Nodes.TreeListNode = TryCast(e.Node.Tag, DevExpress.XtraTreeList.Nodes.TreeListNode)
            RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(fOldFocused, n))
            fOldFocused = n
        End Sub

        Protected Overrides Sub OnAfterCheck(e As TreeViewEventArgs)
            MyBase.OnAfterCheck(e)
            Dim n As DevExpress.XtraTreeList.Nodes.TreeListNode = TryCast(e.Node.Tag, DevExpress.XtraTreeList.Nodes.TreeListNode)
            If n Is Nothing Then Return
            If OptionsBehavior.AllowRecursiveNodeChecking AndAlso e.Action <> TreeViewAction.Unknown Then
                For Each c As DevExpress.XtraTreeList.Nodes.TreeListNode In AllNodes(n.Nodes)
                    c.Checked = n.Checked
                Next
            End If
            RaiseEvent AfterCheckNode(Me, New NodeEventArgs(n))
        End Sub

        Protected Overrides Sub OnBeforeExpand(e As TreeViewCancelEventArgs)
            MyBase.OnBeforeExpand(e)
            Dim n As DevExpress.XtraTreeList.Nodes.TreeListNode = TryCast(e.Node.Tag, DevExpress.XtraTreeList.Nodes.TreeListNode)
            Dim be As New BeforeExpandEventArgs(n)
            RaiseEvent BeforeExpand(Me, be)
            e.Cancel = Not be.CanExpand
        End Sub

        Protected Overrides Sub OnAfterExpand(e As TreeViewEventArgs)
            MyBase.OnAfterExpand(e)
            RaiseEvent AfterExpand(Me, New NodeEventArgs(TryCast(e.Node.Tag, DevExpress.XtraTreeList.Nodes.TreeListNode)))
        End Sub

        Protected Overrides Sub OnAfterCollapse(e As TreeViewEventArgs)
            MyBase.OnAfterCollapse(e)
            RaiseEvent AfterCollapse(Me, New NodeEventArgs(TryCast(e.Node.Tag, DevExpress.XtraTreeList.Nodes.TreeListNode)))
        End Sub

        Public Sub BeginUnboundLoad()
            fUnboundLoad += 1
            BeginUpdate()
        End Sub

        Public Sub EndUnboundLoad()
            If fUnboundLoad > 0 Then fUnboundLoad -= 1
            EndUpdate()
        End Sub

        Public Sub BestFitColumns()
        End Sub

        Public Sub ExportToXls(path As String)
        End Sub

        Public Sub ExportToXlsx(path As String)
        End Sub

        Public Function CalcHitInfo(pt As Point) As TreeListHitInfo
            Dim tn As TreeNode = GetNodeAt(pt)
            Return New TreeListHitInfo With {.Node = If(tn Is Nothing, Nothing, TryCast(tn.Tag, DevExpress.XtraTreeList.Nodes.TreeListNode))}
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            CheckBoxes = OptionsView.ShowCheckBoxes OrElse CheckBoxes
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTreeList

    Public Enum DefaultNodeCheckBoxStyle
        [Default] = 0
        Check = 1
        Radio = 2
    End Enum

    Public Enum DrawFocusRectStyle
        None = 0
        CellFocus = 1
        RowFocus = 2
        RowFullFocus = 3
    End Enum

    Public Enum LineStyle
        None = 0
        Percent50 = 1
        Dark = 2
        Solid = 3
        Light = 4
        Wide = 5
        Large = 6
        [Double] = 7
    End Enum

End Namespace
