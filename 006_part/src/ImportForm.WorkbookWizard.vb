' Drives a multi-panel spreadsheet import wizard. A path picked or typed into text box slot 30 is
' checked, LoadWorkbook reads the file into a DataSet and lists its sheet names, and BindGridTable
' turns the chosen sheet's columns into an editable mapping grid with one row per source column.
' Each stage enables one panel and brings it to the front while disabling the others, so only one
' stage accepts input at a time. Stages share state through form fields: _dataSet holds the loaded
' tables, and _isConfigLoaded with _importConfig supplies saved settings that preselect the sheet
' and prefill the grid and text boxes. _gridColumns keeps the grid's column styles, which the edit
' and key handlers write back through.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports System.IO

Partial Public NotInheritable Class ImportForm
    Inherits System.Windows.Forms.Form

#Region "Miembros de clase"

#End Region

#Region "Eventos de formulario"

    ''' <summary>
    ''' An empty path is rejected first. The wizard moves on to panel slot 17 only when
    ''' TryGetFileLength succeeds for text box slot 30 and IsExcelFile accepts the trimmed text. If
    ''' TryGetFileLength returns False, the method ends without a message and the panels stay as
    ''' they were.
    ''' </summary>
    Private Sub OnValidateClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If GetTextBoxSlot30().Text.Trim.Length = 0 Then
            MessageBox.Show("ERROR: No ha especificado el nombre de la hoja a buscar, verifique.") : Exit Sub
        End If

        Dim k As Long
        If SheetUtilities.TryGetFileLength(GetTextBoxSlot30(), k) Then
            If Not SheetUtilities.IsExcelFile(GetTextBoxSlot30().Text.Trim) Then
                MessageBox.Show("ERROR: El valor especificado no corresponde a un Nro. de hoja válido, Verifique.") : Exit Sub
            End If

            ' Panel slot 17 is brought forward and the other four panels are disabled; its own
            ' Enabled state is not changed here.
            GetPanelSlot17().BringToFront()

            GetHeaderPanel().Enabled = False
            GetListPanel().Enabled = False
            GetFilterPanel().Enabled = False
            GetPreviewPanel().Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds the mapping grid from _dataSet for the sheet selected in the list box. The panels
    ''' switch to the filter stage only when BindGridTable returns True; a failed bind has already
    ''' shown its own error and leaves the current panel active.
    ''' </summary>
    Private Sub OnLoadClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.BindGridTable(_dataSet) Then
            Me.GetDataGridSlot4().Focus()

            GetFilterPanel().Enabled = True
            GetFilterPanel().BringToFront()

            GetHeaderPanel().Enabled = False
            GetListPanel().Enabled = False
            GetPanelSlot17().Enabled = False
            GetPreviewPanel().Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs only when ValidateFieldNames passes. With a saved configuration, the book name comes
    ''' from _importConfig and its box and label are disabled. The primary radio then clears the
    ''' text boxes for a title import; otherwise the input group is locked and five boxes are
    ''' refilled from saved fields. Without a configuration, the name box is emptied and unlocked.
    ''' </summary>
    Private Sub OnEditClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.ValidateFieldNames() Then
            If Me._isConfigLoaded Then
                Me.GetTextBoxSlot13().Text = _importConfig.BookName
                GetTextBoxSlot13().Enabled = False
                GetNameLabel().Enabled = False

                If Me.GetPrimaryRadio().Checked Then
                    Me.GetInputGroup().Text = "Importar Todos los Títulos Disponibles"
                    Me.GetInputGroup().Enabled = True
                    Me.GetTextBoxSlot13().Text = String.Empty
                    Me.GetTextBoxSlot39().Text = String.Empty
                    Me.GetTextBoxSlot38().Text = String.Empty
                    Me.GetTextBoxSlot37().Text = String.Empty
                    Me.GetTextBoxSlot36().Text = String.Empty
                    Me.GetTextBoxSlot35().Text = String.Empty
                Else
                    Me.GetInputGroup().Text = "Importar Todos los Capítulos Disponibles"
                    Me.GetInputGroup().Enabled = False
                    Me.GetTextBoxSlot39().Text = Me._firstPartialName
                    Me.GetTextBoxSlot38().Text = Me._savedValue2
                    Me.GetTextBoxSlot37().Text = Me._savedValue3
                    Me.GetTextBoxSlot36().Text = Me._connectionString
                    Me.GetTextBoxSlot35().Text = Me._delimiter
                End If
            Else
                Me.GetInputGroup().Text = "Importar Todos los Títulos Disponibles"
                Me.GetInputGroup().Enabled = True
                Me.GetTextBoxSlot13().Text = String.Empty
                GetTextBoxSlot13().Enabled = True
                GetNameLabel().Enabled = True
            End If

            ' Whichever branch ran, the preview panel ends up as the only enabled panel, and focus
            ' goes to the name box.
            GetPreviewPanel().Enabled = True
            GetTextBoxSlot13().Focus()
            GetPreviewPanel().BringToFront()

            GetHeaderPanel().Enabled = False
            GetListPanel().Enabled = False
            GetPanelSlot17().Enabled = False
            GetFilterPanel().Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens a file dialog and copies the chosen path into text box slot 30. An empty result only
    ''' returns focus to the box and leaves its text untouched. The path is assigned before the
    ''' length check, so a path longer than MaxLength stays in the box and only triggers the range
    ''' alert.
    ''' </summary>
    Private Sub OnTextEntered(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.KeyDown
        Dim BuffKey As String = SheetUtilities.ShowOpenFileDialog(String.Empty, String.Empty)
        Dim LenKey As Integer = BuffKey.Length

        If LenKey = 0 Then
            GetTextBoxSlot30().Focus() : Exit Sub
        Else
            GetTextBoxSlot30().Text = BuffKey
            ' For example, with a MaxLength of 100, a 120-character path skips the Excel check and
            ' shows the alert, while an 80-character path is checked and cleared again if
            ' IsExcelFile rejects it.
            If GetTextBoxSlot30().MaxLength >= LenKey Then
                If Not SheetUtilities.IsExcelFile(GetTextBoxSlot30().Text.Trim) Then
                    GetTextBoxSlot30().Text = String.Empty
                    MessageBox.Show("ERROR: El Nro. de Hoja no corresponde a un valor Entero válido, verifique.") : Exit Sub
                End If
            Else
                MessageBox.Show("ERROR: El valor especificado no esta dentro del rango del campo.", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
            End If
        End If
    End Sub

#End Region


#Region "Metodos privados de clase"
    ''' <summary>
    ''' Fills the ByRef data set with the file's sheets and adds one list entry per sheet.
    ''' BindGridTable later reads source.Tables at the list's SelectedIndex, so list position and
    ''' table position must line up. For .xlsx files, SpreadsheetGear returns the workbook as tables
    ''' of formatted text. Any other extension is treated as a single sheet, read through
    ''' SheetUtilities.LoadSheet from the file's name and directory.
    ''' </summary>
    Private Sub LoadWorkbook(ByRef data As System.Data.DataSet, ByVal fileName As String)
        Dim TotalSheets As Integer ' TODOS LOS REGISTROS DEL ALCANCE
        Dim ExcelR As SpreadsheetGear.IWorkbook ' LIBRO DE EXCEL
        Dim ExcelS As SpreadsheetGear.ISheets ' HOJAS
        Dim o As Integer, z As Integer ' CONTADOR DE HOJAS
        Dim bImportSameSheet As Boolean = False

        ' Clearing first keeps sheet names from an earlier file out of the list, so list indexes
        ' start again at 0 for this file.
        Me.GetOptionsListBox().Items.Clear()

        Try
            '#Tk:Se establece el modo de cursor para controlar el indicador del mouse
            '    Efecto:Prepara el sistema visualmente para que el usuario visualice que esta procesando una
            '                  operación en el sistema.
            Me.Cursor = Cursors.WaitCursor

            ' The extension is upper-cased before comparing, so .xlsx and .XLSX take this branch,
            ' while .xls or any other extension goes to the single-table branch.
            If UCase(Path.GetExtension(fileName)) = ".XLSX" Then

                ExcelR = SpreadsheetGear.Factory.GetWorkbook(fileName)
                ExcelS = ExcelR.Sheets

                ' NoColumnHeaders keeps the first row as data instead of using it for column
                ' names, and NoColumnTypes leaves the columns untyped; BindGridTable renames the
                ' columns to letters anyway.
                data = ExcelR.GetDataSet(SpreadsheetGear.Data.GetDataFlags.NoColumnHeaders Or SpreadsheetGear.Data.GetDataFlags.NoColumnTypes Or SpreadsheetGear.Data.GetDataFlags.FormattedText)

                TotalSheets = ExcelS.Count

                ' VB sizes arrays by their upper bound, so this array has TotalSheets + 1 slots,
                ' indexed 0 to TotalSheets. Nothing else in this method writes to it.
                Me._columnIndexes = New Integer(TotalSheets) {}

                ' Sheets in the collection are 0-based, hence o - 1. With a loaded configuration,
                ' a sheet whose trimmed name equals WorkSheetName is selected and flagged, so the
                ' fallback below leaves it selected.
                For o = 1 To TotalSheets

                    Dim SheetName As String = ExcelS.Item(o - 1).Name.Trim
                    Dim idxList As Integer = Me.GetOptionsListBox().Items.Add(SheetName)

                    If Me._isConfigLoaded Then
                        If SheetName = Me._importConfig.WorkSheetName Then
                            Me.GetOptionsListBox().SelectedIndex = idxList
                            bImportSameSheet = True
                        End If
                    End If
                Next
            Else
                ' Non-.xlsx files count as exactly one sheet. The fixed label "Hoja de Trabajo" is
                ' also the name compared with a saved WorkSheetName, so such a configuration must
                ' store that same label to be preselected.
                TotalSheets = 1

                Dim idxList As Integer = Me.GetOptionsListBox().Items.Add("Hoja de Trabajo")
                If Me._isConfigLoaded Then
                    If ("Hoja de Trabajo") = Me._importConfig.WorkSheetName Then
                        Me.GetOptionsListBox().SelectedIndex = idxList
                        bImportSameSheet = True
                    End If
                End If

                ' A new DataSet replaces whatever the caller passed in. It holds only the table
                ' from LoadSheet, at index 0, matching the single list entry.
                data = New DataSet
                Dim LBookName As String = System.IO.Path.GetFileNameWithoutExtension(fileName)
                Dim LBookDir As String = System.IO.Path.GetDirectoryName(fileName)
                Dim DT As DataTable = SheetUtilities.LoadSheet(LBookName, LBookDir)
                data.Tables.Add(DT)

            End If

            ' Falls back to the first sheet when no configuration is loaded or the saved name was
            ' not found; a configuration match keeps its own selection. For example, with sheets
            ' A, B and C and a saved name of C, index 2 stays selected, while a saved name of D
            ' gives index 0. A workbook with no sheets leaves the list empty and unselected.
            If TotalSheets > 0 Then
                ' Debe de tener mínimo una hoja para habilitar el resto de los controles
                ' Verifica que si no esta en modo configuración, selecciona el primer elemento
                If Not Me._isConfigLoaded Then
                    Me.GetOptionsListBox().SelectedIndex = 0
                Else
                    ' Verifica que si esta en modo configuración y encontró un nombre de hoja correspondiente que no
                    ' seleccione el primer elemento
                    If Not bImportSameSheet Then Me.GetOptionsListBox().SelectedIndex = 0
                End If
            End If

            '#Tk:Se establece el modo de cursor para controlar el indicador del mouse
            '    Efecto:Prepara el sistema visualmente para que el usuario visualice que esta procesando una
            '                  operación en el sistema.
            Me.Cursor = Cursors.Default

        Catch r As Exception
            'Reporta el error
            MessageBox.Show("ERROR: Al tratar de buscar las hojas de trabajo que contiene el archivo. " & vbCrLf & vbCrLf & r.Message)
        Finally
            '#Tk:Se establece el modo de cursor para controlar el indicador del mouse
            '    Efecto:Prepara el sistema visualmente para que el usuario visualice que esta procesando una
            '                  operación en el sistema.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Renames the selected table's columns to letters and shows it raw in grid slot 3. It then
    ''' builds a second table, Attributes_Configuration, with one row per source column for grid
    ''' slot 4, where the user sets the import flag, attribute name and column role. It returns True
    ''' on success; any exception is reported and yields False, which OnLoadClick uses to decide
    ''' whether to advance.
    ''' </summary>
    Private Function BindGridTable(ByRef source As DataSet) As Boolean
        Dim c As Integer, j As Integer
        Dim dtData As New DataTable
        Dim DtView As New DataTable
        Dim ColumnHDR As DataColumn
        Dim RowHDR As DataRow
        Dim grdStyle As DataGridTableStyle
        Dim dif As Integer

        Try
            ' With no selection the index is -1, and Tables(-1) throws, so the method lands in the
            ' Catch and returns False.
            j = GetOptionsListBox().SelectedIndex

            '#Tk:Se establece el modo de cursor para controlar el indicador del mouse
            '    Efecto:Prepara el sistema visualmente para que el usuario visualice que esta procesando una
            '                  operación en el sistema.
            Me.Cursor = Cursors.WaitCursor

            ' The table is taken from the caller's DataSet and renamed in place, so the letter
            ' names stay on it after this method returns.
            dtData = source.Tables(j)
            dif = dtData.Columns.Count
            ' ColumnLetters is called 1-based while Columns is indexed 0-based. For example, the
            ' third column (i = 3, index 2) gets ColumnLetters(3) as its name.
            For i = 1 To dif
                dtData.Columns(i - 1).ColumnName = SheetUtilities.ColumnLetters(i)
            Next
            GetDataGridSlot3().DataSource = dtData.DefaultView

            ' Five string columns are added in a fixed order. The style loop further down picks
            ' them by position 0 to 4, so adding or reordering a column here must be matched
            ' there.
            ColumnHDR = New DataColumn("Selector")
            With ColumnHDR
                .DataType = Type.GetType("System.String")
                .ReadOnly = True
            End With
            DtView.Columns.Add(ColumnHDR)

            ColumnHDR = New DataColumn("Import")
            With ColumnHDR
                .DataType = Type.GetType("System.String")
                .ReadOnly = False
            End With
            DtView.Columns.Add(ColumnHDR)

            ColumnHDR = New DataColumn("Atributo")
            With ColumnHDR
                .DataType = Type.GetType("System.String")
                .ReadOnly = False
            End With
            DtView.Columns.Add(ColumnHDR)

            ColumnHDR = New DataColumn("Columna")
            With ColumnHDR
                .DataType = Type.GetType("System.String")
                .ReadOnly = False
            End With
            DtView.Columns.Add(ColumnHDR)

            ColumnHDR = New DataColumn("Nombre")
            With ColumnHDR
                .DataType = Type.GetType("System.String")
                .ReadOnly = False
            End With
            DtView.Columns.Add(ColumnHDR)
            DtView.TableName = "Attributes_Configuration"

            dif = dtData.Columns.Count

            ' Each source column gets defaults: Selector and Atributo both hold the letter name
            ' from the renaming above, the role is eBC_AttValue, the flag is Import and Nombre is
            ' empty.
            For i = 1 To dif
                RowHDR = DtView.NewRow
                RowHDR("Selector") = SheetUtilities.ColumnLetters(i)
                RowHDR("Atributo") = dtData.Columns(i - 1).ColumnName.Trim
                RowHDR("Columna") = "eBC_AttValue"
                RowHDR("Import") = "Import"
                RowHDR("Nombre") = String.Empty
                DtView.Rows.Add(RowHDR)
            Next

            ' Saved settings overwrite the defaults position by position. Entries beyond the
            ' sheet's column count are skipped, and columns beyond the saved arrays keep their
            ' defaults; for example, 3 saved entries on a 5-column sheet update rows 0 to 2 only.
            ' ColumnName and ColumnType are read with the same index, so they must be at least as
            ' long as IncludeColumn.
            If Me._isConfigLoaded Then

                Dim itm As Integer = Me._importConfig.IncludeColumn.Length
                For i = 1 To itm
                    If i <= dtData.Columns.Count Then
                        RowHDR = DtView.Rows(i - 1)
                        ' Only the exact value "S" marks a column as Import; any other value,
                        ' including lowercase "s", gives Not Import.
                        If Me._importConfig.IncludeColumn(i - 1) = "S" Then
                            RowHDR("Import") = "Import"
                        Else
                            RowHDR("Import") = "Not Import"
                        End If
                        RowHDR("Atributo") = Me._importConfig.ColumnName(i - 1)
                        Dim colType As String = Me._importConfig.ColumnType(i - 1)
                        ' A saved type outside the four known roles matches no Case, so the row
                        ' keeps its default eBC_AttValue.
                        Select Case colType
                            Case "eBC_AttType"
                                RowHDR("Columna") = "eBC_AttType"
                            Case "eBC_AttValue"
                                RowHDR("Columna") = "eBC_AttValue"
                            Case "Column_Value"
                                RowHDR("Columna") = "Column_Value"
                            Case "eDOC_AttVal"
                                RowHDR("Columna") = "eDOC_AttVal"
                        End Select
                    End If
                Next

            End If

            ' The view lets the user edit existing rows but never add or remove them, keeping
            ' exactly one row per source column.
            With DtView
                .DefaultView.AllowNew = False
                .DefaultView.AllowDelete = False
            End With

            Me.GetDataGridSlot4().AllowSorting = False

            ' The style's MappingName must equal the bound table's name for the DataGrid to apply
            ' these column styles to the view.
            grdStyle = New DataGridTableStyle
            grdStyle.GridColumnStyles.Clear()

            With grdStyle
                .MappingName = DtView.TableName.Trim
                .AllowSorting = False
            End With

            Me.GetDataGridSlot4().TableStyles.Clear()
            Me.GetDataGridSlot4().TableStyles.Add(grdStyle)

            If Not Me._isConfigLoaded Then Me.GetMappingGroup().Enabled = True

            grdStyle.GridColumnStyles.Clear()

            ' Sized by upper bound, so it has Columns.Count + 1 entries, and the last one is never
            ' filled. The edit handlers index it by the current grid column number, which lines up
            ' because styles are added in the same order as these positions.
            Me._gridColumns = New DataGridTextBoxColumn(DtView.Columns.Count) {}

            ' Selector, Import, Columna and Nombre are read-only to typing, and only Atributo can
            ' be typed freely, up to 50 characters. Import and Columna also get their own context
            ' menus.
            For i = 0 To DtView.Columns.Count - 1
                If i = 0 Then
                    Me._gridColumns(i) = New DataGridTextBoxColumn
                    Me._gridColumns(i).HeaderText = DtView.Columns.Item(i).ColumnName
                    Me._gridColumns(i).MappingName = DtView.Columns.Item(i).ColumnName
                    Me._gridColumns(i).NullText = String.Empty
                    Me._gridColumns(i).ReadOnly = True
                    Me._gridColumns(i).Width = 70
                    Me._gridColumns(i).TextBox.MaxLength = 4
                    grdStyle.GridColumnStyles.Add(Me._gridColumns(i))
                End If
                If i = 1 Then
                    Me._gridColumns(i) = New DataGridTextBoxColumn
                    Me._gridColumns(i).HeaderText = DtView.Columns.Item(i).ColumnName
                    Me._gridColumns(i).MappingName = DtView.Columns.Item(i).ColumnName
                    Me._gridColumns(i).NullText = String.Empty
                    Me._gridColumns(i).ReadOnly = True
                    Me._gridColumns(i).Width = 100
                    Me._gridColumns(i).TextBox.MaxLength = 20
                    Me._gridColumns(i).TextBox.ContextMenu = Me.GetContextMenuSlot10()
                    grdStyle.GridColumnStyles.Add(Me._gridColumns(i))
                End If
                If i = 2 Then
                    Me._gridColumns(i) = New DataGridTextBoxColumn
                    Me._gridColumns(i).HeaderText = DtView.Columns.Item(i).ColumnName
                    Me._gridColumns(i).MappingName = DtView.Columns.Item(i).ColumnName
                    Me._gridColumns(i).NullText = String.Empty
                    Me._gridColumns(i).Width = 200
                    Me._gridColumns(i).TextBox.MaxLength = 50
                    grdStyle.GridColumnStyles.Add(Me._gridColumns(i))
                End If
                If i = 3 Then
                    Me._gridColumns(i) = New DataGridTextBoxColumn
                    Me._gridColumns(i).HeaderText = DtView.Columns.Item(i).ColumnName
                    Me._gridColumns(i).MappingName = DtView.Columns.Item(i).ColumnName
                    Me._gridColumns(i).NullText = String.Empty
                    Me._gridColumns(i).ReadOnly = True
                    Me._gridColumns(i).Width = 100
                    Me._gridColumns(i).TextBox.MaxLength = 20
                    Me._gridColumns(i).TextBox.ContextMenu = Me.GetContextMenuSlot5()
                    grdStyle.GridColumnStyles.Add(Me._gridColumns(i))
                End If
                If i = 4 Then
                    Me._gridColumns(i) = New DataGridTextBoxColumn
                    Me._gridColumns(i).HeaderText = DtView.Columns.Item(i).ColumnName
                    Me._gridColumns(i).MappingName = DtView.Columns.Item(i).ColumnName
                    Me._gridColumns(i).NullText = String.Empty
                    Me._gridColumns(i).ReadOnly = True
                    Me._gridColumns(i).Width = 100
                    Me._gridColumns(i).TextBox.MaxLength = 20
                    grdStyle.GridColumnStyles.Add(Me._gridColumns(i))
                End If
            Next

            ' Binding comes last, so the table style added above is already registered when the
            ' view is displayed.
            Me.GetDataGridSlot4().DataSource = DtView.DefaultView

            '#Tk:Se establece el modo de cursor para controlar el indicador del mouse
            '    Efecto:Prepara el sistema visualmente para que el usuario visualice que esta procesando una operación en el sistema.
            Me.Cursor = Cursors.Default

            'Si la transacción de búsqueda ha sido exitosa:
            Return True

        Catch r As Exception
            'Reporta el error
            Call MessageBox.Show("ERROR: Al tratar de importar el archivo. " & vbCrLf & vbCrLf & r.Message)
            Return False
        Finally
            '#Tk:Se establece el modo de cursor para controlar el indicador del mouse
            '    Efecto:Prepara el sistema visualmente para que el usuario visualice que esta procesando una operación en el sistema.
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' On success, the wizard opens at panel slot 17 with the other four panels disabled, and
    ''' ToggleTemplateMode runs last.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetValueBox().Tag = String.Empty : GetNameBox().Tag = String.Empty

        ' Obtiene el No. de libro configurado
        Me._bookId = CLS_CONFIGIMPORTEXCEL.getBookId()

        ' Without a configured book the form closes itself and skips the panel setup.
        If Me._bookId <= 0 Then
            ' Close does not stop this handler, so Exit Sub is what prevents the panel setup below
            ' from running on a form that is closing.
            MessageBox.Show("ERROR: No se encontró una configuración para el archivo apuntado." & vbCrLf & vbCrLf & "Ingrese en el menú Administración >> Importar Atributos XLS.", "Alerta")

            MyBase.Close() : Exit Sub
        End If

        GetHeaderPanel().Enabled = False
        GetListPanel().Enabled = False
        GetFilterPanel().Enabled = False
        GetPreviewPanel().Enabled = False

        GetPanelSlot17().Enabled = True
        GetPanelSlot17().BringToFront()

        Call ToggleTemplateMode()
    End Sub

    ''' <summary>
    ''' Returns the wizard to its first stage, panel slot 17, with every other panel disabled.
    ''' </summary>
    Private Sub OnStartClick(ByVal sender As Object, ByVal e As System.EventArgs)
        GetHeaderPanel().Enabled = False : GetListPanel().Enabled = False : GetFilterPanel().Enabled = False : GetPreviewPanel().Enabled = False

        GetPanelSlot17().Enabled = True : GetPanelSlot17().BringToFront()
    End Sub

    ''' <summary>
    ''' Moves to the sheet list and puts focus on the list box, so the keyboard picks a sheet right
    ''' away.
    ''' </summary>
    Private Sub OnSelectClick(ByVal sender As Object, ByVal e As System.EventArgs)
        GetListPanel().Enabled = True : GetOptionsListBox().Focus() : GetListPanel().BringToFront()

        GetHeaderPanel().Enabled = False : GetFilterPanel().Enabled = False : GetPreviewPanel().Enabled = False : GetPanelSlot17().Enabled = False
    End Sub

#End Region


#Region "Handle All KeyPress Events"

    ''' <summary>
    ''' Reads the value at the grid's current row and column and returns the next role in a loop:
    ''' eBC_AttType, eBC_AttValue, Column_Value, eDOC_AttVal, then back to eBC_AttType. Any other
    ''' text, including an empty cell, starts the loop at eBC_AttType.
    ''' </summary>
    Private Function NextStatus(ByVal cell As DataGridCell) As String
        Dim grd As DataGrid = Me.GetDataGridSlot4()
        Dim i As Integer = Me.GetDataGridSlot4().CurrentRowIndex
        Dim cel As DataGridCell = Me.GetDataGridSlot4().CurrentCell

        Dim v As String = grd.Item(i, cel.ColumnNumber).ToString
        Dim r As String

        Select Case v
            Case "eBC_AttValue"
                r = "Column_Value"
            Case "Column_Value"
                r = "eDOC_AttVal"
            Case "eBC_AttType"
                r = "eBC_AttValue"
            Case "eDOC_AttVal"
                r = "eBC_AttType"
            Case Else
                r = "eBC_AttType"
        End Select

        Return r
    End Function

    ''' <summary>
    ''' Toggles between Import and Not Import for the grid's current cell. Anything else yields an
    ''' empty string; for example, a blank cell stays blank after Space.
    ''' </summary>
    Private Function NextFlag(ByVal cell As DataGridCell) As String
        Dim grd As DataGrid = Me.GetDataGridSlot4()
        Dim i As Integer = Me.GetDataGridSlot4().CurrentRowIndex
        Dim cel As DataGridCell = Me.GetDataGridSlot4().CurrentCell

        Dim v As String = grd.Item(i, cel.ColumnNumber).ToString
        Dim r As String

        Select Case v
            Case "Import"
                r = "Not Import"
            Case "Not Import"
                r = "Import"
            Case Else
                r = String.Empty
        End Select

        Return r
    End Function

    ''' <summary>
    ''' Writes the sender's text into the current grid cell and mirrors it into that column's style
    ''' text box, so the editor and the stored value agree. sender is typed Object, so .Text is
    ''' resolved at run time, which needs Option Strict Off.
    ''' </summary>
    Private Sub OnCellEdited(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim grd As DataGrid = Me.GetDataGridSlot4()
        Dim i As Integer = Me.GetDataGridSlot4().CurrentRowIndex
        Dim cel As DataGridCell = Me.GetDataGridSlot4().CurrentCell
        grd.Item(i, cel.ColumnNumber) = sender.Text
        _gridColumns(Me.GetDataGridSlot4().CurrentCell.ColumnNumber).TextBox.Text = sender.Text
    End Sub

    ''' <summary>
    ''' Does the same write-through as OnCellEdited; both need to change together if the way cells
    ''' are stored changes.
    ''' </summary>
    Private Sub OnCellUpdated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim grd As DataGrid = Me.GetDataGridSlot4()
        Dim i As Integer = Me.GetDataGridSlot4().CurrentRowIndex
        Dim cel As DataGridCell = Me.GetDataGridSlot4().CurrentCell
        grd.Item(i, cel.ColumnNumber) = sender.Text
        _gridColumns(Me.GetDataGridSlot4().CurrentCell.ColumnNumber).TextBox.Text = sender.Text
    End Sub

    ''' <summary>
    ''' Keys set a role directly: C gives Column_Value, F gives eDOC_AttVal, N gives eBC_AttType and
    ''' T gives eBC_AttValue. Space moves to the next role from NextStatus. The cell is written
    ''' after every key, so any other key stores the text box's current text unchanged.
    ''' </summary>
    Private Sub OnStatusKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.C Then sender.Text = "Column_Value"
        If e.KeyCode = Keys.F Then sender.Text = "eDOC_AttVal"
        If e.KeyCode = Keys.N Then sender.Text = "eBC_AttType"
        If e.KeyCode = Keys.T Then sender.Text = "eBC_AttValue"
        If e.KeyCode = Keys.Space Then sender.Text = Me.NextStatus(Me.GetDataGridSlot4().CurrentCell)
        Me.GetDataGridSlot4().Item(Me.GetDataGridSlot4().CurrentRowIndex, Me.GetDataGridSlot4().CurrentCell.ColumnNumber) = sender.Text
    End Sub

    Private Sub OnFlagKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.I Then sender.Text = "Import"
        If e.KeyCode = Keys.N Then sender.Text = "Not Import"
        If e.KeyCode = Keys.Space Then sender.Text = Me.NextFlag(Me.GetDataGridSlot4().CurrentCell)
        Me.GetDataGridSlot4().Item(Me.GetDataGridSlot4().CurrentRowIndex, Me.GetDataGridSlot4().CurrentCell.ColumnNumber) = sender.Text
    End Sub

    ''' <summary>
    ''' Selects all of the sender's text so that the next keystroke replaces it rather than
    ''' appending. The sender is late-bound through Object.
    ''' </summary>
    Private Sub OnRefresh(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txt As Object = sender
        txt.SelectAll()
    End Sub

#End Region

End Class
