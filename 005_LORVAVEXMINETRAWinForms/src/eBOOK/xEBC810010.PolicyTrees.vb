' Shows one policy configuration as four tree views and lets the user move nodes between them.
' LoadForm fills the trees from the policy held in PolicyConfigInfo: the policy's book goes into
' the module target tree, and each configured field goes into the charge, credit or remaining tree
' according to its flags. Search reads the policy again by Id before doing the same. Most handlers
' share the inherited bEnableEvents flag as a re-entry guard: they clear it on entry and restore
' it, with the cursor, in Finally. The move handlers build a new node from the selected node's
' Text and Tag, remove the selected node and add the new one to the other tree.
Namespace eBook
Partial Public Class xEBC810010
    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' Nodes in this tree are moved into ModuleTargetTreeView by the add-module handler and back by
    ''' the remove-module handler. LoadForm neither clears nor fills it.
    ''' </summary>
    Friend WithEvents ModuleSourceTreeView As System.Windows.Forms.TreeView
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    ' The trees the handlers below move nodes between, which no designer declared: the policy's book
    ' (one at most), the fields of its template, and its charge and credit fields.
    Friend WithEvents ModuleTargetTreeView, SourceTreeView, FirstTargetTreeView, SecondTargetTreeView As System.Windows.Forms.TreeView
    ''' <summary>
    ''' Backing field for PolicyConfigInfo. It stays Nothing until a caller sets the property or the
    ''' first activation creates an empty policy.
    ''' </summary>
    Private cxt As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyConfigInfo

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>Shows the policy: its book, and its configured fields split into charge, credit and the rest.</summary>
    Private Sub LoadForm()
        ' Clearing first keeps a reload from duplicating nodes. ModuleSourceTreeView is not in
        ' this list, so its nodes survive every reload.
        For Each Tree As TreeView In {ModuleTargetTreeView, SourceTreeView, FirstTargetTreeView, SecondTargetTreeView}
            Tree.Nodes.Clear()
        Next
        ' If no book comes back for BookId, the module target tree stays empty. The add-module
        ' handler then has room for one node.
        Dim Book As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = New CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook(PolicyConfigInfo.BookId)
        If Book IsNot Nothing Then ModuleTargetTreeView.Nodes.Add(New TreeNode(Book.Name) With {.Tag = Book.Id})
        For Each Field As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo In New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PolicyBAL().GetFieldsConfiguration(CStr(PolicyConfigInfo.Id))
            ' Charge is tested before credit, so a field with both IsCharge and IsCredit set lands
            ' in FirstTargetTreeView. A field with neither flag set goes to SourceTreeView.
            Dim Tree As TreeView = If(Field.IsCharge, FirstTargetTreeView, If(Field.IsCredit, SecondTargetTreeView, SourceTreeView))
            ' The tag holds the whole field object, whereas the book node's tag holds only the
            ' book's Id. The move handlers copy Tag, so the object travels with the node.
            Tree.Nodes.Add(New TreeNode(Field.FieldName) With {.Tag = Field})
        Next
    End Sub

    ''' <summary>Reads the policy again from the database and shows it.</summary>
    Private Sub Search()
        ' A policy whose Id is zero or negative is not looked up. The trees then keep whatever
        ' they showed before.
        If PolicyConfigInfo.Id <= 0 Then Exit Sub
        ' The property is replaced with the object read from the database, so the trees redrawn
        ' next reflect stored data rather than the previous object.
        PolicyConfigInfo = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PolicyBAL().GetPolicyInfo(PolicyConfigInfo.Id)
        LoadForm()
    End Sub

    ''' <summary>
    ''' Unlike Search, this redraws the trees from the PolicyConfigInfo already held, with no
    ''' database read.
    ''' </summary>
    Private Sub MovePolicy()
        LoadForm()
    End Sub

    ''' <summary>
    ''' Setting the property only stores the object and does not redraw the trees. Redrawing happens
    ''' on first activation or through Search and MovePolicy.
    ''' </summary>
    Public Property PolicyConfigInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyConfigInfo
        Get
            Return cxt
        End Get
        Set(ByVal value As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyConfigInfo)
            cxt = value
        End Set
    End Property
#Region "Eventos Formulario"
    ''' <summary>
    ''' Activated fires on every activation; bStart limits the body to the first one. bStart is
    ''' cleared before bEnableEvents is checked, so if events are disabled at that moment, the load
    ''' is skipped for the life of the form.
    ''' </summary>
    Private Sub xEBC810010_FirstActivation(sender As Object, e As EventArgs) Handles MyBase.Activated
        If Not bStart Then Exit Sub
        bStart = False
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        [Cursor] = Cursors.WaitCursor
        FormNameBarStaticItem.Caption = Name
        Try
            Dim ObjBo = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PolicyBAL
            If ( _
                 PolicyConfigInfo Is Nothing _
                ) Then
                ' From here on the code can read PolicyConfigInfo without a null check.
                PolicyConfigInfo = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyConfigInfo
            End If


            If _
                PolicyConfigInfo IsNot Nothing _
                AndAlso _
                PolicyConfigInfo.Id > 0 _
                Then
                ' Only a policy with a positive Id is shown. A freshly created empty policy leaves
                ' the trees as they are.
                LoadForm()
            End If

        Catch ex As Exception
            ' Because the Finally block below runs even after this message, bEnableEvents is
            ' restored when loading fails.
            MessageBox.Show(String.Format(i18n.Translate("Error: {0}"), ex.Message))
        Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            [Cursor] = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Eventos Controles"
    'Lista Politicas
    Private Sub PolicySearch_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        [Cursor] = Cursors.WaitCursor
        Try
            ' Both guards exit inside Try, so Finally still restores bEnableEvents and the cursor.
            ' Only the predefined Search button triggers a search.
            If e Is Nothing Then Exit Sub
            If e.Button.Kind <> DevExpress.XtraEditors.Controls.ButtonPredefines.Search Then Exit Sub
            Search()
        Catch ex As Exception
            MessageBox.Show(String.Format(i18n.Translate("Error al buscar las políticas: {0}"), ex.Message))
        Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            [Cursor] = Cursors.Default
        End Try
    End Sub
    Private Sub PolicySearch_Click(sender As Object, e As EventArgs)
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        [Cursor] = Cursors.WaitCursor
        Try
            Search()
        Catch ex As Exception
            MessageBox.Show(String.Format(i18n.Translate("Error al buscar las políticas: {0}"), ex.Message))
        Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            [Cursor] = Cursors.Default
        End Try
    End Sub
    Private Sub PolicySearch_KeyDown(sender As Object, e As KeyEventArgs)
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        [Cursor] = Cursors.WaitCursor
        Try
            ' Only F4 searches. Any other key still runs the guard and briefly sets the wait
            ' cursor.
            If e.KeyCode = Keys.F4 Then Search()
        Catch ex As Exception
            MessageBox.Show(String.Format(i18n.Translate("Error al buscar las políticas: {0}"), ex.Message))
        Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            [Cursor] = Cursors.Default
        End Try
    End Sub
    'Grid Politicas
    Private Sub PolicyGrid_Changed(sender As Object, e As EventArgs)
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        [Cursor] = Cursors.WaitCursor
        Try
            MovePolicy()
        Catch ex As Exception
            MessageBox.Show(String.Format(i18n.Translate("Error al cargar la politica: {0}"), ex.Message))
        Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            [Cursor] = Cursors.Default
        End Try
    End Sub
    'Wizard
    Private Sub WizardPage1_PageValidating(sender As Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles WizardPage1.PageValidating
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        [Cursor] = Cursors.WaitCursor
        Try
            ' Only forward moves are checked. A backward move leaves e.Valid as it arrived.
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then e.Valid = Validate()
        Catch ex As Exception
            ' An exception during validation becomes the wizard's error text and blocks the page
            ' change.
            e.ErrorText = ex.Message
            e.Valid = False
        Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            [Cursor] = Cursors.Default
        End Try
    End Sub
#End Region

    Private Sub AddModuleButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try

            ' This handler does not use the bEnableEvents guard, so it runs even while another
            ' handler has events disabled.
            If Not ModuleSourceTreeView.SelectedNode Is Nothing Then
                ' GetNodeCount(False) counts only top-level nodes. Once one node sits in the
                ' target, further adds show the message below instead.
                If ModuleTargetTreeView.GetNodeCount(False) < 1 Then

                    Dim nodo As New System.Windows.Forms.TreeNode

                    nodo.Text = ModuleSourceTreeView.SelectedNode.Text
                    nodo.Tag = ModuleSourceTreeView.SelectedNode.Tag
                    ' Only Text and Tag carry over to the new node. Child nodes and any other
                    ' properties of the removed node are dropped.
                    ModuleSourceTreeView.Nodes.Remove(ModuleSourceTreeView.SelectedNode)
                    ModuleTargetTreeView.Nodes.Add(nodo)
                    ModuleTargetTreeView.Focus()

                Else
                    MessageBox.Show("Solo se permite una asociación por modulo")
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error el metodo {0} produjo un error : {1} ", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub RemoveModuleButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' If nothing is selected in the target tree, the handler does nothing beyond focusing
            ' it.
            ModuleTargetTreeView.Focus()
            If Not ModuleTargetTreeView.SelectedNode Is Nothing Then
                Dim nodo As New System.Windows.Forms.TreeNode

                nodo.Text = ModuleTargetTreeView.SelectedNode.Text
                nodo.Tag = ModuleTargetTreeView.SelectedNode.Tag
                ' The node returns to the end of ModuleSourceTreeView, not to its former position.
                ModuleTargetTreeView.Nodes.Remove(ModuleTargetTreeView.SelectedNode)
                ModuleSourceTreeView.Nodes.Add(nodo)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message))
        Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Moves the selected source field into the charge tree. The field object in Tag keeps its own
    ''' IsCharge and IsCredit values, because nothing here changes them.
    ''' </summary>
    Private Sub AddFirstButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not SourceTreeView.SelectedNode Is Nothing Then
                Dim nodo As New System.Windows.Forms.TreeNode

                nodo.Text = SourceTreeView.SelectedNode.Text
                nodo.Tag = SourceTreeView.SelectedNode.Tag
                SourceTreeView.Nodes.Remove(SourceTreeView.SelectedNode)
                FirstTargetTreeView.Nodes.Add(nodo)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message))
        Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Reverse of AddFirstButton_Click: the selected charge field goes back to the end of
    ''' SourceTreeView.
    ''' </summary>
    Private Sub RemoveFirstButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not FirstTargetTreeView.SelectedNode Is Nothing Then
                Dim nodo As New System.Windows.Forms.TreeNode

                nodo.Text = FirstTargetTreeView.SelectedNode.Text
                nodo.Tag = FirstTargetTreeView.SelectedNode.Tag
                FirstTargetTreeView.Nodes.Remove(FirstTargetTreeView.SelectedNode)
                SourceTreeView.Nodes.Add(nodo)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message))
        Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Same move as AddFirstButton_Click, but the target is the credit tree.
    ''' </summary>
    Private Sub AddSecondButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not SourceTreeView.SelectedNode Is Nothing Then
                Dim nodo As New System.Windows.Forms.TreeNode

                nodo.Text = SourceTreeView.SelectedNode.Text
                nodo.Tag = SourceTreeView.SelectedNode.Tag
                SourceTreeView.Nodes.Remove(SourceTreeView.SelectedNode)
                SecondTargetTreeView.Nodes.Add(nodo)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message))
        Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Reverse of AddSecondButton_Click: the selected credit field returns to the end of
    ''' SourceTreeView. As in the other move handlers, nothing happens when no node is selected.
    ''' </summary>
    Private Sub RemoveSecondButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not SecondTargetTreeView.SelectedNode Is Nothing Then
                Dim nodo As New System.Windows.Forms.TreeNode

                nodo.Text = SecondTargetTreeView.SelectedNode.Text
                nodo.Tag = SecondTargetTreeView.SelectedNode.Tag
                SecondTargetTreeView.Nodes.Remove(SecondTargetTreeView.SelectedNode)
                SourceTreeView.Nodes.Add(nodo)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message))
        Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
End Namespace
