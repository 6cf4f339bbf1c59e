Namespace Welravia.Forms
''' <summary>
''' Menu permissions per user: the user twin of xESC150011 (menu permissions per position), which the
''' menu builder, the console's permissions option and the user forms open (suggestedUser
''' preselects a user by initials). The tree shows every menu, checked where
''' the user holds a permission; saving stores the checked nodes for that user.
''' </summary>
Public Class xESC120011

    Dim _UsuarioSeleccionado As CLS_USUARIO
    Dim _CLS_MenuPermitions As CLS_MenuPermitions
    Dim _CLS_BusinessLayer_MenuPermitions As CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions
    Dim _dt_Users As DataTable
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
        _dt_Users = CLS_USUARIO.GetAllUsuario_()
        _dt_Menus = _CLS_BusinessLayer_MenuPermitions.GetMenuAll
        If Not suggestedUser Is Nothing Then
            TEXTEDITclvUser.Text = suggestedUser.Trim()
        End If
        TEXTEDITclvUser.Focus()
    End Sub

    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then Me.ProcessTabKey(True)
    End Sub

    Private Sub TEXTEDITclvUser_GotFocus(sender As Object, e As EventArgs) Handles TEXTEDITclvUser.GotFocus
        SetProgramMessage("ENTER ó F4 Para Realizar Búsqueda...")
    End Sub

    Private Sub TEXTEDITclvUser_Leave(sender As Object, e As EventArgs) Handles TEXTEDITclvUser.Leave
        Try
            If Not _SelectCalling Then Exit Sub
            SetProgramMessage(String.Empty)
            If TEXTEDITclvUser.Text.Trim = String.Empty Then Exit Sub
            If _dt_Users.Select(String.Concat("Iniciales='", TEXTEDITclvUser.Text.Trim.Replace("'", "''"), "'")).Length > 0 Then
                _UsuarioSeleccionado = CLS_USUARIO.GetUsuaurioByIniciales_(TEXTEDITclvUser.Text.Trim)
                TEXTEDITclvUser.Text = _UsuarioSeleccionado.Iniciales
                TEXTEDITdesUser.Text = _UsuarioSeleccionado.Nombre
                AddUserToTreeView(_UsuarioSeleccionado.Iniciales)
                Me.TREEVIEWmodules.Enabled = True
            Else
                MessageBox.Show("No se localizó ningún usuario con las iniciales especificadas, verifique por favor.", "Aviso de sucesos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.TEXTEDITclvUser.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Concat("[La acción que intentas realizar no puede llevarse a cabo en este momento. Consulta con el Administrador | Detalles de Error]", ex.Message))
        End Try
    End Sub

    Private Sub TEXTEDITclvUser_DoubleClick(sender As Object, e As EventArgs) Handles TEXTEDITclvUser.DoubleClick
        _SelectCalling = False
        SearchUser()
        _SelectCalling = True
    End Sub

    Private Sub TEXTEDITclvUser_KeyDown(sender As Object, e As KeyEventArgs) Handles TEXTEDITclvUser.KeyDown
        If e.KeyCode = Keys.F4 Then
            _SelectCalling = False
            SearchUser()
            _SelectCalling = True
        End If
    End Sub

    Private Sub SearchUser()
        Try
            Dim aRow As DataRow = LORVAVEX.EVRERA.Funciones.ayudaF4x_(_dt_Users, Me.TEXTEDITclvUser.Text, "Tabla de usuarios", _
                             "Iniciales", "Nombre", String.Empty, "Iniciales", String.Empty, String.Empty, String.Empty, String.Empty)
            If Not aRow Is Nothing Then Me.TEXTEDITclvUser.Text = aRow.Item("Iniciales")
        Catch ex As Exception
            MessageBox.Show(String.Concat("No se ha podido completar la operación solicitada, NO se lleva a cabo ninguna acción: ", ex.Message))
        End Try
    End Sub

    Private Sub AddUserToTreeView(ByVal initials As String)
        Try
            Me.TREEVIEWmodules.Nodes.Clear()
            _dtMenuPermitions = _CLS_BusinessLayer_MenuPermitions.GetMenuPermitionsByUser(initials)
            Dim rootNode As New TreeNode("Menus de permisos") With {.Tag = 0, .Checked = True}
            Me.TREEVIEWmodules.Nodes.Add(rootNode)
            LoadChildNodes(rootNode)
            rootNode.Expand()
        Catch ex As Exception
            MessageBox.Show("Se ha producido un error al cargar la lista de archivos en el Arbol del programa " & ex.Message)
        End Try
    End Sub

    ''' <summary>Adds under currentNode the menus whose menumodule is its Tag, checked where the user holds a permission row for them.</summary>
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
            If TEXTEDITclvUser.Text.Trim = String.Empty OrElse _UsuarioSeleccionado Is Nothing Then
                MessageBox.Show("Hay que ingresar las iniciales de un usuario.", "Aviso al usuario", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.TEXTEDITclvUser.Focus()
                Exit Sub
            End If
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            _CLS_MenuPermitions.SetMenuPermitions(_UsuarioSeleccionado, TREEVIEWmodules)
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MessageBox.Show("Los datos han sido grabados satisfactoriamente", "Aviso al usuario", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TEXTEDITclvUser.Text = String.Empty
            TEXTEDITdesUser.Text = String.Empty
            Me.TREEVIEWmodules.Nodes.Clear()
            TEXTEDITclvUser.Focus()
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido un error al grabar los datos  " & ex.Message)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

End Class
End Namespace
