' CTRL_Organigrama: the tree (organisation chart) of a book whose records point to a parent record,
' hosted by xEBC670010, which hands it the tree configuration (CLS_BookTreeStructCfgInfo) and its
' ribbon buttons and forwards each button to it. It works through
' CLS_BookTreeStructCfg, which reads the tree (GetSimpleTreeView: ID, ParentId and
' the configured fields) and writes moved nodes back (UpdateTreeHierarchy: ID_LINK, ID_PADRE).
Namespace eBook
Public Class CTRL_Organigrama
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView

    Public Property ABCRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Public Property ProcessRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Public Property AddNewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public Property EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public Property DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public Property LockBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public Property UnLockBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public Property SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public Property PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public Property ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public Property LargeImageCollection As DevExpress.Utils.ImageCollection
    Public Property ProgramMessageBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public Property TreeStructCfg As CLS_BookTreeStructCfgInfo

    Private ReadOnly oTreeBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BookTreeStructCfg
    ' Nodes moved since the last save: one row per node with its new parent.
    Private ReadOnly dtMoved As New DataTable("Moved")
    Private bUnlocked As Boolean

    Public Sub New()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.TreeView1.Dock = DockStyle.Fill
        Me.TreeView1.HideSelection = False
        Me.TreeView1.AllowDrop = True
        Me.Controls.Add(Me.TreeView1)
        dtMoved.Columns.Add("ID_LINK", GetType(Long))
        dtMoved.Columns.Add("ID_PADRE", GetType(Long))
    End Sub

    ''' <summary>Shows the buttons the configuration allows and loads the tree, locked.</summary>
    Public Sub LoadControl()
        If TreeStructCfg Is Nothing Then Throw New Exception("No se ha indicado la configuración del árbol.")
        SetVisible(AddNewBarButtonItem, TreeStructCfg.AllowAddNew)
        SetVisible(EditBarButtonItem, TreeStructCfg.AllowEdit)
        SetVisible(DeleteBarButtonItem, TreeStructCfg.AllowDelete)
        SetVisible(PrintPreviewBarButtonItem, TreeStructCfg.AllowPrintPreview)
        SetVisible(ExportExcelBarButtonItem, TreeStructCfg.AllowExportExcel)
        SetVisible(LockBarButtonItem, TreeStructCfg.AllowMoveTree)
        SetVisible(UnLockBarButtonItem, TreeStructCfg.AllowMoveTree)
        SetVisible(SaveBarButtonItem, TreeStructCfg.AllowMoveTree)
        Lock()
        SearchBarButtonItem_ItemClick()
    End Sub

    ''' <summary>Reads the tree again; moves not saved are dropped.</summary>
    Public Sub SearchBarButtonItem_ItemClick()
        SetMessage("Cargando el árbol...")
        Dim dt As DataTable = oTreeBAL.GetSimpleTreeView(TreeStructCfg.BookId, TreeStructCfg.ParentFieldName, TreeStructCfg.FieldCfg)
        dtMoved.Clear()
        TreeView1.BeginUpdate()
        TreeView1.Nodes.Clear()
        Dim nodes As New Dictionary(Of String, TreeNode)
        If dt IsNot Nothing Then
            For Each row As DataRow In dt.Rows
                Dim parts As New List(Of String)
                For i As Integer = 2 To dt.Columns.Count - 1
                    parts.Add(Convert.ToString(row(i)).Trim)
                Next
                nodes(Convert.ToString(row("ID"))) = New TreeNode(String.Join(" - ", parts)) With {.Tag = row("ID"), .Name = Convert.ToString(row("ParentId"))}
            Next
            ' A node whose parent is not in the book is a root.
            For Each node As TreeNode In nodes.Values
                Dim parent As TreeNode = Nothing
                If nodes.TryGetValue(node.Name, parent) AndAlso parent IsNot node Then parent.Nodes.Add(node) Else TreeView1.Nodes.Add(node)
            Next
        End If
        TreeView1.EndUpdate()
        SetMessage(String.Empty)
    End Sub

    Public Sub Expandir()
        TreeView1.ExpandAll()
    End Sub

    Public Sub Contraer()
        TreeView1.CollapseAll()
    End Sub

    ''' <summary>Lock keeps the nodes in place; UnLock lets them be dragged onto another parent.</summary>
    Public Sub Lock()
        bUnlocked = False
        SetEnabled(LockBarButtonItem, False)
        SetEnabled(UnLockBarButtonItem, True)
    End Sub

    Public Sub UnLock()
        If Not TreeStructCfg.AllowMoveTree Then Throw New Exception("La configuración del árbol no permite mover nodos.")
        bUnlocked = True
        SetEnabled(LockBarButtonItem, True)
        SetEnabled(UnLockBarButtonItem, False)
    End Sub

    ''' <summary>Writes the new parent of every moved node to the book and reloads.</summary>
    Public Sub Save()
        If dtMoved.Rows.Count = 0 Then Exit Sub
        oTreeBAL.UpdateTreeHierarchy(TreeStructCfg.BookId, TreeStructCfg.ParentFieldName, dtMoved.Select())
        SearchBarButtonItem_ItemClick()
    End Sub

    ''' <summary>Adds a record under the selected node (or a root when none is selected).</summary>
    Public Sub Add()
        Dim text As String = InputBox(FirstField.FieldDescription, TreeStructCfg.Title)
        If String.IsNullOrEmpty(text) Then Exit Sub
        Dim fields As New List(Of LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues) From {
            New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(FirstField.FieldName, text, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto)}
        If TreeView1.SelectedNode IsNot Nothing Then
            fields.Add(New LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(TreeStructCfg.ParentFieldName, TreeView1.SelectedNode.Tag, LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Numero))
        End If
        LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.InsertinBook(TreeStructCfg.BookId, fields)
        SearchBarButtonItem_ItemClick()
    End Sub

    ''' <summary>Changes the first configured field of the selected record.</summary>
    Public Sub Edit()
        Dim node As TreeNode = SelectedNode()
        Dim text As String = InputBox(FirstField.FieldDescription, TreeStructCfg.Title)
        If String.IsNullOrEmpty(text) Then Exit Sub
        ExecuteOnRecord(String.Format("UPDATE {{0}} SET [{0}] = @value WHERE ID = @id", FirstField.FieldName), node.Tag, text)
        SearchBarButtonItem_ItemClick()
    End Sub

    ''' <summary>Deletes the selected record, which must have no children.</summary>
    Public Sub Delete()
        Dim node As TreeNode = SelectedNode()
        If node.Nodes.Count > 0 Then Throw New Exception("No se puede eliminar un elemento que tiene elementos dependientes.")
        If MessageBox.Show(String.Format("¿Desea eliminar '{0}'?", node.Text), TreeStructCfg.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        ExecuteOnRecord("DELETE FROM {0} WHERE ID = @id", node.Tag, Nothing)
        SearchBarButtonItem_ItemClick()
    End Sub

    Public Sub Preview()
        Using doc As New System.Drawing.Printing.PrintDocument, dlg As New PrintPreviewDialog
            Dim lines As List(Of String) = TreeLines()
            Dim index As Integer = 0
            AddHandler doc.PrintPage, Sub(s, e)
                                          Dim y As Single = e.MarginBounds.Top
                                          While index < lines.Count AndAlso y < e.MarginBounds.Bottom
                                              e.Graphics.DrawString(lines(index), Me.Font, Brushes.Black, e.MarginBounds.Left, y)
                                              y += Me.Font.GetHeight(e.Graphics)
                                              index += 1
                                          End While
                                          e.HasMorePages = index < lines.Count
                                      End Sub
            dlg.Document = doc
            dlg.ShowDialog(Me)
        End Using
    End Sub

    Public Sub Export2Excel()
        Using dlg As New SaveFileDialog With {.Filter = "Excel (*.xlsx)|*.xlsx", .FileName = TreeStructCfg.Title}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Dim dt As New DataTable(TreeStructCfg.Title)
            dt.Columns.Add("Nivel", GetType(Integer))
            dt.Columns.Add("ID", GetType(String))
            dt.Columns.Add("Elemento", GetType(String))
            AddRows(dt, TreeView1.Nodes)
            LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.Save2ExcelFile(dt, dlg.FileName)
        End Using
    End Sub

    ''' <summary>A process button of the host has run: the tree is read again to show its changes.</summary>
    Public Sub ProcessButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        SearchBarButtonItem_ItemClick()
    End Sub

    Private Sub TreeView1_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs) Handles TreeView1.ItemDrag
        If bUnlocked Then TreeView1.DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    Private Sub TreeView1_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles TreeView1.DragOver
        e.Effect = If(bUnlocked AndAlso e.Data.GetDataPresent(GetType(TreeNode)), DragDropEffects.Move, DragDropEffects.None)
    End Sub

    Private Sub TreeView1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles TreeView1.DragDrop
        Dim node As TreeNode = CType(e.Data.GetData(GetType(TreeNode)), TreeNode)
        Dim target As TreeNode = TreeView1.GetNodeAt(TreeView1.PointToClient(New Point(e.X, e.Y)))
        MoveNode(node, target)
    End Sub

    ''' <summary>Puts node under target and keeps the move for Save; a node can't go under itself or its children.</summary>
    Friend Sub MoveNode(ByVal node As TreeNode, ByVal target As TreeNode)
        If node Is Nothing OrElse target Is Nothing OrElse node Is target Then Exit Sub
        Dim p As TreeNode = target
        While p IsNot Nothing
            If p Is node Then Exit Sub
            p = p.Parent
        End While
        node.Remove()
        target.Nodes.Add(node)
        For Each row As DataRow In dtMoved.Select(String.Format("ID_LINK = {0}", CLng(node.Tag)))
            dtMoved.Rows.Remove(row)
        Next
        dtMoved.Rows.Add(CLng(node.Tag), CLng(target.Tag))
    End Sub

    Private Function FirstField() As CLS_BookTreeStructFieldInfo
        If TreeStructCfg.FieldCfg Is Nothing OrElse TreeStructCfg.FieldCfg.Count = 0 Then Throw New Exception("Se requiere especificar las columnas del arbol")
        Return TreeStructCfg.FieldCfg(0)
    End Function

    Private Function SelectedNode() As TreeNode
        If TreeView1.SelectedNode Is Nothing Then Throw New Exception("Seleccione un elemento del árbol.")
        Return TreeView1.SelectedNode
    End Function

    Private Sub ExecuteOnRecord(ByVal Sql As String, ByVal Id As Object, ByVal Value As Object)
        Dim table As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(TreeStructCfg.BookId)
        Using cn As New System.Data.SqlClient.SqlConnection(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            Using cmd As New System.Data.SqlClient.SqlCommand(String.Format(Sql, table.Trim), cn)
                cmd.Parameters.AddWithValue("@id", Id)
                If Value IsNot Nothing Then cmd.Parameters.AddWithValue("@value", Value)
                cn.Open()
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Private Function TreeLines() As List(Of String)
        Dim dt As New DataTable
        dt.Columns.Add("Nivel", GetType(Integer))
        dt.Columns.Add("ID", GetType(String))
        dt.Columns.Add("Elemento", GetType(String))
        AddRows(dt, TreeView1.Nodes)
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) New String(" "c, 4 * CInt(r("Nivel"))) & CStr(r("Elemento"))).ToList()
    End Function

    Private Sub AddRows(ByVal dt As DataTable, ByVal nodes As TreeNodeCollection)
        For Each node As TreeNode In nodes
            dt.Rows.Add(node.Level, Convert.ToString(node.Tag), node.Text)
            AddRows(dt, node.Nodes)
        Next
    End Sub

    Private Sub SetMessage(ByVal text As String)
        If ProgramMessageBarStaticItem IsNot Nothing Then ProgramMessageBarStaticItem.Caption = text
    End Sub

    Private Shared Sub SetVisible(ByVal item As DevExpress.XtraBars.BarButtonItem, ByVal visible As Boolean)
        If item IsNot Nothing Then item.Visibility = If(visible, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
    End Sub

    Private Shared Sub SetEnabled(ByVal item As DevExpress.XtraBars.BarButtonItem, ByVal enabled As Boolean)
        If item IsNot Nothing Then item.Enabled = enabled
    End Sub
End Class
End Namespace
