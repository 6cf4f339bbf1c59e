' Lets a user set up one board (tablero) by moving indicators and titles between tree views of
' available names and in-memory DataTables that back two grids. Callers set IdTablero and
' TablaConf before the mode-change handler runs, because every row filter, every new row and the
' save-time delete use those values. The mode-change handler loads the board configuration and
' data once and, in recording mode 2, fills the title tree through the refresh handler. Each add
' handler removes the chosen node from its tree after adding the row, and each remove handler
' deletes the row and puts a new node back in the tree. Saving asks for confirmation, deletes the
' board's stored rows from the configured table and closes the form with OK.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Helpers
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.Forms
Partial Public Class xEBC310012
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    ''' <summary>
    ''' Receives title nodes that the expand toggle moves out of TreeView1, and gives them back when
    ''' the toggle is clicked again.
    ''' </summary>
    Friend WithEvents TreeView3 As System.Windows.Forms.TreeView
    Friend WithEvents bbiExpand As System.Windows.Forms.Button
    Friend WithEvents btnADD As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox

#Region "Propiedades"
    ''' <summary>
    ''' Board id written into cod_tablero of every new row and used in every Select filter; a value
    ''' of zero or less skips the delete on save.
    ''' </summary>
    Public WriteOnly Property IdTablero() As Integer
        Set(ByVal Value As Integer)
            mv_iTablero = Value
        End Set
    End Property
    ''' <summary>
    ''' Table name that is joined into the delete statement run on save.
    ''' </summary>
    Public WriteOnly Property TablaConf() As String
        Set(ByVal Value As String)
            mv_sTabla = Value
        End Set
    End Property

    ''' <summary>
    ''' Read at each mode change to show or hide bbiExpand and bbiEditING.
    ''' </summary>
    Public Property AdvancedMode() As Boolean
        Get
            Return mv_bAdvancedMode
        End Get
        Set(ByVal Value As Boolean)
            mv_bAdvancedMode = Value
        End Set
    End Property

