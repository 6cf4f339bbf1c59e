' Lets the user switch individual columns of the detail grid to editable from a right-click menu
' on a column header, save the edited rows and then lock the columns again. A right-click on a
' header records the column index in mintColHeaderClick, which the menu handlers and the save
' routine later read. Editing and saving are offered only after mbln_SesVArs_TablaProv_Loaded is
' set, and saving needs a Nombre_cmp column in the grid's DataTable. Session values restore the
' book, the database id and the mbc codes, and dataCheckArray checks key and text values against
' their help catalogs.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataAccess
Imports ECsoft.Windows.Forms

Namespace eBOOK.Forms
  Partial Public Class xEBC140015
    Inherits eBookGeneralRibbonForm

#Region " Windows Designer "
    Friend WithEvents btnEditar As DevExpress.XtraBars.BarButtonItem
#End Region

#Region " Propiedades "


#End Region

#Region " Variables "
    ''' <summary>
    ''' Column index from the last header right-click. It is set only when a menu is actually shown,
    ''' and later edits and saves act on this column.
    ''' </summary>
    Private mintColHeaderClick As Int32
    Private refBook As CLS_BookInfo
    ''' <summary>
    ''' Codes read back from the session. Its capacity at load time sets how many numbered session
    ''' entries are tried.
    ''' </summary>
    Private mbc As ArrayList
    Private mds As CLS_BookDataset
    Private mintDBID As Integer
    ''' <summary>
    ''' Gates both the "Editar Campo" menu option and GuardarCambios; while it is False, neither
    ''' edits nor saves happen.
    ''' </summary>
    Private mbln_SesVArs_TablaProv_Loaded As Boolean
#End Region

