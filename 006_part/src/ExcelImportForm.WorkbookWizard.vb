' Runs a four-step import wizard on the form: choose a spreadsheet file, load its sheets and pick
' one, map each sheet column to an include flag, a name and a data type, then validate that
' mapping. Each step's handler does its work and, only on success, enables and brings forward the
' next panel while disabling the other three, so one step panel is usable at a time. LoadWorkbook
' fills the shared _dataSet, which PopulateGrid reads by the index selected in the sheet list.
' PopulateGrid builds the mapping table and the editor columns in _gridColumns, which the key and
' leave handlers then edit. When _hasChanges is True, the saved _importConfig preselects the sheet
' and prefills the mapping rows.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Imports SpreadsheetGear
Imports SpreadsheetGear.Data

Imports System.IO

Partial Public NotInheritable Class ExcelImportForm
    Inherits Form

#Region "Variables"
#End Region


#Region "Botones"

#Region "Pass1 > Click"
    ''' <summary>
    ''' File-step confirm. A blank path shows a message and stops before any lookup or load.
    ''' </summary>
    Private Sub OnValidateNameClick(ByVal sender As Object, _
    ByVal e As EventArgs)
        Dim fileLength As Long
        If GetTextBox8().Text.Trim.Length = 0 Then
            MessageBox.Show("No se especificó el archivo")
            Exit Sub
        End If
        ' Only when the length lookup succeeds is the file type checked and the workbook
        ' loaded. Otherwise nothing happens here.
        If SheetUtilities.TryGetFileLength(Me.GetTextBox8(), fileLength) Then
            ' When IsExcelFile returns False only the message is shown, and the file panel stays
            ' active.
            If SheetUtilities.IsExcelFile(GetTextBox8().Text.Trim) = False Then
                MessageBox.Show("El archivo no existe en la ruta especificada")
            Else
                ' LoadWorkbook catches and reports its own exceptions and returns nothing, so the
                ' panel switch below runs whether or not the sheets loaded.
                Me.LoadWorkbook(Me._dataSet, GetTextBox8().Text.Trim)
                Me.GetFooterPanel().Enabled = True
                Me.GetFooterPanel().BringToFront()
                Me.GetActionPanel().Enabled = False
                Me.GetPanel14().Enabled = False
                Me.GetStatusPanel().Enabled = False
                Me.GetTargetList().Focus()
            End If
        End If
    End Sub
#End Region

#Region "Pass2 > Click"

    ''' <summary>
    ''' Sheet-step confirm. It builds the mapping grid from the sheet chosen in the target list, and
    ''' only when PopulateGrid returns True does it move to the mapping panel. On False the sheet
    ''' panel stays active.
    ''' </summary>
    Private Sub OnShowSheetPanelClick(ByVal sender As Object, _
    ByVal e As EventArgs)
        If Me.PopulateGrid(Me._dataSet) Then
            Me.GetResultGrid().Focus()
            Me.GetActionPanel().Enabled = True
            Me.GetActionPanel().BringToFront()
            Me.GetFooterPanel().Enabled = False
            Me.GetStatusPanel().Enabled = False
            Me.GetPanel14().Enabled = False
        End If
    End Sub
#End Region

