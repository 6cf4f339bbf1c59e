' Checks a chosen workbook path and template name, loads the sheet, and saves the reviewed result
' grid as a new common template. Saving runs ValidateRequiredFields and then
' SaveTemplateAndImport. That method inserts the template to obtain its id and passes the id, in
' order, to CreateFieldControls, SaveColumnConfig and SaveImportConfigs. The fields _importConfig,
' _dataSet, _showPreview, _autoSelectAll and _hasChanges are shared with the rest of the partial
' class. The remaining handlers choose which panel is enabled and in front, set or clear hint
' labels, filter keystrokes, and open F4 lookup dialogs.
#Region "Directives"
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.EVRERA

#End Region

Partial Public NotInheritable Class ExcelImportForm
    Inherits Form

#Region "Variables"

#End Region

#Region "Procedimientos"

    ''' <summary>
    ''' Moves the user to the result grid: only the action panel stays enabled, and the footer,
    ''' Panel14 and status panels are locked until another handler re-enables them.
    ''' LoadDataAndShowGrid makes the same switch, but only after the grid is filled.
    ''' </summary>
    Private Sub ShowInputPanel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GetActionPanel().Enabled = True
        GetResultGrid().Focus()
        GetActionPanel().BringToFront()
        GetFooterPanel().Enabled = False
        GetPanel14().Enabled = False
        GetStatusPanel().Enabled = False
    End Sub

    Private Sub ShowDefaultCaption(ByVal sender As Object, ByVal e As System.EventArgs)
        GetStatusLabel2().Text = StringResources.GetValue(-439582150)
    End Sub

    ''' <summary>
    ''' The caption text depends on the form-wide _autoSelectAll flag. A value of exactly 1 shows
    ''' the resource text, and any other value blanks the caption.
    ''' </summary>
    Private Sub UpdateCaptionByMode(ByVal sender As Object, ByVal e As System.EventArgs)
        If _autoSelectAll = 1 Then
            GetStatusLabel2().Text = StringResources.GetValue(-439582039)
        Else
            GetStatusLabel2().Text = String.Empty
        End If
    End Sub

    Private Sub ClearCaption(ByVal sender As Object, ByVal e As System.EventArgs)
        GetStatusLabel2().Text = String.Empty
    End Sub

    Private Sub ResetCaption(ByVal sender As Object, ByVal e As System.EventArgs)
        GetStatusLabel2().Text = String.Empty
    End Sub

    ''' <summary>
    ''' Turns the reviewed grid into a stored template. The template row is inserted first because
    ''' its id ties together the controls, the column configuration and the prompt configs saved
    ''' after it. On success the form is disposed. Any exception, including those rethrown by the
    ''' helpers after they show their own message, ends in a further message box.
    ''' </summary>
    Private Sub SaveTemplateAndImport()

        Dim endColumn As Integer
        Dim columnCode() As Integer
        Dim rowCode As Integer

        Dim objTemplate As New CLS_PLANTILLA
        Dim objBlock As New CLS_BLOQUE
        Dim rangeColumns As String
        Dim rangeSelected() As String
        Dim idx As Integer
        Dim itemCount As Integer
        Dim templateId As Integer
        Dim alert As String = String.Empty

        columnCode = Nothing
        rangeColumns = String.Empty
        Try

            ' Reads the item count through a late-bound property of the source grid's data source;
            ' the property name comes from a resource string.
            itemCount = CInt(CallByName(GetSourceGrid().DataSource, StringResources.GetValue(-439575236), CallType.Get))

            ' Collects the zero-based indices of the selected source-grid rows. Each index is
            ' followed by a resource separator, so three selected rows 0, 2 and 5 give three index
            ' entries, each with a separator after it.
            For idxColumn As Integer = 1 To itemCount
                If GetSourceGrid().IsSelected(idxColumn - 1) Then rangeColumns &= CStr(idxColumn - 1) & StringResources.GetValue(-439605348)
            Next idxColumn

            ' With nothing selected, the string is empty and Split returns a single empty element.
            ' The loop below then runs zero times.
            rangeSelected = rangeColumns.Split(CChar(","))

            ' The loop stops one element short of the array end, so the piece after the last
            ' separator is never passed to CInt.
            For idx = 1 To rangeSelected.Length - 1
                GetSourceGrid().Select(CInt(rangeSelected(idx - 1)))
            Next idx

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            objTemplate.DESC_DOC = GetTextBox12().Text.Trim
            objTemplate.CommonTemplate = 1
            templateId = objTemplate.insert

            ' A non-positive id means the insert failed. The method exits before any controls or
            ' configs are written, and the Finally block still restores the cursor.
            If templateId <= 0 Then
                System.Windows.Forms.MessageBox.Show(StringResources.GetValue(-439581990), StringResources.GetValue(-439599417))
                Exit Sub
            End If

            CreateFieldControls(templateId, rowCode, endColumn, columnCode, alert)

            ' A book code of 0 is passed, so the configuration is saved against the template only.
            SaveColumnConfig(0, templateId, columnCode)
            SaveImportConfigs(CStr(templateId))
            System.Windows.Forms.MessageBox.Show(StringResources.GetValue(-439581847) & GetTextBox12().Text.Trim() & StringResources.GetValue(-439581833) & CStr(templateId), StringResources.GetValue(-439599417))
            MyBase.Dispose()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(StringResources.GetValue(-439581797) & ex.Message)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' F4 in the lookup field acts the same as clicking the paste-name button.
    ''' </summary>
    Private Sub HandleLookupKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = Keys.F4) Then OnPasteNameClick(sender, e)
    End Sub

    ''' <summary>
    ''' Label9 acts as a hint line: this handler shows one resource text, ShowSecondLabel shows
    ''' another, and the Clear handlers blank it on their events.
    ''' </summary>
    Private Sub ShowFirstLabel(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabel9().Text = StringResources.GetValue(-439581703)
    End Sub

    Private Sub ClearFirstLabelOnLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabel9().Text = String.Empty
    End Sub

    Private Sub ClearFirstLabelOnShow(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabel9().Text = String.Empty
    End Sub

    Private Sub ClearFirstLabelOnHide(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabel9().Text = String.Empty
    End Sub

    Private Sub ClearFirstLabelOnClose(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabel9().Text = String.Empty
    End Sub

    ''' <summary>
    ''' Runs its body only on the first activation while _showPreview is set. The flag is cleared
    ''' before any work, so later activations skip it. If the spreadsheet library cannot create a
    ''' workbook, the user is told and the form is disposed.
    ''' </summary>
    Private Sub LoadWorkbookOnce(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If _showPreview Then
            _showPreview = False
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                SpreadsheetGear.Factory.GetWorkbook()

            Catch ex As Exception
                MessageBox.Show(StringResources.GetValue(-439582672), StringResources.GetValue(-439599417))
                Me.Dispose()

            Finally
                Me.Cursor = System.Windows.Forms.Cursors.Default

            End Try

            GetTextBox8().Text = String.Empty
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub FocusFileName(ByVal sender As Object, ByVal e As System.EventArgs)
        GetTextBox8().Focus()
    End Sub

    Private Sub OnValidateClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ValidateAndLoadFile()
    End Sub

    ''' <summary>
    ''' Copies the result grid into _importConfig and persists it. Row i of the grid becomes entry i
    ''' of three parallel arrays: include flag, column name and column type. The three ReDims take
    ''' the count minus one as upper bound, so each array has exactly count slots. A count of zero
    ''' gives empty arrays.
    ''' </summary>
    Private Sub SaveColumnConfig(ByVal bookCode As Integer, ByVal templateCode As Integer, ByVal columnCode() As Integer)
        Dim idx As Integer
        Dim columnTypes() As String
        Dim includeColumns() As String
        Dim fieldType As String
        Dim columnNames() As String
        Dim rowCount As Integer

        Try
            ReDim includeColumns(CInt(CallByName(GetResultGrid().DataSource, StringResources.GetValue(-439615180), CallType.Get) - 1))
            ReDim columnNames(CInt(CallByName(GetResultGrid().DataSource, StringResources.GetValue(-439615180), CallType.Get) - 1))
            ReDim columnTypes(CInt(CallByName(GetResultGrid().DataSource, StringResources.GetValue(-439615180), CallType.Get) - 1))

            _importConfig.BookName = String.Empty
            _importConfig.bookCode = bookCode
            _importConfig.templateCode = templateCode
            _importConfig.lastFileImported = GetTextBox8().Text.Trim()
            _importConfig.lastImportDate = Now
            ' If nothing is selected in the target list, SelectedIndex is -1 and Items throws.
            ' That exception is reported below and rethrown to the caller.
            _importConfig.WorkSheetName = GetTargetList().Items(GetTargetList().SelectedIndex).ToString()
            _importConfig.ColumnCode = columnCode

            rowCount = CInt(CallByName(GetResultGrid().DataSource, StringResources.GetValue(-439615180), CallType.Get))

            For idx = 1 To rowCount
                ' Grid column 1 holds the include marker. Only an exact match gives the first flag
                ' value, and every other cell value gives the second.
                If GetResultGrid().Item(idx - 1, 1).ToString() = StringResources.GetValue(-439607304) Then
                    includeColumns(idx - 1) = StringResources.GetValue(-439608650)
                Else
                    includeColumns(idx - 1) = StringResources.GetValue(-439572016)
                End If

                columnNames(idx - 1) = GetResultGrid().Item(idx - 1, 2).ToString().Trim()
                fieldType = GetResultGrid().Item(idx - 1, 3).ToString()

                ' Maps the type shown in grid column 3 to a stored type code. Three resource
                ' values are matched explicitly, and any other text, including blank, falls to the
                ' last code.
                If fieldType = StringResources.GetValue(-439594728) Then
                    columnTypes(idx - 1) = StringResources.GetValue(-439575391)
                ElseIf fieldType = StringResources.GetValue(-439607323) Then
                    columnTypes(idx - 1) = StringResources.GetValue(-439572016)
                ElseIf fieldType = StringResources.GetValue(-439568250) Then
                    columnTypes(idx - 1) = StringResources.GetValue(-439570480)
                Else
                    columnTypes(idx - 1) = StringResources.GetValue(-439601304)
                End If
            Next idx

            _importConfig.ColumnName = columnNames
            _importConfig.ColumnType = columnTypes
            _importConfig.IncludeColumn = includeColumns
            _importConfig.saveConf()
        Catch ex As Exception
            MessageBox.Show(StringResources.GetValue(-439582571) & ex.Message & StringResources.GetValue(-439605311) & ex.StackTrace)
            ' Rethrows after showing the message, so SaveTemplateAndImport stops and skips
            ' SaveImportConfigs.
            Throw
        End Try
    End Sub

#End Region

#Region "Subs"

    ''' <summary>
    ''' Inserts one control record per grid row whose include marker matches, laid out in columns of
    ''' ten. Rows that are not included are skipped and take no layout slot. The ByRef outputs are
    ''' assigned only at the end, after every insert has succeeded.
    ''' </summary>
    Private Sub CreateFieldControls(ByVal ID_Plantilla As Integer, ByRef rowCode As Integer, ByRef endColumn As Integer, ByRef columnCode() As Integer, ByRef Alert As String)
        Dim objControl As CLS_ControlBase
        Dim VaraibleFilaInicial As Integer
        Dim ValorInicial As Integer
        Dim contadorColumnas As Integer
        Dim CorrimientoColumnas As Integer
        Dim strLetra As String
        Dim conta2 As Integer
        Dim cantidadRows As Integer
        Dim result As String
        ' Layout constants: start at x=5, y=5. Step down 20 pixels per control, start a new column
        ' 240 pixels to the right after every 10 controls, and make each control 112 pixels wide.
        Dim VaraibleColumnaInicial As Integer = 5
        cantidadRows = 5
        Dim cantidadElementosSaltarY As Integer = 20
        Dim cantidadElementosSaltarX As Integer = 240
        contadorColumnas = 0
        CorrimientoColumnas = 0
        Dim cantidadColumnasEntreY As Integer = 10
        strLetra = String.Empty
        conta2 = 0
        Dim controlWidth As Integer = 112
        Dim workAux As String
        Dim firstRow As Integer

        Try
            ValorInicial = VaraibleColumnaInicial
            VaraibleFilaInicial = cantidadRows

            ' Loops over the count read from a late-bound property of the result grid's data
            ' source, indexing grid rows from zero.
            For i As Integer = 1 To CInt(CallByName(GetResultGrid().DataSource, StringResources.GetValue(-439575236), CallType.Get))
                If GetResultGrid().Item(i - 1, 1).ToString().Trim() = StringResources.GetValue(-439607304) Then
                    contadorColumnas += 1
                    result = GetResultGrid().Item(i - 1, 2).ToString().Trim()
                    workAux = GetResultGrid().Item(i - 1, 3).ToString().Trim()

                    objControl = New CLS_ControlBase
                    objControl.TipoCampo = workAux.Trim().ToUpper()
                    objControl.ID_Plantilla = ID_Plantilla
                    objControl.Descripcion = result.Trim().ToLower()
                    objControl.Location = New Point(ValorInicial, VaraibleFilaInicial)
                    ' Tab indices grow by 4 per included control, so they run 0, 4, 8, and so on
                    ' in creation order.
                    objControl.TabIndex = CorrimientoColumnas
                    objControl.Width = controlWidth
                    objControl.Nombre = result

                    ' Only controls of the matching field type receive a sheet letter and a
                    ' calculation order. The letter advances from empty through
                    ' SheetUtilities.NextColumnLetter. The order counts only these controls, 0, 1,
                    ' 2, regardless of other rows between them.
                    If objControl.TipoCampo.Trim() = StringResources.GetValue(-439582353) Then
                        strLetra = SheetUtilities.NextColumnLetter(strLetra)
                        objControl.Letra = strLetra
                        objControl.OrdenCalculo = conta2
                        conta2 += 1
                    End If
                    objControl.Insert()

                    CorrimientoColumnas += 4

                    ' Example: the 10th included control sits at (5,185). The counter then reaches
                    ' 10, which is a multiple of 10, so the 11th control goes to (245,5).
                    If contadorColumnas Mod cantidadColumnasEntreY = 0 Then
                        VaraibleFilaInicial = cantidadRows
                        ValorInicial = ValorInicial + cantidadElementosSaltarX
                    Else
                        VaraibleFilaInicial = VaraibleFilaInicial + cantidadElementosSaltarY
                    End If
                    objControl = Nothing
                End If
            Next i

            rowCode = firstRow
            ' endColumn receives the total grid item count, not the number of included controls.
            endColumn = CInt(CallByName(GetResultGrid().DataSource, StringResources.GetValue(-439575236), CallType.Get))

        Catch ex As Exception
            MessageBox.Show(StringResources.GetValue(-439582366) & ex.Message)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' The width bands are half-open: 99 gives 2, while 100 through 999 give 100, and 1000 or more
    ''' gives 500.
    ''' </summary>
    Private Function GetRowStep(ByVal width As Integer) As Integer
        ' Determina el valor del salto de columnas
        If width < 100 Then
            Return 2
        ElseIf width < 1000 Then
            Return 100
        Else
            Return 500
        End If
    End Function

#End Region

    ''' <summary>
    ''' Escape disposes the form directly, without any save or confirmation.
    ''' </summary>
    Private Sub CloseOnEscape(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then MyBase.Dispose()
    End Sub

    Private Sub HandleNoOp(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Switches to the result grid only when PopulateGrid reports success for _dataSet. On failure
    ''' the panels stay as they were.
    ''' </summary>
    Private Sub LoadDataAndShowGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        If PopulateGrid(_dataSet) Then
            GetActionPanel().Enabled = True
            GetResultGrid().Focus()
            GetActionPanel().BringToFront()
            GetFooterPanel().Enabled = False
            GetPanel14().Enabled = False
            GetStatusPanel().Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Gate before loading a workbook. The path must be non-blank, the file length must be
    ''' readable, the file must be an Excel file, and the template name in TextBox12 must be
    ''' non-blank. When TryGetFileLength fails, the method returns without a message of its own.
    ''' </summary>
    Private Sub ValidateAndLoadFile()
        If GetTextBox8().Text.Trim().Length = 0 Then
            MessageBox.Show(StringResources.GetValue(-439574822))
            Exit Sub
        End If

        Dim fileLength As Long
        If SheetUtilities.TryGetFileLength(GetTextBox8(), fileLength) Then
            If Not SheetUtilities.IsExcelFile(GetTextBox8().Text.Trim()) Then
                MessageBox.Show(StringResources.GetValue(-439574699))
                Exit Sub
            End If
            If GetTextBox12().Text.Trim().Length = 0 Then
                MessageBox.Show(StringResources.GetValue(-439582475))
                GetTextBox12().Focus()
                Exit Sub
            End If
            GetFooterPanel().Enabled = True
            ' Loading a new workbook resets the change flag before the data set is refilled. Focus
            ' then moves to the target list so a sheet can be picked while only the footer panel
            ' is enabled.
            _hasChanges = False
            LoadWorkbook(_dataSet, GetTextBox8().Text.Trim())
            GetTargetList().Focus()
            GetFooterPanel().BringToFront()
            GetActionPanel().Enabled = False
            GetPanel14().Enabled = False
            GetStatusPanel().Enabled = False
        End If
    End Sub

    Private Sub HandleCloseRequest(ByVal sender As Object, ByVal e As System.EventArgs)
        OnPasteNameClick(sender, e)
    End Sub

    Private Sub ShowSecondLabel(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabel9().Text = StringResources.GetValue(-439582401)
    End Sub

    Private Sub ClearSecondLabel(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabel9().Text = String.Empty
    End Sub

    ''' <summary>
    ''' Runs the same path checks as ValidateAndLoadFile, but instead of loading the workbook it
    ''' shows a notice and hands the path to SheetUtilities.LaunchFile.
    ''' </summary>
    Private Sub ConfirmAndImportFile(ByVal sender As Object, ByVal e As System.EventArgs)
        If GetTextBox8().Text.Trim().Length = 0 Then
            MessageBox.Show(StringResources.GetValue(-439582375))
            GetTextBox8().Focus()
            Exit Sub
        End If

        Dim fileLength As Long
        If SheetUtilities.TryGetFileLength(GetTextBox8(), fileLength) Then
            If Not SheetUtilities.IsExcelFile(GetTextBox8().Text.Trim()) Then
                MessageBox.Show(StringResources.GetValue(-439582226))
                Exit Sub
            End If
            MessageBox.Show(StringResources.GetValue(-439581129), StringResources.GetValue(-439599417))
            SheetUtilities.LaunchFile(GetTextBox8().Text.Trim())
        End If
    End Sub

    ''' <summary>
    ''' The lookup button is enabled only while the path box holds non-whitespace text.
    ''' </summary>
    Private Sub UpdateLookupButtonState(ByVal sender As Object, ByVal e As System.EventArgs)
        If (GetTextBox8().Text.Trim().Length = 0) Then
            GetButton13().Enabled = False
        Else
            GetButton13().Enabled = True
        End If
    End Sub

    Private Sub ShowHintText(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabel46().Text = StringResources.GetValue(-439580978)
    End Sub

    Private Sub ClearHintText(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabel46().Text = String.Empty
    End Sub

    Private Sub HandleSelectKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = Keys.F4) Then
            ShowHelpSelector(sender)
        End If
    End Sub

    ''' <summary>
    ''' Works on any sender through late binding. It reads the sender's help id property, named by a
    ''' resource string, to preselect the current entry. On OK with a selection, it writes the
    ''' chosen Id and Description back to two such properties. A cancelled dialog leaves the sender
    ''' unchanged.
    ''' </summary>
    Private Sub ShowHelpSelector(ByVal sender As Object)

        Try
            Using help0 As New xEBC140012
                With help0
                    ' The property is read once to test for Nothing and again to convert, so an
                    ' empty value never reaches CInt.
                    If CallByName(sender, StringResources.GetValue(-439580975), CallType.Get) IsNot Nothing Then
                        .CurrentHelp = CInt(CallByName(sender, StringResources.GetValue(-439580975), CallType.Get))
                    End If
                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso .SelectedHelp IsNot Nothing Then
                        CallByName(sender, StringResources.GetValue(-439580975), CallType.Let, .SelectedHelp.Id)
                        CallByName(sender, StringResources.GetValue(-439593890), CallType.Let, .SelectedHelp.Description)
                    End If
                End With
            End Using
        Catch ex As Exception

            MessageBox.Show(String.Format(StringResources.GetValue(-439580889), ex.Message))

        End Try
    End Sub

    Private Sub OpenHelpSelector(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowHelpSelector(sender)
    End Sub

    ''' <summary>
    ''' Swallows every printable character and lets only control characters, such as backspace,
    ''' through to the box.
    ''' </summary>
    Private Sub BlockNonControlKeys(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Checks five prompt/help pairs: 23/25, 29/27, 34/32, 39/37 and 44/42. It fails if all five
    ''' prompts are blank. Otherwise it fails at the first pair whose prompt is filled but whose
    ''' help box is blank, focusing that help box. Example: prompt 29 filled and help 27 blank gives
    ''' a message, focus on 27, and False. A filled help box with a blank prompt passes.
    ''' </summary>
    Private Function ValidateRequiredFields() As Boolean
        If GetTextBox23().Text.Trim.Length = 0 And
            GetTextBox29().Text.Trim.Length = 0 And
            GetTextBox34().Text.Trim.Length = 0 And
            GetTextBox39().Text.Trim.Length = 0 And
            GetTextBox44().Text.Trim.Length = 0 Then
            MessageBox.Show(StringResources.GetValue(-439580914), StringResources.GetValue(-439599417))
            GetTextBox23().Focus()
            Return False
        ElseIf GetTextBox23().Text.Trim.Length > 0 And GetTextBox25().Text.Trim.Length = 0 Then
            MessageBox.Show(StringResources.GetValue(-439580812), StringResources.GetValue(-439599417))
            GetTextBox25().Focus()
            Return False
        ElseIf GetTextBox29().Text.Trim.Length > 0 And GetTextBox27().Text.Trim.Length = 0 Then
            MessageBox.Show(StringResources.GetValue(-439580846), StringResources.GetValue(-439599417))
            GetTextBox27().Focus()
            Return False
        ElseIf GetTextBox34().Text.Trim.Length > 0 And GetTextBox32().Text.Trim.Length = 0 Then
            MessageBox.Show(StringResources.GetValue(-439580752), StringResources.GetValue(-439599417))
            GetTextBox32().Focus()
            Return False
        ElseIf GetTextBox39().Text.Trim.Length > 0 And GetTextBox37().Text.Trim.Length = 0 Then
            MessageBox.Show(StringResources.GetValue(-439580690), StringResources.GetValue(-439599417))
            GetTextBox37().Focus()
            Return False
        ElseIf GetTextBox44().Text.Trim.Length > 0 And GetTextBox42().Text.Trim.Length = 0 Then
            MessageBox.Show(StringResources.GetValue(-439580724), StringResources.GetValue(-439599417))
            GetTextBox42().Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub OnSaveImportClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ValidateRequiredFields() Then
            SaveTemplateAndImport()
        End If
    End Sub

    ''' <summary>
    ''' Writes one import config per non-blank prompt, reusing a single object. ListOrder matches
    ''' the pair position, not the count inserted, so filling only prompts 1 and 3 stores orders 1
    ''' and 3. HelpId comes from each help box's Tag, not its text.
    ''' </summary>
    Private Sub SaveImportConfigs(ByVal pTemplateId As String)
        Dim objConfig As New CLS_CONFIGIMPORTEXCEL
        objConfig.TemplateId = CInt(pTemplateId)
        objConfig.ListOrder = 1
        objConfig.prompt = GetTextBox23().Text.Trim
        objConfig.HelpId = CStr(GetTextBox25().Tag)

        If objConfig.prompt.Length > 0 Then
            objConfig.insert()
        End If

        objConfig.ListOrder = 2
        objConfig.prompt = GetTextBox29().Text.Trim
        objConfig.HelpId = CStr(GetTextBox27().Tag)

        If objConfig.prompt.Length > 0 Then
            objConfig.insert()
        End If

        objConfig.ListOrder = 3
        objConfig.prompt = GetTextBox34().Text.Trim
        objConfig.HelpId = CStr(GetTextBox32().Tag)

        If objConfig.prompt.Length > 0 Then
            objConfig.insert()
        End If

        objConfig.ListOrder = 4
        objConfig.prompt = GetTextBox39().Text.Trim
        objConfig.HelpId = CStr(GetTextBox37().Tag)

        If objConfig.prompt.Length > 0 Then
            objConfig.insert()
        End If

        objConfig.ListOrder = 5
        objConfig.prompt = GetTextBox44().Text.Trim
        objConfig.HelpId = CStr(GetTextBox42().Tag)

        If objConfig.prompt.Length > 0 Then
            objConfig.insert()
        End If
    End Sub

    ''' <summary>
    ''' Blanks the sender's property named by a resource string through late binding.
    ''' </summary>
    Private Sub ClearLinkedValue(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CallByName(sender, StringResources.GetValue(-439594711), CallType.Let, String.Empty)
    End Sub

    Private Sub HandleTemplateLookupKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = Keys.F4) Then
            LookupTemplate()
        End If
    End Sub

    ''' <summary>
    ''' Opens the F4 list of common templates seeded with the input box text. When a row comes back,
    ''' one column fills the box's Text and another its Tag. A Nothing result leaves both unchanged.
    ''' </summary>
    Private Sub LookupTemplate()

        Dim dDataTmpt As DataRow
        Dim dTbl As New DataTable

        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            dDataTmpt = Funciones.ayudaF4x_(CLS_EXCEL_IMPORT_LIST.getAllCommonTemplatesList(), GetInputTextBox().Text, StringResources.GetValue(-439581654),
                                            StringResources.GetValue(-439581648), StringResources.GetValue(-439594742), String.Empty, String.Empty, String.Empty,
                                            String.Empty, String.Empty, String.Empty)

            If Not dDataTmpt Is Nothing Then
                GetInputTextBox().Text = dDataTmpt(StringResources.GetValue(-439581695)).ToString.Trim
                GetInputTextBox().Tag = dDataTmpt(StringResources.GetValue(-439609209)).ToString.Trim
            End If
        Catch ex As Exception
            MessageBox.Show(StringResources.GetValue(-439581678) & ex.Message, StringResources.GetValue(-439599417))
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub OnTemplateLookupClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LookupTemplate()
    End Sub

    ''' <summary>
    ''' Blocks all printable characters and backspace (ChrW(8)). Only the other control characters
    ''' reach the box.
    ''' </summary>
    Private Sub AllowBackspaceKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = ChrW(8) Then
                e.Handled = True
            End If
        Else
            e.Handled = True
        End If
    End Sub

End Class