#Region " Eventos Grid "
    'Se realiza lo necesario al dar click derecho en el grid (que pase el foco y se desplieguen opciones).
    Private Sub DGSelect_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
      Dim pts As Point
      Dim htiResult As DataGrid.HitTestInfo

      ' Each Exit Try below skips the rest of the block but still runs Finally, so the wait cursor
      ' is always reset.
      Try
        Cursor = Cursors.WaitCursor
        'Validar Book
        If Not refBook Is Nothing Then
          'Validar que sea click derecho
          If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Try
          'Obtener Posicion seleccionada en Formato ScreenCoordinates
          pts = GridDetail.PointToClient(Cursor.Position)
          htiResult = GridDetail.HitTest(pts)
          ' Only column headers open the menu; a right-click on cells or empty space does nothing.
          If Not htiResult.Type = DataGrid.HitTestType.ColumnHeader Then Exit Try
          If Me.eBookIsOnProcess() = True Then Exit Try
          ' The menu is rebuilt on every click, so its options always match the column that was
          ' clicked.
          Me.mnxGridOpciones = New ContextMenu

          If Not Me.GridDetail.TableStyles(0).GridColumnStyles(htiResult.Column).MappingName = "Select" Then
            Me.mnxGridOpciones.MenuItems.Add("Mostrar Todo", AddressOf Me.mnuMostrarTodo_Click)
          End If

          If mbln_SesVArs_TablaProv_Loaded Then
            'Validar Tipo de Campo Clave o Editable, segun esto mostrar opcion para editar.
            If GetType(CLS_GRIDTEXTO).Equals(Me.GridDetail.TableStyles(0).GridColumnStyles(htiResult.Column).GetType) OrElse GetType(CLS_GRIDCLAVE).Equals(Me.GridDetail.TableStyles(0).GridColumnStyles(htiResult.Column).GetType) OrElse GetType(CLS_GRIDNUMERO).Equals(Me.GridDetail.TableStyles(0).GridColumnStyles(htiResult.Column).GetType) Then
              Me.mnxGridOpciones.MenuItems.Add("Editar Campo", AddressOf Me.mnuEditarTodo_Click)
            End If
          End If
          ' If neither option applies, for example a right-click on the Select header before the
          ' session table has loaded, no menu opens and mintColHeaderClick keeps its old value.
          If Me.mnxGridOpciones.MenuItems.Count > 0 Then
            Cursor = Cursors.Default
            Me.mintColHeaderClick = htiResult.Column
            Me.mnxGridOpciones.Show(CType(sender, Control), pts)
          End If
        Else
          MessageBox.Show("I030", "C175500", MessageBoxButtons.OK, MessageBoxIcon.Information)
          Me.Dispose()
        End If



      Catch Err As Exception
        MessageBox.Show("MsgI001" & Err.TargetSite.Name & vbTab & vbTab & Err.Message, "MsgC001", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Finally
        Cursor = Cursors.Default
      End Try

    End Sub

    'Para manejar estado de col Select
    'Validacion modificada para que no autorice moverla a ninguna columna. Se pidia correccion para que esta columna 
    'siempre estuviera a la derecha, pero que solicitaban no poder moverla del 1er. lugar
    'y no pueden ningun otro SRN 57
    Private Sub ColumnMovingTestVersion2(ByVal sender As Object, ByVal e As ECsoft.Windows.Forms.ColumnStartDragEventArgs)
      ' Column 0 is pinned: it cannot be dragged away, and the handler below stops any other
      ' column from being dropped at position 0.
      Dim Indice As Integer = e.ColumnIndex
      If Indice = 0 Then
        e.Cancel = True
      End If
    End Sub
    Private Sub ColumnChangingVersion2(ByVal sender As Object, ByVal e As ECsoft.Windows.Forms.ColumnSequenceChangingEventArgs)
      Dim Indice As Integer = e.DestinationColumnIndex
      If Indice = 0 Then
        e.Cancel = True
      End If
    End Sub
    'Para manejar edicion de columnas.
    Private Sub mnuEditarTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      Dim wInd As Integer
      Dim wField As CLS_GRIDNUMERO
      Try
        If Me.mintColHeaderClick >= 0 Then
          If GridDetail.DataSource IsNot Nothing Then
            ' The checks run in this order, so a column whose exact type is CLS_GridColumnEnable
            ' takes the first branch. Each branch then tests a different exact type.
            If GetType(CLS_GridColumnEnable).Equals(GridDetail.TableStyles(0).GridColumnStyles(Me.mintColHeaderClick).GetType) Then
              Dim wColumnaclave As CLS_GridColumnEnable = GridDetail.TableStyles(0).GridColumnStyles(Me.mintColHeaderClick)
              wColumnaclave.Editable = True
              wColumnaclave.ReadOnly = False
              wInd = wColumnaclave.Width
              ' Setting the width to 0 and then back to the saved value leaves it unchanged, but
              ' the grid lays the column out again with its new editable state.
              wColumnaclave.Width = 0
              wColumnaclave.Width = wInd
            ElseIf GetType(CLS_GRIDTEXTO).Equals(GridDetail.TableStyles(0).GridColumnStyles(Me.mintColHeaderClick).GetType) Then
              Dim wColumn As CLS_GRIDTEXTO = GridDetail.TableStyles(0).GridColumnStyles(Me.mintColHeaderClick)
              wColumn.Editable = True
              wColumn.ReadOnly = False
              wInd = wColumn.Width
              wColumn.Width = 0
              wColumn.Width = wInd
            ElseIf GetType(CLS_GRIDCLAVE).Equals(GridDetail.TableStyles(0).GridColumnStyles(Me.mintColHeaderClick).GetType) Then
              Dim wColumn As CLS_GRIDCLAVE = GridDetail.TableStyles(0).GridColumnStyles(Me.mintColHeaderClick)
              wColumn.Editable = True
              wColumn.ReadOnly = False
              wInd = wColumn.Width
              wColumn.Width = 0
              wColumn.Width = wInd
            ElseIf GetType(CLS_GRIDNUMERO).Equals(GridDetail.TableStyles(0).GridColumnStyles(Me.mintColHeaderClick).GetType) Then
              wField = GridDetail.TableStyles(0).GridColumnStyles(Me.mintColHeaderClick)
              ' Numeric columns tied to a help catalog (HelpId other than 0) stay locked, and only
              ' a message is shown. With HelpId = 0 the column becomes editable.
              If wField.Field.HelpId = 0 Then
                wField.Editable = True
                wField.ReadOnly = False
                wInd = wField.Width
                wField.Width = 0
                wField.Width = wInd
              Else
                MessageBox.Show("MsgI007", "C175500", MessageBoxButtons.OK, MessageBoxIcon.Information)
              End If
              wField = Nothing
            End If
          End If
        End If

      Catch Err As Exception
      End Try
    End Sub

    ''' <summary>
    ''' Turns Editable off on every column style that has it on and redraws each of them with the
    ''' same width trick. Every style in the collection is treated as a CLS_GridColumnEnable; any
    ''' exception is absorbed by the empty Catch.
    ''' </summary>
    Private Sub RestablecerEdicion(ByVal sender As System.Object, ByVal e As System.EventArgs)
      Dim wInd As Integer
      Try
        If GridDetail.DataSource IsNot Nothing Then
          Dim wColumn As CLS_GridColumnEnable
          For Each wColumn In GridDetail.TableStyles(0).GridColumnStyles
            If wColumn.Editable Then
              wColumn.Editable = False
              wInd = wColumn.Width
              wColumn.Width = 0
              wColumn.Width = wInd
            End If
            wColumn = Nothing
          Next
        End If

      Catch ERR As Exception
      End Try
    End Sub


#End Region

#Region " Metodos "
    'Carga variables de sesion.
    Private Sub Session_Variables_Load()
      'lista de variables guardadas.
      Dim colVar_Codes As String
      'para las muletillas.
      Dim mblnDummy As Boolean
      Dim mstrValor As String
      Dim wSessVars As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_SESS_VARS
      Try
        wSessVars = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_SESS_VARS(SessionId)
        ' Values are read only for a session id other than 0; otherwise the fields keep their
        ' current values.
        If CDbl(wSessVars.getSessionId()) <> 0 Then

          mstrValor = wSessVars.getVar("REFBOOK", mblnDummy)
          If mstrValor.Length > 0 Then
            ' Assigning Book is expected to set up the book from the stored id; the stored text
            ' must convert with CInt.
            Me.Book = CInt(mstrValor)
          End If
          mstrValor = wSessVars.getVar("mintDBID", mblnDummy)
          If mstrValor.Length > 0 Then
            Try
              ' A stored value that does not convert to an integer sets mintDBID to 0 instead of
              ' stopping the load.
              mintDBID = CInt(mstrValor)
            Catch
              mintDBID = 0
            End Try
          End If
          ' The upper bound is evaluated once, so the items added inside the loop do not extend
          ' it. Entries are looked up by their one-based index, and empty values are skipped.
          For index As Integer = 0 To Me.mbc.Capacity - 1
            colVar_Codes = wSessVars.getVar("mbc_" & Format(index + 1, ""), mblnDummy)
            If colVar_Codes.Length > 0 Then
              mbc.Add(colVar_Codes)
            End If
          Next
        End If
      Catch ex As Exception
        MessageBox.Show("Error001" & ex.TargetSite.Name & vbTab & vbTab & ex.Message, "MsgC001", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
    End Sub

    ''' <summary>
    ''' Returns one row per editable text, key or numeric column, holding its MappingName and its
    ''' class name. For example, an editable CLS_GRIDNUMERO column gives a row with Tipo_dato
    ''' "CLS_GRIDNUMERO". On an error it shows a message and returns Nothing.
    ''' </summary>
    Private Function getDataSet() As DataTable
      Dim wDataTable As New DataTable
      Try
        wDataTable.Columns.Add("Nombre_tit", GetType(String))
        wDataTable.Columns.Add("Tipo_dato", GetType(String))
        For Each gridColumn As System.Windows.Forms.DataGridTextBoxColumn In GridDetail.TableStyles(0).GridColumnStyles
          If (GetType(CLS_GRIDTEXTO).Equals(gridColumn.GetType) AndAlso CType(gridColumn, CLS_GRIDTEXTO).Editable) OrElse (GetType(CLS_GRIDCLAVE).Equals(gridColumn.GetType) AndAlso CType(gridColumn, CLS_GRIDCLAVE).Editable) OrElse (GetType(CLS_GRIDNUMERO).Equals(gridColumn.GetType) AndAlso CType(gridColumn, CLS_GRIDNUMERO).Editable) Then
            Dim row As DataRow = wDataTable.NewRow
            row("Nombre_tit") = gridColumn.MappingName
            If GetType(CLS_GRIDTEXTO).Equals(gridColumn.GetType) Then row("Tipo_dato") = "CLS_GRIDTEXTO"
            If GetType(CLS_GRIDCLAVE).Equals(gridColumn.GetType) Then row("Tipo_dato") = "CLS_GRIDCLAVE"
            If GetType(CLS_GRIDNUMERO).Equals(gridColumn.GetType) Then row("Tipo_dato") = "CLS_GRIDNUMERO"
            wDataTable.Rows.Add(row)
          End If
        Next
        Return wDataTable
      Catch Err As Exception
        MessageBox.Show("MsgI001" & Err.TargetSite.Name & vbTab & vbTab & Err.Message, "MsgC001", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return Nothing
      End Try
    End Function

    ''' <summary>
    ''' Saves the clicked column's edits. The value is written into the row, the row edit is ended,
    ''' mds.Update runs, editing is reset, and AcceptChanges then clears the row states so the saved
    ''' edits no longer count as pending.
    ''' </summary>
    Private Sub GuardarCambios()
      'Guardar los cambios.
      Dim dtDatos As DataTable
      Try
        If Me.mbln_SesVArs_TablaProv_Loaded Then
          dtDatos = CType(GridDetail.DataSource, DataTable)
          If GridDetail.DataSource IsNot Nothing Then
            If dtDatos.Columns.Contains("Nombre_cmp") Then
              If Me.mintColHeaderClick >= 0 Then
                ' The column pushes its pending value into the data before EndEdit commits the
                ' current row view.
                CType(Me.GridDetail.TableStyles(0).GridColumnStyles(Me.mintColHeaderClick), CLS_GRIDFieldBaseColumn).writeValue()
                CType(Me.GridDetail.DataSource, DataTable).DefaultView.Item(Me.GridDetail.CurrentRowIndex).EndEdit()

                If Not refBook Is Nothing Then
                  mds.Update()
                  Me.RestablecerEdicion(Me, New System.EventArgs())
                  ' This runs only after mds.Update, so the row states are still marked as changed
                  ' while the update runs.
                  CType(Me.GridDetail.DataSource, DataTable).AcceptChanges()
                  MessageBox.Show("MsgI011")
                End If
              End If
            Else
              MessageBox.Show("MsgI027", "C175500", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
          End If
        Else
          MessageBox.Show("MsgI008")
        End If
      Catch ex As Exception
        MessageBox.Show("MsgI022" & ex.Message, "MsgC006", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ' After any failure while saving, the edit button is disabled.
        Me.btnEditar.Enabled = False
      End Try
    End Sub
    ''' <summary>
    ''' Returns True for a Nothing or empty table, or when every value checked exists in its
    ''' catalog. It stops at the first miss with a message and returns False. If an exception
    ''' occurs, it returns the default False after its message.
    ''' </summary>
    Private Function dataCheckArray(ByVal mDataTable As DataTable) As Boolean
      Dim wColumna As System.Windows.Forms.DataGridTextBoxColumn
      Dim wpro As CLS_TabEstInfo
      Dim helper As CLS_HELP
      Dim cont As Integer
      Try
        If mDataTable IsNot Nothing AndAlso mDataTable.Rows.Count > 0 Then
          ' Starts at index 1, so column 0 is never checked.
          For cont = 1 To mDataTable.Columns.Count - 1
            If Me.GridDetail.TableStyles(0).GridColumnStyles.Contains(mDataTable.Columns(cont).ColumnName) Then
              wColumna = Me.GridDetail.TableStyles(0).GridColumnStyles(mDataTable.Columns(cont).ColumnName)
              helper = New CLS_HELP

              ' Only key and text columns with a HelpId above 0 are checked; numeric columns are
              ' not checked.
              If GetType(CLS_GRIDCLAVE).Equals(wColumna.GetType) AndAlso CType(wColumna, CLS_GRIDCLAVE).Field.HelpId > 0 Then
                wpro = helper.GetHelp(CType(wColumna, CLS_GRIDCLAVE).Field.HelpId)
                ' CurrentRows leaves out deleted rows, so removed rows are not checked.
                Dim rowArray() As DataRow = mDataTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                For contador As Integer = 0 To rowArray.Length - 1
                  ' Values are trimmed before the lookup, so surrounding spaces do not cause a
                  ' miss.
                  If Not helper.ChkifExistsinHelp(wpro, rowArray(contador).Item(mDataTable.Columns(cont).ColumnName).ToString.Trim) Then
                    MessageBox.Show("No se encontro el Key -> " & rowArray(contador).Item("Nombre_cmp") & ": " & rowArray(contador).Item(mDataTable.Columns(cont).ColumnName).ToString.Trim & " , en el catalogo " & wpro.Description & " , verifique su información.", "C175500", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    dataCheckArray = False
                    Exit Function
                  End If
                Next
              ElseIf GetType(CLS_GRIDTEXTO).Equals(wColumna.GetType) AndAlso CType(wColumna, CLS_GRIDTEXTO).Field.HelpId > 0 Then
                wpro = helper.GetHelp(CType(wColumna, CLS_GRIDTEXTO).Field.HelpId)
                Dim rowArray() As DataRow = mDataTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                For contador As Integer = 0 To rowArray.Length - 1
                  If Not helper.ChkifExistsinHelp(wpro, rowArray(contador).Item(mDataTable.Columns(cont).ColumnName).ToString.Trim) Then
                    MessageBox.Show("No se encontro el Key -> " & rowArray(contador).Item("Nombre_cmp") & ": " & rowArray(contador).Item(mDataTable.Columns(cont).ColumnName).ToString.Trim & " , en el catalogo " & wpro.Description & " , verifique su información.", "C175500", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    dataCheckArray = False
                    Exit Function
                  End If
                Next

              End If
            End If
          Next
        End If
        dataCheckArray = True
      Catch ex As Exception
        MessageBox.Show("MsgI030" & ex.TargetSite.Name & vbTab & vbTab & ex.Message, "MsgC001", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
    End Function
#End Region


    ''' <summary>
    ''' Replaced with a new ContextMenu on each header right-click in DGSelect_MouseDown.
    ''' </summary>
    Friend WithEvents mnxGridOpciones As ContextMenu
  End Class
End Namespace