#Region "Pass3 > Click"

    ''' <summary>
    ''' Mapping-step confirm. Only when ValidateRows accepts every included row does the final panel
    ''' open with focus on its text box. Otherwise the user stays on the offending row that
    ''' ValidateRows selected.
    ''' </summary>
    Private Sub OnConfirmClick(ByVal sender As Object, _
        ByVal e As EventArgs)
        If Me.ValidateRows() Then
            Me.GetPanel14().Enabled = True
            Me.GetPanel14().BringToFront()
            Me.GetFooterPanel().Enabled = False
            Me.GetStatusPanel().Enabled = False
            Me.GetActionPanel().Enabled = False
            Me.GetTextBox23().Focus()
        End If
    End Sub

#End Region

#End Region

#Region "Selección de Archivo"

    ''' <summary>
    ''' Asks SheetUtilities for a path with empty arguments and puts it in the file box. An empty
    ''' result only returns focus to the box.
    ''' </summary>
    Private Sub OnPasteNameClick(ByVal sender As Object, _
    ByVal e As EventArgs)
        Dim selectedPath As String = SheetUtilities.ShowOpenFileDialog(String.Empty, String.Empty)
        Dim pathLength As Integer = selectedPath.Length
        If pathLength = 0 Then
            Me.GetTextBox8().Focus()
        Else
            Me.GetTextBox8().Text = selectedPath
            Dim maxLength As Integer = Me.GetTextBox8().MaxLength
            ' The path is written before this check, and setting Text in code is not limited by
            ' MaxLength. A path longer than MaxLength therefore stays in the box after the
            ' warning, for example 300 characters against a limit of 255. Only a path that fits is
            ' tested, and it is cleared if IsExcelFile rejects it.
            If maxLength >= pathLength Then
                If SheetUtilities.IsExcelFile(Me.GetTextBox8().Text.Trim) = False Then
                    Me.GetTextBox8().Text = String.Empty
                    MessageBox.Show("El rango seleccionado no es válido")
                End If
            Else
                MessageBox.Show("La ruta seleccionada es muy larga," & _
                                vbCrLf & _
                                "modifíquela en Microsoft Office Excell y vuelva a seleccionarla", "Advertencia", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
            End If
        End If
    End Sub

#End Region

#Region "Carga dataSet"

    ''' <summary>
    ''' Replaces the caller's DataSet through DS and lists one entry per table in the sheet list.
    ''' For .xlsx files, SpreadsheetGear opens the workbook, GetDataSet supplies the tables, and
    ''' sheet names are listed in workbook order. Any other extension gives a single table from
    ''' SheetUtilities.LoadSheet, which takes the bare file name and the folder, listed under one
    ''' fixed entry.
    ''' </summary>
    Private Sub LoadWorkbook(ByRef DS As DataSet, _
    ByVal archivoexcel As String)
        Dim totalTablas As Integer
        Dim wb As IWorkbook
        Dim s As ISheets
        Dim spesehaSeleccionada As Boolean = False
        ' Cleared first so that loading another file never appends to the previous sheet names.
        GetTargetList().Items.Clear()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' UCase makes the comparison case-insensitive, so ".xlsx" and ".XLSX" both match;
            ' every other extension takes the Else branch.
            If UCase(Path.GetExtension(archivoexcel)) = ".XLSX" Then
                wb = Factory.GetWorkbook(archivoexcel)

                s = wb.Sheets

                'Obtiene las hojas
                DS = wb.GetDataSet(CType(7, GetDataFlags))

                totalTablas = s.Count

                ' ReDim sets the upper bound, so three sheets give indexes 0 to 3. Without
                ' Preserve, earlier contents are discarded.
                ReDim Me._columnIndexes(totalTablas)

                'Cargo los nombres de las tablas
                Dim sh As String
                Dim ip As Integer
                ' Sheets are read at Io - 1 because the collection is zero-based. PopulateGrid
                ' uses the list's SelectedIndex as the index into DS.Tables, so it relies on this
                ' list order matching the table order.
                For Io As Integer = 1 To totalTablas
                    sh = s(Io - 1).Name.Trim
                    ip = GetTargetList().Items.Add(sh)
                    ' When editing a saved configuration, the entry whose trimmed name equals the
                    ' saved sheet name becomes selected and is remembered for the fallback below.
                    If _hasChanges = True Then
                        If sh = _importConfig.WorkSheetName Then
                            GetTargetList().SelectedIndex = ip
                            spesehaSeleccionada = True
                        End If
                    End If
                Next

            Else
                ' Fixed at one so that the selection block after the If always selects this single
                ' entry.
                totalTablas = 1

                'Cargo los nombres de las tablas
                Dim ip As Integer = GetTargetList().Items.Add(StringResources.a(-439575509))

                If _hasChanges = True Then
                    If StringResources.a(-439575509) = _importConfig.WorkSheetName Then
                        GetTargetList().SelectedIndex = ip
                        spesehaSeleccionada = True
                    End If
                End If

                ' A fresh DataSet, so tables from a previously loaded workbook are not carried
                ' over.
                DS = New DataSet

                Dim strfilename As String = Path.GetFileNameWithoutExtension(archivoexcel)
                Dim strfiledir As String = Path.GetDirectoryName(archivoexcel)

                Dim Table As DataTable = SheetUtilities.LoadSheet(strfilename, strfiledir)

                DS.Tables.Add(Table)

            End If
            ' Falls back to the first entry when there is no saved configuration or no name
            ' matched. With zero sheets nothing is selected, and PopulateGrid will later fail on
            ' index -1.
            If totalTablas > 0 Then
                If _hasChanges = False Then
                    GetTargetList().SelectedIndex = 0
                Else
                    If spesehaSeleccionada = False Then
                        GetTargetList().SelectedIndex = 0
                    End If
                End If
            End If

            ' The cursor is reset again in Finally so it also returns to normal after the error
            ' path. If an exception occurs before DS is assigned, the caller keeps its previous
            ' DataSet.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show("Hubo un error al cargar las hojas del libro de excel " & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
