' Lets the user create or edit one menu item, shown as a ThumbnailControl, and link it either to a
' file on disk or to an option picked from a tree of the user's permitted menus. The caller first
' passes in state through the public setters: the item being edited, the owner panel and a
' location. When the form is first activated it builds the tree recursively from the user's menu
' table and, for an edited item linked to an option, selects the matching node. Saving validates
' the inputs for the chosen mode and writes the values onto the item. It takes the item's
' HashCalculator result as the new id and treats a value of zero or less as a failure. For a newly
' created item it adds the item's controls to the owner panel, then disposes the form.
Imports System.IO
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.Foundation
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Funciones

Public NotInheritable Class MenuPermissionForm

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Starts True so the load in the Activated handler runs only once; Activated fires every time
    ''' the form regains focus, and the handler clears this flag before doing any work.
    ''' </summary>
    Private m_blnCargando As Boolean = True 'Si se esta cargando el form Entonces TRUE
    Private m_dtMenu As DataTable 'Opciones del menu 
    ''' <summary>
    ''' Image id of the edited item, kept so the tree node whose Tag equals it can be found and
    ''' selected after the tree is built.
    ''' </summary>
    Private m_intOpcionPadre As Integer
    ''' <summary>
    ''' Set only by SaveButton_Click when no item was supplied, so that a new item, unlike an edited
    ''' one, gets its controls built on the owner panel.
    ''' </summary>
    Private m_blnItemNuevo As Boolean 'TRUE si el item fue creado en este formulario

#Region "Miembros de tipo publico"

    ''' <summary>
    ''' Menu id; SaveButton_Click overwrites it with the item's HashCalculator result, so after a
    ''' save it holds that value.
    ''' </summary>
    Private m_intIDMenu As Integer
    Public Function GetCurrentId() As Integer
        Return m_intIDMenu
    End Function

    Public Sub SetCurrentId(ByVal value As Integer)
        m_intIDMenu = value
    End Sub

    ''' <summary>
    ''' Supplied by the caller: X becomes the item's order number, Y its variant, and the whole
    ''' point is passed to BuildControls for a new item.
    ''' </summary>
    Private m_pntLoc As Point
    Public Function GetContextLocation() As Point
        Return m_pntLoc
    End Function

    Public Sub SetContextLocation(ByVal value As Point)
        m_pntLoc = value
    End Sub

    ''' <summary>
    ''' Panel that receives a new item's controls; if it is never set, a new item is saved but
    ''' nothing is added to any panel.
    ''' </summary>
    Private m_pnlPanelMenu As Panel
    Public Sub SetOwnerPanel(ByVal value As Panel)
        m_pnlPanelMenu = value
    End Sub

    ''' <summary>
    ''' A non-Nothing value puts the form in edit mode: the Activated handler fills the fields from
    ''' this item and SaveButton_Click updates it instead of creating one.
    ''' </summary>
    Private m_itemMenu As ThumbnailControl
    Public Function GetCurrentItem() As ThumbnailControl
        Return m_itemMenu
    End Function

    Public Sub SetCurrentItem(ByVal value As ThumbnailControl)
        m_itemMenu = value
    End Sub
#End Region

