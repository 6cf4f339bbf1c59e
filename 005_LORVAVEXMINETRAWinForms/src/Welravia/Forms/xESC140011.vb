Namespace Welravia.Forms
''' <summary>
''' Menu permissions per group: the group twin of xESC150011 (per position) and xESC120011 (per user),
''' which the console's menu router and the group list xPWC290010 open (where
''' suggestedUser preselects a group by its code). The tree shows every menu, checked where the group
''' holds a permission; saving stores the checked nodes for that group through SetGroupMenuPermitions.
''' </summary>
Public Class xESC140011

    Dim _GrupoSeleccionado As CLS_GROUP
    Dim _CLS_MenuPermitions As CLS_MenuPermitions
    Dim _CLS_BusinessLayer_MenuPermitions As CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions
    Dim _dt_Groups As DataTable
    Dim _dtMenuPermitions As DataTable
    Dim _dt_Menus As DataTable
    Dim _SelectCalling As Boolean = True
    Public suggestedUser As String

    Sub New()
        MyClass.InitializeComponent()
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormNameBarStaticItem.Caption = Me.Name
        _CLS_MenuPermitions = New CLS_MenuPermitions
        _CLS_BusinessLayer_MenuPermitions = New CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions
        _dt_Groups = CLS_GROUP.GetAllGroups_()
        _dt_Menus = _CLS_BusinessLayer_MenuPermitions.GetMenuAll
        If Not suggestedUser Is Nothing Then
            TEXTEDITclvGroup.Text = suggestedUser.Trim()
        End If
        TEXTEDITclvGroup.Focus()
    End Sub

    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then Me.ProcessTabKey(True)
    End Sub

    Private Sub TEXTEDITclvGroup_GotFocus(sender As Object, e As EventArgs) Handles TEXTEDITclvGroup.GotFocus
        SetProgramMessage("ENTER ó F4 Para Realizar Búsqueda...")
    End Sub

    Private Sub TEXTEDITclvGroup_Leave(sender As Object, e As EventArgs) Handles TEXTEDITclvGroup.Leave
        Try
            If Not _SelectCalling Then Exit Sub
            SetProgramMessage(String.Empty)
            If TEXTEDITclvGroup.Text.Trim = String.Empty Then Exit Sub
            If _dt_Groups.Select(String.Concat("Clave='", TEXTEDITclvGroup.Text.Trim.Replace("'", "''"), "'")).Length > 0 Then
                _GrupoSeleccionado = CLS_GROUP.GetGroupByCode_(TEXTEDITclvGroup.Text.Trim)
                TEXTEDITclvGroup.Text = _GrupoSeleccionado.Clave
                TEXTEDITdesGroup.Text = _GrupoSeleccionado.Descripcion
                AddGroupToTreeView(_GrupoSeleccionado.Clave)
                Me.TREEVIEWmodules.Enabled = True
            Else
                MessageBox.Show("No se localizó ningún grupo con la clave especificada, verifique por favor.", "Aviso de sucesos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.TEXTEDITclvGroup.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Concat("[La acción que intentas realizar no puede llevarse a cabo en este momento. Consulta con el Administrador | Detalles de Error]", ex.Message))
        End Try
    End Sub

    Private Sub TEXTEDITclvGroup_DoubleClick(sender As Object, e As EventArgs) Handles TEXTEDITclvGroup.DoubleClick
        _SelectCalling = False
        SearchGroup()
        _SelectCalling = True
    End Sub

    Private Sub TEXTEDITclvGroup_KeyDown(sender As Object, e As KeyEventArgs) Handles TEXTEDITclvGroup.KeyDown
        If e.KeyCode = Keys.F4 Then
            _SelectCalling = False
            SearchGroup()
            _SelectCalling = True
        End If
    End Sub

    Private Sub SearchGroup()
        Try
            Dim aRow As DataRow = LORVAVEX.EVRERA.Funciones.ayudaF4x_(_dt_Groups, Me.TEXTEDITclvGroup.Text, "Tabla de grupos", _
                             "Clave", "Descripcion", String.Empty, "Clave", String.Empty, String.Empty, String.Empty, String.Empty)
            If Not aRow Is Nothing Then Me.TEXTEDITclvGroup.Text = aRow.Item("Clave")
        Catch ex As Exception
            MessageBox.Show(String.Concat("No se ha podido completar la operación solicitada, NO se lleva a cabo ninguna acción: ", ex.Message))
        End Try
    End Sub

    Private Sub AddGroupToTreeView(ByVal groupCode As String)
        Try
            Me.TREEVIEWmodules.Nodes.Clear()
            _dtMenuPermitions = _CLS_BusinessLayer_MenuPermitions.GetMenuPermitionByGroupCode(groupCode)
            Dim rootNode As New TreeNode("Menus de permisos") With {.Tag = 0, .Checked = True}
            Me.TREEVIEWmodules.Nodes.Add(rootNode)
            LoadChildNodes(rootNode)
            rootNode.Expand()
        Catch ex As Exception
            MessageBox.Show("Se ha producido un error al cargar la lista de archivos en el Arbol del programa " & ex.Message)
        End Try
    End Sub

    ''' <summary>Adds under currentNode the menus whose menumodule is its Tag, checked where the group holds a permission row for them.</summary>
    Private Sub LoadChildNodes(ByVal currentNode As TreeNode)
        If _dt_Menus Is Nothing Then Exit Sub
        For Each currentRow As DataRow In _dt_Menus.Select(String.Format("menumodule={0}", currentNode.Tag))
            Dim idprogram As Integer = currentRow.Item("idprogram")
            Dim drName As String = IIf(Not IsDBNull(currentRow("nommenu")), currentRow("nommenu"), String.Empty)
            Dim childNode As New TreeNode(drName) With {.Tag = idprogram}
            childNode.Checked = _dtMenuPermitions IsNot Nothing AndAlso _dtMenuPermitions.Select("menumodule=" & idprogram.ToString()).Length > 0
            LoadChildNodes(childNode)
            currentNode.Nodes.Add(childNode)
        Next
    End Sub

    Private Sub TREEVIEWmodules_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TREEVIEWmodules.AfterCheck
        For Each childNode As TreeNode In e.Node.Nodes
            childNode.Checked = e.Node.Checked
        Next
    End Sub

    Private Sub SaveBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        Try
            If TEXTEDITclvGroup.Text.Trim = String.Empty OrElse _GrupoSeleccionado Is Nothing Then
                MessageBox.Show("Hay que ingresar la clave de un grupo.", "Aviso al usuario", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.TEXTEDITclvGroup.Focus()
                Exit Sub
            End If
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            _CLS_MenuPermitions.SetGroupMenuPermitions(_GrupoSeleccionado, TREEVIEWmodules)
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MessageBox.Show("Los datos han sido grabados satisfactoriamente", "Aviso al usuario", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TEXTEDITclvGroup.Text = String.Empty
            TEXTEDITdesGroup.Text = String.Empty
            Me.TREEVIEWmodules.Nodes.Clear()
            TEXTEDITclvGroup.Focus()
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido un error al grabar los datos  " & ex.Message)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

End Class
End Namespace
