' Lets the user pick a position code and edit which menus that position may use through a checked
' tree, then save it. On load, every position is cached in _dt_Positions. Leaving the code field
' checks the code against that cache, loads the position, reads all menus if none are held yet,
' and rebuilds the tree from the menu table with checks taken from the position's permission rows.
' F4 or double-click opens a lookup with _SelectCalling cleared. Save hands the selected position
' and the tree to the permissions object, then empties the form.
Imports LORVAVEX.EVRERA.Classes
Namespace Welravia.Forms
Public Class xESC150011

#Region "Variables"
    Dim _PosicionSeleccionada As LORVAVEX.EVRERA.Classes.CLS_PUESTO
    Dim _CLS_MenuPermitions As CLS_MenuPermitions
    Dim _CLS_BusinessLayer_MenuPermitions As CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions
    Dim _dt_Positions As DataTable
    Dim _dtMenuPermitions As DataTable
    Dim _dt_Menus As DataTable
    ''' <summary>
    ''' While False, the Leave handler skips validation, so the field losing focus to the lookup
    ''' window does not trigger a check.
    ''' </summary>
    Dim _SelectCalling As Boolean = True
    ''' <summary>
    ''' Set by the caller before the form loads; when not Nothing, its trimmed value prefills the
    ''' code field.
    ''' </summary>
    Public suggestedUser As String
#End Region

#Region "Form Constructor "
    Sub New()
        MyClass.InitializeComponent()
    End Sub
#End Region

#Region "Form Events "
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormNameBarStaticItem.Caption = Me.Name

        _CLS_MenuPermitions = New CLS_MenuPermitions
        _CLS_BusinessLayer_MenuPermitions = New CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions


        'fill positions table
        LoadDataTableWithPositions()


        If Not suggestedUser Is Nothing Then
            TEXTEDITclvPosition.Text = suggestedUser.ToString().Trim()
        End If
        TEXTEDITclvPosition.Focus()


    End Sub
    ''' <summary>
    ''' Enter acts like Tab, so pressing it in the code field moves focus on and fires that field's
    ''' Leave validation.
    ''' </summary>
    Private Sub eBookGeneralRibbonForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode

            Case Keys.Enter

                Me.ProcessTabKey(True)

        End Select

    End Sub
    Private Sub codigoPuesto_textEdit_GotFocus(sender As Object, e As EventArgs) Handles TEXTEDITclvPosition.GotFocus
        SetProgramMessage("ENTER ó F4 Para Realizar Búsqueda...")
    End Sub
    Private Sub codigoPuesto_textEdit_Leave(sender As Object, e As EventArgs) Handles TEXTEDITclvPosition.Leave
        Dim puesto As LORVAVEX.EVRERA.Classes.CLS_PUESTO

        Try
            If _SelectCalling Then
                SetProgramMessage(String.Empty)
                If TEXTEDITclvPosition.Text.Trim <> String.Empty Then
                    ' Single quotes are doubled so the filter stays valid, e.g. the code A'B
                    ' becomes Clave='A''B'.
                    If _dt_Positions.Select( _
                        String.Concat("Clave='", TEXTEDITclvPosition.Text.Trim.Replace("'", "''"), "'")).Length > 0 Then
                        _PosicionSeleccionada = LORVAVEX.EVRERA.Classes.CLS_PUESTO.GetPuestoByClave_(Me.TEXTEDITclvPosition.Text.Trim)
                        puesto = _PosicionSeleccionada
                        TEXTEDITclvPosition.Text = puesto.Clave
                        TEXTEDITdesPosition.Text = puesto.Descripcion
                        puesto = Nothing
                        'add its menu permitions to the treeview
                        If _dt_Menus Is Nothing Then PREPARA_SABANA()
                        AddCodePositionToTreeView(_PosicionSeleccionada.Clave)
                        ' Once a valid position is loaded, its menu tree is enabled so the user
                        ' can edit the checks.
                        Me.TREEVIEWmodules.Enabled = True
                    Else
                        MessageBox.Show("No se localizó ningún puesto con el código especificado, verifique por favor.", "Aviso de sucesos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.TEXTEDITclvPosition.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            Call MessageBox.Show(
                String.Concat("[La acción que intentas realizar no puede llevarse a cabo en este momento. Consulta con el Administrador | Detalles de Error]", ex.Message))

        End Try


    End Sub
    Private Sub TEXTEDITclvPosition_DoubleClick(sender As Object, e As EventArgs) Handles TEXTEDITclvPosition.DoubleClick
        ' The flag is restored after the lookup because SearchPositionCode catches its own errors
        ' and always returns.
        _SelectCalling = False
        SearchPositionCode()
        _SelectCalling = True
    End Sub
    Private Sub TEXTEDITclvPosition_KeyDown(sender As Object, e As KeyEventArgs) Handles TEXTEDITclvPosition.KeyDown
        If e.KeyCode = Keys.F4 Then
            _SelectCalling = False
            SearchPositionCode()
            _SelectCalling = True
        End If
    End Sub
    Private Sub TreeView_ModuleMenus_Enter(sender As Object, e As EventArgs)
    End Sub