#Region "Eventos"

    'Cargar los menus disponibles en el treeview
    Private Sub MenuPermissionForm_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated

        Try
            If Not m_blnCargando Then
                Exit Sub
            End If

            ' Cleared before any work, so a failure below does not cause the load to be retried on
            ' the next activation.
            Me.m_blnCargando = False

            Me.Cursor = Cursors.WaitCursor
            Me.StatusBar.Enabled = False
            ' Pumps pending messages so the wait cursor and the disabled status bar are painted
            ' before the blocking data calls.
            System.Windows.Forms.Application.DoEvents()


            ' This table is used only to decide whether the user has any menus at all; the tree
            ' itself is built from dtMenuParaUsuario.
            Dim objMenuPermisosFI As CLS_MenuPermitions = New CLS_MenuPermitions()

            '---> se obtienen todos los menus de la compañia
            Me.m_dtMenu = objMenuPermisosFI.GetAllUserPermitions(gUsuario.Iniciales, gUsuario.PositionCode, gUsuario.GroupCode)

            'Obtener las opciones de menu que EL USUARIO puede ver
            Dim objMenu As CLS_MENU = New CLS_MENU
            Dim dtMenuParaUsuario As DataTable = objMenu.GetMenuForUser(gUsuario)

            'Cargar los datos del item de menu que se esta editando
            If Not m_itemMenu Is Nothing Then

                Dim ItemMenuCfAc As ThumbnailControl = m_itemMenu

                'Ocultar opcines de menu
                Me.ListViewRadio.Enabled = False
                Me.ItemNameTextBox.Text = ItemMenuCfAc.GetTitle()
                Me.DescriptionTextBox.Text = ItemMenuCfAc.GetDescription()

                ' A positive image id means the item is linked to a tree option, so list mode is
                ' chosen and the id is stored in both the textbox Tag and m_intOpcionPadre.
                ' Otherwise tree mode is chosen and the stored path is shown and previewed.
                If ItemMenuCfAc.GetImageId() > 0 Then
                    Me.ListViewRadio.Checked = True
                    Me.SelectedTagTextBox.Tag = ItemMenuCfAc.GetImageId()
                    Me.m_intOpcionPadre = ItemMenuCfAc.GetImageId()
                Else
                    Me.TreeViewRadio.Checked = True
                    Me.ImagePathTextBox.Text = ItemMenuCfAc.GetImagePath()
                    SystemHelper.AssignProcessIcon(ItemMenuCfAc.GetImagePath(), Me.PreviewPictureBox)
                End If

                ' Clears only this local reference; m_itemMenu still holds the item for
                ' SaveButton_Click.
                ItemMenuCfAc = Nothing

            End If

            'Determina que opciones le aparecen al Cargo 
            If Not Me.m_dtMenu Is Nothing AndAlso Me.m_dtMenu.Rows.Count > 0 Then

                ' Synthetic root with Tag 0 and image 0; LoadMenuUser starts from parent id 0, so
                ' top-level rows hang under it. Image 0 also makes ValidarNodoSeleccionado reject
                ' the root.
                Dim objMenuPadre As New TreeNode("Empresa Demo", 0, 0)
                objMenuPadre.Tag = 0

                Me.MenuTree.Nodes.Add(objMenuPadre)

                'Si el usuario tiene sub menus los recorre recursivamente
                Me.LoadMenuUser(0, dtMenuParaUsuario, objMenuPadre)

                'expandir las opciones de menu del usuario
                Me.MenuTree.TopNode.Expand()

                'Se valida si el itemMenu ya esta asignado a un cargo.
                If Not Me.m_itemMenu Is Nothing AndAlso ListViewRadio.Checked Then
                    Dim objItemEncontrado As TreeNode = ObtenerItemMenusinRecursividad(Me.MenuTree.TopNode, m_intOpcionPadre)
                    If Not objItemEncontrado Is Nothing Then
                        Me.MenuTree.Select()
                        Me.MenuTree.ExpandAll()
                        Me.MenuTree.SelectedNode = objItemEncontrado
                    End If
                End If

                'Si el usuario no tiene menu disponible

            Else
                MessageBox.Show("El usuario no tiene permisos para configurar ninguna opción de menu.", "Información", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' No menus means nothing can be configured, so the form disposes itself straight
                ' after the message; the Finally block still runs.
                Me.Dispose()
            End If


        Catch ex As Exception
            MessageBox.Show("Problemas cargando el menú del sistema" & vbNewLine & _
                                        ex.TargetSite.Name & vbNewLine & ex.Message, _
                                        "Estructura Organizativa", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success, on error and after the dispose above, so the cursor and status bar
            ' are always restored.
            Me.StatusBar.Enabled = True
            Me.Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()
        End Try

    End Sub

    'Busca una imagen en el disco duro y la muestra
    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseButton.Click

        Try

            ' Using disposes the dialog even when the preview load throws.
            Using dlgControlArchivos As New OpenFileDialog

            With dlgControlArchivos
                .Title = "Seleccionar imagen"
                ' Two filter entries: JPG files first, then all files.
                .Filter = "Archivos JPG|*.jpg|Todos los Archivos|*.*"

                If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    'Cargar imagen a la picturebox
                    Me.ImagePathTextBox.Text = .FileName
                    ' Shows the chosen file in the preview; ValidarTipoFormulario later checks
                    ' that the path still exists when saving.
                    SystemHelper.AssignProcessIcon(Me.ImagePathTextBox.Text, Me.PreviewPictureBox)
                End If
            End With
            End Using

        Catch exp As Exception
            MessageBox.Show(String.Format("Error: {0}", exp.Message))
            Exit Sub
        End Try

    End Sub

    'Aceptar una opcion de Menu / Actualizarla
    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        ' Starts True and is recomputed below: it is False only when this handler created the
        ' item, either now or on an earlier save attempt that failed.
        Dim blnExistente As Boolean = True

        Try

            ' With no item supplied, a new ThumbnailControl is created once and kept in
            ' m_itemMenu, so a retry after a failed validation reuses it.
            If m_itemMenu Is Nothing Then
                Me.m_itemMenu = New ThumbnailControl
                Me.m_blnItemNuevo = True
            End If
            blnExistente = Not Me.m_blnItemNuevo

            ' The name must be filled, and the mode-specific check must pass: file path in tree
            ' mode, tree node in list mode. Each failing check shows its own message and returns
            ' False, so nothing is written to the item.
            If Me.ValidarCamposDeEntrada() AndAlso If(TreeViewRadio.Checked, Me.ValidarTipoFormulario(), Me.ValidarNodoSeleccionado()) Then

                'Parámetros
                With Me.m_itemMenu

                    .SetTitle(Me.ItemNameTextBox.Text.Trim())
                    .SetDescription(Me.DescriptionTextBox.Text.Trim())
                    ' Order number and variant come from the X and Y that the caller passed
                    ' through SetContextLocation.
                    .SetOrderNumber(Me.m_pntLoc.X)
                    .SetVariant(Me.m_pntLoc.Y)

                    'Cargar los datos dependiendo del tipo de raidobutom selecciodnado
                    If TreeViewRadio.Checked Then

                        'Cargar los datos del menu con las acciones definidas en la ventana
                        If Not Me.ValidarTipoFormulario() Then
                            Exit Sub
                        End If

                        .SetImagePath(Me.ImagePathTextBox.Text.Trim())
                        ' The category is the file name after the last backslash. For example,
                        ' with a path of C:\forms\a.exe, InStrRev returns 9 and Mid from 10 gives
                        ' a.exe. With no backslash, InStrRev returns 0 and the whole path is kept.
                        .SetCategory(Mid(Me.ImagePathTextBox.Text.Trim(), InStrRev(Me.ImagePathTextBox.Text.Trim(), "\") + 1))

                    Else

                        If Not Me.ValidarNodoSeleccionado Then
                            Exit Sub
                        End If

                        ' The Tag holds the selected node's menu id, copied there by
                        ' MenuTree_AfterSelect or set from the edited item's image id on load.
                        .SetImageId(CInt(Me.SelectedTagTextBox.Tag))
                    End If

                    ' The result is kept as the form's id, readable through GetCurrentId, and a
                    ' value of zero or less is treated below as a failed save.
                    Me.m_intIDMenu = .HashCalculator()

                    If m_intIDMenu <= 0 Then
                        MessageBox.Show("Problemas guardando la información de menú principal.", _
                                         "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else

                        'Agregar el item en el panel del menu principal
                        If Not blnExistente AndAlso Not Me.m_pnlPanelMenu Is Nothing Then

                            .BuildControls(Me.m_pnlPanelMenu, Me.GetContextLocation())
                        End If

                        MessageBox.Show("Se ha agregado un item al menú.", _
                                        "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Disposing the form after a successful save ends the dialog; on the
                        ' failure paths above the form stays open for correction.
                        Me.Dispose()
                    End If

                End With

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error grabando opciones de menu: {0} {1}", ex.TargetSite.Name, ex.Message), _
                                            "Estructura Organizativa", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the picked node into the list-mode fields: its text, its Tag (used by
    ''' SaveButton_Click as the image id) and a type label chosen by image index. The node text also
    ''' becomes the item name, but only while that field is blank, so a name the user typed is kept.
    ''' </summary>
    Private Sub MenuTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles MenuTree.AfterSelect

        Try
            'Traer el formulario seleccionado y colocarlo en los datos
            If Not Me.MenuTree.SelectedNode Is Nothing Then
                Me.SelectedTagTextBox.Text = Me.MenuTree.SelectedNode.Text

                If String.IsNullOrEmpty(Me.ItemNameTextBox.Text.Trim()) Then
                    Me.ItemNameTextBox.Text = Me.MenuTree.SelectedNode.Text
                End If

                Me.SelectedTagTextBox.Tag = Me.MenuTree.SelectedNode.Tag
                ' Image index 0 belongs to the root and to the branch nodes built in LoadMenuUser;
                ' every other index gets the second label.
                Me.SelectedTextBox.Text = CStr(IIf(Me.MenuTree.SelectedNode.ImageIndex = 0, "Inform de Auditoria", "Formulario"))

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0} {1}", ex.TargetSite.Name, ex.Message), _
                                           "Estructura Organizativa", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Mostrar el panel que corresponde a la opcion seleccionada
    Private Sub TreeViewRadio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewRadio.CheckedChanged
        ' The two radios form a pair, so this single handler covers both directions. Checked
        ' brings the tree-mode panel forward, and unchecked (list mode chosen) brings the
        ' list-mode panel forward.
        If CType(sender, RadioButton).Checked Then
            Me.TreeModePanel.BringToFront()
        Else
            Me.ListModePanel.BringToFront()
        End If
    End Sub

#End Region

#Region "Miembros Privados"

    'Carga recursivamente en el arbol las opciones de menu del usuario
    Private Sub LoadMenuUser(ByVal intMenuPadre As Integer,
                                  ByVal dtPermisos As DataTable,
                                  ByVal objMenuPadre As TreeNode)

        Try
            If Not dtPermisos Is Nothing Then

                ' Builds a filter of the form <column>Padre=<id>, for example ending Padre=0 for
                ' the top level. Rows are sorted by a second column, and CurrentRows leaves out
                ' deleted rows.
                Dim drMenuUser() As DataRow = dtPermisos.Select(String.Format("{0}Padre={1}", ResourceStrings.GetString(-389341935), intMenuPadre), ResourceStrings.GetString(-389341951), DataViewRowState.CurrentRows)

                If Not drMenuUser Is Nothing Then

                    If drMenuUser.Length > 0 Then

                        For Each rwMenuUser As DataRow In drMenuUser

                            Dim objOpcionMenuTree As TreeNode
                            Dim intIDOpcionMenu As Integer = CInt(rwMenuUser(ResourceStrings.GetString(-389334618)))

                            'Si la opcion del menu tiene imagen asociada la carga en memoria
                            If CBool(rwMenuUser(ResourceStrings.GetString(-389347015))) Then

                                Dim dtImagen As DataTable = MenuItem2.LoadItemsByParent(intIDOpcionMenu)

                                'Guardar item en memoria
                                If Not dtImagen Is Nothing AndAlso dtImagen.Rows.Count > 0 AndAlso Not IsDBNull(dtImagen.Rows(0)(ResourceStrings.GetString(-389338213))) Then

                                    ' The name is trimmed and uppercased before it is compared
                                    ' with the Case values below.
                                    Dim strDesImagen As String = MenuBase.GetMenuName(CInt(dtImagen.Rows(0)(ResourceStrings.GetString(-389338213)))).Trim().ToUpper()
                                    Select Case strDesImagen
                                        Case ResourceStrings.GetString(-389338226)

                                            'Crear nodo con item de menu
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                        String.Empty, 2, 2)

                                        ' Several names share an icon index: both keys here map to
                                        ' 9, and the next two Case branches both map to 3.
                                        Case ResourceStrings.GetString(-389338521), ResourceStrings.GetString(-389338517)
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                          String.Empty, 9, 9)

                                        Case ResourceStrings.GetString(-389338189)
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                                         String.Empty, 3, 3)

                                        Case ResourceStrings.GetString(-389338203)
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                                         String.Empty, 3, 3)

                                        Case ResourceStrings.GetString(-389338198)
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                                         String.Empty, 4, 4)

                                        Case ResourceStrings.GetString(-389338530)
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                                         String.Empty, 5, 5)

                                        Case ResourceStrings.GetString(-389338560)
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                                         String.Empty, 7, 7)

                                        Case ResourceStrings.GetString(-389338506)
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                                         String.Empty, 8, 8)

                                        Case ResourceStrings.GetString(-389338594)
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                                         String.Empty, 10, 10)

                                        Case ResourceStrings.GetString(-389338622)
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                                         String.Empty, 11, 11)

                                        Case ResourceStrings.GetString(-389338571)
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                                         String.Empty, 12, 12)

                                        Case ResourceStrings.GetString(-389338568)
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                                         String.Empty, 13, 13)

                                        Case ResourceStrings.GetString(-389338580)
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                                         String.Empty, 14, 14)

                                        Case ResourceStrings.GetString(-389338401)
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                                         String.Empty, 15, 15)

                                        Case ResourceStrings.GetString(-389338430)
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                                         String.Empty, 16, 16)

                                        ' An unrecognised name gets its own icon, loaded from
                                        ' another column and appended to the image list. The node
                                        ' points at the last index. For example, if the list held
                                        ' 17 images, the new one is at index 16 after the add, and
                                        ' that is the index assigned.
                                        Case Else
                                            objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                     String.Empty)

                                            Me.TreeImageList.Images.Add(SystemHelper.LoadProcessIcon(dtImagen.Rows(0)(ResourceStrings.GetString(-389340080)).ToString().Trim()))
                                            objOpcionMenuTree.ImageIndex = Me.TreeImageList.Images.Count - 1

                                    End Select

                                Else
                                    objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                                                                                   String.Empty, 6, 6)
                                End If

                            Else
                                ' Branch nodes use image 0, which ValidarNodoSeleccionado rejects,
                                ' so only leaves can be chosen as the linked option.
                                objOpcionMenuTree = New TreeNode(rwMenuUser(ResourceStrings.GetString(-389341902)).ToString().Trim() & _
                                                                             String.Empty, 0, 0)

                                Me.LoadMenuUser(intIDOpcionMenu, dtPermisos, objOpcionMenuTree)
                            End If

                            ' Every node carries its menu id in Tag;
                            ' ObtenerItemMenusinRecursividad compares against it and
                            ' MenuTree_AfterSelect copies it.
                            objOpcionMenuTree.Tag = intIDOpcionMenu
                            objMenuPadre.Nodes.Add(objOpcionMenuTree)

                            'garantizar la respuesta del las opciones de windows
                            Application.DoEvents()

                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ' An error ends only this level's loop. Because each recursive call has its own
            ' handler, the caller's loop continues with its next row, and the nodes already added
            ' stay in the tree.
            MessageBox.Show(ex.TargetSite.Name & " " & ex.Message)
            Funciones.push_error_(gUsuario, ex)
        End Try

    End Sub

    'Busca en el arbol el nodo que corresponde a la opcion de menu
    Private Function ObtenerItemMenusinRecursividad(ByVal objNodo As TreeNode, ByVal intIDMenu As Integer) As TreeNode

        Dim objResultado As TreeNode = Nothing

        Try
            For Each objHijo As TreeNode In objNodo.Nodes

                If objNodo.Tag Is Nothing Then
                    Continue For
                End If

                ' The Tag is compared to an Integer through late binding, so a Tag holding a
                ' numeric value equal to intIDMenu matches.
                If objHijo.Tag = intIDMenu Then
                    objResultado = objHijo
                    Exit For
                End If

                Dim objEncontrado As TreeNode = Me.ObtenerItemMenusinRecursividad(objHijo, intIDMenu)

                If Not objEncontrado Is Nothing Then
                    If Not objNodo.Tag Is Nothing AndAlso objNodo.Tag > 0 Then
                        objNodo.Expand()
                    End If
                    objResultado = objEncontrado
                    Exit For
                End If

            Next
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(-389341366) & ex.TargetSite.Name & vbNewLine & ex.Message, _
                              "Estructura Organizativa", _
                              MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return objResultado

    End Function

#Region "Validaciones"

    ''' <summary>
    ''' Only requires a non-blank item name. The early Exit Function, like the Catch path, leaves
    ''' the Boolean result at its default of False.
    ''' </summary>
    Private Function ValidarCamposDeEntrada() As Boolean
        Try

            If Me.ItemNameTextBox.Text.Trim() = String.Empty Then

                MessageBox.Show("Debe determinar el nombre del menú.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.ItemNameTextBox.Focus()
                Exit Function
            End If

            Return True

        Catch e As Exception
            MessageBox.Show(ResourceStrings.GetString(-389341697) & e.TargetSite.Name & vbNewLine & e.Message, _
                                              "Estructura Organizativa", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Function

    ''' <summary>
    ''' Accepts a selected node only if its Tag is present, numeric and positive and its image index
    ''' is not 0. A failure shows a message and returns False, so the root and branch nodes are
    ''' excluded.
    ''' </summary>
    Private Function ValidarNodoSeleccionado() As Boolean
        Try
            If Me.MenuTree.SelectedNode Is Nothing Then
                MessageBox.Show("Debe seleccionar alguna opción de menú del árbol de menu", _
                                 "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            If Me.MenuTree.SelectedNode.Tag Is Nothing Then
                MessageBox.Show("Debe seleccionar alguna opción de menú del árbol de menu", _
                                "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If


            If Me.MenuTree.SelectedNode.ImageIndex = 0 Then
                MessageBox.Show("Debe seleccionar alguna opción de menú del árbol de menu", _
                                "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False

            End If

            If Not IsNumeric(Me.MenuTree.SelectedNode.Tag) OrElse CInt(Me.MenuTree.SelectedNode.Tag <= 0) Then
                MessageBox.Show("La opción del menú no es válida", _
                                "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            Return True

        Catch e As Exception
            MessageBox.Show("Error validando el formulario. " & _
                              e.TargetSite.Name & vbNewLine & e.Message, _
                              "Estructura Organizativa", _
                              MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' For tree mode the path must be non-blank and must name an existing file. Each failure
    ''' focuses the path box and returns False.
    ''' </summary>
    Private Function ValidarTipoFormulario() As Boolean

        Try

            If Me.ImagePathTextBox.Text.Trim() = String.Empty Then

                MessageBox.Show("Debe seleccionar alguna opción de menú del árbol de menu", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.ImagePathTextBox.Focus()
                Return False

            ElseIf Not System.IO.File.Exists(Me.ImagePathTextBox.Text.Trim()) Then

                MessageBox.Show("Debe seleccionar algún formulario.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.ImagePathTextBox.Focus()
                Return False

            Else
                Return True
            End If

        Catch e As Exception
            MessageBox.Show("Error validando el formulario. " & _
                              e.TargetSite.Name & vbNewLine & e.Message, _
                              "Estructura Organizativa", _
                              MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

#End Region

#End Region

End Class