#End Region

#Region "Carga a Spread, conf-exp"

    ''' <summary>
    ''' Shows the selected table in the source grid and builds a four-column mapping table, with one
    ''' row per source column, bound to the result grid. Column styles decide which cells are
    ''' editable and which key handlers apply. Any exception is reported and returns False, which
    ''' keeps the wizard on the sheet step.
    ''' </summary>
    Private Function PopulateGrid(ByRef DS As DataSet) As Boolean
        Dim tableSelec As New DataTable
        Dim tableExport As New DataTable
        Dim index, i As Integer
        Try
            Dim PagNum As Integer
            PagNum = GetTargetList().SelectedIndex
            Me.Cursor = Cursors.WaitCursor
            'Cargo la hoja seleccionada a la cuadricula de seleccion
            tableSelec = DS.Tables(PagNum)
            Dim Ncols As Integer = tableSelec.Columns.Count
            ' The source table's columns are renamed in place to ColumnLetters(1) through
            ' ColumnLetters(n), so their original headers are lost in _dataSet. The name field of
            ' each mapping row is then filled from these new names.
            For i = 1 To Ncols
                tableSelec.Columns(i - 1).ColumnName = SheetUtilities.ColumnLetters(i)
            Next
            Me.GetSourceGrid().DataSource = tableSelec.DefaultView
            'Cargando información de la tabla de exportación
            Dim columna As New DataColumn(StringResources.a(-439575429))
            columna.DataType = Type.GetType(StringResources.a(-439598630))
            columna.ReadOnly = True
            tableExport.Columns.Add(columna)

            columna = New DataColumn(StringResources.a(-439607304))
            columna.DataType = Type.GetType(StringResources.a(-439598630))
            columna.ReadOnly = False
            tableExport.Columns.Add(columna)

            columna = New DataColumn(StringResources.a(-439575475))
            columna.DataType = Type.GetType(StringResources.a(-439598630))
            columna.ReadOnly = False
            tableExport.Columns.Add(columna)

            'Tipo de Datos
            columna = New DataColumn(StringResources.a(-439575462))
            columna.DataType = Type.GetType(StringResources.a(-439598630))
            columna.ReadOnly = False
            tableExport.Columns.Add(columna)

            ' The table style's MappingName is taken from this name. The DataGrid applies the
            ' style only when the two match.
            tableExport.TableName = "Subtema.vs.Sheets"
            Dim noRow As Integer = tableSelec.Columns.Count
            Dim fila As DataRow
            ' One mapping row per source column. A sheet with 3 columns gives rows 0 to 2, each
            ' holding its column letter, that same letter as the name, a default type, and a flag
            ' equal to the lookup that also names the flag column.
            For index = 1 To noRow
                fila = tableExport.NewRow
                fila(StringResources.a(-439575429)) = SheetUtilities.ColumnLetters(index)
                fila(StringResources.a(-439575475)) = tableSelec.Columns(index - 1).ColumnName.Trim
                fila(StringResources.a(-439575462)) = StringResources.a(-439568250)
                fila(StringResources.a(-439607304)) = StringResources.a(-439607304)
                tableExport.Rows.Add(fila)
            Next

            ' Saved settings overwrite the defaults row by row. Entries beyond the sheet's column
            ' count are skipped, so 5 saved entries against a 3-column sheet fill rows 0 to 2
            ' only. ColumnName and ColumnType are indexed with the same i, so they must be at
            ' least as long as IncludeColumn.
            If _hasChanges Then
                For i = 1 To _importConfig.IncludeColumn.Length
                    If i <= tableSelec.Columns.Count Then
                        fila = tableExport.Rows(i - 1)
                        ' Only the exact text "Incluir" maps to the first flag value. Any other
                        ' saved text maps to the second one.
                        If _importConfig.IncludeColumn(i - 1) = "Incluir" Then
                            fila(StringResources.a(-439607304)) = StringResources.a(-439607304)
                        Else
                            fila(StringResources.a(-439607304)) = StringResources.a(-439577469)
                        End If

                        fila(StringResources.a(-439575475)) = _importConfig.ColumnName(i - 1)
                        ' A saved type that matches none of the cases leaves the default type set
                        ' in the loop above.
                        Select Case _importConfig.ColumnType(i - 1)
                            Case StringResources.a(-439572016)
                                fila(StringResources.a(-439575462)) = StringResources.a(-439607323)
                            Case "Fecha / Email"
                                fila(StringResources.a(-439575462)) = StringResources.a(-439568250)
                            Case "Numérico/ Texto"
                                fila(StringResources.a(-439575462)) = StringResources.a(-439594728)
                            Case StringResources.a(-439601304)
                                fila(StringResources.a(-439575462)) = StringResources.a(-439607350)
                        End Select
                    End If
                Next
            End If
            ' Rows cannot be added or deleted through the grid, so the row count always equals the
            ' source column count.
            tableExport.DefaultView.AllowNew = False
            tableExport.DefaultView.AllowDelete = False
            Me.GetResultGrid().AllowSorting = False
            Dim tablestyle As New DataGridTableStyle
            tablestyle.GridColumnStyles.Clear()
            tablestyle.MappingName = tableExport.TableName.Trim
            tablestyle.AllowSorting = False
            Me.GetResultGrid().TableStyles.Clear()
            Me.GetResultGrid().TableStyles.Add(tablestyle)
            ' The preview group is usable only when no saved configuration is being edited.
            If _hasChanges = True Then
                Me.GetPreviewGroup().Enabled = False
            Else
                Me.GetPreviewGroup().Enabled = True
            End If

            tablestyle.GridColumnStyles.Clear()

            ' The array gets Count + 1 slots (five for four columns), and only slots 0 to 3 are
            ' filled. The key handlers index this array by the current grid column number.
            ReDim _gridColumns(tableExport.Columns.Count)

            ' Per-column settings: column 0 is read-only with width 70. Column 1 is read-only and
            ' changed by OnFlagKeyDown or its context menu. Column 2 is free text up to 50
            ' characters. Column 3 is read-only and changed by OnCellKeyDown or its context menu.
            ' Each call creates new column objects, so handlers attached on earlier calls stay on
            ' the discarded editors.
            For index = 0 To tableExport.Columns.Count - 1
                If index = 0 Then
                    _gridColumns(index) = New DataGridTextBoxColumn
                    _gridColumns(index).HeaderText = tableExport.Columns(index).ColumnName
                    _gridColumns(index).MappingName = tableExport.Columns(index).ColumnName
                    _gridColumns(index).NullText = String.Empty
                    _gridColumns(index).ReadOnly = True
                    _gridColumns(index).Width = 70
                    _gridColumns(index).TextBox.MaxLength = 4
                    tablestyle.GridColumnStyles.Add(_gridColumns(index))
                End If
                If index = 1 Then
                    _gridColumns(index) = New DataGridTextBoxColumn
                    _gridColumns(index).HeaderText = tableExport.Columns(index).ColumnName
                    _gridColumns(index).MappingName = tableExport.Columns(index).ColumnName
                    _gridColumns(index).NullText = String.Empty
                    _gridColumns(index).ReadOnly = True
                    _gridColumns(index).Width = 100
                    _gridColumns(index).TextBox.MaxLength = 20
                    _gridColumns(index).TextBox.ContextMenu = GetListContextMenu()
                    tablestyle.GridColumnStyles.Add(_gridColumns(index))
                    AddHandler _gridColumns(index).TextBox.KeyDown, New KeyEventHandler(AddressOf OnFlagKeyDown)
                    AddHandler _gridColumns(index).TextBox.Leave, New EventHandler(AddressOf OnEditorLeave)
                End If
                If index = 2 Then
                    _gridColumns(index) = New DataGridTextBoxColumn
                    _gridColumns(index).HeaderText = tableExport.Columns(index).ColumnName
                    _gridColumns(index).MappingName = tableExport.Columns(index).ColumnName
                    _gridColumns(index).NullText = String.Empty
                    _gridColumns(index).Width = 200
                    _gridColumns(index).TextBox.MaxLength = 50
                    tablestyle.GridColumnStyles.Add(_gridColumns(index))
                End If
                'Tipos de Datos
                If index = 3 Then
                    _gridColumns(index) = New DataGridTextBoxColumn
                    _gridColumns(index).HeaderText = tableExport.Columns(index).ColumnName
                    _gridColumns(index).MappingName = tableExport.Columns(index).ColumnName
                    _gridColumns(index).NullText = String.Empty
                    _gridColumns(index).ReadOnly = True
                    _gridColumns(index).Width = 100
                    _gridColumns(index).TextBox.MaxLength = 20
                    _gridColumns(index).TextBox.ContextMenu = GetGridContextMenu()
                    tablestyle.GridColumnStyles.Add(_gridColumns(index))
                    AddHandler _gridColumns(index).TextBox.KeyDown, New KeyEventHandler(AddressOf OnCellKeyDown)
                    AddHandler _gridColumns(index).TextBox.Leave, New EventHandler(AddressOf OnEditorLeave)
                End If
            Next
            ' Bound after the style and its columns are in place, so the grid shows the mapping
            ' table with these settings.
            Me.GetResultGrid().DataSource = tableExport.DefaultView
            Me.Cursor = Cursors.Default
            Return True
        Catch ex As Exception
            MessageBox.Show("Hubo un error al cargar las hojas del libro de excel " & ex.Message)

            'se implementa return false en el catch, si no se tiene cuenta que se retorna algo en el escenario del catch el sistema lanza un error
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