#End Region


#Region "Procedures & Functions"

    ''' <summary>
    ''' Carga de datos de todos los puestos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadDataTableWithPositions()

        _dt_Positions = CLS_PUESTO.GetAllPuestos_()

    End Sub


    Private Sub AddCodePositionToTreeView(pPosition As String)

        'add the menus to the treeview
        Try

            ' Rebuilds the tree from scratch for the position, after reading its permission rows
            ' into _dtMenuPermitions for the recursive loader.
            Me.TREEVIEWmodules.Nodes.Clear()
            _dtMenuPermitions = _CLS_BusinessLayer_MenuPermitions.GetMenuPermitionByPositionCode(pPosition)

            Dim currentNode As TreeNode

            currentNode = New TreeNode("Menus de permitisos")
            ' Tag 0 makes the top-level menus those whose menumodule is 0, since children are
            ' found by matching menumodule to the parent's Tag.
            currentNode.Tag = 0
            currentNode.Checked = True
            Me.TREEVIEWmodules.Nodes.Add(currentNode)

            ' Call the procedure that loads child nodes.
            LoadChildNodes_AssignPositionToTreeView(pPosition, currentNode)


            ' Expand the current node.
            currentNode.Expand()


        Catch ex As Exception
            MessageBox.Show("Se ha producido un error al cargar la lista de archivos en el Arbol del programa " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Builds the tree depth first: each menu row under the parent's Tag becomes a node, its own
    ''' children are loaded, and only then is it attached to the parent.
    ''' </summary>
    Private Function LoadChildNodes_AssignPositionToTreeView(ByVal pPosition As String, ByVal currentNode As TreeNode) As Integer

        Try

            ' Tag is an Object and is converted to Integer here; the root carries 0, and every
            ' other node carries its idprogram.
            Dim currentTable As DataTable = SearchModuleByMenuModule(currentNode.Tag)

            Dim currentRow As DataRow
            For Each currentRow In currentTable.Rows
                ' Call the procedure with the ID of the current row
                ' to find out if it has children and fill the current row's nodes.
                Dim idprogram As Integer = currentRow.Item("idprogram")
                ' A menu is checked when any permission row for the position has menumodule equal
                ' to this menu's idprogram, e.g. idprogram 12 is checked if a row with
                ' menumodule=12 exists.
                Dim aTable As DataRow() = _dtMenuPermitions.Select("menumodule=" & idprogram.ToString)

                ' A null nommenu becomes an empty node caption instead of failing the conversion.
                Dim drName As String = IIf(Not IsDBNull(currentRow("nommenu")), currentRow("nommenu"), String.Empty)
                Dim currentChildNode As New TreeNode(drName)
                currentChildNode.Tag = idprogram
                If aTable.Length > 0 Then
                    currentChildNode.Checked = True
                Else
                    currentChildNode.Checked = False
                End If

                'call again the function to check child nodes
                LoadChildNodes_AssignPositionToTreeView(pPosition, currentChildNode)
                currentNode.Nodes.Add(currentChildNode)

            Next

        Catch ex As Exception
            MessageBox.Show("Se ha producido un error al cargar la lista de archivos en el Arbol del programa " & ex.Message)
        End Try

    End Function

    Private Sub SearchPositionCode()
        'opens the help table
        Dim aRow As DataRow
        Try
            ' Shows the cached positions in a lookup using Clave and Descripcion, starting from
            ' the current text; a Nothing result leaves the field unchanged.
            aRow = LORVAVEX.EVRERA.Funciones.ayudaF4x_(_dt_Positions, Me.TEXTEDITclvPosition.Text, "Tabla de puestos disponibles", _
                             "Clave", "Descripcion", String.Empty, "Código", String.Empty, String.Empty, String.Empty, String.Empty)


            If Not aRow Is Nothing Then
                Me.TEXTEDITclvPosition.Text = aRow.Item("Clave")
            End If


            ' Each search reads the menus again; a code typed without a search has them read
            ' when the field is left.
            PREPARA_SABANA()
        Catch ex As Exception
            MessageBox.Show(String.Concat("No se ha podido completar la operación solicitada, NO se lleva a cabo ninguna acción: ", ex.Message))
        End Try

    End Sub
    ''' <summary>
    ''' Setting each child's Checked raises this event again for that child, so a change cascades
    ''' down through every descendant; the parent's state is not updated from its children.
    ''' </summary>
    Private Sub TreeView_ModuleMenus_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TREEVIEWmodules.AfterCheck
        Dim currentNode As TreeNode = e.Node
        Dim vNodo As TreeNode
        'marco en cascada
        For Each vNodo In currentNode.Nodes
            If currentNode.Checked Then
                vNodo.Checked = True
            Else
                vNodo.Checked = False
            End If

        Next


    End Sub
    Private Function VERIFICAR_ACTIVAR_MODIFICAR_GRABAR() As Boolean

        ' Only emptiness is checked here; whether the code matches a loaded position is decided in
        ' the Leave handler.
        If TEXTEDITclvPosition.Text.Trim = String.Empty Then
            MessageBox.Show("Hay que ingresar un código de puesto.", "Aviso al usuario", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.TEXTEDITclvPosition.Focus()
            Return False
        End If


        Return True

    End Function
    Private Sub SaveBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick

        Try
            If VERIFICAR_ACTIVAR_MODIFICAR_GRABAR() Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' The position chosen in the Leave handler and the whole tree, with its current
                ' checks, are passed on to be saved.
                _CLS_MenuPermitions.SetPositionMenuPermitions(_PosicionSeleccionada, TREEVIEWmodules)


                System.Windows.Forms.Cursor.Current = Cursors.Default
                MessageBox.Show("Los datos han sido grabados satisfactoriamente", "Aviso al usuario", MessageBoxButtons.OK, MessageBoxIcon.Information)
                'clear 
                TEXTEDITclvPosition.Text = String.Empty
                TEXTEDITdesPosition.Text = String.Empty
                TEXTEDITclvPosition.Focus()
                Me.TREEVIEWmodules.Nodes.Clear()

            End If
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido un error al grabar los datos  " & ex.Message)
        Finally

            ' The cursor is reset here as well so that it returns to default even when the save
            ' throws.
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Funciones para Cargar informacion de Menus"


    ''' <summary>
    ''' Realiza la carga de la informacion de todos los Menus
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PREPARA_SABANA()

        ' Holds every menu row in _dt_Menus; SearchModuleByMenuModule reads from it while the tree
        ' is built.
        _dt_Menus = New CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions().GetMenuAll
    End Sub


    ''' <summary>
    ''' Realiza la busqueda de los Menus de un Programa
    ''' </summary>
    ''' <param name="pModule">Codigo del Programa</param>
    ''' <returns>Datatable con las Menus del Programa</returns>
    ''' <remarks></remarks>
    Private Function SearchModuleByMenuModule(ByVal pModule As Integer) As DataTable

        ' An empty table is returned when menus are not loaded, when the table has no rows, or
        ' when nothing matches, which gives the recursion no rows and ends it at that node.
        If Not _dt_Menus Is Nothing Then
            If _dt_Menus.Rows.Count() = 0 Then Return New DataTable

            ' For pModule 5 the filter is menumodule=5, which selects the direct children of the
            ' menu whose idprogram is 5.
            Dim aModule As DataRow() = _dt_Menus.Select(String.Format("menumodule={0}", pModule))

            If aModule.Length > 0 Then
                Return aModule.CopyToDataTable()
            End If
        End If

        Return New DataTable

    End Function

#End Region

End Class
End Namespace
