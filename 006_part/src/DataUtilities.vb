Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA

Module DataUtilities
    ''' <summary>
    ''' Returns the key code unchanged when the character appears in ValidateChars, and 0 otherwise,
    ''' so a caller can use a zero result to drop the key. The Select Case below then lets Enter,
    ''' backspace and, in one case, the period through even when ValidateChars does not list them.
    ''' </summary>
    Public Function FilterKeyCode(ByVal KeyAsci As Int16, ByVal Punto As String) As Int16
        If InStr(ValidateChars, Chr(KeyAsci)) = 0 Then
            FilterKeyCode = 0
        Else
            FilterKeyCode = KeyAsci
        End If
        ' These cases run after the ValidateChars check and override its result. Enter (13) and
        ' backspace always come back unchanged.
        Select Case KeyAsci
            Case 13
                FilterKeyCode = KeyAsci
            Case Asc(".")
                ' InStr looks for ValidateFloatNumber inside Punto. The period comes back
                ' unchanged only when it is not found; otherwise the earlier ValidateChars result
                ' stands.
                If InStr(Punto, ValidateFloatNumber) = 0 Then
                    FilterKeyCode = KeyAsci
                End If
            Case Keys.Back 'backspace
                FilterKeyCode = KeyAsci
        End Select
    End Function
    ''' <summary>
    ''' Trims the box text and keeps only the characters listed in ValidateChars, in their original
    ''' order.
    ''' </summary>
    Public Function ExtractAllowedText(ByVal Tex As TextBox) As String
        Dim I, LimiteCont As Integer
        Dim Cadena As String = ValidateChars
        Dim str As String = String.Empty

        LimiteCont = Tex.Text.Trim.Length

        For I = 1 To LimiteCont
            If InStr(Cadena, Mid(Tex.Text.Trim, I, 1)) <> 0 Then
                str = str & Mid(Tex.Text.Trim, I, 1)
            End If
        Next
        Return str
    End Function
    ''' <summary>
    ''' Does the same as ExtractAllowedText but takes a plain string. A Nothing argument throws at
    ''' Trim, because this method has no handler.
    ''' </summary>
    Public Function ExtractAllowedChars(ByVal Tex As String) As String
        Dim I, LimiteCont As Integer
        Dim Cadena As String = ValidateChars
        Dim str As String = String.Empty

        LimiteCont = Tex.Trim.Length

        For I = 1 To LimiteCont
            If InStr(Cadena, Mid(Tex.Trim, I, 1)) <> 0 Then
                str = str & Mid(Tex.Trim, I, 1)
            End If
        Next
        Return str
    End Function
    ''' <summary>
    ''' The filtering happens only through Handled on the event args; the returned string is always
    ''' empty. Setting Handled to True stops the control from accepting the typed character.
    ''' </summary>
    Public Function RestrictKeyPress(ByVal Tex As TextBox, ByVal KeyAscii As KeyPressEventArgs, ByVal cValidation As String) As String
        Dim str As String = String.Empty
        ' A character missing from cValidation gives InStr a result of 0, which marks the key as
        ' handled.
        If InStr(cValidation, KeyAscii.KeyChar) <= 0 Then
            KeyAscii.Handled = True
        End If
        Return str
    End Function
    ''' <summary>
    ''' Keeps only the characters of the trimmed Tex that appear in cadena. For example, Tex " a1-b2
    ''' " with cadena "0123456789" trims to "a1-b2", and the loop keeps "1" and "2", returning "12".
    ''' </summary>
    Public Function FilterAllowedChars(ByVal Tex As String, ByVal cadena As String) As String
        Dim LimiteCont, Cont As Integer
        Dim str As String = String.Empty
        ' Any failure, such as a Nothing Tex throwing at Trim, shows the error box. The method
        ' then returns the still-empty str instead of throwing.
        Try
            Dim Cadena1 As String = String.Empty
            LimiteCont = Tex.Trim.Length
            For Cont = 1 To LimiteCont
                If InStr(cadena, Mid(Tex.Trim, Cont, 1)) <> 0 Then
                    Cadena1 = Cadena1 & Mid(Tex.Trim, Cont, 1)
                End If
            Next
            str = Cadena1
        Catch ex As Exception
            MessageBox.Show(My.Resources.Resource_AppMessages.MESSAGE_ERROR_METODO & _
                ex.TargetSite.Name & My.Resources.Resource_AppMessages.MESSAGE_DETAIL & _
                ex.Message & vbCrLf & My.Resources.Resource_AppMessages.MESSAGE_EXCEPTION & _
                ex.StackTrace, My.Resources.Resource_AppMessages.MESSAGE_TITLE_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return str

    End Function
    ''' <summary>
    ''' Reports whether the scalar query built from the two resource fragments returns a count above
    ''' zero. Errors are shown to the user and then rethrown, so callers still see them.
    ''' </summary>
    Public Function RecordExists(ByVal table As String) As Boolean
        Try
            Dim i As Integer
            ' Each single quote in table is doubled, the SQL way of writing a quote inside a
            ' string literal, before the value is placed between the two statement fragments. The
            ' scalar result is converted to Integer on assignment.
            i = SqlHelper.ExecuteScalar(My.Resources.Resource_SqlStatements.SQL_MOD_COMMON_SELECT_CONST & Replace(table, "'", "''") & My.Resources.Resource_SqlStatements.SQL_MOD_COMMON_SELECT_CONST_2, [GLOBAL].CONFIG.SystemConnectionString)
            If i > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(My.Resources.Resource_AppMessages.MESSAGE_ERROR_METODO & _
                ex.TargetSite.Name & _
                My.Resources.Resource_AppMessages.MESSAGE_DETAIL & ex.Message, My.Resources.Resource_AppMessages.MESSAGE_TITLE_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Starts filename as a process, using its folder as the working directory. It passes the
    ''' current user's initials and password plus cREF_REPO_ID as space-separated arguments.
    ''' </summary>
    Public Sub LaunchExecutable(ByVal filename As String, ByVal cREF_REPO_ID As String)
        Dim WordPath As String
        Dim startInfo As ProcessStartInfo
        Dim proc As New Process
        Try
            WordPath = filename

            ' InStrRev gives the 1-based position of the last backslash, and Substring keeps that
            ' many characters, so the backslash is included. For example, "C:\apps\tool.exe" gives
            ' position 8 and the working directory "C:\apps\". With no backslash the position is 0
            ' and the directory is empty.
            WordPath = WordPath.Substring(0, InStrRev(WordPath, "\"))

            startInfo = New ProcessStartInfo(filename)
            startInfo.WorkingDirectory = WordPath
            'Se Pasan tres Parametros Iniciales, Login , contraseña y codigo Unico(Seguridad) 
            startInfo.Arguments = String.Format("{0} {1} {2}", AppGlobals.CurrentUser.Iniciales, AppGlobals.CurrentUser.Password, cREF_REPO_ID).Trim()
            proc.StartInfo = startInfo
            proc.Start()
        Catch ex As System.ComponentModel.Win32Exception When ex.NativeErrorCode = 2 OrElse ex.NativeErrorCode = 3
            ' Win32 codes 2 and 3 are file-not-found and path-not-found. Both are reported as a
            ' missing document; any other failure falls to the generic handler.
            MessageBox.Show("El Documento : " + filename, "Documento Inexistente", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the rows of a DataTable-bound DataGrid into a new, visible Excel workbook. It uses
    ''' the first table style's column headers for row 1 and its mapping names to read each data
    ''' row.
    ''' </summary>
    Public Sub ExportGridToExcel(ByVal cDbGrid As DataGrid)
        ' Both arrays hold 100 entries, indexes 0 to 99. A table style with more columns throws on
        ' the 101st, which ends in the outer Catch.
        Dim vColumnNames(99) As String
        Dim vMappingNames(99) As String
        Dim i, fila, Col As Integer
        Dim excel As Object = Nothing
        Dim wb As Object
        Dim gridTableStyle As DataGridTableStyle
        Dim columna As DataGridColumnStyle

        Try
            If cDbGrid.DataSource Is Nothing Then
                MessageBox.Show(My.Resources.Resource_AppMessages.MESSAGE_NO_INFORMATION_IN_GRID, My.Resources.Resource_AppMessages.MESSAGE_TITLE_WARNING, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Exit Sub
            End If
            fila = 1
            Col = 0
            i = 0
            ' i ends as the number of column styles copied and bounds every column loop below.
            If Not cDbGrid.TableStyles(0) Is Nothing Then
                gridTableStyle = cDbGrid.TableStyles(0)
                For Each columna In gridTableStyle.GridColumnStyles
                    vColumnNames(i) = columna.HeaderText
                    vMappingNames(i) = columna.MappingName
                    i = i + 1
                Next
            End If
            Try
                excel = CreateObject("excel.application", "")
            Catch ex As Exception
                MessageBox.Show(My.Resources.Resource_AppMessages.MESSAGE_ERROR_TO_CREATE_EXCEL_REPORTS, My.Resources.Resource_AppMessages.MESSAGE_TITLE_INFORMACION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try
            ' Excel is driven late-bound through Object, and wb and excel refer to the same
            ' application instance.
            wb = excel
            wb.SheetsInNewWorkbook = 1
            wb.Workbooks.Add()
            wb.WorkSheets(1).Select()
            MessageBox.Show(My.Resources.Resource_AppMessages.MESSAGE_IMAGES_IS_LOADING, My.Resources.Resource_AppMessages.MESSAGE_TITLE_INFORMACION, MessageBoxButtons.OK, MessageBoxIcon.Information)
            'Nombre de las columnas            
            For Col = 0 To i - 1
                ' Excel cells are 1-based, so array index Col goes to column Col + 1 in header row
                ' 1.
                wb.Cells(fila, Col + 1).Value = vColumnNames(Col)
            Next
            fila = fila + 1
            ' The data source must be a DataTable. Any other type throws at CType and is reported
            ' by the outer Catch.
            For Each rows As DataRow In CType(cDbGrid.DataSource, DataTable).Rows
                For Col = 0 To i - 1
                    Try
                        ' A failure on one cell, such as a mapping name that is not a column of
                        ' the table, is ignored and leaves that cell blank.
                        wb.Cells(fila, Col + 1).Value = rows.Item(vMappingNames(Col))
                    Catch
                    End Try
                Next
                fila = fila + 1
            Next
            ' Excel is left running and visible for the user. The Finally block only releases this
            ' process's COM reference.
            excel.Visible = True
            wb = Nothing
            Return

        Catch ex As Exception
            MessageBox.Show("Error: " + ex.Message)
        Finally
            If Not excel Is Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(excel)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Writes a DataTable to a new, visible Excel sheet. It uses fields both as the header texts
    ''' and as the column names to read; when fields is empty or Nothing, every column of the table
    ''' is used.
    ''' </summary>
    Public Sub ExportTableToExcel(ByVal cDataTable As DataTable, ByVal fields() As String)
        Dim i, fila, Col As Integer
        Dim excel, wb As Object
        Dim _vcolumnas As DataColumn

        Try
            If cDataTable Is Nothing Then
                MessageBox.Show(My.Resources.Resource_AppMessages.MESSAGE_NO_INFORMATION_IN_GRID, My.Resources.Resource_AppMessages.MESSAGE_TITLE_WARNING, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            fila = 1
            i = 0
            Col = 0
            ' Col becomes the number of columns to write and bounds both loops below.
            If Not fields Is Nothing AndAlso fields.Length > 0 Then
                Col = fields.Length
            Else
                ' ReDim with Count makes Count + 1 slots, but only the first Count are filled and
                ' used. For example, a 3-column table gives 4 slots, Col = 3 and headers in A1 to
                ' C1. The ReDim replaces only this method's copy of the array reference.
                ReDim fields(cDataTable.Columns.Count)
                For Each _vcolumnas In cDataTable.Columns
                    fields(Col) = _vcolumnas.ColumnName
                    Col += 1
                Next
            End If
            Try
                excel = CreateObject("excel.application", "")
            Catch ex As Exception
                MessageBox.Show(My.Resources.Resource_AppMessages.MESSAGE_ERROR_TO_CREATE_EXCEL_REPORTS, My.Resources.Resource_AppMessages.MESSAGE_TITLE_INFORMACION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try
            wb = excel
            wb.SheetsInNewWorkbook = 1
            wb.Workbooks.Add()
            wb.WorkSheets(1).Select()
            ' Excel becomes visible before the rows are written, so the sheet fills in while the
            ' user watches.
            excel.Visible = True
            For i = 0 To Col - 1
                wb.Cells(fila, i + 1).Value = fields(i)
            Next
            fila += 1
            'Pintamos las filas
            For Each _vrows As DataRow In cDataTable.Rows
                For i = 0 To Col - 1
                    Try
                        ' A field name missing from the table makes Item throw. The empty Catch
                        ' leaves that cell blank and goes on.
                        wb.Cells(fila, i + 1).Value = _vrows.Item(fields(i))
                    Catch
                    End Try
                Next
                fila = fila + 1
            Next
            wb = Nothing
            ' The COM reference is released only on this normal path; the Catch below does not
            ' release it.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(excel)
            Exit Sub
        Catch ex As Exception
            MessageBox.Show("Error: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the grid into a workbook stored at the folder from Funciones.mod_path_(path) plus
    ''' FILENAME and ".xlt", then closes Excel without showing it. Unlike ExportGridToExcel, it has
    ''' no DataSource check, so a missing source fails at Rows and is reported by the outer Catch.
    ''' </summary>
    Public Sub ExportGridToWorkbook(ByVal cDbGrid As DataGrid, ByVal path As String, ByVal FILENAME As String)
        Dim fldNames(99) As String
        Dim fldMappingName(99) As String
        Dim i, fila, Col As Integer
        Dim excel As Object = Nothing
        Dim wb As Object
        Dim tableStyle As DataGridTableStyle
        Dim column As DataGridColumnStyle
        Dim IsExistsTemplate As Boolean

        Try
            fila = 1
            Col = 0
            i = 0
            If Not cDbGrid.TableStyles(0) Is Nothing Then
                tableStyle = cDbGrid.TableStyles(0)
                For Each column In tableStyle.GridColumnStyles
                    fldNames(i) = column.HeaderText
                    fldMappingName(i) = column.MappingName
                    i = i + 1
                Next
            End If
            Try
                excel = CreateObject("excel.application", "")
            Catch ex As Exception
                MessageBox.Show(My.Resources.Resource_AppMessages.MESSAGE_ERROR_TO_CREATE_EXCEL_REPORTS, My.Resources.Resource_AppMessages.MESSAGE_TITLE_INFORMACION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try
            wb = excel
            ' An existing template is opened and saved in place. Otherwise a new one-sheet
            ' workbook is created and saved under that name, so the next call finds it and reuses
            ' it.
            If System.IO.File.Exists(Funciones.mod_path_(path) + FILENAME + ".xlt") Then
                wb.Workbooks.Open(Funciones.mod_path_(path) + FILENAME + ".xlt")
                IsExistsTemplate = True
            Else
                wb.SheetsInNewWorkbook = 1
                wb.Workbooks.Add()
                IsExistsTemplate = False
            End If
            wb.WorkSheets(1).Select()
            ' The first sheet is renamed to FILENAME. Row 1 is always rewritten with the grid
            ' headers, even in an opened template.
            wb.WorkSheets(1).Name = FILENAME
            'Nombre de las columnas
            For Col = 0 To i - 1
                wb.Cells(fila, Col + 1).Value = fldNames(Col)
            Next
            fila = fila + 1
            For Each drRows As DataRow In DirectCast(cDbGrid.DataSource, DataTable).Rows
                For Col = 0 To i - 1
                    Try
                        wb.Cells(fila, Col + 1).Value = drRows.Item(fldMappingName(Col))
                    Catch

                    End Try
                Next
                fila = fila + 1
            Next
            If IsExistsTemplate = True Then
                wb.Workbooks(1).Save()
            Else
                wb.Workbooks(1).SaveAs(Funciones.mod_path_(path) + FILENAME + ".xlt")
            End If
            wb.Workbooks(1).Close()
            ' Quit closes the Excel instance started here once the workbook is saved and closed.
            ' The Finally block then releases the COM reference.
            excel.Quit()
            wb = Nothing
            Return
        Catch ex As Exception
            MessageBox.Show("Error: " + ex.Message)
        Finally
            If Not excel Is Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(excel)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Opens an existing workbook in a visible Excel instance and leaves it running for the user. A
    ''' missing file only shows a warning.
    ''' </summary>
    Public Sub OpenWorkbook(ByVal filename As String)
        Dim isOpened As Boolean
        Dim excel As Object = Nothing
        Try
            If System.IO.File.Exists(filename.Trim) Then
                Try
                    excel = CreateObject("excel.application", "")
                Catch ex As Exception
                    MessageBox.Show(My.Resources.Resource_AppMessages.MESSAGE_ERROR_TO_CREATE_EXCEL_REPORTS + " ", My.Resources.Resource_AppMessages.MESSAGE_TITLE_INFORMACION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End Try
                excel.Workbooks.Open(filename.Trim)
                excel.Visible = True
                ' The flag is set only after Open and Visible succeed. The Finally block releases
                ' the reference only in that case.
                isOpened = True
            Else
                MessageBox.Show(My.Resources.Resource_AppMessages.MESSAGE_TEMPLATE + filename + My.Resources.Resource_AppMessages.MESSAGE_NOT_FOUND, My.Resources.Resource_AppMessages.MESSAGE_TITLE_INFORMACION, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                isOpened = False
            End If
            Return
        Catch ex As Exception
            MessageBox.Show("Error: " + ex.Message)
        Finally
            If isOpened Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(excel)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Loads the dashboard row for DashBoardId through the shared AppGlobals.PrimaryData adapter.
    ''' Depending on the value in the column named by SQL_MOD_COMMON_SELECT_DATA, it shows one of
    ''' two modal forms.
    ''' </summary>
    Public Sub OpenDashboard(ByVal DashBoardId As Int32, ByVal strSecion As String)
        Dim _datatable As DataTable
        Try
            ' The adapter's command must be set before Fill below, which reads through the same
            ' shared DataAdapter.
            DirectCast(AppGlobals.PrimaryData, CLS_SQL_DATA).SetDataAdapter_(My.Resources.Resource_SqlStatements.SQL_MOD_COMMON_SELECT & DashBoardId)
            _datatable = New DataTable
            DirectCast(AppGlobals.PrimaryData, CLS_SQL_DATA).DataAdapter.Fill(_datatable)
            If _datatable.Rows.Count > 0 Then
                If Not IsDBNull(_datatable.Rows(0).Item(My.Resources.Resource_SqlStatements.SQL_MOD_COMMON_SELECT_DATA)) Then
                    ' Only the first row is checked. An empty result, a DBNull value or a value
                    ' matching neither resource string shows no form.
                    If _datatable.Rows(0).Item(My.Resources.Resource_SqlStatements.SQL_MOD_COMMON_SELECT_DATA) = My.Resources.Resource_SqlStatements.SQL_MOD_COMMON_WORD Then
                        Dim _FrmText As New LORVAVEX.MINETRA.WinForms.EC340020
                        _FrmText.DashBoardId = DashBoardId
                        ' CInt on a non-numeric session string throws, and the error box below
                        ' reports it before any form is shown.
                        _FrmText.SessionId = CInt(strSecion)
                        _FrmText.ShowDialog()
                        _FrmText.Dispose()
                    ElseIf _datatable.Rows(0).Item(My.Resources.Resource_SqlStatements.SQL_MOD_COMMON_SELECT_DATA) = My.Resources.Resource_SqlStatements.SQL_MOD_COMMON_MATH Then
                        Dim _MathML As New BoardListForm(1, DashBoardId)
                        _MathML.ShowDialog()
                        _MathML.Dispose()
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors are shown and the method returns normally, so callers cannot tell that the
            ' dashboard failed to open.
            MessageBox.Show(My.Resources.Resource_AppMessages.MESSAGE_ERROR_METODO & _
                ex.TargetSite.Name & My.Resources.Resource_AppMessages.MESSAGE_DETAIL & _
                ex.Message, My.Resources.Resource_AppMessages.MESSAGE_TITLE_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
    End Sub

End Module
