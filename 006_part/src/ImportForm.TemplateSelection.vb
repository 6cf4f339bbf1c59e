Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Partial Public NotInheritable Class ImportForm
    Inherits Form

    Private Sub OnFileFocusClick(ByVal sender As Object, ByVal e As System.EventArgs)
        GetTextBoxSlot30().Focus()
        GetHeaderPanel().BringToFront()
    End Sub

    Private Sub OnOpenFileClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ValidateAndOpenFile()
    End Sub

    Private Sub SaveImportConfig(ByVal tool As Integer, ByVal iIDPlantilla As Integer, ByVal tags() As Integer)


        Try

            Dim lastFilename(GetDataGridSlot4().DataSource.Count - 1) As String
            Dim ColumnNames(GetDataGridSlot4().DataSource.Count - 1) As String
            Dim ColumnTypes(GetDataGridSlot4().DataSource.Count - 1) As String

            _importConfig.BookName = GetTextBoxSlot13().Text.Trim
            _importConfig.bookCode = tool
            _importConfig.templateCode = iIDPlantilla
            _importConfig.lastFileImported = GetTextBoxSlot30().Text.Trim
            _importConfig.lastImportDate = Now
            _importConfig.WorkSheetName = GetOptionsListBox().Items(GetOptionsListBox().SelectedIndex).ToString

            _importConfig.ColumnCode = tags

            Dim cnt As Integer = CInt(GetDataGridSlot4().DataSource.Count)
            Dim i As Integer = 1
            While i <= cnt
                If GetDataGridSlot4()(i - 1, 1).ToString() = "Sí" Then
                    lastFilename(i - 1) = "Sí"
                Else
                    lastFilename(i - 1) = "No"
                End If
                ColumnNames(i - 1) = GetDataGridSlot4()(i - 1, 2).ToString.Trim

                Dim sTipoCampo As String = GetDataGridSlot4()(i - 1, 3).ToString
                If sTipoCampo = "ALFABÉTICO" Then
                    ColumnTypes(i - 1) = "AL"
                ElseIf sTipoCampo = "NUMÉRICO" Then
                    ColumnTypes(i - 1) = "NU"
                ElseIf sTipoCampo = "FECHA" Then
                    ColumnTypes(i - 1) = "FE"
                Else
                    ColumnTypes(i - 1) = "NADA"
                End If
                i += 1
            End While

            _importConfig.ColumnName = ColumnNames
            _importConfig.ColumnType = ColumnTypes
            _importConfig.IncludeColumn = lastFilename
            _importConfig.saveConf()

        Catch ex As Exception
            MessageBox.Show("Error PrintReport" & ex.Message & ", Trace:" & ex.StackTrace)
        End Try


    End Sub
    Private Function GetProgressStep(ByVal tot As Integer) As Integer
        Dim iResult As Integer
        If tot < 100 Then

            iResult = 2
        ElseIf tot < 1000 Then

            iResult = 100

        Else
            iResult = 500


        End If


        Return iResult
    End Function

    Private Sub OnFormKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            MyBase.Dispose()
        End If
    End Sub


    Private Sub OnConfirmSheetClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If BindGridTable(_dataSet) Then
            GetFilterPanel().Enabled = True
            GetDataGridSlot4().Focus()
            GetFilterPanel().BringToFront()

            GetHeaderPanel().Enabled = False
            GetListPanel().Enabled = False

            GetPreviewPanel().Enabled = False

            GetPanelSlot17().Enabled = False


        End If
    End Sub
    Private Sub ValidateAndOpenFile()
        If (GetTextBoxSlot30().Text.Trim.Length = 0) Then
            MessageBox.Show("Debe de ingresar el nombre del archivo")
            Return
        End If
        Dim filez As Long

        If SheetUtilities.TryGetFileLength(GetTextBoxSlot30(), filez) Then


            If Not SheetUtilities.IsExcelFile(GetTextBoxSlot30().Text.Trim) Then
                MessageBox.Show("La extension del archivo es incorrecto")
                Return

            End If
            If filez > 3000000 Then
                GetCheckBoxSlot14().Checked = False : GetCheckBoxSlot14().Enabled = False

            Else
                GetCheckBoxSlot14().Enabled = True

            End If


            If GetValueBox().Enabled Then
                If Convert.ToString(GetValueBox().Tag).Trim.Length = 0 Then
                    GetValueBox().Text = String.Empty
                    MessageBox.Show("Seleccione la Plantilla del Libro")
                    GetValueBox().Focus()
                    Return

                End If
            End If

            If GetNameBox().Enabled Then
                If Convert.ToString(GetNameBox().Tag).Trim.Length = 0 Then
                    GetNameBox().Text = String.Empty
                    MessageBox.Show("Seleccione la plantilla del documento")
                    GetNameBox().Focus()
                    Return
                End If
            End If

            If GetPrimaryRadio().Checked Then
                GetListPanel().Enabled = True
                GetPreviewPanel().Enabled = True
                _isConfigLoaded = False

                GetTextBoxSlot13().Text = String.Empty
                LoadWorkbook(_dataSet, GetTextBoxSlot30().Text.Trim)

                GetOptionsListBox().Focus()

                GetListPanel().BringToFront()

                GetHeaderPanel().Enabled = False
                GetFilterPanel().Enabled = False

                GetPreviewPanel().Enabled = False

                GetPanelSlot17().Enabled = False

                _importConfig = New CLS_EXCEL_IMPORT_CNF(CInt(GetValueBox().Tag))
                _isConfigLoaded = True

            Else
                _importConfig = New CLS_EXCEL_IMPORT_CNF(CInt(GetNameBox().Tag), CInt(GetValueBox().Tag), GetNameBox().Text.Trim)

                _isConfigLoaded = True

            End If

            _formattedTemplateCode = Format(_importConfig.templateCode, "00")


            GetListPanel().Enabled = True
            LoadWorkbook(_dataSet, GetTextBoxSlot30().Text.Trim)
            GetOptionsListBox().Focus()

            GetListPanel().BringToFront()
            GetHeaderPanel().Enabled = False

            GetFilterPanel().Enabled = False

            GetPreviewPanel().Enabled = False

            GetPanelSlot17().Enabled = False
        End If

    End Sub
    Private Sub OnDateValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OnEntryTextEntered(ByVal sender As Object, ByVal e As System.EventArgs)
        OnTextEntered(sender, e)
    End Sub

    Private Sub LoadPreviewSheet(ByVal nombreArchivo As String, ByVal nHojas As Integer)
        Dim ds As DataSet
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim wbkTmp As SpreadsheetGear.IWorkbook = SpreadsheetGear.Factory.GetWorkbook(nombreArchivo)
            Dim sheets As SpreadsheetGear.ISheets = wbkTmp.Sheets
            ds = wbkTmp.GetDataSet(SpreadsheetGear.Data.GetDataFlags.FormattedText)

            _previewTable = ds.Tables(nHojas)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show("Error abriendo el archivo: " & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub OnComposeNameClick(ByVal sender As Object, ByVal e As System.EventArgs)


        GetTextBoxSlot13().Text = _formattedTemplateCode & FitToFourChars(GetTextBoxSlot39().Text.Trim) & FitToFourChars(GetTextBoxSlot38().Text.Trim) & FitToFourChars(GetTextBoxSlot37().Text.Trim) & FitToFourChars(GetTextBoxSlot36().Text.Trim) & FitToFourChars(GetTextBoxSlot35().Text.Trim)

    End Sub


    Private Function InsertBlock(ByRef block As CLS_BLOQUE, ByVal documentId As Integer, ByRef fieldCount As Integer, ByRef rowCount As Integer, ByRef columnIndexes() As Integer, ByRef fieldList As String, ByRef fieldTypes() As String) As Integer
        'InsertBloque
        Dim i As Integer
        Dim iRow As Integer
        Dim scLetra As CLS_ControlBase
        Dim QRY As String
        Dim sTipoCampo As String
        Dim fBOOK As Integer
        Dim sNombreCampo As String
        Dim currTop, tmpVar, currLeft As Integer
        Dim leftMargin As Integer = 5
        Dim firstRow As Integer = 5
        Dim gapRow As Integer = 20
        Dim columnWidth As Integer = 240
        Dim currRow As Integer = 0
        Dim siCurrRow As Integer = 0
        Dim gapColumn As Integer = 10
        Dim sNAME_COLUMN As String = String.Empty
        Dim nColumProperty As Integer = 0
        Dim NBOX_SIZE As Integer = 112
        Dim sNTipoCampo As String = String.Empty
        Try
            block.CVE_DOC = documentId
            block.DES_BLOQ = GetTextBoxSlot13().Text.Trim
            block.EXCEL = True
            block.partialName1 = FitToFourChars(GetTextBoxSlot39().Text.Trim)
            block.partialName2 = FitToFourChars(GetTextBoxSlot38().Text.Trim)
            block.partialName3 = FitToFourChars(GetTextBoxSlot37().Text.Trim)
            block.partialName4 = FitToFourChars(GetTextBoxSlot36().Text.Trim)
            block.partialName5 = FitToFourChars(GetTextBoxSlot35().Text.Trim)

            fBOOK = block.Insert()

            If fBOOK <= 0 Then
                MessageBox.Show("Error al guardar el Bloque", "Aviso")
                tmpVar = fBOOK
                Return tmpVar
            End If

            currLeft = leftMargin
            currTop = firstRow

            For iRow = 1 To CInt(GetDataGridSlot4().DataSource.Count)
                If GetDataGridSlot4()(iRow - 1, 1).ToString.Trim = "Sí" Then
                    currRow += 1
                    sNombreCampo = GetDataGridSlot4()(iRow - 1, 2).ToString.Trim
                    sTipoCampo = GetDataGridSlot4()(iRow - 1, 3).ToString.Trim
                    scLetra = New CLS_ControlBase


                    scLetra.TipoCampo = sTipoCampo.Trim.ToUpper
                    scLetra.ID_Plantilla = documentId
                    scLetra.Descripcion = sNombreCampo.Trim.ToLower


                    scLetra.Location = New Point(currLeft, currTop)
                    scLetra.TabIndex = siCurrRow
                    scLetra.Width = NBOX_SIZE

                    scLetra.Nombre = sNombreCampo

                    If scLetra.TipoCampo.Trim = "AL" Then

                        sNAME_COLUMN = SheetUtilities.NextColumnLetter(sNAME_COLUMN)
                        scLetra.Letra = sNAME_COLUMN
                        scLetra.OrdenCalculo = nColumProperty
                        nColumProperty += 1

                    End If

                    scLetra.Insert()
                    siCurrRow = siCurrRow + 4
                    If (currRow Mod gapColumn) = 0 Then

                        currTop = firstRow
                        currLeft = currLeft + columnWidth

                    Else
                        currTop = currTop + gapRow
                    End If

                    scLetra = Nothing

                End If
            Next

            QRY = "Insert All " & vbCrLf &
                  " Into TABLAESTATUS_BOOK(IDCONFIG,CVEDOC,NOMBRECAMPO,TIPOCAMPO) " & vbCrLf &
                  "Values(" & fBOOK & "," & block.sqlCamposENC
            'DETALLE

            For iRow = 1 To CInt(GetDataGridSlot4().DataSource.Count)
                If GetDataGridSlot4()(iRow - 1, 1).ToString.Trim = "Sí" Then
                    ReDim Preserve columnIndexes(i)

                    ReDim Preserve fieldTypes(i)
                    columnIndexes(i) = iRow - 1

                    sNombreCampo = GetDataGridSlot4()(iRow - 1, 2).ToString.Trim

                    sTipoCampo = GetDataGridSlot4()(iRow - 1, 3).ToString.Trim()

                    fieldTypes(i) = sTipoCampo

                    If sTipoCampo = "ALFABÉTICO" Then sNTipoCampo = "AL"
                    If sTipoCampo = "FECHA" Then sNTipoCampo = "FE"
                    If sTipoCampo = "CÓDIGO EAN" Then sNTipoCampo = "CH"
                    If sTipoCampo = "NUMÉRICO" Then sNTipoCampo = "NU"

                    QRY &= " Into TABLAESTADODOC(IDCONFIG,CVEDOC,NOMBRECAMPO,TIPOCAMPO) " & vbCrLf &
                               " Values( '" & sNombreCampo.Replace("'", "''") & "'," & sNTipoCampo & " )"

                    fieldList &= " {" & sNombreCampo

                    i += 1
                End If
            Next
            QRY &= vbCrLf & "Select 1 from Dual"

            fieldCount = i
            rowCount = CInt(GetDataGridSlot4().DataSource.Count)

            QRY &= vbCrLf & "&INFORMACION_BLOQUE&" & fBOOK & "," & block.sqlCamposDET & vbCrLf & "Select 1 from Dual"

            SqlHelper.ExecuteNonQuery(QRY, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            tmpVar = fBOOK
        Catch ex As Exception
            MessageBox.Show("Error Insertando" & ex.Message)
            tmpVar = -1
        End Try

        Return tmpVar

    End Function


    Private Sub OnPrimaryModeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ToggleTemplateMode()

        GetNameBox().Focus()

    End Sub

    Private Sub OnModeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ToggleTemplateMode()
    End Sub
    Private Sub ToggleTemplateMode()
        If GetPrimaryRadio().Checked Then
            GetRememberCheck().Enabled = False

        Else
            GetRememberCheck().Enabled = True

        End If

        GetOptionGroup().Enabled = True
        GetHintLabel().Text = ""

        If GetPrimaryRadio().Checked Then


            GetHintLabel().Enabled = True

            GetValueBox().Enabled = True

            GetValueLabel().Enabled = False

            GetNameBox().Enabled = False

        Else
            GetHintLabel().Enabled = False

            GetValueBox().Enabled = False

            GetValueLabel().Enabled = True

            GetNameBox().Enabled = True

        End If
    End Sub

#Region "Leave"

    Private Sub OnPrefixSuffixEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabelSlot33().Text = My.Resources.PREFIJO_SUFIJO

    End Sub

    Private Sub OnPrefixSuffixLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabelSlot33().Text = String.Empty
    End Sub

    Private Sub OnPrefixEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabelSlot33().Text = My.Resources.PREFIJO

    End Sub

    Private Sub OnPrefixLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabelSlot33().Text = String.Empty
    End Sub

    Private Sub OnClearTextLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.Text = String.Empty
    End Sub


#End Region

    Private Sub OnNameBoxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.F4 Then

            LookupBookTemplate()


        End If

    End Sub
    Private Sub LookupBookTemplate()
        Dim drtH As DataRow
        Dim blBloque As CLS_BLOQUE
        Dim dtBusqueda As New DataTable
        Try
            Me.Cursor = Cursors.WaitCursor
            drtH = Funciones.ayudaF4x_(CLS_EXCEL_IMPORT_LIST.getAllBookList(), GetNameBox().Text, "Seleccione la Plantilla", Valvomex.Esp.Resources.BOOK_LIST_LEGEND, "", String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)

            If drtH Is Nothing Then Return

            blBloque = New CLS_BLOQUE(CInt(drtH(2).ToString.Trim))
            GetNameBox().Text = drtH(1).ToString.Trim
            GetNameBox().Tag = drtH(2).ToString.Trim
            GetValueBox().Tag = drtH(3).ToString().Trim()

            _firstPartialName = blBloque.partialName1.Trim
            _savedValue2 = blBloque.partialName2.Trim
            _savedValue3 = blBloque.partialName3.Trim
            _connectionString = blBloque.partialName4.Trim
            _delimiter = blBloque.partialName5.Trim
        Catch ex As Exception
            MessageBox.Show("Error al cargar la plantilla: " & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub LookupCommonTemplate()

        Dim drtH As DataRow
        Dim dtBusqueda As New DataTable

        Try

            Me.Cursor = Cursors.WaitCursor
            drtH = Funciones.ayudaF4x_(CLS_EXCEL_IMPORT_LIST.getAllCommonTemplatesList(), GetValueBox().Text, "Elija la plantilla general del documento", "Elija la plantilla general del libro", Valvomex.Esp.Resources.BOOK_LIST_LEGEND, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
            If drtH Is Nothing Then Return

            GetValueBox().Text = drtH(5).ToString.Trim
            GetValueBox().Tag = drtH(3).ToString.Trim

            LoadBlockFields(_bookId, CInt(GetValueBox().Tag))

        Catch ex As Exception
            MessageBox.Show("Error al cargar los campos de la plantilla: " & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub OnValueBoxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.F4 Then

            LookupCommonTemplate()


        End If
    End Sub

    Private Sub OnBookLookupClick(ByVal sender As Object, ByVal e As System.EventArgs)
        LookupBookTemplate()
    End Sub

    Private Sub OnTemplateLookupClick(ByVal sender As Object, ByVal e As System.EventArgs)
        LookupCommonTemplate()
    End Sub

End Class
