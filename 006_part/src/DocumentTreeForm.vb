' Lets the user pick one node, or check several, in a multi-level tree, and hands the choice back
' through public fields and getters once the form closes. The caller supplies a level table (rows
' with NIVEL, NOMBRE and DESCRIPCION), a detail table and a source table name. On first load the
' lowest level's distinct values are queried from the database as root nodes, and double-clicking
' a node with no children queries the next level beneath it. BuildTree instead builds every level
' from the detail table in memory and fills a flat NOMBRE/CLAVE table that the grid shows and the
' filter box narrows. In both paths a node's Tag holds its key as the values of levels 1 to n
' joined by |.
Imports DevExpress.XtraBars
Imports LORVAVEX.EVRERA.DataAccess

Partial Public NotInheritable Class DocumentTreeForm

#Region "  LOCAL VARIABLES  "
    ''' <summary>
    ''' Set True by the constructor and cleared in the Load handler's Finally, so the initial fill
    ''' runs once even if it fails.
    ''' </summary>
    Private FirstRun As Boolean
    ''' <summary>
    ''' Blocks a second double-click from starting another child load while one is running;
    ''' AddChildNodes calls Application.DoEvents, which can deliver that click mid-load.
    ''' </summary>
    Private CheckDoubleClick As Boolean = True

    '-- Documentos Encontrados
    Private DT_DocsEncontrados As DataTable

    '-- Estilo de la Grilla con los Documentos
    Private DocGrid_TableStyle As DataGridTableStyle

    ''' <summary>
    ''' Running count of rows added to DT_DocsEncontrados by BuildTree and AddBranch, shown in
    ''' NodeCountLabel; nothing here resets it.
    ''' </summary>
    Private RecNum As Integer
#End Region

#Region "  GLOBAL VARIABLES  "
    '-- Número de Nodos Seleccionados
    Public CheckedCount As Integer = 0

    '-- Claves y Textos de los Nodos Seleccionados
    Public CheckedValues() As String
    ''' <summary>
    ''' Parallel to CheckedValues: index k of both arrays describes the same checked node. Only the
    ''' first CheckedCount entries are meaningful, because an empty result still leaves one blank
    ''' slot.
    ''' </summary>
    Public CheckedTexts() As String
#End Region

#Region "  LOCAL VARIABLES AND PROPERTIES  "
    '-- Datos de la Estructura
    Private DT_Detalle As DataTable

    '-- Cabeceras de la Estructura (Niveles)
    Private DT_Cab_MA As DataTable

    ''' <summary>
    ''' Key and text of the single confirmed node, filled by ConfirmItem or SelectOption and read by
    ''' the caller after the form closes.
    ''' </summary>
    Private MySelectedKey As String
    Private MySelectedName As String
    ''' <summary>
    ''' Spliced unquoted into the FROM clause of the SQL built in LoadRootNodes and AddChildNodes.
    ''' </summary>
    Private MyTableName As String
#End Region

#Region "  CONSTRUCTOR  "
    ''' <summary>
    ''' FirstRun starts True so that the Load handler performs the database load of the root nodes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        FirstRun = True
    End Sub
#End Region

#Region "  PROPIEDADES  "

    '-- Datos de la Estructura
    Public Function GetDetailTable() As DataTable
        ' Returns the form's own copy, so the caller's later edits to it do affect this form.
        Return DT_Detalle
    End Function

    ''' <summary>
    ''' DataTable.Copy stores structure and rows, so later changes to the caller's table are not
    ''' seen here. A Nothing argument throws.
    ''' </summary>
    Public Sub SetDetailTable(ByVal value As DataTable)
        DT_Detalle = value.Copy
    End Sub

    '-- Cabeceras de la Estructura
    Public Function GetHierarchyTable() As DataTable
        Return DT_Cab_MA
    End Function

    ''' <summary>
    ''' DT_Cab_MA must have NIVEL, NOMBRE and DESCRIPCION columns. Every tree method selects levels
    ''' by NIVEL and reads the column names from NOMBRE and DESCRIPCION.
    ''' </summary>
    Public Sub SetHierarchyTable(ByVal value As DataTable)
        DT_Cab_MA = value.Copy
    End Sub

    '-- Clave del Nodo Seleccionado
    Public Function GetSelectedKey() As String
        Return MySelectedKey
    End Function

    Public Sub SetSelectedKey(ByVal value As String)
        MySelectedKey = value
    End Sub

    '-- Texto del Nodo Seleccionado
    Public Function GetSelectedName() As String
        Return MySelectedName
    End Function

    Public Sub SetSelectedName(ByVal value As String)
        MySelectedName = value
    End Sub

    '-- Nombre de la Tabla a consultar
    Public Sub SetSqlSource(ByVal value As String)
        ' Must be set before the form loads, because LoadRootNodes queries this table on first
        ' load.
        MyTableName = value
    End Sub

