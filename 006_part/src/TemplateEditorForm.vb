Imports SpreadsheetGear
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

''' <summary>
''' Walks the user through loading an Excel sheet into database rows for a chosen block. The user
''' picks a file, picks one of its sheets, names two key columns by letter, then chooses a block and
''' two template fields and saves. Four panels act as the steps: each step handler enables one
''' panel, brings it forward and disables the other three, and saving returns to the file step. The
''' workbook is read once into mdsLibro, and the chosen sheet's table is relabelled with column
''' letters and bound to FieldsGrid. That same DataView then feeds both the duplicate-key check and
''' SaveRows. Choosing a block stores its id in KeyTextBox.Tag and refreshes tab_enc, and the field
''' lookups, preview and save all read both.
''' </summary>
Public NotInheritable Class TemplateEditorForm
    ''' <summary>
    ''' Grid position recorded on the last mouse press in FieldsGrid; SheetContextMenu_Popup reads
    ''' it to move the current cell to the clicked column, and it stays Nothing until the first
    ''' press.
    ''' </summary>
    Private mHit As DataGrid.HitTestInfo
    ''' <summary>
    ''' Value taken from the chosen block's TAB_ENC each time a field lookup or preview runs;
    ''' LoadPreview puts it into the query and SaveRows writes it into every inserted row.
    ''' </summary>
    Dim tab_enc As String = String.Empty
    ''' <summary>
    ''' Whole workbook as a DataSet, one table per sheet, filled by LoadSheets and read by
    ''' LoadSelectedSheet; sheet tables are renamed in place, so the relabelling persists here.
    ''' </summary>
    Private mdsLibro As System.Data.DataSet
    Private mHojas() As Integer
    ''' <summary>
    ''' Lets the Activated handler run its startup check once, since Activated fires every time the
    ''' form regains focus.
    ''' </summary>
    Dim mbPrimeraVez As Boolean = True
    ''' <summary>
    ''' Stays True until a workbook has been accepted in MappingOkButton_Click; KeyNextButton_Click
    ''' enables the block box only once it is False.
    ''' </summary>
    Dim mbSinCargar As Boolean = True

    Public Sub New()
        MyBase.New()
        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub

#Region "Metodos_Privados"
    Private Sub MappingOkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MappingOkButton.Click
        ' A blank path stops here before any file check is attempted.
        If SourceTextBox.Text.Trim().Length = 0 Then
            MessageBox.Show(StringResources.GetString(-439557371))
            Exit Sub
        End If
        Dim lngLargo As Long
        ' Goes on only when SheetUtilities.TryGetFileLength succeeds for the typed path; if it
        ' fails, this handler shows nothing and leaves the panels as they are.
        If SheetUtilities.TryGetFileLength(SourceTextBox, lngLargo) Then
            If Not SheetUtilities.IsExcelFile(SourceTextBox.Text.Trim()) Then
                MessageBox.Show(StringResources.GetString(-439545516))
                Exit Sub
            End If
            ' Marks the workbook as loaded before LoadSheets runs, so its sheet-selection branch
            ' and the later KeyNext step both see the loaded state.
            mbSinCargar = False
            SheetFooterPanel.Enabled = True
            LoadSheets(mdsLibro, SourceTextBox.Text.Trim())
            SummaryListBox.Focus()
            SheetFooterPanel.BringToFront()
            MappingPanel.Enabled = False
            KeyPanel.Enabled = False
            MainPanel.Enabled = False
        End If
    End Sub

    Private Sub ColumnAddButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColumnAddButton.Click
        ' Moves to the key-column step only if the selected sheet bound to the grid without error;
        ' on failure LoadSelectedSheet has already shown the message and the sheet list stays
        ' active.
        If LoadSelectedSheet(mdsLibro) Then
            KeyPanel.Enabled = True
            ConfirmFirstTextBox.Focus()
            KeyPanel.BringToFront()
            MappingPanel.Enabled = False
            SheetFooterPanel.Enabled = False
            MainPanel.Enabled = False
        End If
    End Sub

    Private Sub KeyNextButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyNextButton.Click
        ' The main step opens only after both key columns pass every check, including that no
        ' value repeats in the first column.
        If ValidateKeyColumns() Then
            MainPanel.Enabled = True
            ' The block box stays disabled when no workbook was loaded, so no block or fields can
            ' be chosen for saving.
            If Not mbSinCargar Then
                KeyTextBox.Enabled = True
            End If
            KeyTextBox.Focus()
            MainPanel.BringToFront()
            MappingPanel.Enabled = False
            SheetFooterPanel.Enabled = False
            KeyPanel.Enabled = False
        End If
    End Sub

    Private Sub SourceBrowseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SourceBrowseButton.Click
        Dim dlgAbrir As New OpenFileDialog
        dlgAbrir.Multiselect = False
        dlgAbrir.Title = StringResources.GetString(-439607915)
        dlgAbrir.Filter = StringResources.GetString(-439545363)
        ' The dialog's result is ignored; a cancelled dialog is detected below by its empty
        ' FileName.
        dlgAbrir.ShowDialog()
        Application.DoEvents()
        Dim intLargo As Integer = dlgAbrir.FileName.Length
        If intLargo = 0 Then
            dlgAbrir.RestoreDirectory = True
            SourceTextBox.Focus()
            Exit Sub
        End If
        ' A path longer than the text box allows is refused with a message instead of being put in
        ' the box, where it would not fit in full.
        If SourceTextBox.MaxLength >= intLargo Then
            SourceTextBox.Text = dlgAbrir.FileName
            ' A picked file that is not recognised as Excel is cleared from the box, so
            ' MappingOkButton_Click sees an empty path.
            If Not SheetUtilities.IsExcelFile(SourceTextBox.Text.Trim()) Then
                SourceTextBox.Text = String.Empty
                MessageBox.Show(StringResources.GetString(-439551860))
            End If
        Else
            MessageBox.Show(StringResources.GetString(-439574628), StringResources.GetString(-439599417), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
        dlgAbrir.RestoreDirectory = True
    End Sub

    ''' <summary>
    ''' Opens the workbook, stores all its sheets as tables in dsLibro (ByRef, so the caller's
    ''' mdsLibro is replaced), and lists the table names in SummaryListBox in sheet order.
    ''' </summary>
    Private Sub LoadSheets(ByRef dsLibro As System.Data.DataSet, ByVal strArchivo As String)
        Dim objLibro As IWorkbook
        Dim intHojas As Integer
        Dim i As Integer
        Dim bSeleccionado As Boolean = False
        ' The list is cleared before the load, so a failed load leaves it empty rather than
        ' showing the previous workbook's sheets.
        SummaryListBox.Items.Clear()
        Try
            Me.Cursor = Cursors.WaitCursor
            objLibro = Factory.GetWorkbook(strArchivo)
            ' The flag value is passed as given to SpreadsheetGear's GetDataSet; it decides how
            ' cell contents become table data.
            dsLibro = objLibro.GetDataSet(CType(7, SpreadsheetGear.Data.GetDataFlags))
            intHojas = dsLibro.Tables.Count
            ' Sized from the sheet count, giving one more slot than there are sheets.
            ReDim mHojas(intHojas)
            For i = 1 To intHojas
                SummaryListBox.Items.Add(dsLibro.Tables(i - 1).TableName)
            Next
            ' With at least one sheet, the first is selected in either branch; an empty workbook
            ' leaves no selection, and LoadSelectedSheet would then fail on index -1 and show its
            ' error.
            If intHojas > 0 Then
                If Not mbSinCargar Then
                    SummaryListBox.SelectedIndex = 0
                ElseIf Not bSeleccionado Then
                    SummaryListBox.SelectedIndex = 0
                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(StringResources.GetString(-439575491) & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Binds the sheet chosen in SummaryListBox to FieldsGrid, returning False after showing a
    ''' message if there is no valid selection or the bind fails.
    ''' </summary>
    Private Function LoadSelectedSheet(ByRef dsLibro As System.Data.DataSet) As Boolean
        Dim intIndice As Integer
        Dim dtHoja As New System.Data.DataTable
        Dim i As Integer
        Try
            intIndice = SummaryListBox.SelectedIndex
            Me.Cursor = Cursors.WaitCursor
            dtHoja = dsLibro.Tables(intIndice)
            ' Renames each column after its 1-based position through SheetUtilities.ColumnLetters,
            ' so the letters the user types in the key boxes match column names; the first column
            ' receives ColumnLetters(1).
            For i = 1 To dtHoja.Columns.Count
                dtHoja.Columns(i - 1).ColumnName = SheetUtilities.ColumnLetters(i)
            Next
            ' The grid binds to the table's DefaultView; ValidateKeyColumns and SaveRows cast
            ' FieldsGrid.DataSource back to a DataView, so the binding must stay a DataView.
            FieldsGrid.DataSource = dtHoja.DefaultView
            FieldsGrid.AllowSorting = False
            SheetGrid.Visible = False
            Me.Cursor = Cursors.Default
            Return True
        Catch ex As Exception
            MessageBox.Show(StringResources.GetString(-439575367) & ex.Message)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' The form opens on the file step, with only the mapping panel usable.
    ''' </summary>
    Private Sub TemplateEditorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MappingPanel.Enabled = True
        MappingPanel.BringToFront()
        SheetFooterPanel.Enabled = False
        KeyPanel.Enabled = False
        MainPanel.Enabled = False
    End Sub

    ''' <summary>
    ''' Goes back to the file step without clearing the loaded workbook or key columns.
    ''' </summary>
    Private Sub ColumnRemoveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColumnRemoveButton.Click
        MappingPanel.Enabled = True
        MappingPanel.BringToFront()
        SheetFooterPanel.Enabled = False
        KeyPanel.Enabled = False
        MainPanel.Enabled = False
    End Sub

    ''' <summary>
    ''' Goes back from the key-column step to the sheet list.
    ''' </summary>
    Private Sub KeyPrevButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyPrevButton.Click
        SheetFooterPanel.Enabled = True
        SummaryListBox.Focus()
        SheetFooterPanel.BringToFront()
        MappingPanel.Enabled = False
        KeyPanel.Enabled = False
        MainPanel.Enabled = False
    End Sub

    ''' <summary>
    ''' Context-menu choice that fills the first key box from the grid's current column; Tag keeps
    ''' the 0-based index while Text shows the 1-based letters, e.g. column index 2 gives
    ''' ColumnLetters(3).
    ''' </summary>
    Private Sub ClearMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearMenuItem.Click
        ConfirmFirstTextBox.Text = SheetUtilities.ColumnLetters(FieldsGrid.CurrentCell.ColumnNumber + 1)
        ConfirmFirstTextBox.Tag = FieldsGrid.CurrentCell.ColumnNumber
    End Sub

    ''' <summary>
    ''' Same as ClearMenuItem_Click but fills the second key box.
    ''' </summary>
    Private Sub OpenMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenMenuItem.Click
        ConfirmSecondTextBox.Text = SheetUtilities.ColumnLetters(FieldsGrid.CurrentCell.ColumnNumber + 1)
        ConfirmSecondTextBox.Tag = FieldsGrid.CurrentCell.ColumnNumber
    End Sub

    ''' <summary>
    ''' Checks the two key-column boxes in order: non-empty, capital letters only, within the
    ''' sheet's column count, different from each other, and no repeated value in the first column.
    ''' The first failure shows a message, focuses the box at fault and returns False.
    ''' </summary>
    Private Function ValidateKeyColumns() As Boolean
        Dim strPrimera As String
        Dim strSegunda As String
        Dim i As Integer
        Dim intCodigo As Integer
        Dim dvDatos As System.Data.DataView
        Dim drvAnterior As System.Data.DataRowView
        Dim drvActual As System.Data.DataRowView
        Try
            Me.Cursor = Cursors.WaitCursor
            strPrimera = ConfirmFirstTextBox.Text.Trim()
            strSegunda = ConfirmSecondTextBox.Text.Trim()
            If strPrimera.Length = 0 Then
                MessageBox.Show(StringResources.GetString(-439545405), StringResources.GetString(-439599417))
                ConfirmFirstTextBox.Focus()
                Return False
            End If
            If strSegunda.Length = 0 Then
                MessageBox.Show(StringResources.GetString(-439544263), StringResources.GetString(-439599417))
                ConfirmSecondTextBox.Focus()
                Return False
            End If
            ' Every character must have a character code from 65 to 90, the ASCII range for
            ' capital A to Z, so lowercase letters that passed the KeyPress filter are rejected
            ' here.
            For i = 1 To strPrimera.Length
                intCodigo = Asc(strPrimera.Substring(i - 1, 1))
                If intCodigo < 65 Or intCodigo > 90 Then
                    MessageBox.Show(StringResources.GetString(-439544214), StringResources.GetString(-439599417))
                    ConfirmFirstTextBox.Focus()
                    Return False
                End If
            Next
            For i = 1 To strSegunda.Length
                intCodigo = Asc(strSegunda.Substring(i - 1, 1))
                If intCodigo < 65 Or intCodigo > 90 Then
                    MessageBox.Show(StringResources.GetString(-439544233), StringResources.GetString(-439599417))
                    ConfirmSecondTextBox.Focus()
                    Return False
                End If
            Next
            dvDatos = CType(FieldsGrid.DataSource, System.Data.DataView)
            ' ColumnNumber gives 1-based positions, so a value equal to the column count is the
            ' last valid column. A name longer than two letters, or with a letter not found, maps
            ' to 0 or a small number and passes this check.
            If ColumnNumber(strPrimera) > dvDatos.Table.Columns.Count Then
                MessageBox.Show(StringResources.GetString(-439544161), StringResources.GetString(-439599417))
                ConfirmFirstTextBox.Focus()
                Return False
            End If
            If ColumnNumber(strSegunda) > dvDatos.Table.Columns.Count Then
                MessageBox.Show(StringResources.GetString(-439544110), StringResources.GetString(-439599417))
                ConfirmSecondTextBox.Focus()
                Return False
            End If
            ' Tags are set to 0-based indexes before the remaining checks, overwriting any index
            ' chosen through the context menu; SaveRows reads rows by these indexes.
            ConfirmFirstTextBox.Tag = ColumnNumber(strPrimera) - 1
            ConfirmSecondTextBox.Tag = ColumnNumber(strSegunda) - 1
            If ConfirmFirstTextBox.Text.Trim() = ConfirmSecondTextBox.Text.Trim() Then
                MessageBox.Show(StringResources.GetString(-439543968), StringResources.GetString(-439599417))
                ConfirmFirstTextBox.Focus()
                Return False
            End If
            ' Sorting the shared view by the first key column brings equal values next to each
            ' other, so one pass over adjacent rows finds repeats. The sort stays on the view, so
            ' SaveRows also walks the rows in this order.
            dvDatos.Sort = ConfirmFirstTextBox.Text.Trim()
            ' The loop starts at 2 because each step compares the row at view index i-2 with the
            ' one at i-1; a view with zero or one row skips the loop and passes.
            For i = 2 To dvDatos.Count
                drvAnterior = dvDatos(i - 2)
                drvActual = dvDatos(i - 1)
                ' Pairs where either value is DBNull are never counted as duplicates. Other values
                ' are compared as trimmed strings, so "A1" and "A1 " count as equal.
                If Not (IsDBNull(drvAnterior(ConfirmFirstTextBox.Text.Trim())) Or IsDBNull(drvActual(ConfirmFirstTextBox.Text.Trim()))) AndAlso drvAnterior(ConfirmFirstTextBox.Text.Trim()).ToString().Trim() = drvActual(ConfirmFirstTextBox.Text.Trim()).ToString().Trim() Then
                    MessageBox.Show(StringResources.GetString(-439543884), StringResources.GetString(-439599417))
                    ' Selects the later row of the duplicate pair by its position in the sorted
                    ' view, e.g. rows at view indexes 4 and 5 matching gives i = 6 and selects row
                    ' 5.
                    FieldsGrid.Select(i - 1)
                    Return False
                End If
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show(StringResources.GetString(-439575080) & ex.Message)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Returns from the main step to the key-column step, keeping the chosen block and fields.
    ''' </summary>
    Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        KeyPanel.Enabled = True
        SheetGrid.Focus()
        KeyPanel.BringToFront()
        MappingPanel.Enabled = False
        SheetFooterPanel.Enabled = False
        MainPanel.Enabled = False
    End Sub

    Private Sub OpenButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenButton.Click
        SaveTemplate()
    End Sub

    Private Sub FieldsGrid_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FieldsGrid.GotFocus
    End Sub

    Private Sub SheetGrid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SheetGrid.LostFocus
        KeyHintLabel.Text = String.Empty
    End Sub

    Private Sub FieldsGrid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FieldsGrid.LostFocus
        KeyHintLabel.Text = String.Empty
    End Sub

    ''' <summary>
    ''' F4 in the path box opens the same file dialog as the browse button.
    ''' </summary>
    Private Sub SourceTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SourceTextBox.KeyUp
        If e.KeyCode = Keys.F4 Then
            SourceBrowseButton_Click(sender, e)
        End If
    End Sub

    Private Sub SourceTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SourceTextBox.GotFocus
        MappingLabel.Text = StringResources.GetString(-439581703)
    End Sub

    Private Sub TargetKeyTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TargetKeyTextBox.LostFocus
        MappingLabel.Text = String.Empty
    End Sub

    Private Sub SourceBrowseButton_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SourceBrowseButton.GotFocus
        MappingLabel.Text = String.Empty
    End Sub

    Private Sub MappingOkButton_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MappingOkButton.GotFocus
        MappingLabel.Text = String.Empty
    End Sub

    ''' <summary>
    ''' On first activation a blank workbook is created only to confirm the spreadsheet library
    ''' works; if it throws, a message is shown and the form is disposed.
    ''' </summary>
    Private Sub TemplateEditorForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If mbPrimeraVez Then
            mbPrimeraVez = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Factory.GetWorkbook()
            Catch ex As Exception
                MessageBox.Show(StringResources.GetString(-439582672), StringResources.GetString(-439599417))
                Me.Dispose()
            Finally
                Me.Cursor = Cursors.Default
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub TargetNextButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TargetNextButton.Click
        MappingPanel.Enabled = True
        TargetKeyTextBox.Focus()
        MappingPanel.BringToFront()
        SheetFooterPanel.Enabled = False
        KeyPanel.Enabled = False
        MainPanel.Enabled = False
    End Sub

    Private Sub SheetListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SheetListBox.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Converts one or two column letters to a 1-based column number by each letter's position in a
    ''' lookup string. Two letters give first position times the string's length plus second
    ''' position, e.g. positions 2 and 3 in a 10-character string give 2*10+3 = 23. More than two
    ''' letters give 0, and a letter not in the string counts as 0.
    ''' </summary>
    Private Function ColumnNumber(ByVal strColumna As String) As Integer
        Dim intNumero As Integer
        Dim strLetras As String = StringResources.GetString(-439609003)
        If strColumna.Length > 2 Then
            intNumero = 0
        ElseIf strColumna.Length = 1 Then
            intNumero = InStr(strLetras, strColumna.Substring(0, 1), CompareMethod.Binary)
        Else
            intNumero = InStr(strLetras, strColumna.Substring(0, 1), CompareMethod.Binary) * strLetras.Length + InStr(strLetras, strColumna.Substring(1, 1), CompareMethod.Binary)
        End If
        Return intNumero
    End Function

    Private Sub SheetContextMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles SheetContextMenu.Popup
        If mHit Is Nothing Then Exit Sub
        ' Moves the current cell to row 0 of the clicked column, so the menu item chosen next
        ' reads that column from FieldsGrid.CurrentCell.
        Dim celda As New DataGridCell(0, mHit.Column)
        FieldsGrid.CurrentCell = celda
        Application.DoEvents()
    End Sub

    Private Sub FieldsGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FieldsGrid.MouseDown
        ' Stored before the context menu opens, because the Popup handler has no mouse position of
        ' its own.
        mHit = FieldsGrid.HitTest(e.X, e.Y)
    End Sub

    Private Sub KeyTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeyTextBox.KeyDown
        If e.KeyCode = Keys.F4 Then
            ShowBlockHelp()
        End If
    End Sub

    ''' <summary>
    ''' Opens the F4 lookup over all blocks, seeded with the text already in KeyTextBox. A chosen
    ''' row sets the block's display text and its id in Tag, reloads the preview and clears both
    ''' template-field boxes, since fields from an earlier block no longer apply.
    ''' </summary>
    Private Sub ShowBlockHelp()
        Dim drBloque As System.Data.DataRow
        Try
            drBloque = Funciones.ayudaF4x_(CLS_BLOQUE.GetAllDescBloques(), KeyTextBox.Text, StringResources.GetString(-439594689), StringResources.GetString(-439614691), StringResources.GetString(-439594742), StringResources.GetString(-439614708), StringResources.GetString(-439594728), String.Empty, String.Empty, String.Empty, String.Empty)
            If drBloque IsNot Nothing Then
                Me.Cursor = Cursors.WaitCursor
                ' Setting the text raises KeyTextBox_TextChanged, which enables or disables the
                ' field boxes depending on whether the text is blank.
                KeyTextBox.Text = drBloque(StringResources.GetString(-439608814)).ToString().Trim()
                KeyTextBox.Tag = drBloque(StringResources.GetString(-439609162)).ToString().Trim()
                LoadPreview()
                ConfirmFourthTextBox.Text = String.Empty
                ConfirmFourthTextBox.Tag = String.Empty
                ConfirmThirdTextBox.Text = String.Empty
                ConfirmThirdTextBox.Tag = String.Empty
                ConfirmFourthTextBox.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, StringResources.GetString(-439599417))
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Looks up one template field of the current block. It needs KeyTextBox.Tag to hold a block id
    ''' from ShowBlockHelp, because CInt of an unset Tag throws, and there is no handler here to
    ''' catch it. The block's TAB_ENC is also refreshed into tab_enc.
    ''' </summary>
    Private Sub ShowFieldHelp()
        Dim drCampo As System.Data.DataRow
        Dim objBloque As New CLS_BLOQUE(CInt(KeyTextBox.Tag))
        tab_enc = objBloque.TAB_ENC
        drCampo = Funciones.ayudaF4x_(objBloque.GetCamposPlantilla(), ConfirmThirdTextBox.Text, StringResources.GetString(-439539367), StringResources.GetString(-439539449), StringResources.GetString(-439594742), StringResources.GetString(-439539293), StringResources.GetString(-439575462), StringResources.GetString(-439539277), StringResources.GetString(-439539323), String.Empty, String.Empty)
        If drCampo IsNot Nothing Then
            ' Rows whose value in this column differs from the required resource value are refused
            ' with a message, and the box keeps its earlier value.
            If drCampo(StringResources.GetString(-439539277)) <> StringResources.GetString(-439587446) Then
                MessageBox.Show(StringResources.GetString(-439539305), StringResources.GetString(-439599417))
                Exit Sub
            End If
            ConfirmThirdTextBox.Text = CStr(drCampo(StringResources.GetString(-439539449)))
            ' Tag keeps the field's identifier column and Text its display column; SaveRows writes
            ' the Tag value, not the text.
            ConfirmThirdTextBox.Tag = drCampo(StringResources.GetString(-439539423))
        End If
    End Sub

    Private Sub ConfirmThirdTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ConfirmThirdTextBox.KeyDown
        If e.KeyCode = Keys.F4 Then
            ShowFieldHelp()
        End If
    End Sub

    ''' <summary>
    ''' Blanking the block box empties and disables both template-field boxes, so fields cannot be
    ''' picked without a block. Their Tags keep old values until ShowBlockHelp clears them.
    ''' </summary>
    Private Sub KeyTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyTextBox.TextChanged
        If KeyTextBox.Text.Trim().Length = 0 Then
            ConfirmThirdTextBox.Text = String.Empty
            ConfirmThirdTextBox.Enabled = False
            ConfirmFourthTextBox.Text = String.Empty
            ConfirmFourthTextBox.Enabled = False
        Else
            ConfirmThirdTextBox.Enabled = True
            ConfirmFourthTextBox.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' On valid input the form returns to the file step whether the save succeeded or failed,
    ''' leaving the loaded workbook and key columns in place.
    ''' </summary>
    Private Sub SaveTemplate()
        If ValidateKeys() Then
            If SaveRows() Then
                MessageBox.Show(StringResources.GetString(-439543870), StringResources.GetString(-439599417))
            Else
                MessageBox.Show(StringResources.GetString(-439584526), StringResources.GetString(-439599417))
            End If
            MappingPanel.Enabled = True
            MappingPanel.BringToFront()
            SourceTextBox.Focus()
            SheetFooterPanel.Enabled = False
            KeyPanel.Enabled = False
            MainPanel.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checks the block, then the fourth box, then the third, stopping at the first empty one and
    ''' focusing it.
    ''' </summary>
    Private Function ValidateKeys() As Boolean
        If KeyTextBox.Text.Trim().Length = 0 Then
            MessageBox.Show(StringResources.GetString(-439544770), StringResources.GetString(-439599417))
            KeyTextBox.Focus()
            Return False
        ElseIf ConfirmFourthTextBox.Text.Trim().Length = 0 Then
            MessageBox.Show(StringResources.GetString(-439538126), StringResources.GetString(-439599417))
            ConfirmFourthTextBox.Focus()
            Return False
        ElseIf ConfirmThirdTextBox.Text.Trim().Length = 0 Then
            MessageBox.Show(StringResources.GetString(-439544722), StringResources.GetString(-439599417))
            ConfirmThirdTextBox.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    Private Function SaveRows() As Boolean
        Dim strSql As String
        Dim i As Integer
        Dim drvFila As System.Data.DataRowView
        Dim strValor As String
        Dim bResultado As Boolean
        ' This is the same sorted view ValidateKeyColumns used, so rows are saved in first-key
        ' order.
        Dim dvDatos As System.Data.DataView = CType(FieldsGrid.DataSource, System.Data.DataView)
        bResultado = False
        Try
            Me.Cursor = Cursors.WaitCursor
            ' All inserts are joined into one batch string: a leading resource part, one fragment
            ' per usable row, and a trailing part, sent in one call below.
            strSql = StringResources.GetString(-439587536)
            For i = 1 To dvDatos.Count
                drvFila = dvDatos(i - 1)
                ' Rows with no value in the first key column are skipped; a second-column DBNull
                ' becomes an empty string through Convert.ToString.
                If Not IsDBNull(drvFila(ConfirmFirstTextBox.Tag)) Then
                    ' Single quotes are doubled so a value like O'Neil stays inside its SQL string
                    ' literal as O''Neil.
                    strValor = Replace(CStr(drvFila(ConfirmFirstTextBox.Tag)), "'", "''")
                    strSql &= StringResources.GetString(-439589246) & tab_enc.Trim() & StringResources.GetString(-439544739) & AppGlobals.CurrentUser.Login & StringResources.GetString(-439566985) & ConfirmThirdTextBox.Tag.ToString() & StringResources.GetString(-439597520) & Replace(Convert.ToString(drvFila(ConfirmSecondTextBox.Tag)), "'", "''") & StringResources.GetString(-439544655) & ConfirmFourthTextBox.Tag.ToString() & StringResources.GetString(-439544702) & strValor & StringResources.GetString(-439608466)
                End If
            Next
            strSql &= StringResources.GetString(-439594488)
            Try
                ' Success means the batch reported a non-zero affected count, so a sheet with no
                ' usable rows is reported as a failure.
                If SqlHelper.ExecuteNonQuery(strSql, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) <> 0 Then
                    bResultado = True
                End If
            Catch ex As Exception
                bResultado = False
                MessageBox.Show(StringResources.GetString(-439544679) & ex.Message, StringResources.GetString(-439599417))
            End Try
            Return bResultado
        Catch ex As Exception
            MessageBox.Show(ex.Message, StringResources.GetString(-439599417))
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ConfirmFourthTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ConfirmFourthTextBox.KeyDown
        If e.KeyCode = Keys.F4 Then
            ShowAllFieldHelp()
        End If
    End Sub

    ''' <summary>
    ''' Same as ShowFieldHelp but searches all template fields of the block and fills the fourth
    ''' box, seeding the search with the third box's text; focus then moves to the third box.
    ''' </summary>
    Private Sub ShowAllFieldHelp()
        Dim drCampo As System.Data.DataRow
        Dim objBloque As New CLS_BLOQUE(CInt(KeyTextBox.Tag))
        tab_enc = objBloque.TAB_ENC
        drCampo = Funciones.ayudaF4x_(objBloque.GetAllTemplateFields(), ConfirmThirdTextBox.Text, StringResources.GetString(-439539367), StringResources.GetString(-439539449), StringResources.GetString(-439594742), StringResources.GetString(-439539293), StringResources.GetString(-439575462), StringResources.GetString(-439539277), StringResources.GetString(-439539323), String.Empty, String.Empty)
        If drCampo IsNot Nothing Then
            If drCampo(StringResources.GetString(-439539277)) <> StringResources.GetString(-439587446) Then
                MessageBox.Show(StringResources.GetString(-439539305), StringResources.GetString(-439599417))
                Exit Sub
            End If
            ConfirmFourthTextBox.Text = CStr(drCampo(StringResources.GetString(-439539449)))
            ConfirmFourthTextBox.Tag = drCampo(StringResources.GetString(-439539423))
            ConfirmThirdTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Drops any typed character that is neither a letter nor a control key, so Backspace still
    ''' works. Lowercase letters pass here and are rejected later by ValidateKeyColumns.
    ''' </summary>
    Private Sub ConfirmTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ConfirmFirstTextBox.KeyPress, ConfirmSecondTextBox.KeyPress
        If Not Char.IsControl(e.KeyChar) Then
            If Not Char.IsLetter(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a select over every template field of the chosen block from tab_enc and fills
    ''' PreviewGrid with the result. It also refreshes tab_enc, which SaveRows later uses.
    ''' </summary>
    Private Sub LoadPreview()
        Dim strSql As String
        Dim i As Integer
        Dim dtCampos As New System.Data.DataTable
        Dim dtDatos As New System.Data.DataTable
        Dim objBloque As New CLS_BLOQUE(CInt(KeyTextBox.Tag))
        tab_enc = objBloque.TAB_ENC
        dtCampos = objBloque.GetAllTemplateFields()
        strSql = StringResources.GetString(-439539498)
        Dim objData As CLS_DATA
        For i = 1 To dtCampos.Rows.Count
            ' Each field adds its identifier, a resource fragment and its display name, so the
            ' preview columns carry display names.
            strSql &= dtCampos.Rows(i - 1)(StringResources.GetString(-439539423)) & StringResources.GetString(-439539405) & dtCampos.Rows(i - 1)(StringResources.GetString(-439539449)) & StringResources.GetString(-439603463)
            ' The separator goes between fields only, e.g. three fields give separators after the
            ' first and second but not the third.
            If i <> dtCampos.Rows.Count Then
                strSql &= StringResources.GetString(-439605348)
            End If
        Next
        strSql = strSql & StringResources.GetString(-439539430) & tab_enc & StringResources.GetString(-439607517)
        objData = New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
        CType(objData, CLS_SQL_DATA).SetDataAdapter_(strSql)
        dtDatos = New System.Data.DataTable(StringResources.GetString(-439573421))
        Try
            Me.Cursor = Cursors.WaitCursor
            ' If the query fails, a message is shown and the method exits, leaving PreviewGrid
            ' showing its earlier data.
            CType(objData, CLS_SQL_DATA).DataAdapter.Fill(dtDatos)
        Catch ex As Exception
            MessageBox.Show(StringResources.GetString(-439539347) & ex.Message, StringResources.GetString(-439610224))
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try
        PreviewGrid.DataSource = dtDatos
        Application.DoEvents()
    End Sub

    Private Sub ConfirmFourthTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfirmFourthTextBox.TextChanged
    End Sub

    Private Sub ConfirmThirdTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfirmThirdTextBox.TextChanged
    End Sub

    Private Sub TemplateEditorForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form at any step by disposing it, without a save prompt.
        If e.KeyCode = Keys.Escape Then
            MyBase.Dispose()
        End If
    End Sub

    Private Sub SummaryListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SummaryListBox.SelectedIndexChanged
    End Sub

    Private Sub SummaryListBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SummaryListBox.DoubleClick
        ' A double-click on a sheet acts like ColumnAddButton and moves to the key-column step.
        If LoadSelectedSheet(mdsLibro) Then
            KeyPanel.Enabled = True
            ConfirmFirstTextBox.Focus()
            KeyPanel.BringToFront()
            MappingPanel.Enabled = False
            SheetFooterPanel.Enabled = False
            MainPanel.Enabled = False
        End If
    End Sub

    Private Sub SourceTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SourceTextBox.TextChanged
    End Sub

    Private Sub SourceTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SourceTextBox.KeyDown
    End Sub

    ''' <summary>
    ''' A double-click in the path box opens the file dialog.
    ''' </summary>
    Private Sub SourceTextBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SourceTextBox.DoubleClick
        SourceBrowseButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' A double-click opens the block lookup, like F4.
    ''' </summary>
    Private Sub KeyTextBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyTextBox.DoubleClick
        ShowBlockHelp()
    End Sub

    Private Sub ConfirmFourthTextBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfirmFourthTextBox.DoubleClick
        ShowAllFieldHelp()
    End Sub

    Private Sub ConfirmThirdTextBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfirmThirdTextBox.DoubleClick
        ShowFieldHelp()
    End Sub
#End Region
End Class
