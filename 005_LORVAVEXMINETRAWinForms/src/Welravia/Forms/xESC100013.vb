' Edits a hierarchical menu stored in the MENU table through a tree view. RefreshDataTree loads
' the table into dtbl_MENU and rebuilds the tree by recursing on parent keys. Adding, editing and
' deleting rebuild the tree afterwards. Each row's CODE is a path of letters, a parent's code plus
' one letter per child position, so moves and attachments call UpdateChildMenusByCode to rewrite
' codes down a branch. Dragging stays off until the Move button sets AllowDrop. DragOver records
' the target by selecting it, and DragDrop reads that selection, saves the move with
' UpdateMenuStructure, then re-inserts the node. Ribbon handlers share the bEnableEvents flag so
' one action cannot start while another runs.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Namespace Welravia.Forms
''' <summary>
''' Relies on bStart, bEnableEvents, SetProgramMessage and FormNameBarStaticItem, none of which is
''' declared in this class.
''' </summary>
Public Class xESC100013
    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' Copy of the MENU rows as returned by CLS_MENU.GetMenu; RefreshDataTree refills it and
    ''' AddTreeNodes filters it, so it must be loaded before any tree building.
    ''' </summary>
    Private dtbl_MENU As DataTable


    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()
    End Sub

    Private Sub biADD_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles biADD.ItemClick
        ' bEnableEvents acts as a busy flag: it is cleared while the handler runs and restored in
        ' Finally, so a click arriving meanwhile is ignored; the Exit Sub below still passes
        ' through Finally.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If Me.tvwGENERAL.SelectedNode Is Nothing Then
                    Exit Sub
                End If

                ' Opens the item dialog on the selected node; whatever it saved is picked up by
                ' rebuilding the whole tree from the database afterwards, whatever the dialog
                ' result was.
                Using oGENERAL_OPTIONS As New xESC200011
                    With oGENERAL_OPTIONS
                        .SelectedNode = Me.tvwGENERAL.SelectedNode
                        .ShowDialog()
                    End With
                End Using

                Call RefreshDataTree()

            Catch ex As System.Exception
                MessageBox.Show(String.Format("Error al presentar el formulario.{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub xESC100013_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' bStart makes the setup run only on the first Load, even if Load is raised again.
        If Me.bStart Then
            Me.bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                Me.Text = GetPhrases()

                Me.FormNameBarStaticItem.Caption = Me.Name
                Try
                    With Me.tvwGENERAL
                        ' Dragging starts off; biMOVE_ItemClick switches AllowDrop on and off, and
                        ' treeMenu_ItemDrag checks it before starting a drag.
                        .AllowDrop = False
                        .HideSelection = False
                    End With

                    Call RefreshDataTree()

                Catch ex As System.Exception
                    MessageBox.Show(String.Format("Error al cargar el formulario.{0}", ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

#Region "Arrastrable de clases"

    'Búsqueda del modo SubNiveles
    Public Sub treeMenu_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvwGENERAL.ItemDrag
        ' The TreeNode itself is the drag payload, which the other handlers fetch under its type
        ' name.
        If Me.tvwGENERAL.AllowDrop = True Then DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub


    Public Sub TreeView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvwGENERAL.DragEnter
        ' Only a TreeNode payload is accepted, so other dragged data shows the no-drop cursor.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Public Sub TreeView1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvwGENERAL.DragOver

        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            Exit Sub
        End If

        Dim treeview As System.Windows.Forms.TreeView = CType(sender, System.Windows.Forms.TreeView)
        Dim pt As System.Drawing.Point = CType(sender, System.Windows.Forms.TreeView).PointToClient(New System.Drawing.Point(e.X, e.Y))
        ' The event's screen coordinates are converted to client coordinates before hit-testing;
        ' destination is Nothing over empty space.
        Dim destination As System.Windows.Forms.TreeNode = treeview.GetNodeAt(pt)

        If treeview Is destination = False Then
            ' Selecting the node under the cursor both highlights the target and records it:
            ' TreeView1_DragDrop takes its destination from SelectedNode, not from the drop point.
            treeview.SelectedNode = destination

            'No permite bajar cajitas a una clase
            If Not destination Is Nothing AndAlso destination.ImageIndex = 1 Then
                e.Effect = DragDropEffects.None
                Exit Sub
            End If

            Dim dragged As System.Windows.Forms.TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), System.Windows.Forms.TreeNode)
            ' Walks from the target up through its parents; meeting the dragged node means the
            ' target is that node or one of its descendants, and dropping there would make the
            ' node its own ancestor. Example: dragging B onto B's grandchild reaches B after two
            ' steps and is refused.
            While (Not destination Is Nothing)
                If destination Is dragged Then
                    e.Effect = DragDropEffects.None
                    Exit Sub
                End If

                destination = destination.Parent
            End While

        End If

        ' Reached for any target that passed the checks, including empty space, which
        ' UpdateMenuStructure saves as the root.
        e.Effect = DragDropEffects.Move


    End Sub

    Public Sub TreeView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvwGENERAL.DragDrop
        If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True)) Then
            Dim treeview As System.Windows.Forms.TreeView = CType(sender, System.Windows.Forms.TreeView)
            Dim dragged As System.Windows.Forms.TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), System.Windows.Forms.TreeNode)
            ' SelectedNode was set by TreeView1_DragOver to the node last hovered.
            Dim destination As System.Windows.Forms.TreeNode = treeview.SelectedNode

            ' Saves the move first; on success UpdateMenuStructure detaches the dragged node from
            ' the tree, which the next check relies on.
            Call Me.UpdateMenuStructure(dragged, destination, True)
            ' The node is still in the tree when the save failed, so it stays where it was.
            If dragged.TreeView IsNot Nothing Then Exit Sub

            ' Re-inserts the detached node: at top level when nothing was selected, otherwise
            ' inside the destination's child collection.
            If destination Is Nothing Then
                treeview.Nodes.Add(dragged)
            ElseIf destination.GetNodeCount(True) = 0 Then
                Dim position As Integer = destination.Index + 1
                Dim p As System.Windows.Forms.TreeNode = destination.Parent
                destination.Nodes.Insert(position, dragged)
            Else
                destination.Nodes.Add(dragged)
            End If

            ' Expands ancestors and scrolls so the moved node is shown and left selected.
            dragged.EnsureVisible()
            treeview.SelectedNode = dragged
        End If
    End Sub

    Private Sub UpdateMenuStructure(ByVal Origen As System.Windows.Forms.TreeNode, ByVal Destino As System.Windows.Forms.TreeNode, ByVal DescendNodes As Boolean)
        ' A drop on empty space is saved as a move under the root node, whose Tag is Nothing.
        If Destino Is Nothing Then Destino = Me.tvwGENERAL.Nodes(0)
        Dim vORIGEN As String = Origen.Tag
        Dim vDESTINO As String = Destino.Tag

        Me.Cursor = Cursors.WaitCursor
        Try
            ' The root's Tag is Nothing, so rows moved under it get PARENT 'MENU'; other targets
            ' store their TAG as text.
            If Not vDESTINO Is Nothing Then
                If vDESTINO.Trim.Length = 0 Then vDESTINO = "MENU"
            Else
                vDESTINO = "MENU"
            End If

            'Actualiza los códigos de los hijos del destino.
            Call UpdateChildMenusByCode(Destino)

            'Crea el nuevo código
            Dim sCODE As String = ReCreateCode(Destino)

            ' Writes the moved row: PARENT gets the target key, CODE the new path, and ORDEN the
            ' target's TAG, 0 for the root through If(Tag, 0). ORDEN is the column AddTreeNodes
            ' uses to find a node's children, so this re-parents the row. ReCreateCode counted the
            ' target's current children, which do not yet include the dragged node. This must run
            ' before UpdateChildMenusByCode(Origen), which reads the moved row's code back from
            ' the database to prefix its children.
            SqlHelper.ExecuteNonQuery("UPDATE MENU SET PARENT='" & Replace(vDESTINO, "'", "''") & "', CODE='" & Replace(sCODE, "'", "''") & "', ORDEN=" & CInt(If(Destino.Tag, 0)) & " WHERE (TAG=" & vORIGEN & ")", CONFIG.CONN_STRING_SIST)

            'Actualiza los hijos del registro que se ha cambiado
            Call UpdateChildMenusByCode(Origen)

            'Elimina el registro si se solicitó así y si viene de ser un árbol
            If DescendNodes Then Origen.Remove()

        Catch ex As System.Exception
            ' An exception skips Origen.Remove, leaving the node attached; TreeView1_DragDrop uses
            ' that to skip re-insertion.
            MessageBox.Show("Error al mover el menu" & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


#End Region

#Region "Eliminar nodos"

    'FUNCION QUE ELIMINA DE LA BASE DE DATOS TODA LA RAMA DE HIJOS DE UN NODO
    Private Sub DeleteChildNodes(ByVal OrigNode As System.Windows.Forms.TreeNode)
        ' Deletes a node's branch from the database and then the node from the tree, with a
        ' message box per record. Children go first through DeleteChildNodesNoMsq, then the node's
        ' own row.
        Dim nodo As System.Windows.Forms.TreeNode
        Dim fMENU As CLS_MENU
        Try
            OrigNode.Expand()

            'Elimina el registro de la base de datos.
            fMENU = New CLS_MENU
            For Each nodo In OrigNode.Nodes
                MsgBox("Estamos borrando el registro: " & nodo.Text, MsgBoxStyle.Information, "Configuracion del menú.")
                nodo.Expand()
                ' Expand followed by IsExpanded is the test for whether the child has children of
                ' its own to delete first.
                If nodo.IsExpanded = True Then
                    Call DeleteChildNodesNoMsq(nodo)
                    nodo.Collapse()
                End If

                ' Each child row is deleted after its descendants, so the branch is removed
                ' bottom-up.
                fMENU.Delete(nodo.Tag)
            Next

            'Elimina el registro de la base de datos.
            fMENU.Delete(OrigNode.Tag)

            MsgBox("Estamos borrando el registro: " & OrigNode.Text, MsgBoxStyle.Information, "Configuracion del menú.")

            OrigNode.Collapse()
            ' Removal from the tree happens only when no exception was thrown before it.
            OrigNode.Remove()

        Catch ex As System.Exception
            MessageBox.Show("Error al eliminar el menu:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same bottom-up deletion as DeleteChildNodes without removing anything from the tree; each
    ''' child is deleted after its own children, and OrigNode's row last.
    ''' </summary>
    Private Sub DeleteChildNodesNoMsq(ByVal OrigNode As System.Windows.Forms.TreeNode)
        'FUNCION QUE ELIMINA DE LA BASE DE DATOS TODA LA RAMA DE HIJOS DE UN NODO
        'SIN MOSTRAR REGISTROS
        Dim nodo As System.Windows.Forms.TreeNode
        Dim fMENU As CLS_MENU
        Try
            fMENU = New CLS_MENU
            For Each nodo In OrigNode.Nodes
                MsgBox(nodo.Text)

                nodo.Expand()
                If nodo.IsExpanded = True Then
                    Call DeleteChildNodesNoMsq(nodo)
                    nodo.Collapse()
                End If

                fMENU.Delete(nodo.Tag)
            Next

            'Elimina el registro de la base de datos.
            fMENU.Delete(OrigNode.Tag)

        Catch ex As System.Exception
            MessageBox.Show("Error al eliminar el menu:" & ex.Message)
        End Try
    End Sub

#End Region

#Region "Propiedades del componente - Tipo de componente y Datos"

    Private bTipo As Boolean = False 'TRUE si es un componente ; FALSE si es una carpeta
    ''' <summary>
    ''' Sets bTipo and then raises biADD's click, so the add goes through biADD_ItemClick and its
    ''' busy flag.
    ''' </summary>
    Private Sub Modo_componente_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Determina que se trata de un componente.
        bTipo = True
        biADD.PerformClick()
    End Sub

    Private Sub Modo_carpeta_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFOLDER.Click
        'Determina que se trata de una carpeta vacia.
        bTipo = False
        biADD.PerformClick()
    End Sub

    ''' <summary>
    ''' Context menu items forward to the ribbon buttons, so both paths share one handler and its
    ''' checks.
    ''' </summary>
    Private Sub mnuDELETE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDELETE.Click
        biDELETE.PerformClick()
    End Sub

    Private Sub tvwGENERAL_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwGENERAL.AfterSelect
        Dim xNODE As System.Windows.Forms.TreeNode
        xNODE = Me.tvwGENERAL.SelectedNode

        If xNODE.IsSelected = True Then
            ' Component nodes (image 1) are leaves, so adding children or attaching existing
            ' records is disabled for them.
            If xNODE.ImageIndex = 1 Then
                biADD.Enabled = False

                mnuFOLDER.Enabled = False
                mnuORGANIZE.Enabled = False
                biORGANIZE.Enabled = False

            Else
                biADD.Enabled = True

                mnuFOLDER.Enabled = True
                mnuORGANIZE.Enabled = True
                biORGANIZE.Enabled = True
            End If

            ' The root's Tag is Nothing, which compares equal to 0, so the root can be neither
            ' edited nor deleted.
            If xNODE.Tag = 0 Then  'TopLevel node
                biDELETE.Enabled = False
                mnuDELETE.Enabled = False
                mnuEDIT.Enabled = False
                biEDIT.Enabled = False
            Else
                biDELETE.Enabled = True
                mnuDELETE.Enabled = True
                mnuEDIT.Enabled = True
                biEDIT.Enabled = True
            End If
        End If
    End Sub

    Private Sub mnuEDIT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEDIT.Click
        biEDIT.PerformClick()
    End Sub

    Private Sub mnuORGANIZE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuORGANIZE.Click
        Call AddTreeNodeExisting()
    End Sub

    Private Sub tvwGENERAL_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwGENERAL.DoubleClick
        Call EditTreeNode()
    End Sub

    Private Sub biEDIT_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles biEDIT.ItemClick
        Call EditTreeNode()
    End Sub

    Private Sub biDELETE_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles biDELETE.ItemClick
        Dim sDETAIL As String
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If Me.tvwGENERAL.SelectedNode Is Nothing Then
                    MessageBox.Show("Primero debe seleccionar el nodo que desea eliminar", "Configuracion del menú.")
                    Exit Sub
                End If

                sDETAIL = Me.tvwGENERAL.SelectedNode.Text
                ' The root check comes before confirmation; for any other node its whole branch is
                ' deleted from the database.
                If Me.tvwGENERAL.SelectedNode.Tag = 0 Then
                    MessageBox.Show("No se puede eliminar el primer nodo", "Configuracion del menú.")
                    Exit Sub
                End If

                If MsgBox(String.Format("¿Está seguro de eliminar el componente [{0}]?", sDETAIL), MsgBoxStyle.YesNo, "Eliminación") = MsgBoxResult.Yes Then

                    Dim nodoPARENT As System.Windows.Forms.TreeNode = Me.tvwGENERAL.SelectedNode.Parent
                    ' DeleteMenuByCode deletes bottom-up and leaves the tree untouched;
                    ' RefreshDataTree then reloads the tree, which is why old nodes are not
                    ' removed one by one.
                    Call DeleteMenuByCode(Me.tvwGENERAL.SelectedNode)

                    Call RefreshDataTree()

                    'Selecciona el nodo TOP LEVEL, que contiene todos los demás.
                    Me.tvwGENERAL.SelectedNode = Me.tvwGENERAL.Nodes(0)

                    MsgBox(String.Format("Eliminación del componente [{0}], exitosa.", sDETAIL), MsgBoxStyle.OkOnly, "Configuracion del menú.")
                End If
            Catch ex As System.Exception
                MessageBox.Show(String.Format("Error al eliminar el componente.{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

    Private Sub xESC100013_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub

    Private Sub biORGANIZE_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles biORGANIZE.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Call AddTreeNodeExisting()

            Catch ex As System.Exception
                MessageBox.Show(String.Format("Error al agregar registros existentes.{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub biMOVE_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles biMOVE.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The caption doubles as the mode state: "Mover" means dragging is off, so a click
                ' turns it on and relabels the button; the next click reverses both.
                If Me.biMOVE.Caption = "Mover" Then
                    Me.biMOVE.Caption = "Anular"
                    Me.biMOVE.LargeImageIndex = 11

                    'Permite arrastrar los nodos del árbol
                    Me.tvwGENERAL.AllowDrop = True
                Else
                    Me.biMOVE.Caption = "Mover"
                    Me.biMOVE.LargeImageIndex = 12

                    'Deshabilita el arrastre de los nodos del árbol
                    Me.tvwGENERAL.AllowDrop = False
                End If

            Catch ex As System.Exception
                MessageBox.Show(String.Format("Error al cambiar el modo de edición.{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub biSTRUCTURE_EDIT_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles biSTRUCTURE_EDIT.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Opens the structure dialog modally; the tree is not rebuilt afterwards.
                Using frmOptions As New xESC120011
                    With frmOptions
                        .ShowDialog()
                    End With
                End Using

            Catch ex As System.Exception
                MessageBox.Show(String.Format("Se presentó un error.{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub biASSISTANT_CONFIG_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles biASSISTANT_CONFIG.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Opening the ribbon configuration is delegated to CLS_FormFunctionTrigger, given
                ' this form's MDI parent.
                Dim oFUNCTION As New CLS_FormFunctionTrigger(Me.MdiParent)
                oFUNCTION.PerformRibbonConfigurationForm()

            Catch ex As System.Exception
                MessageBox.Show(String.Format("Se presentó un error.{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    'Refresca el árbol con los datos de la base de datos
    Private Sub RefreshDataTree()
        ' Discards and rebuilds the whole tree from a fresh table, so every node object is
        ' replaced; TreeNode references held across a call must not be reused.
        Dim actMENU As CLS_MENU
        Try
            'Borra todos los datos del árbol.
            tvwGENERAL.Nodes.Clear()

            'Recupera todos los datos de la base de datos
            actMENU = New CLS_MENU
            dtbl_MENU = actMENU.GetMenu

            'Primer nodo
            Dim nodoTOP As New System.Windows.Forms.TreeNode("Estructura")
            tvwGENERAL.Nodes.Add(nodoTOP)
            ' Rows whose ORDEN is 0 become the root's children, and AddTreeNodes recurses from
            ' there. The root keeps Tag Nothing, which other handlers treat as equal to 0.
            Call AddTreeNodes(nodoTOP, 0)
            nodoTOP.ImageIndex = 0
            nodoTOP.Expand()

        Catch ex As System.Exception
            MessageBox.Show("Error al refrescar los datos" & ex.Message)
        End Try
    End Sub

#Region "Arbol de componentes"

    ''' <summary>
    ''' Builds the subtree for one parent: ORDEN holds the parent's TAG, so rows whose ORDEN equals
    ''' the given value are this node's children, sorted by CODE. For example, rows coded "B" and
    ''' "A" under the same parent are added with "A" first.
    ''' </summary>
    Private Sub AddTreeNodes(ByVal actNODE As System.Windows.Forms.TreeNode, ByVal ORDEN As Integer)
        Dim dRESULT() As DataRow
        Dim wRESULT As DataRow
        Dim xNODE As System.Windows.Forms.TreeNode
        Dim vTAG As Integer

        Try
            dRESULT = dtbl_MENU.Select("ORDEN=" & ORDEN.ToString, "CODE ASC", DataViewRowState.CurrentRows)
            For Each wRESULT In dRESULT
                vTAG = wRESULT("TAG")

                xNODE = New System.Windows.Forms.TreeNode(wRESULT("CODE"))
                actNODE.Nodes.Add(xNODE)

                ' TIPO false marks a folder, which gets image 0 and its own children by recursion
                ' with its TAG; TIPO true marks a component, drawn with image 1 and never searched
                ' for children.
                If Not wRESULT("TIPO") Then
                    xNODE.ImageIndex = 0
                    xNODE.SelectedImageIndex = 0

                    Call AddTreeNodes(xNODE, vTAG)

                Else
                    'Es un componente.
                    xNODE.ImageIndex = 1
                    xNODE.SelectedImageIndex = 1
                End If

                ' Deletes, edits and code updates all locate the database row through the TAG
                ' stored here.
                xNODE.Tag = wRESULT("TAG")
            Next

        Catch ex As System.Exception
            MessageBox.Show("Error al agregar opciones sobre el arbol." & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a node's descendants depth first and then the node's own row, touching only the
    ''' database. An error is caught per node, so a failing child is reported and its siblings and
    ''' parent are still deleted.
    ''' </summary>
    Private Sub DeleteMenuByCode(ByVal xNODE As System.Windows.Forms.TreeNode)
        Dim actMENU As CLS_MENU
        Dim i As Integer, vMAX As Integer
        Try
            actMENU = New CLS_MENU

            'Elimina todos los hijos del elemento.
            vMAX = xNODE.GetNodeCount(False)
            For i = 1 To vMAX
                Call DeleteMenuByCode(xNODE.Nodes.Item(i - 1))
            Next

            'Elimina el registro de la base de datos.
            actMENU.Delete(xNODE.Tag)

        Catch ex As System.Exception
            MessageBox.Show("Error al eliminar los datos del menú " & xNODE.Text & ". " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the code a new child of xNODE would get: the parent's stored code plus the letter for
    ''' position count+1, where Chr(65) is "A". For a parent coded "AB" with two children the result
    ''' is "ABC". For the root with three children it is "D", with no lookup. A missing parent
    ''' record gives just the letter, and an error gives an empty string.
    ''' </summary>
    Private Function ReCreateCode(ByVal xNODE As System.Windows.Forms.TreeNode) As String
        Dim vCOUNT As Integer
        Dim sBASE_CODE As String

        Try
            vCOUNT = xNODE.GetNodeCount(False)

            'Solo verifica si está en el top.
            If xNODE.Tag = 0 Then
                ReCreateCode = Chr(vCOUNT + 1 + 64)
            Else
                'Agrega hacia atras bien sea recursivo.
                sBASE_CODE = String.Empty

                Dim actMENU As New CLS_MENU
                Dim xMENU As CLS_MenuInfo = actMENU.GetEntityObject(xNODE.Tag)
                If Not xMENU Is Nothing Then
                    sBASE_CODE = xMENU.Code
                End If

                sBASE_CODE &= Chr(vCOUNT + 1 + 64)
                ReCreateCode = sBASE_CODE
            End If

        Catch ex As System.Exception
            MessageBox.Show("Error al crear codigo de menú" & ex.Message)
            ReCreateCode = String.Empty
        End Try

    End Function


    ''' <summary>
    ''' Rewrites the codes of a node's whole branch to match tree order: child i gets the parent's
    ''' stored code plus Chr(i + 64), so under "AB" the children become "ABA", "ABB" and so on. Each
    ''' child is written before recursing, because the recursion reads that child's new code back
    ''' from the database. A node without a Tag, the root, uses an empty prefix; a tagged node
    ''' without a record stops the walk. With more than 26 children the letters run past "Z" into
    ''' "[".
    ''' </summary>
    Private Sub UpdateChildMenusByCode(ByVal xNODE As System.Windows.Forms.TreeNode)
        Dim actMENU As CLS_MENU
        Dim vCOUNT As Integer = xNODE.GetNodeCount(False)
        Dim sCODE As String = String.Empty
        Dim vXXX As Integer
        Dim sSQL As String = String.Empty

        If vCOUNT <> 0 Then
            Me.Cursor = Cursors.WaitCursor
            Try
                actMENU = New CLS_MENU

                If Not xNODE.Tag Is Nothing Then
                    Dim xMENU As CLS_MenuInfo = actMENU.GetEntityObject(xNODE.Tag)
                    If Not xMENU Is Nothing Then
                        sCODE = xMENU.Code
                    Else
                        'Si no existe el padre, pues sale de la funcion.
                        Exit Sub
                    End If
                Else
                    sCODE = String.Empty
                End If

                'Modificar para que el codigo cambie al nuevo código.
                For vXXX = 1 To vCOUNT
                    sSQL &= "UPDATE MENU SET CODE='" & Replace(sCODE, "'", "''") & Chr(vXXX + 64) & "' WHERE (TAG=" & xNODE.Nodes(vXXX - 1).Tag & ")"
                    SqlHelper.ExecuteNonQuery(sSQL, CONFIG.CONN_STRING_SIST)

                    Call UpdateChildMenusByCode(xNODE.Nodes(vXXX - 1))
                Next

            Catch ex As System.Exception
                MessageBox.Show("Error al actualizar la estructura del menú." & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    'Agrega las opciones pero en modo directamente con registros existente.
    Private Sub AddTreeNodeExisting()
        ' Lets the user attach existing records under the selected node through xESC220032, then
        ' renumbers that node's children as they stand when the dialog closes with OK.
        Dim oGENERAL_OPTIONS As xESC220032

        'Datos nuevos a ingresar.
        If Not tvwGENERAL.SelectedNode Is Nothing Then
            ' Only the root is refused; its Tag is Nothing and compares equal to 0.
            If tvwGENERAL.SelectedNode.Tag = 0 Then
                MessageBox.Show("No se puede agregar registros existentes en el primer nodo (Estructura)", "Configuracion del menú.")
                Exit Sub
            End If

            oGENERAL_OPTIONS = New xESC220032
            With oGENERAL_OPTIONS
                .ParentNode = tvwGENERAL.SelectedNode
                .ShowDialog()

                If .DialogResult = DialogResult.OK Then
                    Call UpdateChildMenusByCode(tvwGENERAL.SelectedNode)
                End If
                .Dispose()
            End With
        End If
    End Sub

    Private Sub EditTreeNode()
        'MODIFICA EL NODO
        Dim oGENERAL_OPTIONS As xESC200011

        ' Opens the item dialog in edit mode on the selected node and rebuilds the tree
        ' afterwards, whether or not anything was changed.
        Try
            If Me.tvwGENERAL.SelectedNode Is Nothing Then
                Exit Sub
            End If

            'Edita el nodo seleccionado
            oGENERAL_OPTIONS = New xESC200011
            With oGENERAL_OPTIONS
                .SelectedNode = Me.tvwGENERAL.SelectedNode
                .EditElement = True
                .ShowDialog()
                .Dispose()
            End With

            'Refresca los datos
            Call RefreshDataTree()

        Catch ex As System.Exception
            MessageBox.Show("Error modificando el nodo seleccionado." & ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The window's title. No part holds a phrase table for it, so it is the title its designer gives.
    ''' </summary>
    Private Function GetPhrases() As String
        Return Me.Text
    End Function


End Class
End Namespace