#End Region

    'Guarda la configuración de los tableros por unidad prospectiva
    Private Sub bbiSave_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' m_bFirstTime guards against re-entry: it is cleared on entry and restored in Finally, so
        ' a second click while the prompt is open does nothing, and the guard is reset after an
        ' error too.
        If m_bFirstTime Then
            Try
                Me.Cursor = Cursors.WaitCursor
                m_bFirstTime = False
                If Not m_bModoView Then
                    If MessageBox.Show("Guardar los datos?", "Guardar", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                        ' Removes every stored row of this board from the configured table; it
                        ' runs only when the user confirms and the id is positive.
                        If mv_iTablero > 0 Then SqlHelper.ExecuteNonQuery("delete from " & mv_sTabla & " where cod_tablero =" & mv_iTablero, Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                        ' DialogResult is set before Dispose so the caller can read OK after the
                        ' form closes.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Dispose()
                    End If
                Else
                    ' View mode closes the form without prompting or deleting anything.
                    Me.Dispose()
                End If
            Catch ex As Exception
                MessageBox.Show("Error en el método " & ex.TargetSite.Name & "." & ControlChars.CrLf & "Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                m_bFirstTime = True
            End Try
        End If
    End Sub

    'Cambio de estado de la pantalla de administración
    Private Sub xEBC310012_ModoChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' m_bFirstViewChange is set to False in Finally, so the loading below runs once, even if
        ' it fails.
        If m_bFirstViewChange Then
            Try
                FormNameBarStaticItem.Caption = Me.Name
                Me.Cursor = Cursors.WaitCursor
                bbiExpand.Visible = mv_bAdvancedMode
                bbiEditING.Visible = mv_bAdvancedMode
                If m_bModoView Then
                    OnModoView()
                Else
                    OnModoEdit()
                End If
                ' The board configuration is loaded before the data, in this fixed order.
                CargarConfTablero(mv_iTablero)
                CargarDatos()
                ' Mode 2 fills TreeView2 through the refresh handler, which also brings
                ' panelDerecho to the front.
                If m_iModoGrabacion = 2 Then
                    bbiRefresh_ItemClick(bbiRefresh, New EventArgs())
                End If
            Catch ex As Exception
                MessageBox.Show("Error en el método " & ex.TargetSite.Name & "." & ControlChars.CrLf & "Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' These steps run whether loading succeeded or not, so the save button and
                ' advanced options are hidden in every mode.
                m_bFirstViewChange = False
                bbiBtnSave.Visible = False
                HideAdvancedOptions()
                Me.Cursor = Cursors.Default
                ' Lets pending paint messages run so the form redraws after the wait cursor.
                Application.DoEvents()
            End Try
        End If
    End Sub

    'Selecciona un indicador para asignarlo al tablero
    Private Sub btnADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnADD.Click
        Dim nuevafila As DataRow
        Dim newnode As New TreeNode
        Try
            If TreeView1.SelectedNode Is Nothing Then Exit Sub
            ' Caps the board at nine rows; Rows.Count also counts rows marked by Delete() until
            ' changes are accepted.
            If m_dtConfTablero.Rows.Count >= 9 Then Exit Sub
            ' A name already used as a title or as an indicator is ignored without a message.
            If Me.EstaTitulo(TreeView1.SelectedNode.Text.Trim) Then Exit Sub
            If Me.EstaIndica(TreeView1.SelectedNode.Text.Trim) Then Exit Sub
            nuevafila = m_dtConfTablero.NewRow
            With nuevafila

                .Item("nombre_objeto") = TreeView1.SelectedNode.Text.Trim
                .Item("tipo_objeto") = "T"
                .Item("cod_tablero") = mv_iTablero
            End With
            ' The row is added before the node is removed, and removing the node stops the same
            ' name from being picked twice.
            m_dtConfTablero.Rows.Add(nuevafila)
            TreeView1.Nodes.Remove(TreeView1.SelectedNode)
            Me.ordenarGrid(m_dtConfTablero)
        Catch ex As Exception
            MessageBox.Show("Error en el método " & ex.TargetSite.Name & "." & ControlChars.CrLf & "Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Elimina un indicador del tablero
    Private Sub btnREM_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim newnode As New TreeNode
        Dim filas() As DataRow
        Dim fila As DataRow
        Try
            If m_dtConfTablero.Rows.Count > 0 Then
                ' Column 1 of the current DataGrid1 row holds the object name, and it is matched
                ' together with the board id.
                filas = m_dtConfTablero.Select("cod_tablero =" & mv_iTablero & " AND nombre_objeto = '" & DataGrid1.Item(DataGrid1.CurrentRowIndex, 1).ToString & "'")
                If filas.Length > 0 Then
                    fila = filas(0)
                    newnode.Text = Trim(fila.Item("nombre_objeto"))
                    newnode.Tag = Trim(fila.Item("nombre_objeto"))
                    ' Delete() marks the row, and the name goes back to TreeView1 so it can be
                    ' assigned again.
                    filas(0).Delete()
                    TreeView1.Nodes.Add(newnode)
                    DataGrid1.Update()
                    ordenarGrid(m_dtConfTablero)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en el método " & ex.TargetSite.Name & "." & ControlChars.CrLf & "Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub bbiExpand_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles bbiExpand.Click
        Dim filas() As DataRow
        Dim nuevafila As DataRow
        Dim newnode As New TreeNode
        Try
            ' ImageIndex is the toggle state: 0 moves the selected TreeView1 title to TreeView3
            ' and records it in m_dtEstadoTitulos with nodoAbierto 0; 1 moves the TreeView3
            ' selection back and deletes that record.
            If bbiExpand.ImageIndex = 0 Then
                If TreeView1.SelectedNode Is Nothing Then Exit Sub
                nuevafila = m_dtEstadoTitulos.NewRow
                With nuevafila
                    .Item("nombre_objeto") = TreeView1.SelectedNode.Text.Trim
                    .Item("tipo_objeto") = "T"
                    .Item("nodoAbierto") = 0
                    .Item("cod_tablero") = mv_iTablero
                End With
                m_dtEstadoTitulos.Rows.Add(nuevafila)
                ' A clone is added to TreeView3 and the original node is removed from TreeView1.
                newnode = CType(TreeView1.SelectedNode.Clone, TreeNode)
                TreeView1.Nodes.Remove(TreeView1.SelectedNode)
                TreeView3.Nodes.Add(newnode)
                bbiExpand.ImageIndex = 1
            Else
                If TreeView3.SelectedNode Is Nothing Then Exit Sub
                newnode = CType(TreeView3.SelectedNode.Clone, TreeNode)
                TreeView3.Nodes.Remove(TreeView3.SelectedNode)
                TreeView1.Nodes.Add(newnode)
                If m_dtEstadoTitulos.Rows.Count > 0 Then
                    ' Apostrophes are doubled for the filter expression, so O'Neil is matched as
                    ' 'O''Neil'.
                    filas = m_dtEstadoTitulos.Select("cod_tablero =" & mv_iTablero & " AND nombre_objeto= '" & newnode.Text.Trim.Replace("'", "''") & "'")
                    If filas.Length > 0 Then
                        filas(0).Delete()
                    End If
                End If
                bbiExpand.ImageIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show("Error en el método " & ex.TargetSite.Name & "." & ControlChars.CrLf & "Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Agrega un titulo al tablero
    Private Sub btnAddTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.AddTitle()
    End Sub

    Private Sub btnAsignarTitulo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim nuevafila As DataRow
        Dim newnode As New TreeNode
        Try
            If Not TreeView2.SelectedNode Is Nothing Then
                ' Allows at most 18 current titles; CurrentRows leaves out deleted rows, so with
                ' 17 current rows one more can still be added.
                If m_dtTitulos.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows).Length < 18 Then
                    If m_dtTitulos.Select("" & TreeView2.SelectedNode.Text.Trim & "'", String.Empty, DataViewRowState.CurrentRows).Length = 0 Then
                        If TreeView2.SelectedNode.Text.Trim.ToUpper <> "" AndAlso TreeView2.SelectedNode.Text.Trim.ToUpper <> "" Then
                            nuevafila = m_dtTitulos.NewRow
                            nuevafila.Item("nombre_objeto") = TreeView2.SelectedNode.Text.Trim
                            nuevafila.Item("tipo_objeto") = ""
                            nuevafila.Item("") = False
                            If m_dtTitulos.Columns.Contains("") Then
                                nuevafila.Item("") = True
                            End If
                            nuevafila.Item("cod_tablero") = mv_iTablero
                            ' AsignarOrden gets the new row before it joins m_dtTitulos.
                            Me.AsignarOrden(nuevafila)
                            m_dtTitulos.Rows.Add(nuevafila)
                            ' Removing the node after the row is added keeps the title from being
                            ' offered again.
                            TreeView2.Nodes.Remove(TreeView2.SelectedNode)
                        Else
                            MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                Else
                    MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("" & ex.TargetSite.Name & "." & ControlChars.CrLf & "Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Elimina un titulo del tablero
    Private Sub btnRemTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fila As DataRow
        Dim newnode As New TreeNode
        Dim filas() As DataRow
        Dim Titulo As String
        titulo = String.Empty
        Try
            ' CurrentRowIndex is -1 when the grid has no current row, and then nothing happens.
            If DataGrid2.CurrentRowIndex >= 0 Then
                If DataGrid2.Item(DataGrid2.CurrentRowIndex, 1).ToString.Trim <> String.Empty Then
                    If m_dtTitulos.Rows.Count > 0 Then
                        ' The grid name has its apostrophes doubled, and only the first matching
                        ' row is used.
                        filas = m_dtTitulos.Select("cod_tablero =" & mv_iTablero & " AND nombre_objeto = '" & DataGrid2.Item(DataGrid2.CurrentRowIndex, 1).ToString.Replace("'", "''") & "'")
                        If filas.Length > 0 Then
                            fila = filas(0)
                            titulo = fila.Item("nombre_objeto").ToString.Trim()
                            newnode.Text = titulo
                            newnode.Tag = titulo
                            ' The title goes back to TreeView2, and the grid is re-sorted after
                            ' the delete.
                            filas(0).Delete()
                            TreeView2.Nodes.Add(newnode)
                            DataGrid2.Update()
                            ordenarGrid(m_dtTitulos)
                        End If
                    End If
                    'porque el titulo tambien puede tener indicadores
                    If m_dtIndiDefinidos.Rows.Count > 0 Then
                        ' titulo stays empty unless a title row was found and deleted, so
                        ' indicators are removed only in that case: every current row of this
                        ' board whose tit_conf equals the title.
                        If titulo.Trim <> String.Empty Then
                            filas = m_dtIndiDefinidos.Select("cod_tablero =" & mv_iTablero & " AND tit_conf = '" & titulo.Replace("'", "''") & "'", String.Empty, DataViewRowState.CurrentRows)
                            For Each fila In filas
                                fila.Delete()
                            Next
                        End If
                    End If
                Else
                    MessageBox.Show("No hay titulos a borrar", "Borrar Titulo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en el método " & ex.TargetSite.Name & "." & ControlChars.CrLf & "Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Barra superior de herramientas"
    Private Sub bbiEditING_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Brings the editing panel forward; the refresh handler does the reverse.
        panelIzquierdo.BringToFront()
        panelDerecho.SendToBack()
    End Sub
#End Region

#Region "Barra izquierda de herramientas"
    'Refrescar la barra izquierda de herramientas 
    Private Sub bbiRefresh_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dtTablas As DataTable
        Dim dr As DataRow
        Try
            'configuración tablero
            panelIzquierdo.SendToBack()
            panelDerecho.BringToFront()

            ' Clearing first keeps repeated refreshes from adding the same nodes again.
            TreeView2.Nodes.Clear()

            ' Board entries are read in row-then-column order, so titles are listed in the order
            ' of their place on the board.
            dtTablas = SqlHelper.ExecuteDatatable("SELECT DISTINCT TXICODIGOTABLERO,TXCDESCRIPCIONTDI,TXCDESCRIPCION,TXIFILA,TXICOLUMNA FROM " & m_sTablaTableros & " ORDER BY TXIFILA,TXICOLUMNA", Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            If Not dtTablas Is Nothing Then
                If dtTablas.Rows.Count > 0 Then
                    For Each dr In dtTablas.Rows
                        ' A description becomes a TreeView2 node only if EsTitulo accepts it and
                        ' it is neither an indicator nor already assigned.
                        If Me.EsTitulo(dr("TXCDESCRIPCION").ToString.Trim) Then
                            If Not Me.EstaIndica(dr("TXCDESCRIPCION").ToString.Trim) AndAlso Not Me.EstaAsignado(dr("TXCDESCRIPCION").ToString.Trim) Then
                                Dim newnode As New TreeNode
                                newnode.Text = dr("TXCDESCRIPCION").ToString.Trim
                                newnode.Tag = dr("TXCDESCRIPCION").ToString.Trim
                                TreeView2.Nodes.Add(newnode)
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en el método " & ex.TargetSite.Name.Trim & "." & ControlChars.CrLf & "Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region


End Class
End Namespace
