Imports System.IO
Imports SpreadsheetGear
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess

Partial Public NotInheritable Class ExcelImportForm2
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    ''' <summary>
    ''' Holds each sheet of the chosen workbook as one DataTable per sheet, in sheet order.
    ''' popularLista replaces it through its ByRef argument, and preparaDatagridExcel indexes it by
    ''' the SheetListBox selection, so list order and table order must stay aligned.
    ''' </summary>
    Private objDs As DataSet
    ''' <summary>
    ''' popularLista re-dimensions this to upper bound sheetCount, which gives one slot per sheet
    ''' plus one more.
    ''' </summary>
    Private TextID() As Integer
    ''' <summary>
    ''' Column styles of the mapping grid, indexed by grid column number. The menu handlers use
    ''' CurrentCell.ColumnNumber to reach the edit box of the cell being changed, so this array must
    ''' be rebuilt whenever the grid's table style is rebuilt.
    ''' </summary>
    Private dgtsTextStyle() As DataGridTextBoxColumn
    ''' <summary>
    ''' Guards ExcelImportForm2_Activated so that its startup check runs on the first activation
    ''' only.
    ''' </summary>
    Private firtTime As Boolean = True
    ''' <summary>
    ''' Saved import configuration. ValidaArchivo replaces it when an existing template is chosen.
    ''' popularLista and preparaDatagridExcel read its sheet name and column settings.
    ''' Almacena_CNF_Excel overwrites its fields and saves it after an import.
    ''' </summary>
    Private MyConf As New LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_EXCEL_IMPORT_CNF
    Private confLoaded As CLS_EXCEL_IMPORT_LIST
    ''' <summary>
    ''' Starts True. ValidaArchivo sets it to False on the NewFileRadio path and to True on the
    ''' existing-template path. It decides whether saved settings prefill the mapping grid, whether
    ''' the book name stays editable and whether Almacena_Excel_En_BD inserts a new template.
    ''' </summary>
    Private myLibroNuevo As Boolean = True
    Private VardeVal() As String
    ''' <summary>
    ''' Assigned only in popularMuestraHoja, from a sheet read with its first row used as column
    ''' names.
    ''' </summary>
    Private dtDatos As New DataTable
    ''' <summary>
    ''' Set by BuscaPlantilla from the chosen lookup row, then passed to the configuration
    ''' constructor in ValidaArchivo.
    ''' </summary>
    Private bookC As Integer
    ''' <summary>
    ''' Tested by DataPreviewGrid_GotFocus for its status message and by the select-all step in
    ''' ValidaColumnas.
    ''' </summary>
    Private lastImport As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Applies three checks in order: the path is non-blank, SheetUtilities can read a length for
    ''' it, and it is an Excel file. A failed length read leaves this method without a message of
    ''' its own.
    ''' </summary>
    Private Sub ButtonEdit1_Validating(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim val As Long

        If FilePathTextBox.Text.Trim.Length = 0 Then
            MessageBox.Show(StringResources.a(-439551921))
            Exit Sub
        End If

        If Not SheetUtilities.TryGetFileLength(FilePathTextBox, val) Then
            Exit Sub
        End If
        If Not SheetUtilities.IsExcelFile(FilePathTextBox.Text.Trim) Then
            MessageBox.Show(StringResources.a(-439551860))
        End If

    End Sub

    ''' <summary>
    ''' Does the same sheet-to-mapping step as SheetSelectionPage_PageValidating. Exceptions from
    ''' preparaDatagridExcel are not caught here, so they propagate to whoever raised the click.
    ''' </summary>
    Private Sub WizardPage3_AcceptButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If preparaDatagridExcel(objDs) Then
            Me.ColumnMappingGrid.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Does the same step as ColumnMappingPage_PageValidating, but without the catch. After
    ''' ValidaColumnas succeeds, a saved template fixes the book name to MyConf.BookName and locks
    ''' the box, while a new file leaves the name editable.
    ''' </summary>
    Private Sub WizardPage5_AcceptButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If ValidaColumnas() Then
            If myLibroNuevo Then
                BookNameTextBox.Text = MyConf.BookName
                BookNameTextBox.Enabled = False
                ColumnNameLabel.Enabled = False
            Else
                ColumnNameLabel.Enabled = True
                BookNameTextBox.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exceptions from ValidaArchivo are not caught here, unlike in BookNamePage_PageValidating.
    ''' </summary>
    Private Sub WelcomeWizardPage1_AcceptButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ValidaArchivo()
    End Sub

    ''' <summary>
    ''' Runs the final import only after the book name passes ValidaNombreLibro. Exceptions from
    ''' either call propagate.
    ''' </summary>
    Private Sub WizardPage6_AcceptButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If ValidaNombreLibro() Then
            Almacena_Excel_En_BD()
        End If
    End Sub

    ''' <summary>
    ''' The chosen path is written to the box before it is checked.
    ''' </summary>
    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Dim length As Integer
        Dim ruta As String = SheetUtilities.ShowOpenFileDialog(String.Empty, String.Empty)
        length = ruta.Length
        If length = 0 Then
            FilePathTextBox.Focus()
            Exit Sub
        End If

        FilePathTextBox.Text = ruta

        ' If the path fits within MaxLength but is not an Excel file, the box is cleared and a
        ' message is shown. A path longer than MaxLength only produces an informational message.
        If FilePathTextBox.MaxLength >= length Then
            If Not SheetUtilities.IsExcelFile(FilePathTextBox.Text.Trim) Then
                FilePathTextBox.Text = String.Empty
                MessageBox.Show(StringResources.a(-439574699))
                Exit Sub
            End If
        Else
            MessageBox.Show(StringResources.a(-439574628), StringResources.a(-439599417), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

#Region " Activate 100% "

    ''' <summary>
    ''' Tag starts as an empty string. BuscaPlantilla later stores the chosen template id there, and
    ''' ValidaArchivo converts it with CInt for the configuration constructor.
    ''' </summary>
    Private Sub ExcelImportForm2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormNameBarStaticItem.Caption = Me.Name
        TemplateNameTextBox.Tag = String.Empty
        CLS_CONFIGIMPORTEXCEL.getBookId()
    End Sub

    ''' <summary>
    ''' Shared by the four type menu items. It copies the sender's property named by resource
    ''' -439593890 into the current grid cell and into that column's edit box. Because the type
    ''' column is read-only, menus and keys are the only way its value changes.
    ''' </summary>
    Private Sub TypeMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyMenuItem.Click, FindMenuItem.Click, NewMenuItem.Click, TextMenuItem.Click
        ColumnMappingGrid.Item(ColumnMappingGrid.CurrentRowIndex, ColumnMappingGrid.CurrentCell.ColumnNumber) = CallByName(sender, StringResources.a(-439593890), CallType.Get)

        dgtsTextStyle(ColumnMappingGrid.CurrentCell.ColumnNumber).TextBox.Text = CStr(CallByName(sender, StringResources.a(-439593890), CallType.Get))
    End Sub

    ''' <summary>
    ''' Same pattern as TypeMenuItem_Click, for the two include menu items and the include column.
    ''' </summary>
    Private Sub IncludeMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InvertMenuItem.Click, ClearCellMenuItem.Click
        ColumnMappingGrid.Item(ColumnMappingGrid.CurrentRowIndex, ColumnMappingGrid.CurrentCell.ColumnNumber) = CallByName(sender, StringResources.a(-439593890), CallType.Get)

        dgtsTextStyle(ColumnMappingGrid.CurrentCell.ColumnNumber).TextBox.Text = CStr(CallByName(sender, StringResources.a(-439593890), CallType.Get))
    End Sub

    ''' <summary>
    ''' KeyDown handler for the type column's edit box, attached in preparaDatagridExcel. Each
    ''' letter key writes one fixed type value through the property named by resource -439594796,
    ''' and Space advances through NextColumnType. The box's value is then pushed into the grid
    ''' cell, so even an unmapped key rewrites the cell with the box's current content.
    ''' </summary>
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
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
            ' The Space key asks NextColumnType for the next value in the cycle, based on what the
            ' grid cell holds now.
            CallByName(sender, StringResources.a(-439594796), CallType.Let, NextColumnType(ColumnMappingGrid.CurrentCell))
        End If

        ColumnMappingGrid.Item(ColumnMappingGrid.CurrentRowIndex, ColumnMappingGrid.CurrentCell.ColumnNumber) = CallByName(sender, StringResources.a(-439593890), CallType.Get)
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.I Then
            CallByName(sender, StringResources.a(-439594796), CallType.Let, StringResources.a(-439607304))
        End If
        If e.KeyCode = Keys.N Then
            CallByName(sender, StringResources.a(-439594796), CallType.Let, StringResources.a(-439577469))
        End If
        If e.KeyCode = Keys.Space Then
            CallByName(sender, StringResources.a(-439594796), CallType.Let, ToggleInclude(ColumnMappingGrid.CurrentCell))
        End If

        ColumnMappingGrid.Item(ColumnMappingGrid.CurrentRowIndex, ColumnMappingGrid.CurrentCell.ColumnNumber) = CallByName(sender, StringResources.a(-439593890), CallType.Get)
    End Sub

    ''' <summary>
    ''' When either edit box loses focus, the method named by resource -439575257 is invoked on it
    ''' late-bound.
    ''' </summary>
    Private Sub ColumnTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        CallByName(sender, StringResources.a(-439575257), CallType.Method)
    End Sub

    Private Sub ColumnMappingGrid_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColumnMappingGrid.GotFocus
        SetProgramMessage(StringResources.a(-439582150))
    End Sub

    ''' <summary>
    ''' The hint message is shown only when lastImport is 1; otherwise the status bar is cleared.
    ''' </summary>
    Private Sub DataPreviewGrid_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataPreviewGrid.GotFocus
        If lastImport = 1 Then
            SetProgramMessage(StringResources.a(-439582039))
        Else
            SetProgramMessage(String.Empty)
        End If
    End Sub

    Private Sub ColumnMappingGrid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColumnMappingGrid.LostFocus
        SetProgramMessage(String.Empty)
    End Sub

    Private Sub DataPreviewGrid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataPreviewGrid.LostFocus
        SetProgramMessage(String.Empty)
    End Sub

    ''' <summary>
    ''' F4 and double-click both reuse the browse handler, so all three paths apply the same Excel
    ''' check.
    ''' </summary>
    Private Sub FilePathTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FilePathTextBox.KeyUp
        If e.KeyCode = Keys.F4 Then
            BrowseButton_Click(sender, e)
        End If
    End Sub

    Private Sub FilePathTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilePathTextBox.GotFocus
        SetProgramMessage(StringResources.a(-439581703))
    End Sub

    Private Sub FilePathTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilePathTextBox.LostFocus
        SetProgramMessage(String.Empty)
    End Sub

    Private Sub BrowseButton_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseButton.GotFocus
        SetProgramMessage(String.Empty)
    End Sub

    Private Sub Button2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        SetProgramMessage(String.Empty)
    End Sub

#End Region

    ''' <summary>
    ''' Runs once per form instance. Creating an empty SpreadsheetGear workbook only tests whether
    ''' the library can make one; the workbook is not used afterwards. On failure the message is
    ''' shown and the form is disposed, and the Finally still resets the cursor.
    ''' </summary>
    Private Sub ExcelImportForm2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If firtTime Then

            firtTime = False

            Me.Cursor = Cursors.WaitCursor
            Try
                Dim ObjIabook As IWorkbook = SpreadsheetGear.Factory.GetWorkbook()

            Catch ex As Exception
                MessageBox.Show(StringResources.a(-439582672), StringResources.a(-439599417))
                Me.Dispose()
            Finally
                Me.Cursor = Cursors.Default
            End Try

            ' The path box is cleared on first activation, which also disables VerifyButton
            ' through FilePathTextBox_TextChanged.
            FilePathTextBox.Text = String.Empty
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Escape disposes the form directly, leaving the wizard without saving anything.
    ''' </summary>
    Private Sub ExcelImportForm2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub

    Private Sub SheetListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SheetListBox.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Double-clicking a sheet builds the mapping for that sheet, the same as moving forward from
    ''' the sheet page.
    ''' </summary>
    Private Sub SheetListBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SheetListBox.DoubleClick
        If preparaDatagridExcel(objDs) Then
            Me.ColumnMappingGrid.Focus()
        End If
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FilePathTextBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilePathTextBox.DoubleClick
        BrowseButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Both radios recompute the enabled state through HabilitaOpciones. Choosing an existing
    ''' template also focuses the template box, where F4 or double-click opens the lookup.
    ''' </summary>
    Private Sub ExistingTemplateRadio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExistingTemplateRadio.CheckedChanged
        HabilitaOpciones()
        TemplateNameTextBox.Focus()
    End Sub

    Private Sub NewFileRadio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewFileRadio.CheckedChanged
        HabilitaOpciones()
    End Sub

    Private Sub TemplateNameTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TemplateNameTextBox.GotFocus
        SetProgramMessage(StringResources.a(-439552280))
    End Sub

    Private Sub TemplateNameTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TemplateNameTextBox.LostFocus
        SetProgramMessage(String.Empty)
    End Sub

    ''' <summary>
    ''' On every text change, the property named by resource -439594711 on the box is set to an
    ''' empty string.
    ''' </summary>
    Private Sub TemplateNameTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TemplateNameTextBox.TextChanged
        CallByName(sender, StringResources.a(-439594711), CallType.Let, String.Empty)
    End Sub

    Private Sub TemplateNameTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TemplateNameTextBox.KeyDown
        If e.KeyCode = Keys.F4 Then
            BuscaPlantilla()
        End If
    End Sub

    Private Sub TemplateNameTextBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TemplateNameTextBox.DoubleClick
        BuscaPlantilla()
    End Sub

    ''' <summary>
    ''' Rejects every printable character and also backspace, so this box can be filled only through
    ''' BuscaPlantilla. Other control characters pass through unhandled.
    ''' </summary>
    Private Sub TemplateNameTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TemplateNameTextBox.KeyPress
        If Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            Exit Sub
        End If
        If e.KeyChar = ChrW(8) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' VerifyButton is enabled only while the path box holds non-blank text.
    ''' </summary>
    Private Sub FilePathTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilePathTextBox.TextChanged
        If FilePathTextBox.Text.Trim.Length = 0 Then
            VerifyButton.Enabled = False
        Else
            VerifyButton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Repeats the path, length and Excel checks from ValidaArchivo, but reports problems by
    ''' message box. After a notice, SheetUtilities.LaunchFile opens the file so the user can
    ''' inspect it.
    ''' </summary>
    Private Sub VerifyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerifyButton.Click
        SetProgramMessage(StringResources.a(-439551798))
        If FilePathTextBox.Text.Trim.Length = 0 Then
            MessageBox.Show(StringResources.a(-439551705))
            FilePathTextBox.Focus()
            Exit Sub
        End If

        Dim val As Long
        If SheetUtilities.TryGetFileLength(FilePathTextBox, val) Then
            If Not SheetUtilities.IsExcelFile(FilePathTextBox.Text.Trim) Then
                MessageBox.Show(StringResources.a(-439551640))
                Exit Sub
            End If
            Dim extension As String
            extension = UCase(Path.GetExtension(FilePathTextBox.Text.Trim))
            MessageBox.Show(StringResources.a(-439581129), StringResources.a(-439599417))
            SheetUtilities.LaunchFile(FilePathTextBox.Text.Trim)
        End If
    End Sub

    Private Sub VerifyButton_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerifyButton.Leave
        SetProgramMessage(String.Empty)
    End Sub

    ''' <summary>
    ''' Runs SheetUtilities.ValidateGridRows over the preview and mapping grids under the wait
    ''' cursor. The result is not used by this handler.
    ''' </summary>
    Private Sub ExportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        Me.Cursor = Cursors.WaitCursor
        SheetUtilities.ValidateGridRows(DataPreviewGrid, ColumnMappingGrid)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills SheetListBox with sheet names and loads the workbook into dsDatos, which callers pass
    ''' as objDs. For the extension that matches resource -439608908, each sheet becomes one table
    ''' in the same order as its list entry. Any other file gets a single list entry and a single
    ''' table from SheetUtilities.LoadSheet. Errors are rethrown with a resource prefix.
    ''' </summary>
    Private Sub popularLista(ByRef dsDatos As DataSet, ByVal rutaHoja As String)
        Dim sheetCount As Integer
        Dim DatosWs As IWorkbook
        Dim Sheets As ISheets
        Dim x, idPagina As Integer
        Dim match As Boolean = False
        Dim tableName As String
        Dim dT As DataTable
        Dim Rutas As String

        ' Clearing first means each call rebuilds the list from scratch instead of appending to
        ' it.
        SheetListBox.Items.Clear()

        Try

            Me.Cursor = Cursors.WaitCursor

            ' UCase makes the extension test independent of the letter case of the file name.
            If UCase(Path.GetExtension(rutaHoja)) = StringResources.a(-439608908) Then
                DatosWs = SpreadsheetGear.Factory.GetWorkbook(rutaHoja)
                Sheets = DatosWs.Sheets
                ' NoColumnHeaders keeps the first sheet row as data instead of column names.
                ' FormattedText returns cells as displayed text, and NoColumnTypes leaves columns
                ' untyped. As a result, later code treats every cell as a string and parses
                ' numbers and dates itself.
                dsDatos = DatosWs.GetDataSet(SpreadsheetGear.Data.GetDataFlags.NoColumnHeaders Or SpreadsheetGear.Data.GetDataFlags.FormattedText Or SpreadsheetGear.Data.GetDataFlags.NoColumnTypes)

                sheetCount = Sheets.Count
                ReDim TextID(sheetCount)

                ' x runs from 1 while Sheets is read at x - 1, because the sheet collection is
                ' zero-based.
                For x = 1 To sheetCount

                    tableName = Sheets(x - 1).Name.Trim
                    idPagina = SheetListBox.Items.Add(tableName)

                    ' With a saved configuration in use, the sheet whose trimmed name equals
                    ' MyConf.WorkSheetName is preselected and match records the hit.
                    If myLibroNuevo = True Then
                        If tableName = MyConf.WorkSheetName Then
                            SheetListBox.SelectedIndex = idPagina
                            match = True
                        End If
                    End If

                Next

            Else
                ' Non-workbook files are treated as a single sheet named by resource -439575509,
                ' and the same preselection rule is applied against the saved sheet name.
                sheetCount = 1
                idPagina = SheetListBox.Items.Add(StringResources.a(-439575509))
                If myLibroNuevo = True Then
                    If StringResources.a(-439575509) = MyConf.WorkSheetName Then
                        SheetListBox.SelectedIndex = idPagina
                        match = True
                    End If
                End If

                dsDatos = New DataSet
                Dim nombreArchivo As String
                nombreArchivo = Path.GetFileNameWithoutExtension(rutaHoja)
                Rutas = Path.GetDirectoryName(rutaHoja)
                ' LoadSheet receives the file name without its extension and the folder as
                ' separate arguments.
                dT = SheetUtilities.LoadSheet(nombreArchivo, Rutas)
                dsDatos.Tables.Add(dT)

            End If

            ' Falls back to the first entry when no saved configuration is in use or the saved
            ' sheet was not found. This way a list with at least one sheet always leaves a
            ' selection for preparaDatagridExcel.
            If sheetCount > 0 Then
                If myLibroNuevo = False Then
                    SheetListBox.SelectedIndex = 0
                Else
                    If match = False Then
                        SheetListBox.SelectedIndex = 0
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' The original message is appended to a resource prefix, so the wizard shows both.
            Throw New Exception(StringResources.a(-439575491) & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds both grids for the selected sheet. The sheet's table gets its columns renamed to
    ''' SheetUtilities.ColumnLetters and goes to DataPreviewGrid. myList1 gets one mapping row per
    ''' sheet column, with five string columns: letter, include marker, field name, field type and
    ''' an empty column. An active saved configuration overwrites the defaults. Returns True; any
    ''' failure is rethrown with a resource prefix.
    ''' </summary>
    Private Function preparaDatagridExcel(ByRef dsDatos As DataSet) As Boolean
        Dim i As Integer
        Dim column As DataColumn
        Dim SheetOrd As Integer
        Dim colCount As Integer
        Dim myList1 As DataTable
        Dim renglon As DataRow
        Dim dgts As DataGridTableStyle
        Dim dt As New DataTable
        myList1 = New DataTable
        Dim tipo As String
        Dim dgsel As Integer

        Try

            SheetOrd = SheetListBox.SelectedIndex
            Me.Cursor = Cursors.WaitCursor
            ' SheetOrd comes from SelectedIndex. With no selection (-1), the table lookup throws,
            ' and the wrapped message reaches the wizard page.
            dt = dsDatos.Tables(SheetOrd)
            colCount = dt.Columns.Count

            ' The renaming changes the shared table inside objDs, so running again on the same
            ' sheet simply writes the same letters again.
            For i = 1 To colCount
                dt.Columns.Item(i - 1).ColumnName = SheetUtilities.ColumnLetters(i)
            Next

            DataPreviewGrid.DataSource = dt.DefaultView

            ' All five mapping columns use the type named by resource -439598630. Only the first
            ' is read-only at the data level; the grid styles below protect the others.
            column = New DataColumn(StringResources.a(-439575429))
            column.DataType = Type.GetType(StringResources.a(-439598630))
            column.ReadOnly = True
            myList1.Columns.Add(column)

            column = New DataColumn(StringResources.a(-439607304))
            column.DataType = Type.GetType(StringResources.a(-439598630))
            column.ReadOnly = False
            myList1.Columns.Add(column)

            column = New DataColumn(StringResources.a(-439575475))
            column.DataType = Type.GetType(StringResources.a(-439598630))
            column.ReadOnly = False
            myList1.Columns.Add(column)

            column = New DataColumn(StringResources.a(-439575462))
            column.DataType = Type.GetType(StringResources.a(-439598630))
            column.ReadOnly = False
            myList1.Columns.Add(column)

            column = New DataColumn(StringResources.a(-439579031))
            column.DataType = Type.GetType(StringResources.a(-439598630))
            column.ReadOnly = False
            myList1.Columns.Add(column)

            myList1.TableName = StringResources.a(-439575377)

            ' Default values for each row: the include marker is the same resource string that
            ' names the include column (-439607304), and the type is resource -439568250. The name
            ' is copied from the preview column, which after the renaming equals the letter in the
            ' first column. Example: a three-column sheet gives three rows whose letter and name
            ' cells both hold ColumnLetters(1), (2) and (3).
            For i = 1 To dt.Columns.Count
                renglon = myList1.NewRow
                renglon.Item(StringResources.a(-439575429)) = SheetUtilities.ColumnLetters(i)
                renglon.Item(StringResources.a(-439575475)) = dt.Columns(i - 1).ColumnName.Trim
                renglon.Item(StringResources.a(-439575462)) = StringResources.a(-439568250)
                renglon.Item(StringResources.a(-439607304)) = StringResources.a(-439607304)
                renglon.Item(StringResources.a(-439579031)) = String.Empty
                myList1.Rows.Add(renglon)
            Next

            ' Saved settings are matched to rows by position and applied to at most
            ' min(IncludeColumn.Length, column count) rows. Example: a configuration saved for
            ' five columns, applied to a three-column sheet, fills rows 0 to 2 and ignores entries
            ' 3 and 4. A shorter configuration leaves the remaining rows at their defaults.
            If myLibroNuevo Then

                dgsel = MyConf.IncludeColumn.Length
                For i = 1 To dgsel

                    If i <= dt.Columns.Count Then
                        renglon = myList1.Rows(i - 1)
                        ' A saved include value of -439608650 maps to the grid marker -439607304.
                        ' Any other saved value becomes -439577469, the marker that ToggleInclude
                        ' pairs with it.
                        If MyConf.IncludeColumn(i - 1) = StringResources.a(-439608650) Then
                            renglon.Item(StringResources.a(-439607304)) = StringResources.a(-439607304)
                        Else
                            renglon.Item(StringResources.a(-439607304)) = StringResources.a(-439577469)
                        End If

                        renglon.Item(StringResources.a(-439575475)) = MyConf.ColumnName(i - 1)

                        tipo = MyConf.ColumnType(i - 1)
                        ' Saved type codes map to grid type values, and Almacena_CNF_Excel does
                        ' the reverse on save. A code that matches none of the four cases keeps
                        ' the default type set above.
                        Select Case tipo
                            Case StringResources.a(-439572016) : renglon.Item(StringResources.a(-439575462)) = StringResources.a(-439607323)
                            Case StringResources.a(-439570480) : renglon.Item(StringResources.a(-439575462)) = StringResources.a(-439568250)
                            Case StringResources.a(-439575391) : renglon.Item(StringResources.a(-439575462)) = StringResources.a(-439594728)
                            Case StringResources.a(-439601304) : renglon.Item(StringResources.a(-439575462)) = StringResources.a(-439607350)
                        End Select
                    End If
                Next
            End If

            ' Rows cannot be added or deleted, so mapping row i - 1 stays paired with preview
            ' column i - 1. ValidaColumnas, CreaBloque and Almacena_CNF_Excel all rely on that
            ' positional pairing.
            myList1.DefaultView.AllowNew = False
            myList1.DefaultView.AllowDelete = False

            ColumnMappingGrid.AllowSorting = False

            ' MappingName must equal myList1.TableName, or the DataGrid will not apply this style
            ' to the table bound below.
            dgts = New DataGridTableStyle

            dgts.GridColumnStyles.Clear()
            dgts.MappingName = myList1.TableName.Trim
            dgts.AllowSorting = False

            ColumnMappingGrid.TableStyles.Clear()
            ColumnMappingGrid.TableStyles.Add(dgts)

            ' With a saved configuration the mapping group is disabled, so the loaded layout is
            ' used as it stands.
            If myLibroNuevo Then
                ColumnMappingGroup.Enabled = False
            Else
                ColumnMappingGroup.Enabled = True
            End If

            dgts.GridColumnStyles.Clear()
            ' ReDim gives an upper bound equal to the column count, one slot more than the five
            ' styles created below.
            ReDim Me.dgtsTextStyle(myList1.Columns.Count)

            ' Columns 0 and 4 are display only. Columns 1 (include) and 3 (type) are read-only,
            ' but they get context menus and KeyDown handlers that write values in code. Column 2
            ' (name) is the only column the user types into, capped at 50 characters.
            For i = 0 To myList1.Columns.Count - 1

                If i = 0 Then
                    Me.dgtsTextStyle(i) = New DataGridTextBoxColumn
                    Me.dgtsTextStyle(i).HeaderText = myList1.Columns.Item(i).ColumnName
                    Me.dgtsTextStyle(i).MappingName = myList1.Columns.Item(i).ColumnName
                    Me.dgtsTextStyle(i).NullText = String.Empty
                    Me.dgtsTextStyle(i).ReadOnly = True
                    Me.dgtsTextStyle(i).Width = 70
                    Me.dgtsTextStyle(i).TextBox.MaxLength = 4
                    dgts.GridColumnStyles.Add(dgtsTextStyle(i))
                End If

                If i = 1 Then
                    Me.dgtsTextStyle(i) = New DataGridTextBoxColumn
                    Me.dgtsTextStyle(i).HeaderText = myList1.Columns.Item(i).ColumnName
                    Me.dgtsTextStyle(i).MappingName = myList1.Columns.Item(i).ColumnName
                    Me.dgtsTextStyle(i).NullText = String.Empty
                    Me.dgtsTextStyle(i).ReadOnly = True
                    Me.dgtsTextStyle(i).Width = 100
                    Me.dgtsTextStyle(i).TextBox.MaxLength = 20
                    Me.dgtsTextStyle(i).TextBox.ContextMenu = Me.CellContextMenu
                    dgts.GridColumnStyles.Add(dgtsTextStyle(i))
                    ' The handlers are attached to freshly created edit boxes each time this
                    ' method runs, because the column styles and their boxes are created anew.
                    AddHandler dgtsTextStyle(i).TextBox.KeyDown, AddressOf TextBox2_KeyDown
                    AddHandler dgtsTextStyle(i).TextBox.Leave, AddressOf ColumnTextBox_Leave
                End If

                If i = 2 Then
                    Me.dgtsTextStyle(i) = New DataGridTextBoxColumn
                    Me.dgtsTextStyle(i).HeaderText = myList1.Columns.Item(i).ColumnName
                    Me.dgtsTextStyle(i).MappingName = myList1.Columns.Item(i).ColumnName
                    Me.dgtsTextStyle(i).NullText = String.Empty
                    Me.dgtsTextStyle(i).Width = 200
                    Me.dgtsTextStyle(i).TextBox.MaxLength = 50
                    dgts.GridColumnStyles.Add(dgtsTextStyle(i))
                End If

                If i = 3 Then
                    Me.dgtsTextStyle(i) = New DataGridTextBoxColumn
                    Me.dgtsTextStyle(i).HeaderText = myList1.Columns.Item(i).ColumnName
                    Me.dgtsTextStyle(i).MappingName = myList1.Columns.Item(i).ColumnName
                    Me.dgtsTextStyle(i).NullText = String.Empty
                    Me.dgtsTextStyle(i).ReadOnly = True
                    Me.dgtsTextStyle(i).Width = 100
                    Me.dgtsTextStyle(i).TextBox.MaxLength = 20
                    Me.dgtsTextStyle(i).TextBox.ContextMenu = Me.MainContextMenu
                    dgts.GridColumnStyles.Add(dgtsTextStyle(i))
                    AddHandler dgtsTextStyle(i).TextBox.KeyDown, AddressOf Me.TextBox_KeyDown
                    AddHandler dgtsTextStyle(i).TextBox.Leave, AddressOf ColumnTextBox_Leave
                End If

                If i = 4 Then
                    Me.dgtsTextStyle(i) = New DataGridTextBoxColumn
                    Me.dgtsTextStyle(i).HeaderText = myList1.Columns.Item(i).ColumnName
                    Me.dgtsTextStyle(i).MappingName = myList1.Columns.Item(i).ColumnName
                    Me.dgtsTextStyle(i).NullText = String.Empty
                    Me.dgtsTextStyle(i).ReadOnly = True
                    Me.dgtsTextStyle(i).Width = 100
                    Me.dgtsTextStyle(i).TextBox.MaxLength = 20
                    dgts.GridColumnStyles.Add(dgtsTextStyle(i))
                End If

            Next

            ' Binding happens after the table style is registered, so the grid shows the custom
            ' columns instead of generated ones.
            Me.ColumnMappingGrid.DataSource = myList1.DefaultView

            Me.Cursor = Cursors.Default

            Return True
        Catch ex As Exception
            Throw New Exception(StringResources.a(-439575367) & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Returns the next type in a fixed cycle, reading the value from the grid's current row and
    ''' column: -439568250, then -439594728, then -439607350, then -439607323, then back to
    ''' -439568250. Any other value, including an empty cell, yields resource -439575343.
    ''' </summary>
    Private Function NextColumnType(ByVal celda As DataGridCell) As String
        Dim strSeleccion As String

        strSeleccion = ColumnMappingGrid.Item(ColumnMappingGrid.CurrentRowIndex, ColumnMappingGrid.CurrentCell.ColumnNumber).ToString
        Select Case strSeleccion
            Case StringResources.a(-439568250)
                Return StringResources.a(-439594728)
            Case StringResources.a(-439594728)
                Return StringResources.a(-439607350)
            Case StringResources.a(-439607323)
                Return StringResources.a(-439568250)
            Case StringResources.a(-439607350)
                Return StringResources.a(-439607323)
            Case Else
                Return StringResources.a(-439575343)
        End Select

    End Function

    ''' <summary>
    ''' Swaps the include markers -439607304 and -439577469. Any other value, including an empty
    ''' one, yields an empty string.
    ''' </summary>
    Private Function ToggleInclude(ByVal celda As DataGridCell) As String
        Dim strSeleccion As String

        strSeleccion = ColumnMappingGrid.Item(ColumnMappingGrid.CurrentRowIndex, ColumnMappingGrid.CurrentCell.ColumnNumber).ToString
        Select Case strSeleccion
            Case StringResources.a(-439607304)
                Return StringResources.a(-439577469)
            Case StringResources.a(-439577469)
                Return StringResources.a(-439607304)
            Case Else
                Return String.Empty
        End Select

    End Function

#Region "Leer datos"

    ''' <summary>
    ''' Validates the mapping before the book-name page. For each row marked -439607304, it turns
    ''' spaces into underscores, writes the result back and rejects blank, reserved or malformed
    ''' names. It then requires at least one included column, rejects case-insensitive duplicates,
    ''' selects preview rows and asks ValidateGridRows to accept them. Failures move CurrentRowIndex
    ''' to the offending row where there is one, and throw with a resource prefix.
    ''' </summary>
    Private Function ValidaColumnas() As Boolean
        Dim i As Integer
        Dim nombre As String
        Dim filas As Integer
        Dim nombres() As String
        Dim j As Integer
        Dim incluidas As Integer = 0
        Dim strCadena As String = String.Empty
        Dim strFilas As String = String.Empty
        Dim isSelected, resultado As Boolean

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The row count is read late-bound through CallByName, using the property named by
            ' resource -439575236 on the bound data view. The same pattern recurs for both grids
            ' in this class.
            filas = CInt(CallByName(ColumnMappingGrid.DataSource, StringResources.a(-439575236), CallType.Get))

            For i = 1 To filas
                If CStr(ColumnMappingGrid.Item(i - 1, 1)) = StringResources.a(-439607304) Then
                    incluidas = incluidas + 1
                    nombre = ColumnMappingGrid.Item(i - 1, 2).ToString.Trim
                    ' Only the space character is replaced. Example: "Unit Price" becomes
                    ' "Unit_Price" and passes, while "Price$" still fails EsNombreColumnaValido.
                    nombre = nombre.Replace(" "c, "_"c)
                    ColumnMappingGrid.Item(i - 1, 2) = nombre

                    If nombre.Trim.Length = 0 Then
                        ColumnMappingGrid.CurrentRowIndex = i - 1
                        Throw New Exception(StringResources.a(-439575248))
                    End If

                    If ModFunciones.isReservedName(nombre.Trim) OrElse Not EsNombreColumnaValido(nombre.Trim) Then
                        ColumnMappingGrid.CurrentRowIndex = i - 1
                        Throw New Exception(StringResources.a(-439575177) & nombre.Trim & StringResources.a(-439575209))
                    End If

                    ' strCadena and strFilas grow in step, so piece n of strFilas holds the grid
                    ' row of piece n of the names. The duplicate check uses this to point the grid
                    ' at the first name of a duplicate pair.
                    strCadena = strCadena & nombre.Trim & StringResources.a(-439605348)
                    strFilas = strFilas & CStr(i - 1) & ","
                End If
            Next

            If incluidas < 1 Then
                Throw New Exception(StringResources.a(-439575154))
            End If

            nombres = strCadena.Split(","c)
            ' For n split pieces, i runs from 1 to n - 1 and j from i + 1 to n - 1, comparing
            ' pieces i - 1 and j - 1 in upper case. Example: if pieces 0 and 2 read Total and
            ' TOTAL, the match at i = 1, j = 3 selects the row held in piece 0 of strFilas.
            For i = 1 To nombres.Length - 1
                For j = i + 1 To nombres.Length - 1
                    If nombres(i - 1).ToUpper = nombres(j - 1).ToUpper Then
                        ColumnMappingGrid.CurrentRowIndex = CInt(strFilas.Split(","c)(i - 1))
                        Throw New Exception(StringResources.a(-439575177) & nombres(i - 1) & StringResources.a(-439575070))
                    End If
                Next
            Next

            ' If no preview row is selected, or lastImport is 0, every preview row is selected so
            ' that the whole sheet is imported. lastImport keeps its initial 0 in this class.
            isSelected = False
            For i = 1 To CInt(CallByName(DataPreviewGrid.DataSource, StringResources.a(-439575236), CallType.Get))
                If DataPreviewGrid.IsSelected(i - 1) Then
                    isSelected = True
                    Exit For
                End If
            Next

            If Not isSelected Or lastImport = 0 Then
                For i = 1 To CInt(CallByName(DataPreviewGrid.DataSource, StringResources.a(-439575236), CallType.Get))
                    DataPreviewGrid.Select(i - 1)
                Next
            End If

            ' ValidateGridRows sees the selection set just above. A False result is turned into
            ' the resource message.
            resultado = SheetUtilities.ValidateGridRows(DataPreviewGrid, ColumnMappingGrid)
            If Not resultado Then
                Throw New Exception(StringResources.a(-439579019))
            End If

            Return resultado
        Catch ex As Exception
            Throw New Exception(StringResources.a(-439575080) & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Accepts only non-empty names made of letters, digits and underscores. Example: "Qty_2"
    ''' passes, while "Qty-2" and "Qty 2" fail; ValidaColumnas converts spaces before calling.
    ''' </summary>
    Private Shared Function EsNombreColumnaValido(ByVal nombre As String) As Boolean
        If nombre.Length = 0 Then
            Return False
        End If
        For Each c As Char In nombre
            If Not (Char.IsLetterOrDigit(c) OrElse c = "_"c) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Performs the import. It re-applies the preview selection, then obtains template and book
    ''' codes. A new file inserts a template and a block through CreaBloque. A saved configuration
    ''' reuses its template, and either creates a block or reuses the saved book, rebuilding columns
    ''' and types from MyConf. Selected rows then become insert statements sent in batches, followed
    ''' by two follow-up statements, an optional attachment and the configuration save.
    ''' </summary>
    Private Sub Almacena_Excel_En_BD()
        Dim i, bookCode, j As Integer
        Dim valores, sql As String
        Dim templateCode As Integer
        Dim tipos() As String
        Dim resultado As Integer
        Dim columnas() As Integer
        Dim inicio As Integer
        Dim fechaInvalida As Boolean
        Dim adjunto As CLS_FileAttachInfo
        Dim bloque As Integer
        Dim fechaTexto, mensaje As String
        Dim pos1 As Integer
        Dim campos, seleccionados As String
        Dim pos2 As Integer
        Dim archivo As FileInfo
        Dim stream As FileStream
        Dim plantilla As New CLS_PLANTILLA
        Dim insertSql As String
        Dim fin, errores As Integer
        Dim seleccion() As String
        Dim numTexto As String
        Dim fecha As Date
        Dim dia, mes, anio As String
        Dim datos() As Byte
        Dim nombreColumna As String
        Dim numColumnas As Integer
        Dim numero As Double
        Dim bloqueInfo As New CLS_BLOQUE

        insertSql = String.Empty
        valores = String.Empty
        sql = String.Empty
        j = 0
        campos = String.Empty
        columnas = Nothing
        tipos = Nothing
        ' The initial 500 is replaced by CalculaBloque before the insert loop starts.
        bloque = 500
        errores = 0
        seleccionados = String.Empty
        Dim totalFilas As Integer

        Try
            If BookNameTextBox.Text.Trim.Length = 0 Then
                Throw New Exception(StringResources.a(-439578983))
            End If

            ' Indexes of the selected rows are joined with the resource separator, then
            ' re-selected below through DataGrid.Select, which adds to the current selection.
            For i = 1 To CInt(CallByName(DataPreviewGrid.DataSource, StringResources.a(-439575236), CallType.Get))
                If DataPreviewGrid.IsSelected(i - 1) Then
                    seleccionados = seleccionados & CStr(i - 1) & StringResources.a(-439605348)
                End If
            Next

            seleccion = seleccionados.Split(","c)
            For i = 1 To seleccion.Length - 1
                DataPreviewGrid.Select(CInt(seleccion(i - 1)))
            Next

            Me.Cursor = Cursors.WaitCursor

            ' New-file path. A template named after the book is inserted first, and a code of zero
            ' or less aborts with an exception. CreaBloque then fills numColumnas, totalFilas,
            ' columnas, campos and tipos through its ByRef arguments.
            If Not myLibroNuevo Then
                plantilla.DESC_DOC = BookNameTextBox.Text.Trim
                templateCode = plantilla.insert()
                If templateCode <= 0 Then
                    Throw New Exception(StringResources.a(-439581990))
                End If

                bookCode = CreaBloque(bloqueInfo, templateCode, numColumnas, totalFilas, columnas, campos, tipos)
                ' A non-positive block code ends the method without a further message, because
                ' CreaBloque has already shown its own.
                If bookCode <= 0 Then
                    Exit Sub
                End If
            Else
                templateCode = MyConf.templateCode
                If NewFileRadio.Checked Then
                    bookCode = CreaBloque(bloqueInfo, templateCode, numColumnas, totalFilas, columnas, campos, tipos)
                    If bookCode <= 0 Then
                        Exit Sub
                    End If
                Else
                    ' Without NewFileRadio, rows go to the book saved in the configuration, and no
                    ' block is created.
                    bookCode = MyConf.bookCode
                End If

                ' Column positions come from the saved ColumnCode, not from the grid. tipos gets
                ' one slot per saved position and is filled in the order of included columns, with
                ' saved codes mapped to the grid type values that the insert loop tests.
                numColumnas = MyConf.ColumnCode.Length
                columnas = MyConf.ColumnCode
                ReDim tipos(columnas.Length - 1)
                j = 0

                For i = 0 To MyConf.ColumnType.Length - 1
                    If MyConf.IncludeColumn(i) = StringResources.a(-439608650) Then
                        If MyConf.ColumnType(i) = StringResources.a(-439570480) Then
                            tipos(j) = StringResources.a(-439568250)
                        End If
                        If MyConf.ColumnType(i) = StringResources.a(-439575391) Then
                            tipos(j) = StringResources.a(-439594728)
                        End If
                        If MyConf.ColumnType(i) = StringResources.a(-439572016) Then
                            tipos(j) = StringResources.a(-439607323)
                        End If
                        If MyConf.ColumnType(i) = StringResources.a(-439601304) Then
                            tipos(j) = StringResources.a(-439607350)
                        End If
                        j = j + 1
                    End If
                Next

                ' campos is rebuilt from the grid, in grid order, with each included name preceded
                ' by the resource separator.
                campos = String.Empty
                For i = 1 To CInt(CallByName(ColumnMappingGrid.DataSource, StringResources.a(-439575236), CallType.Get))
                    If ColumnMappingGrid.Item(i - 1, 1).ToString.Trim = StringResources.a(-439607304) Then
                        nombreColumna = ColumnMappingGrid.Item(i - 1, 2).ToString.Trim
                        campos = campos & StringResources.a(-439605348) & nombreColumna
                    End If
                Next

                ' When DeleteExistingCheck is checked, the statement built from resource text and
                ' bookCode runs before any insert.
                If DeleteExistingCheck.Checked Then
                    Dim deleteSql As String = StringResources.a(-439578920) & bookCode & StringResources.a(-439607517)
                    SetProgramMessage(StringResources.a(-439578843))
                    resultado = SqlHelper.ExecuteNonQuery(deleteSql, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                    SetProgramMessage(String.Empty)
                End If
            End If

            ' The batch size comes from the total preview row count. Example: 250 rows give a
            ' batch of 100, so flushes happen at rows 100 and 200, and rows 201 to 250 go in the
            ' final call after the loop.
            bloque = CalculaBloque(CInt(CallByName(DataPreviewGrid.DataSource, StringResources.a(-439575236), CallType.Get)))
            inicio = 1
            ' insertSql is the fixed statement prefix: resource text around bookCode, the field
            ' list and the current user's initials twice. Each row appends its values and the
            ' terminator resource -439587554, so one batch holds several statements sent in a
            ' single ExecuteNonQuery call.
            insertSql = StringResources.a(-439578850) & bookCode & StringResources.a(-439578778) & campos & StringResources.a(-439567091) & bookCode & StringResources.a(-439578747) & AppGlobals.CurrentUser.Iniciales & StringResources.a(-439608328) & AppGlobals.CurrentUser.Iniciales & StringResources.a(-439578648)
            sql = String.Empty

            ' The progress text shows the range of the next batch, clamped to the row count.
            ' Example: with 250 rows and a batch of 100, it reads 1 to 100 first and 201 to 250
            ' after the second flush.
            mensaje = StringResources.a(-439578632) & inicio & StringResources.a(-439578660) & IIf(inicio + bloque - 1 < CallByName(DataPreviewGrid.DataSource, StringResources.a(-439575236), CallType.Get), inicio + bloque - 1, CallByName(DataPreviewGrid.DataSource, StringResources.a(-439575236), CallType.Get))
            SetProgramMessage(mensaje)

            For i = 1 To CInt(CallByName(DataPreviewGrid.DataSource, StringResources.a(-439575236), CallType.Get))
                ' DoEvents lets the form repaint and show the status text during long imports,
                ' which also lets other UI events run in the middle of the loop.
                Application.DoEvents()
                If DataPreviewGrid.IsSelected(i - 1) Then
                    valores = String.Empty
                    ' Builds one value per included column, in tipos order, reading preview column
                    ' columnas(j - 1) of row i - 1.
                    For j = 1 To numColumnas
                        ' The two text-like types, -439568250 and -439594728, are escaped with
                        ' EscapeQuotes and wrapped in the resource text.
                        If tipos(j - 1) = StringResources.a(-439568250) Or tipos(j - 1) = StringResources.a(-439594728) Then
                            valores = valores & StringResources.a(-439608351) & SheetUtilities.EscapeQuotes(DataPreviewGrid.Item(i - 1, columnas(j - 1)).ToString.Trim) & StringResources.a(-439606835)
                        End If

                        If tipos(j - 1) = StringResources.a(-439607323) Then
                            numTexto = SheetUtilities.EscapeQuotes(DataPreviewGrid.Item(i - 1, columnas(j - 1)).ToString.Trim)
                            ' IsNumeric and CDbl follow the current culture, while the
                            ' InvariantCulture output always uses a period and no grouping.
                            ' Example: 1.234,5 read under a comma-decimal culture is written as
                            ' 1234.5. A non-numeric cell gets the fallback resource -439578671
                            ' instead.
                            If IsNumeric(numTexto) Then
                                numero = CDbl(numTexto)
                                valores &= StringResources.a(-439605348) & numero.ToString(System.Globalization.CultureInfo.InvariantCulture)
                            Else
                                valores &= StringResources.a(-439578671)
                            End If
                        End If

                        ' Dates are parsed by hand: the text is split at the first and second
                        ' occurrences of separator resource -439608228 into month, day and year,
                        ' in that order. Example: in a 10-character text with separators at InStr
                        ' positions 3 and 6, mes is Substring(0, 2), dia is Substring(3, 2) and
                        ' anio is Substring(6).
                        If tipos(j - 1) = StringResources.a(-439607350) Then
                            fechaInvalida = False
                            fechaTexto = SheetUtilities.EscapeQuotes(DataPreviewGrid.Item(i - 1, columnas(j - 1)).ToString.Trim)
                            If fechaTexto.Length > 0 Then
                                pos1 = InStr(fechaTexto, StringResources.a(-439608228), CompareMethod.Binary)
                                If pos1 < 1 Then
                                    fechaInvalida = True
                                Else
                                    mes = fechaTexto.Substring(0, pos1 - 1)
                                    pos2 = InStr(pos1 + 1, fechaTexto, StringResources.a(-439608228), CompareMethod.Binary)
                                    If pos2 < 1 Then
                                        fechaInvalida = True
                                    Else
                                        dia = fechaTexto.Substring(pos1, pos2 - pos1 - 1)
                                        anio = fechaTexto.Substring(pos2)
                                        If Not IsNumeric(anio) Then
                                            fechaInvalida = True
                                        End If
                                        If Not IsNumeric(mes) Then
                                            fechaInvalida = True
                                        End If
                                        If Not IsNumeric(dia) Then
                                            fechaInvalida = True
                                        End If
                                        ' An impossible date, such as month 13 or day 31 in a
                                        ' 30-day month, makes the Date constructor throw, and the
                                        ' date is then marked invalid.
                                        Try
                                            fecha = New Date(CInt(anio), CInt(mes), CInt(dia))
                                        Catch ex As Exception
                                            fechaInvalida = True
                                        End Try
                                        If IsNothing(fecha) Then
                                            fechaInvalida = True
                                        End If
                                    End If
                                End If

                                If Not fechaInvalida Then
                                    ' Valid dates are re-formatted with pattern resource
                                    ' -439579608, so the stored text does not depend on the
                                    ' sheet's display format.
                                    valores = valores & StringResources.a(-439608351) & Format(fecha, StringResources.a(-439579608)) & StringResources.a(-439606835)
                                Else
                                    valores &= StringResources.a(-439579593)
                                End If
                            Else
                                ' An empty cell gets the same fallback literal as an unparseable
                                ' one.
                                valores &= StringResources.a(-439579593)
                            End If
                        End If
                    Next

                    sql = sql & insertSql & valores & StringResources.a(-439587554)

                    ' The flush test sits inside the selected-row branch and uses the row number
                    ' i, not a count of selected rows. A batch is therefore sent only when a row
                    ' whose number is a multiple of bloque is itself selected; otherwise
                    ' statements accumulate until the next such row or the final send.
                    If i Mod bloque = 0 Then
                        fin = i
                        mensaje = StringResources.a(-439579637) & inicio & StringResources.a(-439578660) & fin
                        SetProgramMessage(mensaje)
                        resultado = SqlHelper.ExecuteNonQuery(sql, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                        ' sql is emptied after each send, so no statement is executed twice.
                        sql = String.Empty
                        inicio = i + 1
                        mensaje = StringResources.a(-439578632) & inicio & StringResources.a(-439578660) & IIf(inicio + bloque - 1 < CallByName(DataPreviewGrid.DataSource, StringResources.a(-439575236), CallType.Get), inicio + bloque - 1, CallByName(DataPreviewGrid.DataSource, StringResources.a(-439575236), CallType.Get))
                        SetProgramMessage(mensaje)
                    End If
                End If
            Next

            ' Sends whatever is left after the last full batch; fin is set to the total row count.
            If sql.Length > 0 Then
                fin = CInt(CallByName(DataPreviewGrid.DataSource, StringResources.a(-439575236), CallType.Get))
                resultado = SqlHelper.ExecuteNonQuery(sql, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            End If

            SetProgramMessage(StringResources.a(-439579159))
            ' A follow-up statement built from bookCode and the preview row count runs once, after
            ' all inserts.
            sql = StringResources.a(-439579192) & bookCode & StringResources.a(-439567019) & CallByName(DataPreviewGrid.DataSource, StringResources.a(-439575236), CallType.Get) & StringResources.a(-439566958) & bookCode & StringResources.a(-439607517)
            resultado = SqlHelper.ExecuteNonQuery(sql, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            SetProgramMessage(String.Empty)

            ' And binds tighter than Or, so this reads Not myLibroNuevo Or (myLibroNuevo And
            ' NewFileRadio.Checked). The linking statement for bookCode and templateCode therefore
            ' runs whenever a new block was created.
            If Not myLibroNuevo Or myLibroNuevo And NewFileRadio.Checked Then
                sql = StringResources.a(-439553509) & bookCode & StringResources.a(-439605348) & templateCode & StringResources.a(-439553452) & bookCode & StringResources.a(-439553370) & bookCode & StringResources.a(-439608358)
                resultado = SqlHelper.ExecuteNonQuery(sql, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            End If

            resultado = 1
            ' The source file is attached only when IncludeColumnCheck is checked; ValidaArchivo
            ' unchecks and disables it above 3000000. The bytes are read with one Read call into a
            ' buffer sized from FileInfo.Length, then saved under bookCode and program key
            ' -439553306.
            If IncludeColumnCheck.Checked Then
                archivo = New FileInfo(FilePathTextBox.Text)
                adjunto = New CLS_FileAttachInfo With {.ProgramSec = StringResources.a(-439553306), .IdSec = bookCode}
                stream = New FileStream(archivo.FullName, FileMode.Open, FileAccess.Read)
                adjunto.FileName = FilePathTextBox.Text
                adjunto.ContentType = archivo.Extension
                adjunto.IdSec = bookCode
                adjunto.ProgramSec = StringResources.a(-439553306)
                adjunto.AttachDate = Now
                ReDim datos(CInt(archivo.Length) - 1)
                stream.Read(datos, 0, CInt(stream.Length))
                stream.Close()
                adjunto.FileData = datos
                Dim fileAttach As New CLS_FileAttach
                fileAttach.Save(adjunto)
            End If

            ' resultado is reset to 0 here, so one of the two branches below runs after every
            ' import that reaches this point.
            resultado = 0
            If Not myLibroNuevo Then
                If resultado = 0 Then
                    ' AndAlso skips the prompt while errores is 0. On Cancel, row status is
                    ' updated through SheetUtilities.UpdateRowStatus and the form closes without
                    ' saving the configuration.
                    If errores <> 0 AndAlso MessageBox.Show(StringResources.a(-439553292), StringResources.a(-439599417), MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                        SheetUtilities.UpdateRowStatus(bookCode, templateCode, True)
                        Me.Dispose()
                        Exit Sub
                    End If
                    ' The configuration is saved before the confirmation, which names the book and
                    ' its new code, and before the form is disposed.
                    Almacena_CNF_Excel(bookCode, templateCode, columnas)
                    MessageBox.Show(StringResources.a(-439553126) & BookNameTextBox.Text.Trim & StringResources.a(-439553043) & bookCode & StringResources.a(-439603516), StringResources.a(-439609017), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Me.Dispose()
                End If
            ElseIf resultado = 0 Then
                ' On the saved-configuration path, a non-zero errores shows a notice, saves the
                ' configuration and closes the form without the success message.
                If errores <> 0 Then
                    MessageBox.Show(StringResources.a(-439553083), StringResources.a(-439599417))
                    Almacena_CNF_Excel(bookCode, templateCode, columnas)
                    Me.Dispose()
                    Exit Sub
                End If
                Almacena_CNF_Excel(bookCode, templateCode, columnas)
                MessageBox.Show(StringResources.a(-439553126) & BookNameTextBox.Text.Trim & StringResources.a(-439551568), StringResources.a(-439609017), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Me.Dispose()
            End If

        Catch ex As Exception
            ' Every failure reaches the wizard prefixed with resource -439553878, and
            ' ColumnNamePage_PageValidating keeps the page open.
            Throw New Exception(StringResources.a(-439553878) & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Writes the mapping back to MyConf. Fields: book name and codes, source path, import time,
    ''' selected sheet, column positions, and per-row include flag, name and type code (the reverse
    ''' of preparaDatagridExcel). Every mapping row is stored, included or not, so positions line up
    ''' with sheet columns on the next load. Errors are shown with the stack trace and not rethrown,
    ''' so the finished import stands.
    ''' </summary>
    Private Sub Almacena_CNF_Excel(ByVal bookCode As Integer, ByVal templateCode As Integer, ByVal columnas() As Integer)
        Dim i As Integer
        Dim stTipoCampo() As String
        Dim stIncluir() As String
        Dim tipo As String
        Dim stNombre() As String
        Dim filas As Integer

        Try
            ' The three arrays are sized from the data-view property named by resource -439615180.
            ' filas below comes from the same property, so the loop fills each slot.
            ReDim stIncluir(CInt(CallByName(ColumnMappingGrid.DataSource, StringResources.a(-439615180), CallType.Get) - 1))
            ReDim stNombre(CInt(CallByName(ColumnMappingGrid.DataSource, StringResources.a(-439615180), CallType.Get) - 1))
            ReDim stTipoCampo(CInt(CallByName(ColumnMappingGrid.DataSource, StringResources.a(-439615180), CallType.Get) - 1))

            MyConf.BookName = BookNameTextBox.Text.Trim
            MyConf.bookCode = bookCode
            MyConf.templateCode = templateCode
            MyConf.lastFileImported = FilePathTextBox.Text.Trim
            MyConf.lastImportDate = Now
            ' SheetListBox must still hold a selection here. The stored name drives sheet
            ' preselection in popularLista on the next import.
            MyConf.WorkSheetName = SheetListBox.Items(SheetListBox.SelectedIndex).ToString
            MyConf.ColumnCode = columnas

            filas = CInt(CallByName(ColumnMappingGrid.DataSource, StringResources.a(-439615180), CallType.Get))
            For i = 1 To filas
                ' The include marker -439607304 is saved as -439608650; anything else is saved as
                ' -439572016.
                If ColumnMappingGrid.Item(i - 1, 1).ToString = StringResources.a(-439607304) Then
                    stIncluir(i - 1) = StringResources.a(-439608650)
                Else
                    stIncluir(i - 1) = StringResources.a(-439572016)
                End If

                stNombre(i - 1) = ColumnMappingGrid.Item(i - 1, 2).ToString.Trim

                ' Type values map back to saved codes. A value that matches none of the first
                ' three is saved as -439601304, which preparaDatagridExcel loads back as
                ' -439607350.
                tipo = ColumnMappingGrid.Item(i - 1, 3).ToString
                If tipo = StringResources.a(-439594728) Then
                    stTipoCampo(i - 1) = StringResources.a(-439575391)
                ElseIf tipo = StringResources.a(-439607323) Then
                    stTipoCampo(i - 1) = StringResources.a(-439572016)
                ElseIf tipo = StringResources.a(-439568250) Then
                    stTipoCampo(i - 1) = StringResources.a(-439570480)
                Else
                    stTipoCampo(i - 1) = StringResources.a(-439601304)
                End If
            Next

            MyConf.ColumnName = stNombre
            MyConf.ColumnType = stTipoCampo
            MyConf.IncludeColumn = stIncluir
            MyConf.saveConf()
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439553908) & ex.Message & StringResources.a(-439605311) & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Batch sizes: under 100 rows gives 2 rows per batch, under 1000 gives 100, and 1000 or more
    ''' gives 500. Examples: 99 rows give 2, 100 and 999 give 100, and 1000 gives 500.
    ''' </summary>
    Private Function CalculaBloque(ByVal filas As Integer) As Integer
        Dim bloque As Integer
        If filas < 100 Then
            bloque = 2
        ElseIf filas < 1000 Then
            bloque = 100
        Else
            bloque = 500
        End If
        Return bloque
    End Function

    ''' <summary>
    ''' Validates the first wizard page and loads the workbook. The checks must pass before any mode
    ''' is set. NewFileRadio clears the book name and marks a new-file import; otherwise MyConf is
    ''' rebuilt from the chosen template before the sheet list is filled, so the saved sheet name is
    ''' available for preselection. Exceptions are rethrown with the same message.
    ''' </summary>
    Private Sub ValidaArchivo()
        Dim val As Long
        Try
            If FilePathTextBox.Text.Trim.Length = 0 Then
                Throw New Exception(StringResources.a(-439553812))
            End If

            If Not SheetUtilities.TryGetFileLength(FilePathTextBox, val) Then
                Throw New Exception(StringResources.a(-439574699))
            End If

            If Not SheetUtilities.IsExcelFile(FilePathTextBox.Text.Trim) Then
                Throw New Exception(StringResources.a(-439574699))
            End If

            ' val is the length reported by TryGetFileLength. Above 3000000, the attachment option
            ' is unchecked and disabled; otherwise it is re-enabled with its checked state kept.
            If val > 3000000 Then
                IncludeColumnCheck.Checked = False
                IncludeColumnCheck.Enabled = False
            Else
                IncludeColumnCheck.Enabled = True
            End If

            ' When the template box is enabled, the step is rejected and the box text cleared if
            ' the value read late-bound from Tag compares equal to 0. That value is the property
            ' named by resource -439553738 of Tag's property named by resource -439584362.
            If TemplateNameTextBox.Enabled AndAlso CallByName(CallByName(TemplateNameTextBox.Tag, StringResources.a(-439584362), CallType.Get), StringResources.a(-439553738), CallType.Get) = 0 Then
                TemplateNameTextBox.Text = String.Empty
                Throw New Exception(StringResources.a(-439553783))
            End If

            If NewFileRadio.Checked Then
                myLibroNuevo = False
                BookNameTextBox.Text = String.Empty
                popularLista(objDs, FilePathTextBox.Text.Trim)
                SheetListBox.Focus()
            Else
                ' CInt(Tag) needs the template id that BuscaPlantilla stored. bookC comes from the
                ' same lookup row.
                MyConf = New LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_EXCEL_IMPORT_CNF(CInt(TemplateNameTextBox.Tag), bookC, TemplateNameTextBox.Text.Trim)
                myLibroNuevo = True
            End If

            popularLista(objDs, FilePathTextBox.Text.Trim)
            SheetListBox.Focus()
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads one sheet by zero-based index into dtDatos. Unlike popularLista it omits
    ''' NoColumnHeaders, so the first row supplies the column names. Errors are shown rather than
    ''' thrown, leaving dtDatos unchanged.
    ''' </summary>
    Private Sub popularMuestraHoja(ByVal rutaHoja As String, ByVal hoja As Integer)
        Dim ds As DataSet
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim DatosWs As IWorkbook = SpreadsheetGear.Factory.GetWorkbook(rutaHoja)
            Dim Sheets As ISheets = DatosWs.Sheets
            ds = DatosWs.GetDataSet(SpreadsheetGear.Data.GetDataFlags.FormattedText Or SpreadsheetGear.Data.GetDataFlags.NoColumnTypes)
            dtDatos = ds.Tables(hoja)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439553680) & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Creates the block for a new book. It inserts a CLS_BLOQUE record, then one CLS_ControlBase
    ''' per included mapping row laid out on a grid, then runs one batch defining header and detail
    ''' structures with one column per included field. Through ByRef it returns the preview
    ''' positions, grid types, field list and counts used by the insert loop. Returns the block
    ''' code, or a non-positive value after showing a message.
    ''' </summary>
    Private Function CreaBloque(ByRef bloque As CLS_BLOQUE, ByVal templateCode As Integer, ByRef numColumnas As Integer, ByRef totalFilas As Integer, ByRef columnas() As Integer, ByRef campos As String, ByRef tipos() As String) As Integer
        Dim k As Integer
        Dim i As Integer
        Dim control As CLS_ControlBase
        Dim sql, tipo As String
        Dim blockCode As Integer
        Dim nombre, sqlTipo As String
        Dim posY, resultado, posX, contador, tabIndex As Integer
        Dim letra As String
        Dim ordenCalculo, margenY As Integer
        Dim margenX As Integer = 5
        margenY = 5
        Dim altoFila As Integer = 20
        Dim anchoColumna As Integer = 240
        contador = 0
        tabIndex = 0
        Dim porColumna As Integer = 10
        letra = String.Empty
        ordenCalculo = 0
        Dim anchoControl As Integer = 112
        sqlTipo = String.Empty

        Try
            bloque.CVE_DOC = templateCode
            bloque.DES_BLOQ = BookNameTextBox.Text.Trim
            bloque.EXCEL = True
            blockCode = bloque.insert()
            If blockCode <= 0 Then
                MessageBox.Show(StringResources.a(-439553625), StringResources.a(-439599417))
                Return blockCode
            End If

            ' Controls start at (5, 5) and move down 20 per control; after every 10th control, the
            ' next one goes to the top of a new column 240 to the right. Example: controls 1 to 10
            ' sit at x = 5 with y = 5 to 185, the 11th at (245, 5) and the 12th at (245, 25).
            ' TabIndex steps by 4.
            posX = margenX
            posY = margenY
            For i = 1 To CInt(CallByName(ColumnMappingGrid.DataSource, StringResources.a(-439575236), CallType.Get))
                If ColumnMappingGrid.Item(i - 1, 1).ToString.Trim = StringResources.a(-439607304) Then
                    contador = contador + 1
                    nombre = ColumnMappingGrid.Item(i - 1, 2).ToString.Trim
                    tipo = ColumnMappingGrid.Item(i - 1, 3).ToString.Trim

                    control = New CLS_ControlBase
                    ' TipoCampo is upper-cased, so the comparison with resource -439582353 is made
                    ' against the upper-case form. Only controls of that type receive a letter
                    ' from NextColumnLetter, starting from an empty string, and an OrdenCalculo
                    ' counting up from 0.
                    control.TipoCampo = tipo.Trim.ToUpper
                    control.ID_Plantilla = templateCode
                    control.Descripcion = nombre.Trim.ToLower
                    control.Location = New Point(posX, posY)
                    control.TabIndex = tabIndex
                    control.Width = anchoControl
                    control.Nombre = nombre

                    If control.TipoCampo.Trim = StringResources.a(-439582353) Then
                        letra = SheetUtilities.NextColumnLetter(letra)
                        control.Letra = letra
                        control.OrdenCalculo = ordenCalculo
                        ordenCalculo = ordenCalculo + 1
                    End If

                    control.Insert()
                    tabIndex = tabIndex + 4

                    If contador Mod porColumna = 0 Then
                        posY = margenY
                        posX = posX + anchoColumna
                    Else
                        posY = posY + altoFila
                    End If
                    control = Nothing
                End If
            Next

            ' The statement begins with resource text, blockCode and the block's sqlCamposENC.
            sql = StringResources.a(-439553541) & blockCode & StringResources.a(-439603350) & bloque.sqlCamposENC

            For i = 1 To CInt(CallByName(ColumnMappingGrid.DataSource, StringResources.a(-439575236), CallType.Get))
                If ColumnMappingGrid.Item(i - 1, 1).ToString.Trim = StringResources.a(-439607304) Then
                    ' ReDim Preserve grows columnas and tipos by one for each included row, with k
                    ' starting at Integer's default of 0. columnas(k) stores the mapping row
                    ' index, which equals the preview column index because mapping rows follow
                    ' preview columns in order.
                    ReDim Preserve columnas(k)
                    ReDim Preserve tipos(k)
                    columnas(k) = i - 1
                    nombre = ColumnMappingGrid.Item(i - 1, 2).ToString.Trim
                    tipo = ColumnMappingGrid.Item(i - 1, 3).ToString.Trim
                    tipos(k) = tipo

                    If tipo = StringResources.a(-439594728) Then
                        sqlTipo = StringResources.a(-439553598)
                    End If
                    If tipo = StringResources.a(-439568250) Then
                        sqlTipo = StringResources.a(-439553581)
                    End If
                    If tipo = StringResources.a(-439607350) Then
                        sqlTipo = StringResources.a(-439552449)
                    End If
                    If tipo = StringResources.a(-439607323) Then
                        sqlTipo = StringResources.a(-439552464)
                    End If

                    ' Each included field adds its name and SQL type text between resource
                    ' fragments. campos gets the name prefixed by the separator, in the same order
                    ' as columnas and tipos.
                    sql = sql & StringResources.a(-439552508) & nombre & StringResources.a(-439552485) & sqlTipo & StringResources.a(-439552494)
                    campos = campos & StringResources.a(-439605348) & nombre
                    k = k + 1
                End If
            Next

            sql &= StringResources.a(-439587554)
            numColumnas = k
            totalFilas = CInt(CallByName(ColumnMappingGrid.DataSource, StringResources.a(-439575236), CallType.Get))
            ' The header part is terminated, then the detail statement with blockCode and
            ' sqlCamposDET is appended, and both run in one call.
            sql = sql & StringResources.a(-439552410) & blockCode & StringResources.a(-439603350) & bloque.sqlCamposDET & StringResources.a(-439587554)
            SqlHelper.ExecuteNonQuery(sql, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            resultado = blockCode
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439552435) & ex.Message)
            ' Any exception is shown and the method returns -1, which both callers in
            ' Almacena_Excel_En_BD treat as a stop.
            resultado = -1
        End Try

        Return resultado
    End Function

    ''' <summary>
    ''' With NewFileRadio checked, DeleteExistingCheck, FilePathLabel and the template box are
    ''' disabled; otherwise all three are enabled. FileSourceGroup is enabled in both cases.
    ''' </summary>
    Private Sub HabilitaOpciones()
        If NewFileRadio.Checked Then
            DeleteExistingCheck.Enabled = False
        Else
            DeleteExistingCheck.Enabled = True
        End If

        FileSourceGroup.Enabled = True

        If NewFileRadio.Checked Then
            FilePathLabel.Enabled = False
            TemplateNameTextBox.Enabled = False
            Exit Sub
        End If

        FilePathLabel.Enabled = True
        TemplateNameTextBox.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the lookup over getAllBookList, starting from the current text. A chosen row sets the
    ''' template name, stores the template id in Tag and the book code in bookC. Because Text is set
    ''' before Tag, the TextChanged reset runs before Tag is assigned. Cancelling changes nothing,
    ''' and failures are shown rather than thrown.
    ''' </summary>
    Private Sub BuscaPlantilla()
        Dim row As DataRow
        Dim dtLista As New DataTable
        Try
            Me.Cursor = Cursors.WaitCursor
            row = LORVAVEX.EVRERA.Funciones.ayudaF4x_(CLS_EXCEL_IMPORT_LIST.getAllBookList(), TemplateNameTextBox.Text, StringResources.a(-439594689), StringResources.a(-439614691), StringResources.a(-439594742), StringResources.a(-439614708), StringResources.a(-439594728), String.Empty, String.Empty, String.Empty, String.Empty)
            If row IsNot Nothing Then
                TemplateNameTextBox.Text = row(StringResources.a(-439608814)).ToString.Trim
                TemplateNameTextBox.Tag = row(StringResources.a(-439609162)).ToString.Trim
                bookC = CInt(row(StringResources.a(-439609209)).ToString.Trim)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Generic lookup for a field box. It loads a configuration row keyed by the sender's property
    ''' -439594711, takes up to three field names with their descriptions, queries the table named
    ''' in that row through ObtieneTabla and opens the lookup. The chosen key is written back into
    ''' the sender.
    ''' </summary>
    Private Sub AyudaCampo(ByVal sender As Object, ByVal ordenInverso As Boolean)
        Dim ds As DataSet
        Dim campoClave As String
        Dim fila As DataRow
        Dim campo2, campos, descClave, campo3, desc2 As String
        Dim datos As CLS_DATA
        Dim desc3 As String
        Dim filtro As String
        Dim tipo As Type

        Try
            datos = New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            ds = New DataSet(StringResources.a(-439551506))
            Dim dsCampos As New DataSet(StringResources.a(-439551491))
            Dim dsDescripcion As New DataSet(StringResources.a(-439551537))
            Dim dsFiltro As New DataSet(StringResources.a(-439551549))
            fila = Nothing
            campoClave = String.Empty
            campo2 = String.Empty
            campo3 = String.Empty
            descClave = String.Empty
            desc2 = String.Empty
            desc3 = String.Empty
            campos = String.Empty
            filtro = String.Empty
            Dim datosAyuda As New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            Dim dsAyuda As New DataSet(StringResources.a(-439551531))

            datos.SetDataAdapter_(CStr(StringResources.a(-439550426) & CallByName(sender, StringResources.a(-439594711), CallType.Get)))
            ds.Clear()
            datos.DataAdapter.Fill(ds, StringResources.a(-439550329))

            ' Each field and description is taken only when its column is not DBNull and its
            ' property -439584362 is non-empty. Field names are joined with resource -439584147.
            If ds.Tables(StringResources.a(-439550329)).Rows.Count > 0 Then
                If Not ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550310)).Equals(DBNull.Value) AndAlso CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550310)), StringResources.a(-439584362), CallType.Get) <> String.Empty Then
                    campoClave = CStr(CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550310)), StringResources.a(-439584362), CallType.Get))
                    campos = campoClave & StringResources.a(-439584147)
                End If
                If Not ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550227)).Equals(DBNull.Value) AndAlso CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550227)), StringResources.a(-439584362), CallType.Get) <> String.Empty Then
                    campo2 = CStr(CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550227)), StringResources.a(-439584362), CallType.Get))
                    campos = campos & campo2 & StringResources.a(-439584147)
                End If
                If Not ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550240)).Equals(DBNull.Value) AndAlso CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550240)), StringResources.a(-439584362), CallType.Get) <> String.Empty Then
                    campo3 = CStr(CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550240)), StringResources.a(-439584362), CallType.Get))
                    campos = campos & campo3 & StringResources.a(-439584147)
                End If
                If Not ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550221)).Equals(DBNull.Value) AndAlso CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550221)), StringResources.a(-439584362), CallType.Get) <> String.Empty Then
                    descClave = CStr(CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550221)), StringResources.a(-439584362), CallType.Get))
                End If
                If Not ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550267)).Equals(DBNull.Value) AndAlso CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550267)), StringResources.a(-439584362), CallType.Get) <> String.Empty Then
                    desc2 = CStr(CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550267)), StringResources.a(-439584362), CallType.Get))
                End If
                If Not ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550249)).Equals(DBNull.Value) AndAlso CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550249)), StringResources.a(-439584362), CallType.Get) <> String.Empty Then
                    desc3 = CStr(CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550249)), StringResources.a(-439584362), CallType.Get))
                End If

                ' Drops the final two characters of the joined field list. If no field was
                ' configured, campos is empty, ToCharArray throws and the Catch shows the message.
                Dim chars() As Char = campos.ToCharArray(0, campos.Length - 2)

                ' The default filter resource -439550167 is used when the row's column -439602665
                ' is DBNull or empty; otherwise no filter text is appended.
                If filtro = String.Empty And (ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439602665)).Equals(DBNull.Value) OrElse CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439602665)), StringResources.a(-439584362), CallType.Get) = String.Empty) Then
                    filtro = StringResources.a(-439550167)
                End If

                datos.DataAdapter.SelectCommand.CommandText = StringResources.a(-439550160) & New String(chars) & StringResources.a(-439603471) & ObtieneTabla(CStr(CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439550182)), StringResources.a(-439584362), CallType.Get))) & filtro
                datos.DataAdapter.Fill(ds, StringResources.a(-439550099))

                ' Column order in the lookup: with three fields and ordenInverso, the key comes
                ' first; without ordenInverso, campo2 and campo3 lead and the key comes last. With
                ' two fields, the same swap applies between the key and campo2. A key-only row
                ' uses the key alone, and with no field at all fila stays Nothing.
                If campo3 <> String.Empty Then
                    If ordenInverso Then
                        fila = LORVAVEX.EVRERA.Funciones.ayudaF4x_(ds.Tables(StringResources.a(-439550099)), CStr(CallByName(sender, StringResources.a(-439593890), CallType.Get)), CStr(CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439593968)), StringResources.a(-439584362), CallType.Get)), campoClave, descClave, campo2, desc2, campo3, desc3, String.Empty, String.Empty)
                    Else
                        fila = LORVAVEX.EVRERA.Funciones.ayudaF4x_(ds.Tables(StringResources.a(-439550099)), CStr(CallByName(sender, StringResources.a(-439593890), CallType.Get)), CStr(CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439593968)), StringResources.a(-439584362), CallType.Get)), campo2, desc2, campo3, desc3, campoClave, descClave, String.Empty, String.Empty)
                    End If
                ElseIf campo2 <> String.Empty Then
                    If ordenInverso Then
                        fila = LORVAVEX.EVRERA.Funciones.ayudaF4x_(ds.Tables(StringResources.a(-439550099)), CStr(CallByName(sender, StringResources.a(-439593890), CallType.Get)), CStr(CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439593968)), StringResources.a(-439584362), CallType.Get)), campoClave, descClave, campo2, desc2, String.Empty, String.Empty, String.Empty, String.Empty)
                    Else
                        fila = LORVAVEX.EVRERA.Funciones.ayudaF4x_(ds.Tables(StringResources.a(-439550099)), CStr(CallByName(sender, StringResources.a(-439593890), CallType.Get)), CStr(CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439593968)), StringResources.a(-439584362), CallType.Get)), campo2, desc2, campoClave, descClave, String.Empty, String.Empty, String.Empty, String.Empty)
                    End If
                ElseIf campoClave <> String.Empty Then
                    fila = LORVAVEX.EVRERA.Funciones.ayudaF4x_(ds.Tables(StringResources.a(-439550099)), CStr(CallByName(sender, StringResources.a(-439593890), CallType.Get)), CStr(CallByName(ds.Tables(StringResources.a(-439550329)).Rows(0)(StringResources.a(-439593968)), StringResources.a(-439584362), CallType.Get)), campoClave, descClave, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                End If
            End If

            If fila IsNot Nothing Then
                ' A key whose type matches the type named by -439598630 or -439597530 is written
                ' to property -439594796; any other type is written to property -439593890.
                tipo = fila(campoClave).GetType
                If tipo.Equals(Type.GetType(StringResources.a(-439598630))) Or tipo.Equals(Type.GetType(StringResources.a(-439597530))) Then
                    CallByName(sender, StringResources.a(-439594796), CallType.Let, CallByName(fila(campoClave), StringResources.a(-439584362), CallType.Get))
                    Dim descripcion As String = CStr(fila(StringResources.a(-439615355)))
                    Dim valorTag As String = CStr(CallByName(sender, StringResources.a(-439594711), CallType.Get))
                Else
                    CallByName(sender, StringResources.a(-439593890), CallType.Let, fila(campoClave))
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.a(-439552242) & ex.Message & StringResources.a(-439593710) & ex.StackTrace, StringResources.a(-439610224), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a query around tabla, with single quotes doubled, and returns the first column of the
    ''' last returned row joined to tabla by resource -439603516. Returns an empty string when no
    ''' rows come back.
    ''' </summary>
    Private Function ObtieneTabla(ByVal tabla As String) As String
        Dim ds As DataSet
        Dim sql As String
        Dim resultado As String
        Dim datos As New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
        ds = New DataSet(StringResources.a(-439552129))
        resultado = String.Empty
        sql = StringResources.a(-439552143) & Replace(tabla, "'", "''") & StringResources.a(-439606835)
        sql &= StringResources.a(-439552080)
        datos.SetDataAdapter_(sql)
        datos.DataAdapter.Fill(ds, StringResources.a(-439552103))

        For Each row As DataRow In ds.Tables(StringResources.a(-439552103)).Rows
            resultado = CStr(row(0) & StringResources.a(-439603516) & tabla)
        Next

        Return resultado
    End Function

    ''' <summary>
    ''' A book name is required. With NewFileRadio checked, a non-negative result from
    ''' getBookIdFromName rejects the name. Exceptions are rethrown with the same message for the
    ''' page handler to show.
    ''' </summary>
    Private Function ValidaNombreLibro() As Boolean
        Dim resultado As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            If BookNameTextBox.Text.Trim.Length = 0 Then
                Throw New Exception(StringResources.a(-439552901))
            End If

            If NewFileRadio.Checked AndAlso CLS_BLOQUE.getBookIdFromName(BookNameTextBox.Text.Trim) >= 0 Then
                Throw New Exception(StringResources.a(-439552851))
            End If

            resultado = True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Return resultado
    End Function

#End Region

#Region "Validaciones y Contextual"

    ''' <summary>
    ''' Checks run only on forward navigation, so going Back is never blocked. Any exception from
    ''' the helpers sets e.Valid to False and shows its text, which keeps the wizard on the current
    ''' page.
    ''' </summary>
    Private Sub BookNamePage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles BookNamePage.PageValidating
        Try
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                ValidaArchivo()
            End If
        Catch ex As Exception
            e.Valid = False
            MessageBox.Show(ex.Message, StringResources.a(-439600388), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    ''' <summary>
    ''' Moving forward from the sheet page builds both grids for the selected sheet.
    ''' </summary>
    Private Sub SheetSelectionPage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles SheetSelectionPage.PageValidating
        Try
            If e.Direction = DevExpress.XtraWizard.Direction.Forward AndAlso preparaDatagridExcel(objDs) Then
                Me.ColumnMappingGrid.Focus()
            End If
        Catch ex As Exception
            e.Valid = False
            MessageBox.Show(ex.Message, StringResources.a(-439600388), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    ''' <summary>
    ''' Moving forward from the mapping page validates the columns. A saved template then locks the
    ''' book name to the saved one, while a new file leaves it editable.
    ''' </summary>
    Private Sub ColumnMappingPage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles ColumnMappingPage.PageValidating
        Try
            If e.Direction = DevExpress.XtraWizard.Direction.Forward AndAlso ValidaColumnas() Then
                If myLibroNuevo Then
                    BookNameTextBox.Text = MyConf.BookName
                    BookNameTextBox.Enabled = False
                    ColumnNameLabel.Enabled = False
                Else
                    ColumnNameLabel.Enabled = True
                    BookNameTextBox.Enabled = True
                End If
            End If
        Catch ex As Exception
            e.Valid = False
            MessageBox.Show(ex.Message, StringResources.a(-439600388), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    ''' <summary>
    ''' Almacena_Excel_En_BD runs inside this handler, so an import error keeps the wizard on the
    ''' book-name page. On success, that method disposes the form itself.
    ''' </summary>
    Private Sub ColumnNamePage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles ColumnNamePage.PageValidating
        Try
            Me.Cursor = Cursors.WaitCursor
            If e.Direction = DevExpress.XtraWizard.Direction.Forward AndAlso ValidaNombreLibro() Then
                Almacena_Excel_En_BD()
            End If
        Catch ex As Exception
            e.Valid = False
            MessageBox.Show(ex.Message, StringResources.a(-439600388), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class