#End Region

#Region "Evento Cargue Incial del Formulario"
    ''' <summary>
    ''' With no valid book id, the form closes itself and returns before any panel is set up.
    ''' Otherwise only the file-selection panel is enabled.
    ''' </summary>
    Private Sub OnLoadForm _
            (ByVal sender As Object, _
            ByVal e As EventArgs) Handles MyBase.Load
        Me.GetTextBox12().Tag = String.Empty
        ' With no valid book id the form closes itself and returns before any panel is set up.
        If CLS_CONFIGIMPORTEXCEL.getBookId() <= 0 Then
            MessageBox.Show("Debe seleccionar una pestaña antes de invocar el proceso de importación", _
                            "Advertencia")
            MyBase.Close()
            Exit Sub
        End If
        Me.GetFooterPanel().Enabled = False
        Me.GetActionPanel().Enabled = False
        Me.GetPanel14().Enabled = False
        Me.GetStatusPanel().Enabled = True
        Me.GetStatusPanel().BringToFront()
    End Sub
#End Region

#Region "Eventos Click Botones Navegación"

#Region "Click Seleccionar Libro de Excel"
    ''' <summary>
    ''' Returns to the file step without clearing the loaded DataSet or the sheet list.
    ''' </summary>
    Private Sub OnShowImportPanelClick(ByVal sender As Object, _
    ByVal e As EventArgs)
        Me.GetFooterPanel().Enabled = False
        Me.GetActionPanel().Enabled = False
        Me.GetPanel14().Enabled = False
        Me.GetStatusPanel().Enabled = True
        Me.GetStatusPanel().BringToFront()
    End Sub
#End Region

#Region "Click Seleccionar Hoja"
    ''' <summary>
    ''' Returns to the sheet step and keeps the current sheet list and selection. Confirming again
    ''' rebuilds the mapping grid from scratch.
    ''' </summary>
    Private Sub OnShowGridPanelClick(ByVal sender As Object, _
    ByVal e As EventArgs)
        Me.GetFooterPanel().Enabled = True
        Me.GetTargetList().Focus()
        Me.GetFooterPanel().BringToFront()
        Me.GetActionPanel().Enabled = False
        Me.GetPanel14().Enabled = False
        Me.GetStatusPanel().Enabled = False
    End Sub
#End Region

#Region "Edición de celdas"
    ''' <summary>
    ''' Reads the current cell of the result grid and returns the next type value. Using the keys of
    ''' OnCellKeyDown, the T value becomes C, C becomes F, F becomes N, and N goes back to T. Any
    ''' other value becomes a fifth fixed value. The default type set by PopulateGrid is the T
    ''' value, so the first Space gives the C value.
    ''' </summary>
    Private Function GetNextCellValue(ByVal cell As DataGridCell) As String
        Dim valorActual As String = GetResultGrid().Item(GetResultGrid().CurrentRowIndex, GetResultGrid().CurrentCell.ColumnNumber).ToString
        Dim siguiente As String
        Select Case valorActual
            Case StringResources.a(-439568250)
                siguiente = StringResources.a(-439594728)
            Case StringResources.a(-439594728)
                siguiente = StringResources.a(-439607350)
            Case StringResources.a(-439607323)
                siguiente = StringResources.a(-439568250)
            Case StringResources.a(-439607350)
                siguiente = StringResources.a(-439607323)
            Case Else
                siguiente = StringResources.a(-439575343)
        End Select
        Return siguiente
    End Function

    Private Function GetNextFlagValue(ByVal cell As DataGridCell) As String
        Dim valorActual As String = GetResultGrid().Item(GetResultGrid().CurrentRowIndex, GetResultGrid().CurrentCell.ColumnNumber).ToString
        Dim siguiente As String
        Select Case valorActual
            Case StringResources.a(-439607304)
                siguiente = StringResources.a(-439577469)
            Case StringResources.a(-439577469)
                siguiente = StringResources.a(-439607304)
            Case Else
                siguiente = String.Empty
        End Select
        Return siguiente
    End Function

    ''' <summary>
    ''' Reads a property of the sender by name through late binding. It writes that value both to
    ''' the current grid cell and to the editor TextBox of that column, so the cell and its editor
    ''' agree. A sender without that member fails at run time.
    ''' </summary>
    Private Sub CommitCellEdit(ByVal sender As Object, ByVal e As EventArgs)
        GetResultGrid().Item(GetResultGrid().CurrentRowIndex, GetResultGrid().CurrentCell.ColumnNumber) = CallByName(sender, StringResources.a(-439593890), CallType.Get)
        _gridColumns(GetResultGrid().CurrentCell.ColumnNumber).TextBox.Text = CStr(CallByName(sender, StringResources.a(-439593890), CallType.Get))
    End Sub

    ''' <summary>
    ''' Performs the same two writes as CommitCellEdit, using the same named member of the sender.
    ''' </summary>
    Private Sub CommitCellEditSecondary(ByVal sender As Object, ByVal e As EventArgs)
        GetResultGrid().Item(GetResultGrid().CurrentRowIndex, GetResultGrid().CurrentCell.ColumnNumber) = CallByName(sender, StringResources.a(-439593890), CallType.Get)
        _gridColumns(GetResultGrid().CurrentCell.ColumnNumber).TextBox.Text = CStr(CallByName(sender, StringResources.a(-439593890), CallType.Get))
    End Sub

    ''' <summary>
    ''' Attached only to the type column's editor. The C, F, N and T keys each set the editor's
    ''' named property to one fixed type value, and Space advances it via GetNextCellValue.
    ''' </summary>
    Private Sub OnCellKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.C Then
            CallByName(sender, StringResources.a(-439594796), CallType.Let, StringResources.a(-439594728))
        End If
        If e.KeyCode = Keys.F Then
            CallByName(sender, StringResources.a(-439594796), CallType.Let, StringResources.a(-439607350))
        End If
        If e.KeyCode = Keys.N Then
            CallByName(sender, StringResources.a(-439594796), CallType.Let, StringResources.a(-439607323))
        End If
        If e.KeyCode = Keys.T Then
            CallByName(sender, StringResources.a(-439594796), CallType.Let, StringResources.a(-439568250))
        End If
        If e.KeyCode = Keys.Space Then
            CallByName(sender, StringResources.a(-439594796), CallType.Let, Me.GetNextCellValue(GetResultGrid().CurrentCell))
        End If
        ' Runs for every key, including unmatched ones, so the grid cell always receives the
        ' editor's current value after a key press.
        GetResultGrid().Item(GetResultGrid().CurrentRowIndex, GetResultGrid().CurrentCell.ColumnNumber) = CallByName(sender, StringResources.a(-439593890), CallType.Get)
    End Sub

    Private Sub OnFlagKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.I Then
            CallByName(sender, StringResources.a(-439594796), CallType.Let, StringResources.a(-439607304))
        End If
        If e.KeyCode = Keys.N Then
            CallByName(sender, StringResources.a(-439594796), CallType.Let, StringResources.a(-439577469))
        End If
        If e.KeyCode = Keys.Space Then
            CallByName(sender, StringResources.a(-439594796), CallType.Let, Me.GetNextFlagValue(GetResultGrid().CurrentCell))
        End If
        ' As in OnCellKeyDown, any key press copies the editor's value into the current grid cell.
        GetResultGrid().Item(GetResultGrid().CurrentRowIndex, GetResultGrid().CurrentCell.ColumnNumber) = CallByName(sender, StringResources.a(-439593890), CallType.Get)
    End Sub

    ''' <summary>
    ''' Invokes a named method on the editor by late binding whenever either read-only editor loses
    ''' focus.
    ''' </summary>
    Private Sub OnEditorLeave(ByVal sender As Object, ByVal e As EventArgs)
        CallByName(sender, StringResources.a(-439575257), CallType.Method)
    End Sub
#End Region

#Region "funciones de validacion "
    ''' <summary>
    ''' Checks every row whose flag equals the include value. Each name is trimmed, spaces become
    ''' underscores, and the result is written back to the grid. Empty names, reserved names and
    ''' names that differ only in case are rejected. On any rejection the offending row becomes
    ''' current, a message is shown, and False is returned.
    ''' </summary>
    Private Function ValidateRows() As Boolean
        Dim i As Integer
        Dim nuevo As String = String.Empty
        Dim filasNuevo As String = String.Empty
        Dim varTag As String = String.Empty
        Dim encontrado As Integer = 0
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The count comes by late binding from the grid's DataSource, which PopulateGrid set
            ' to the mapping table's DataView.
            Dim totrows As Integer = CInt(GetResultGrid().DataSource.Count)
            For i = 1 To totrows
                If CStr(GetResultGrid().Item(i - 1, 1)) = StringResources.a(-439607304) Then
                    encontrado += 1
                    varTag = GetResultGrid().Item(i - 1, 2).ToString.Trim
                    ' For example, "Total ventas " becomes "Total_ventas". Only space characters
                    ' are replaced.
                    varTag = varTag.Replace(" "c, "_"c)
                    GetResultGrid().Item(i - 1, 2) = varTag
                    If varTag.Trim.Length = 0 Then
                        GetResultGrid().CurrentRowIndex = i - 1
                        MessageBox.Show("No se especificó el nombre de la(s) columna(s) que va a incluir", _
                                    "Advertencia")
                        Return False
                    Else
                        If ModFunciones.isReservedName(varTag.Trim) Then
                            GetResultGrid().CurrentRowIndex = i - 1
                            MessageBox.Show("El nombre '" & varTag.Trim & "' esta reservado para el sistema, cambielo e intente de nuevo", _
                        "Advertencia")
                            Return False
                        End If
                    End If
                    ' Names and their row indexes build up as two parallel comma-terminated lists,
                    ' for example "Id,ID," and "0,2,". The duplicate check relies on this.
                    nuevo = nuevo + varTag.Trim + ","
                    filasNuevo = filasNuevo + CStr(i - 1) + ","
                End If

            Next
            If encontrado < 1 Then
                MessageBox.Show("No hay columnas a incluir", _
                                    "Advertencia")
                Return False
            Else
                ' Split leaves an empty last element, so Length is the name count plus one, and
                ' the 1-based loops compare every pair of real names once. With "Id,ID,", x = 1
                ' and j = 2 compare "ID" with "ID", so row 0 becomes current and is reported.
                Dim arreglo() As String = nuevo.Split(","c)
                Dim x, j As Integer
                For x = 1 To arreglo.Length - 1
                    For j = x + 1 To arreglo.Length - 1
                        If arreglo(x - 1).ToUpper = arreglo(j - 1).ToUpper Then
                            GetResultGrid().CurrentRowIndex = CInt(filasNuevo.Split(","c)(x - 1))
                            MessageBox.Show("El nombre '" & arreglo(x - 1) & "' esta duplicado, cambielo e intente de nuevo", _
                        "Advertencia")
                            Return False
                        End If
                    Next
                Next
                'valido que se haya seleccionado una
                Dim seleccion As Boolean = False
                ' If no source-grid row is selected, or _autoSelectAll is 0, every source row is
                ' selected. With _autoSelectAll at 0, any partial selection is therefore widened
                ' to all rows.
                For x = 1 To CInt(GetSourceGrid().DataSource.Count)
                    If GetSourceGrid().IsSelected(x - 1) Then
                        seleccion = True
                        Exit For
                    End If
                Next
                If Not seleccion Or Me._autoSelectAll = 0 Then
                    For x = 1 To CInt(GetSourceGrid().DataSource.Count)
                        GetSourceGrid().Select(x - 1)
                    Next
                End If
            End If
            Return True


        Catch ex As Exception
            ' Any exception during validation is reported and counts as a failed validation.
            MessageBox.Show("Hubo un error al validar los datos a guardar en la Base de Datos " & ex.Message)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

#End Region

#End Region

End Class