#End Region

#Region "  EVENTS  "

    Private Sub CheckAllItem_ItemClick(ByVal sender As System.Object, ByVal e As ItemClickEventArgs) Handles CheckAllItem.ItemClick
        Call SetAllChecks(True)
    End Sub

    Private Sub UncheckAllItem_ItemClick(ByVal sender As System.Object, ByVal e As ItemClickEventArgs) Handles UncheckAllItem.ItemClick
        Call SetAllChecks(False)
    End Sub

    ''' <summary>
    ''' Checked nodes are gathered first, so CheckedCount and the arrays are current whichever
    ''' branch closes the form.
    ''' </summary>
    Private Sub ConfirmItem_ItemClick(ByVal sender As System.Object, ByVal e As ItemClickEventArgs) Handles ConfirmItem.ItemClick
        Call CollectCheckedNodes()
        ' A selected tree node wins over checks. The key comes from SelectedNodeBox.Tag, which
        ' only AfterSelect sets; the text may have been replaced by a grid CLAVE value in
        ' Sincronizar_Grilla.
        If (Me.NodeTree.SelectedNode IsNot Nothing) Then
            'Pase del Nodo Seleccionado
            Me.MySelectedKey = Me.SelectedNodeBox.Tag.ToString.Trim
            Me.MySelectedName = Me.SelectedNodeBox.Text.Trim
            Me.Close()
        Else
            ' With no selected node, the form closes only if at least one node is checked;
            ' otherwise it stays open with a message.
            If Me.CheckedCount > 0 Then
                Me.Close()
            Else
                MessageBox.Show("No Coge ninguna Pieza")
            End If
        End If
    End Sub

    Private Sub Buscar_Docu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If FirstRun Then
                Me.FormNameBarStaticItem.Caption = Me.Name
                Me.ProgressLabel.Visible = True
                Application.DoEvents()
                ' Confirm is disabled while roots load, so the user cannot confirm from a
                ' half-filled tree.
                Me.ConfirmItem.Enabled = False
                Call Me.LoadRootNodes()
                ' BuildGridStyle does nothing unless DT_DocsEncontrados already exists, which
                ' happens only if BuildTree ran before the form loaded.
                Call Me.BuildGridStyle()
                Me.ConfirmItem.Enabled = True
                ' Clears every check and resets CheckedCount and both arrays to a known empty
                ' state.
                Call Me.SetAllChecks(False)
            End If
        Catch ex As Exception
            MessageBox.Show("Problemas en el " & ex.TargetSite.Name.Trim & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Cleared even when loading failed, so a reload of the form does not retry the query.
            Me.FirstRun = False
            Me.ProgressLabel.Visible = False
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected node's pipe-joined key into the box's Tag and its caption into the box's
    ''' Text; ConfirmItem later reads both.
    ''' </summary>
    Private Sub NodeTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles NodeTree.AfterSelect
        '--Selecciona Nodo y lo pasa a la caja de selección
        Try
            If (Me.NodeTree.SelectedNode IsNot Nothing) Then
                Me.SelectedNodeBox.Tag = Me.NodeTree.SelectedNode.Tag
                Me.SelectedNodeBox.Text = Me.NodeTree.SelectedNode.Text
            End If
        Catch ex As Exception
            MessageBox.Show("Problemas al seleccionar Máquina en el TreeView " & ex.TargetSite.Name.Trim & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Narrows the grid through the DataView row filter, matching the typed text anywhere in
    ''' NOMBRE. Deeper rows start with indentation spaces, and the leading % still matches them. The
    ''' text goes through EscaparLike before it is embedded in the LIKE pattern.
    ''' </summary>
    Private Sub Filtrar_Tabla(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterTextBox.TextChanged
        If Me.DT_DocsEncontrados IsNot Nothing Then
            Me.DT_DocsEncontrados.DefaultView.RowFilter = "NOMBRE LIKE '%" & LORVAVEX.EVRERA.Funciones.EscaparLike(CStr(sender.Text).Trim) & "%'"
        End If
    End Sub

    ''' <summary>
    ''' Keeps the selection box in step with the grid. It selects the whole current row and copies
    ''' grid column 1 into SelectedNodeBox.Text; column 1 is the hidden CLAVE column added in
    ''' BuildGridStyle.
    ''' </summary>
    Private Sub Sincronizar_Grilla(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecordGrid.CurrentCellChanged
        If (Me.DT_DocsEncontrados.Rows.Count > 0) Then
            If (IsNumeric(RecordGrid.CurrentRowIndex)) Then
                If (RecordGrid.CurrentRowIndex >= 0) Then
                    Me.RecordGrid.Select(Me.RecordGrid.CurrentRowIndex)

                    If (Me.DT_DocsEncontrados.Columns.Count > 0) Then
                        ' Only Text changes here, not Tag, so the key ConfirmItem uses still comes
                        ' from the last tree selection.
                        Me.SelectedNodeBox.Text = RecordGrid.Item(RecordGrid.CurrentRowIndex, 1)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads children lazily: a node with no children is filled from the database, while a node
    ''' that already has children is just expanded.
    ''' </summary>
    Private Sub NodeTree_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NodeTree.DoubleClick
        '--Selecciona Nodo y Expande Arbol
        If (Me.CheckDoubleClick) Then
            Try
                If (Me.NodeTree.SelectedNode IsNot Nothing) Then 'Selecciona un Nodo
                    ' The Finally block switches the flag back on, whether the load succeeds or
                    ' throws.
                    Me.CheckDoubleClick = False 'Desactiva el Evento Doble Click
                    ' A node whose query returned no rows still has zero children, so each later
                    ' double-click on it queries the database again.
                    If (Me.NodeTree.SelectedNode.GetNodeCount(False) = 0) Then 'No tiene Hijos
                        Call Me.AddChildNodes(CStr(Me.NodeTree.SelectedNode.Tag), Me.NodeTree.SelectedNode) 'Carga Hijos de Nodo Seleccionado
                    Else 'Tiene Hijos entonces Expande
                        Me.NodeTree.SelectedNode.Expand()
                    End If
                End If

            Catch ex As Exception

                MessageBox.Show("Problemas al Expandir Nodo TreeView " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally

                Me.CheckDoubleClick = True

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each OptionN handler closes the form with the fixed key "N" via SelectOption, with no tree
    ''' selection involved.
    ''' </summary>
    Private Sub Option1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SelectOption(1)
    End Sub

    Private Sub Option2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SelectOption(2)
    End Sub

    Private Sub Option3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SelectOption(3)
    End Sub

    Private Sub Option4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SelectOption(4)
    End Sub

    Private Sub Option5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SelectOption(5)
    End Sub

    Private Sub Option6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SelectOption(6)
    End Sub

    Private Sub Option7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SelectOption(7)
    End Sub

    Private Sub Option8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SelectOption(8)
    End Sub

    Private Sub Option9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SelectOption(9)
    End Sub

#End Region

#Region "  TREE  "

    ''' <summary>
    ''' Empties a node's children while keeping the node itself.
    ''' </summary>
    Private Sub ClearChildNodes(ByVal node As TreeNode)
        Dim i, count As Integer
        Try
            count = node.GetNodeCount(False)
            ' Removing index 0 count times works because each Remove shifts the remaining children
            ' down one place.
            For i = 1 To count
                node.Nodes(0).Remove()
            Next
        Catch ex As Exception
            MessageBox.Show("Problemas al borrar los Nodos: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the full tree from DT_Detalle in memory rather than the database, and fills
    ''' DT_DocsEncontrados with one NOMBRE/CLAVE row per node for the grid. Root nodes are appended
    ''' to whatever NodeTree already holds.
    ''' </summary>
    Public Sub BuildTree()
        Dim row As DataRow
        Dim fieldName, descField As String
        Dim headers(), rows() As DataRow
        Dim node As TreeNode
        Dim newRow As DataRow
        Dim levelHeaders() As DataRow
        Dim lastValue As Object = Nothing
        Try
            ' The flat table doubles as a has-run marker, so a second call does nothing.
            If DT_DocsEncontrados Is Nothing Then
                Me.Cursor = Cursors.WaitCursor
                Me.ProgressLabel.Text = "Construyendo la Estructura"
                Me.ProgressLabel.Visible = True
                Me.WaitIcon.Visible = True
                Me.NodeCountLabel.Visible = True
                Application.DoEvents()
                DT_DocsEncontrados = New DataTable("ESTRUCTURA")
                DT_DocsEncontrados.Columns.Add("NOMBRE", GetType(String))
                DT_DocsEncontrados.Columns.Add("CLAVE", GetType(String))
                ' The first header ordered by NIVEL is the root level. Deeper levels are found
                ' later by exact NIVEL = 2, 3 and so on, so branches appear only when levels are
                ' numbered consecutively from 2.
                headers = DT_Cab_MA.Select("NIVEL > 0", "NIVEL")
                If headers.Length > 0 Then
                    fieldName = headers(0)("NOMBRE").ToString.Trim
                    descField = headers(0)("DESCRIPCION").ToString.Trim
                    If DT_Detalle IsNot Nothing Then
                        ' Sorting by the root field puts equal values next to each other, so a
                        ' change against lastValue marks each new distinct value; rows whose value
                        ' is DBNull are skipped.
                        rows = DT_Detalle.Select("", fieldName)
                        For Each row In rows
                            If Not IsDBNull(row(fieldName)) Then
                                ' The first non-null row has no previous value to compare with, so
                                ' the Else branch below creates its node unconditionally.
                                If lastValue IsNot Nothing Then
                                    If lastValue <> row(fieldName) Then
                                        lastValue = row(fieldName)
                                        node = New TreeNode
                                        If descField.Trim <> "" Then
                                            node.Text = row(fieldName).ToString.Trim & " - " & row(descField).ToString.Trim
                                        Else
                                            node.Text = row(fieldName).ToString.Trim
                                        End If
                                        node.Tag = row(fieldName).ToString.Trim
                                        Me.NodeTree.Nodes.Add(node)
                                        newRow = DT_DocsEncontrados.NewRow
                                        If descField.Trim <> "" Then
                                            newRow("NOMBRE") = row(fieldName).ToString.Trim & " - " & row(descField).ToString.Trim
                                        Else
                                            newRow("NOMBRE") = row(fieldName).ToString.Trim
                                        End If
                                        newRow("CLAVE") = row(fieldName).ToString.Trim
                                        DT_DocsEncontrados.Rows.Add(newRow)
                                        RecNum += 1
                                        Me.NodeCountLabel.Text = CStr(RecNum) & " registros"
                                        Application.DoEvents()
                                        ' Each root node gets its level-2 subtree at once, with
                                        ' the root field and value as the first parent filter,
                                        ' e.g. fieldName "ZONA" and value "N".
                                        levelHeaders = DT_Cab_MA.Select("NIVEL = 2")
                                        If levelHeaders.Length > 0 Then
                                            Call Me.AddBranch(levelHeaders(0), 2, fieldName, row(fieldName).ToString.Trim, node)
                                        End If
                                    End If
                                Else
                                    ' Same node, grid row and branch creation as above, for the
                                    ' first distinct value.
                                    lastValue = row(fieldName)
                                    node = New TreeNode
                                    If descField.Trim <> "" Then
                                        node.Text = row(fieldName).ToString.Trim & " - " & row(descField).ToString.Trim
                                    Else
                                        node.Text = row(fieldName).ToString.Trim
                                    End If
                                    node.Tag = row(fieldName).ToString.Trim
                                    Me.NodeTree.Nodes.Add(node)
                                    newRow = DT_DocsEncontrados.NewRow
                                    If descField.Trim <> "" Then
                                        newRow("NOMBRE") = row(fieldName).ToString.Trim & " - " & row(descField).ToString.Trim
                                    Else
                                        newRow("NOMBRE") = row(fieldName).ToString.Trim
                                    End If
                                    newRow("CLAVE") = row(fieldName).ToString.Trim
                                    DT_DocsEncontrados.Rows.Add(newRow)
                                    RecNum += 1
                                    Me.NodeCountLabel.Text = CStr(RecNum) & " registros"
                                    Application.DoEvents()
                                    levelHeaders = DT_Cab_MA.Select("NIVEL = 2")
                                    If levelHeaders.Length > 0 Then
                                        Call Me.AddBranch(levelHeaders(0), 2, fieldName, row(fieldName).ToString.Trim, node)
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
                ' Selecting the top node raises AfterSelect, which fills SelectedNodeBox with its
                ' key and text.
                If Me.NodeTree.GetNodeCount(False) > 0 Then
                    Me.NodeTree.SelectedNode = Me.NodeTree.TopNode
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Problemas al construir la Estructura en el " & ex.TargetSite.Name.Trim & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.ProgressLabel.Visible = False
            Application.DoEvents()
            Me.WaitIcon.Visible = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Queries the database for the distinct values of the lowest level and adds one root node per
    ''' row. Deeper levels are added later by AddChildNodes on double-click.
    ''' </summary>
    Private Sub LoadRootNodes()
        Dim fieldName, descField As String
        Dim row As DataRow
        Dim headers() As DataRow
        Dim result As DataTable
        Dim sql As String
        Try
            If DT_Cab_MA IsNot Nothing AndAlso DT_Cab_MA.Rows.Count > 0 Then
                headers = DT_Cab_MA.Select("NIVEL > 0", "NIVEL")
                If headers.Length > 0 Then
                    fieldName = headers(0)("NOMBRE").ToString.Trim
                    descField = headers(0)("DESCRIPCION").ToString.Trim
                    ' With NOMBRE "ZONA", DESCRIPCION "DZ" and source "T" the query is SELECT
                    ' ZONA, DZ FROM T GROUP BY ZONA, DZ ORDER BY ZONA. A value that appears with
                    ' two descriptions yields two nodes with the same Tag.
                    sql = CStr(IIf(descField <> "", "SELECT " & fieldName & ", " & descField & " FROM " & MyTableName & " GROUP BY " & fieldName & ", " & descField & " ORDER BY " & fieldName, "SELECT " & fieldName & " FROM " & MyTableName & " GROUP BY " & fieldName & " ORDER BY " & fieldName))
                    ' SetDataAdapter_ must be called before DataAdapter.Fill, so that the adapter
                    ' holds this query.
                    CType(AppGlobals.PrimaryData, CLS_SQL_DATA).SetDataAdapter_(sql)
                    result = New DataTable("RAIZ")
                    CType(AppGlobals.PrimaryData, CLS_SQL_DATA).DataAdapter.Fill(result)
                    If result.Rows.Count > 0 Then
                        For Each row In result.Rows
                            Dim node As TreeNode = New TreeNode
                            If descField <> "" Then
                                node.Text = row(fieldName).ToString.Trim & " - " & row(descField).ToString.Trim
                            Else
                                node.Text = row(fieldName).ToString.Trim
                            End If
                            ' A root's Tag is its bare value; deeper keys append | and the next
                            ' value to it.
                            node.Tag = row(fieldName).ToString.Trim
                            Me.NodeTree.Nodes.Add(node)
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Problemas al cargar la Estructura en el " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one node per distinct value of the given level under parentNode, limited to detail rows
    ''' that match every parent field. It then recurses to the next NIVEL. parentFields is
    ''' comma-separated and parentValues is |-separated, in the same order. An exception is caught
    ''' inside each call, so a failing sub-branch shows a message while its parent's loop continues.
    ''' </summary>
    Private Sub AddBranch(ByVal header As DataRow, ByVal level As Integer, ByVal parentFields As String, ByVal parentValues As String, ByVal parentNode As TreeNode)
        Dim fieldName, descField As String
        Dim fields(), values() As String
        Dim i As Integer
        Dim dataType As String
        Dim row As DataRow
        Dim node As TreeNode
        Dim newRow As DataRow
        Dim filter As String = ""
        Dim levelHeaders() As DataRow
        Dim lastValue As Object = Nothing
        node = New TreeNode
        Try
            fieldName = header("NOMBRE").ToString.Trim
            descField = header("DESCRIPCION").ToString.Trim
            fields = Split(parentFields, ",")
            values = Split(parentValues, "|")
            ' A parent value containing | splits into too many parts, so the counts differ and the
            ' whole branch is skipped.
            If fields.Length = values.Length Then
                For i = 0 To fields.Length - 1
                    dataType = DT_Detalle.Columns(fields(i).Trim).DataType.ToString.Trim
                    ' String and Char values are quoted with single quotes doubled. Other types go
                    ' in invariant form, dates between #, so for fields "A,B" with values "10|X" the
                    ' filter is A = 10 AND B = 'X'.
                    If dataType = "System.String" Or dataType = "System.Char" Then
                        filter = filter & fields(i) & " = '" & values(i).Replace("'", "''") & "' AND "
                    Else
                        filter = filter & fields(i) & " = " & Me.FilterLiteral(values(i), DT_Detalle.Columns(fields(i).Trim).DataType) & " AND "
                    End If
                Next
                ' Drops the trailing " AND " (five characters) left by the last loop pass.
                filter = Mid(filter, 1, filter.Length - 5)
                ' Sorting by the parent fields and then this level's field groups equal values, so
                ' the lastValue comparison below emits each distinct value once.
                Dim rows() As DataRow = DT_Detalle.Select(filter, parentFields & "," & fieldName)
                For Each row In rows
                    If Not IsDBNull(row(fieldName)) Then
                        If lastValue IsNot Nothing Then
                            ' The description shown is the one from the first detail row of each
                            ' distinct value.
                            If lastValue <> row(fieldName) Then
                                lastValue = row(fieldName)
                                node = New TreeNode
                                If descField.Trim <> "" Then
                                    node.Text = row(fieldName).ToString.Trim & " - " & row(descField).ToString.Trim
                                Else
                                    node.Text = row(fieldName).ToString.Trim
                                End If
                                ' Same "v1|v2|v3" key format as the CODIGO column from
                                ' AddChildNodes, so lazily loaded and prebuilt nodes report keys
                                ' alike.
                                node.Tag = parentValues & "|" & row(fieldName).ToString.Trim
                                parentNode.Nodes.Add(node)
                                newRow = DT_DocsEncontrados.NewRow
                                If descField.Trim <> "" Then
                                    ' Indents the grid text by 20 spaces per level, e.g. 40 at
                                    ' level 2 and 60 at level 3, to show depth in the flat list.
                                    newRow("NOMBRE") = Space(level * 20) & row(fieldName).ToString.Trim & " - " & row(descField).ToString.Trim
                                Else
                                    newRow("NOMBRE") = Space(level * 20) & row(fieldName).ToString.Trim
                                End If
                                newRow("CLAVE") = parentValues & "|" & row(fieldName).ToString.Trim
                                DT_DocsEncontrados.Rows.Add(newRow)
                                RecNum += 1
                                Me.NodeCountLabel.Text = CStr(RecNum) & " registros"
                                Application.DoEvents()
                                ' Recursion stops at the first level number with no header row.
                                levelHeaders = DT_Cab_MA.Select("NIVEL = " & CStr(level + 1))
                                If levelHeaders.Length > 0 Then
                                    Call Me.AddBranch(levelHeaders(0), level + 1, parentFields & "," & fieldName, parentValues & "|" & row(fieldName).ToString.Trim, node)
                                End If
                            End If
                        Else
                            lastValue = row(fieldName)
                            node = New TreeNode
                            If descField.Trim <> "" Then
                                node.Text = row(fieldName).ToString.Trim & " - " & row(descField).ToString.Trim
                            Else
                                node.Text = row(fieldName).ToString.Trim
                            End If
                            node.Tag = parentValues & "|" & row(fieldName).ToString.Trim
                            parentNode.Nodes.Add(node)
                            newRow = DT_DocsEncontrados.NewRow
                            If descField.Trim <> "" Then
                                newRow("NOMBRE") = Space(level * 20) & row(fieldName).ToString.Trim & " - " & row(descField).ToString.Trim
                            Else
                                newRow("NOMBRE") = Space(level * 20) & row(fieldName).ToString.Trim
                            End If
                            newRow("CLAVE") = parentValues & "|" & row(fieldName).ToString.Trim
                            DT_DocsEncontrados.Rows.Add(newRow)
                            RecNum += 1
                            Me.NodeCountLabel.Text = CStr(RecNum) & " registros"
                            Application.DoEvents()
                            levelHeaders = DT_Cab_MA.Select("NIVEL = " & CStr(level + 1))
                            If levelHeaders.Length > 0 Then
                                Call Me.AddBranch(levelHeaders(0), level + 1, parentFields & "," & fieldName, parentValues & "|" & row(fieldName).ToString.Trim, node)
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Problemas al agregar la Rama en el " & ex.TargetSite.Name.Trim & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to DT_DocsEncontrados with a read-only style: a visible NOMBRE column and a
    ''' zero-width CLAVE column.
    ''' </summary>
    Private Sub BuildGridStyle()
        Dim column As DataGridTextBoxColumn
        Try
            If DT_DocsEncontrados IsNot Nothing Then
                Me.ProgressLabel.Text = "Preparando la Grilla"
                Application.DoEvents()
                DocGrid_TableStyle = New DataGridTableStyle
                ' The style applies only if MappingName equals the bound table's name,
                ' "ESTRUCTURA" as set in BuildTree.
                DocGrid_TableStyle.MappingName = DT_DocsEncontrados.TableName.Trim
                DocGrid_TableStyle.HeaderBackColor = Color.Navy
                DocGrid_TableStyle.HeaderForeColor = Color.White
                DocGrid_TableStyle.ReadOnly = True
                Me.RecordGrid.TableStyles.Clear()
                Me.RecordGrid.TableStyles.Add(DocGrid_TableStyle)
                column = New DataGridTextBoxColumn
                column.HeaderText = "NOMBRE"
                column.MappingName = "NOMBRE"
                column.NullText = ""
                ' NOMBRE takes the grid's full width minus the row header and a 5-pixel margin,
                ' with a floor of 60.
                column.Width = Me.ColumnWidth(100, Me.RecordGrid.Width - Me.RecordGrid.RowHeaderWidth - 5)
                column.TextBox.MaxLength = 300
                DocGrid_TableStyle.GridColumnStyles.Add(column)
                column = New DataGridTextBoxColumn
                column.HeaderText = "CLAVE"
                column.MappingName = "CLAVE"
                column.NullText = ""
                ' Zero width hides CLAVE, but it stays at column index 1, where Sincronizar_Grilla
                ' reads it.
                column.Width = 0
                column.ReadOnly = True
                column.TextBox.MaxLength = 0
                DocGrid_TableStyle.GridColumnStyles.Add(column)
                Me.RecordGrid.DataSource = DT_DocsEncontrados.DefaultView
            End If
        Catch ex As Exception
            MessageBox.Show("Problemas al preparar la Grilla en el " & ex.TargetSite.Name.Trim & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns percent of total, never less than 60; e.g. 100% of 500 gives 500, and 100% of 40
    ''' gives 60.
    ''' </summary>
    Private Function ColumnWidth(ByVal percent As Integer, ByVal total As Integer) As Integer
        Dim width As Double
        Try
            width = (total * percent) / 100
            If width > 60 Then
                ColumnWidth = CInt(width)
            Else
                ColumnWidth = 60
            End If
        Catch ex As Exception
            MessageBox.Show("Problemas al calcular el Ancho en el " & ex.TargetSite.Name.Trim & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Turns a key part back into a literal for a DataTable filter expression. The part is parsed
    ''' in the current culture, the same culture ToString used when the key was built, and written
    ''' back in invariant form. For a Decimal column under a comma-decimal culture, "3,5" becomes
    ''' 3.5. A value that cannot convert throws, and AddBranch catches it.
    ''' </summary>
    Private Function FilterLiteral(ByVal value As String, ByVal columnType As Type) As String
        Dim parsed As Object = Convert.ChangeType(value, columnType, System.Globalization.CultureInfo.CurrentCulture)
        If TypeOf parsed Is DateTime Then
            ' DataTable expressions read dates between # in month/day/year order, so the format is
            ' fixed rather than cultural.
            Return "#" & CDate(parsed).ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#"
        End If
        Return Convert.ToString(parsed, System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Loads the children of a node from the database. key is the node's |-joined path, one value
    ''' per level from level 1, e.g. "N|5". The children come from the level just below, filtered on
    ''' every level in the key. DT_Detalle must be set and contain the level columns, because their
    ''' types decide how each value is quoted.
    ''' </summary>
    Private Sub AddChildNodes(ByVal key As String, ByVal parentNode As TreeNode)
        Dim headers() As DataRow
        Dim i As Integer
        Dim values() As String
        Dim whereText As String
        Dim groupFields As String = ""
        whereText = ""
        Dim keyFields As String = ""
        Dim textFields As String = ""
        Dim k As Integer
        Dim fieldName, descField As String
        Dim result As DataTable
        Dim node As TreeNode
        Dim dataType As String
        Try
            ' An empty key does nothing, not even expanding the node.
            If key.Trim <> "" Then
                Me.ProgressLabel.Text = "Buscando Nodos Hijos"
                Application.DoEvents()
                headers = DT_Cab_MA.Select("NIVEL > 0", "NIVEL")
                values = Split(key, "|")
                If values.Length > 0 Then
                    ' A key with as many parts as there are levels is a leaf, so nothing is
                    ' queried.
                    If headers.Length > 0 AndAlso values.Length < headers.Length Then
                        For i = 0 To values.Length - 1
                            groupFields = groupFields & headers(i)("NOMBRE").ToString.Trim & ","
                            ' Builds the SQL || concatenation of the path fields, so the query
                            ' returns each child's full key, e.g. ZONA || '|' || LINEA || '|' ||
                            ' MAQ AS CODIGO.
                            keyFields = keyFields & " " & headers(i)("NOMBRE").ToString.Trim & " || '|' || "
                            dataType = DT_Detalle.Columns(headers(i)("NOMBRE").ToString.Trim).DataType.ToString.Trim
                            If dataType = "System.String" Or dataType = "System.Char" Then
                                whereText = whereText & headers(i)("NOMBRE").ToString.Trim & " = '" & values(i).Replace("'", "''") & "' AND "
                            Else
                                ' Non-string values go into the WHERE clause exactly as they
                                ' appear in the key, without quotes.
                                whereText = whereText & headers(i)("NOMBRE").ToString.Trim & " = " & values(i) & " AND "
                            End If
                        Next
                        whereText = Mid(whereText, 1, whereText.Length - 5)
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If

                ' After the loop, i equals the number of key parts, which is the index of the
                ' child level among the sorted headers.
                If i <= headers.Length - 1 Then
                    keyFields = keyFields & " " & headers(i)("NOMBRE").ToString.Trim & " AS CODIGO"
                    groupFields += headers(i)("NOMBRE").ToString.Trim
                    fieldName = headers(i)("NOMBRE").ToString.Trim
                    descField = headers(i)("DESCRIPCION").ToString.Trim
                    If descField <> "" Then
                        textFields = textFields & " " & fieldName & " || ' - ' || " & descField & " AS TEXTO,"
                        groupFields = groupFields & ", " & descField
                    Else
                        textFields = textFields & " " & fieldName & " AS TEXTO,"
                    End If
                Else
                    Exit Sub
                End If

                Me.ProgressLabel.Text = "Consultando la Base de Datos"
                Application.DoEvents()
                ' For key "N|5" with levels ZONA, LINEA, MAQ and description DM, this is SELECT
                ' MAQ || ' - ' || DM AS TEXTO, ZONA || '|' || LINEA || '|' || MAQ AS CODIGO FROM T
                ' WHERE ZONA = 'N' AND LINEA = 5 GROUP BY ZONA,LINEA,MAQ, DM ORDER BY MAQ. LINEA
                ' is unquoted because its column is not a string type. The query needs a database
                ' that supports || for concatenation.
                Dim sql As String = "SELECT " & textFields & keyFields & " FROM " & MyTableName & " WHERE " & whereText & " GROUP BY " & groupFields & " ORDER BY " & fieldName
                CType(AppGlobals.PrimaryData, CLS_SQL_DATA).SetDataAdapter_(sql)
                result = New DataTable("HIJOS")
                CType(AppGlobals.PrimaryData, CLS_SQL_DATA).DataAdapter.Fill(result)
                Me.ProgressLabel.Text = "Cargando Nodos"
                Application.DoEvents()
                If result.Rows.Count > 0 Then
                    ' Children are re-sorted in memory by display text, so the node order follows
                    ' TEXTO rather than the SQL ORDER BY.
                    headers = result.Select("", "TEXTO")
                    For k = 0 To headers.Length - 1
                        node = New TreeNode
                        node.Text = headers(k)("TEXTO").ToString.Trim
                        node.Tag = headers(k)("CODIGO").ToString.Trim
                        parentNode.Nodes.Add(node)
                    Next
                End If
                ' Expanded even when no rows came back, which changes nothing visible for an empty
                ' node.
                parentNode.Expand()
            End If
        Catch ex As Exception
            MessageBox.Show("Problemas al cargar los Nodos Hijos en el " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "  CHECKS  "

    ''' <summary>
    ''' Rebuilds CheckedCount, CheckedValues and CheckedTexts from the whole tree, depth first, with
    ''' each node before its descendants. For checked root A, its checked child A|1 and an unchecked
    ''' root B with checked child B|2, the values are A, A|1, B|2 and the count is 3.
    ''' </summary>
    Private Sub CollectCheckedNodes()
        CheckedCount = 0
        ' With nothing checked the arrays still hold one empty slot, so callers must rely on
        ' CheckedCount rather than the array length.
        ReDim CheckedValues(0)
        ReDim CheckedTexts(0)
        Dim i As Integer
        For i = 1 To Me.NodeTree.GetNodeCount(False)
            If Me.NodeTree.Nodes(i - 1).Checked Then
                CheckedCount += 1
                ReDim Preserve CheckedValues(CheckedCount - 1)
                CheckedValues(CheckedCount - 1) = CStr(Me.NodeTree.Nodes(i - 1).Tag)
                ReDim Preserve CheckedTexts(CheckedCount - 1)
                CheckedTexts(CheckedCount - 1) = Me.NodeTree.Nodes(i - 1).Text
            End If
            ' Descendants are visited even when their parent is unchecked, so a checked child
            ' under an unchecked root is still collected.
            Call Me.CollectCheckedChildren(Me.NodeTree.Nodes(i - 1))
        Next
    End Sub

    ''' <summary>
    ''' Adds the checked descendants of NODE to the lists, depth first, as CollectCheckedNodes does
    ''' for the top level.
    ''' </summary>
    Private Sub CollectCheckedChildren(ByVal node As TreeNode)
        ' Because each child is added before its own subtree is visited, entries keep tree order.
        For Each child As TreeNode In node.Nodes
            If child.Checked Then
                CheckedCount += 1
                ReDim Preserve CheckedValues(CheckedCount - 1)
                CheckedValues(CheckedCount - 1) = CStr(child.Tag)
                ReDim Preserve CheckedTexts(CheckedCount - 1)
                CheckedTexts(CheckedCount - 1) = child.Text
            End If
            Call Me.CollectCheckedChildren(child)
        Next
    End Sub

    ''' <summary>
    ''' Checking descends only into expanded nodes, so collapsed subtrees keep their state.
    ''' Unchecking descends into every node, so "uncheck all" clears the whole tree. Either way the
    ''' collected results are reset.
    ''' </summary>
    Private Sub SetAllChecks(ByVal check As Boolean)
        CheckedCount = 0
        ReDim CheckedValues(0)
        ReDim CheckedTexts(0)
        Dim i As Integer
        For i = 1 To Me.NodeTree.GetNodeCount(False)
            Me.NodeTree.Nodes(i - 1).Checked = check
            If check Then
                If Me.NodeTree.Nodes(i - 1).IsExpanded Then
                    Call Me.SetChildChecks(Me.NodeTree.Nodes(i - 1), check)
                End If
            Else
                Call Me.SetChildChecks(Me.NodeTree.Nodes(i - 1), check)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies the same rule one level down and recurses, so checks stop at the first collapsed
    ''' node while unchecks reach every leaf.
    ''' </summary>
    Private Sub SetChildChecks(ByVal node As TreeNode, ByVal check As Boolean)
        If node.GetNodeCount(False) <> 0 Then
            Dim i As Integer
            For i = 1 To node.GetNodeCount(False)
                node.Nodes(i - 1).Checked = check
                If check Then
                    If node.Nodes(i - 1).IsExpanded Then
                        Call Me.SetChildChecks(node.Nodes(i - 1), check)
                    End If
                Else
                    Call Me.SetChildChecks(node.Nodes(i - 1), check)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns a fixed option instead of a tree choice. CheckedCount is zeroed but the arrays are
    ''' left as they were, so callers must go by the count.
    ''' </summary>
    Private Sub SelectOption(ByVal index As Integer)
        CheckedCount = 0
        MySelectedKey = CStr(index)
        MySelectedName = "Opción " & CStr(index)
        Me.Close()
    End Sub

#End Region

End Class
