''' <summary>
''' Shared helpers for a WinForms tool that imports spreadsheet data and checks it: opening files
''' and workbooks, converting Excel column numbers and letters, reading one worksheet into a
''' DataTable over OLE DB, and checking grid columns. ValidateGridRows drives the checks: each row
''' of a result grid names one column of a data grid, and SumValCol or DifValDate reports on that
''' column. Their results are either a value or a code starting with "#" that flags a failing row.
''' Most errors are shown in a MessageBox and turned into a False, Nothing or marker return instead
''' of being thrown.
''' </summary>
Public NotInheritable Class SheetUtilities

    ''' <summary>
    ''' Starts the file with its own folder as working directory; any failure, such as a missing
    ''' file, is only reported to the user.
    ''' </summary>
    Public Shared Sub LaunchFile(ByVal sLinkFile As String)
        Dim objShell As New Process
        Dim objShellInfo As ProcessStartInfo
        Dim sPath As String
        Try
            'Set the path from the existing program
            sPath = sLinkFile

            'Get just the parent path
            sPath = sPath.Substring(0, InStrRev(sPath, "\"))

            ' The file is passed to ProcessStartInfo as is, so the shell picks the program from
            ' its association.
            objShellInfo = New ProcessStartInfo(sLinkFile)
            objShellInfo.WorkingDirectory = sPath
            objShellInfo.Arguments = String.Empty

            'Start the program
            objShell.StartInfo = objShellInfo
            objShell.Start()
        Catch
            'Trap any errors
            MessageBox.Show("Error al abrir la aplicacion.", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    'Retorna la letra de la columna de excel
    Public Shared Function ColumnLetters(ByVal pColumn As Integer) As String
        ' Handles at most two letters; worked example: 28 gives nAdd = Int(27 / 26) = 1 and
        ' remainder 27 Mod 26 = 1, so "A" & "B" = "AB"; 52 gives 1 and 25, so "AZ".
        Dim nAdd As Integer = 0

        Const ABCs As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"

        ' Zero yields an empty string through the function-name assignment.
        If pColumn = 0 Then
            ColumnLetters = String.Empty
        ElseIf pColumn <= ABCs.Length Then
            '<= "Z"
            Return ABCs.Substring(pColumn - 1, 1)
        Else
            'floor of (pColumn - 1) / ABCs.Length
            nAdd = CInt(Int((pColumn - 1) / ABCs.Length))
            Dim lLastOrdValue As Integer = (pColumn - 1) Mod ABCs.Length
            Return ABCs.Substring(nAdd - 1, 1) & ABCs.Substring(lLastOrdValue, 1)
        End If
    End Function

    ''' <summary>
    ''' Doubles every "#" in the text, e.g. "a#b" becomes "a##b": the search restarts two places
    ''' past the insert so the newly added "#" is not found again.
    ''' </summary>
    Public Shared Function EscapeQuotes(ByVal fm As String) As String
        Dim id As Integer = 0

        id = 0
        While True
            id = fm.IndexOf("#", id)

            If id < 0 Then
                Exit While
            End If

            fm = fm.Insert(id, "#")
            id += 2
        End While

        Return fm
    End Function

    ''' <summary>
    ''' Extension check ignores case through UCase; only .xls files are opened to confirm they load,
    ''' while .xlsx is accepted on its name alone.
    ''' </summary>
    Public Shared Function IsExcelFile(ByVal fileName As String) As Boolean
        Select Case UCase(IO.Path.GetExtension(fileName))
            Case ".XLS"
                Return ExisteLibroExcel(fileName)
            Case ".XLSX"
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Loads the workbook just to prove it opens; any exception is shown and turns into False.
    ''' </summary>
    Private Shared Function ExisteLibroExcel(ByVal fileName As String) As Boolean
        Try
            Dim workbookSet = SpreadsheetGear.Factory.GetWorkbookSet()

            Dim workbook = SpreadsheetGear.Factory.GetWorkbook(fileName)
            Return True
        Catch ex As Exception
            MessageBox.Show("El libro de excel " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The argument is late bound and must expose Text and Focus, as a TextBox does. A blank path
    ''' succeeds with length 0; a missing file warns, refocuses the control and returns False.
    ''' </summary>
    Public Shared Function TryGetFileLength(ByVal txtFilePath As Object, ByRef vFileLen As Long) As Boolean
        Try
            vFileLen = 0
            If txtFilePath.Text.Trim <> String.Empty Then
                Dim DocFile As New System.IO.FileInfo(CStr(txtFilePath.Text.Trim))
                If Not DocFile.Exists Then
                    MessageBox.Show("El archivo no existe!!!", ".:: BASE DE CONCIMIENTO ::.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtFilePath.Focus()

                    Return False
                Else
                    vFileLen = DocFile.Length
                End If
            End If
            Return True
        Catch ex As Exception
            ' After this message nothing is returned explicitly, so the function yields its
            ' default, False.
            MessageBox.Show("Error : " & ex.Message, ".:: BASE DE CONCIMIENTO::.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Uses only the first character: "A" through "Y" step to the next capital. Anything else,
    ''' including "Z", lower case or an empty string (Asc throws), gives "Z".
    ''' </summary>
    Public Shared Function NextColumnLetter(ByVal pColumn As String) As String
        Try
            Dim nColOAsc As Integer = Asc(pColumn)
            'numeric ascii value of begin criteria

            If (nColOAsc >= 65 And nColOAsc <= 89) Then
                '65  = "A" ascii
                '89 = "Y" ascii
                Return Chr(nColOAsc + 1)
            Else
                Return "Z"
            End If
        Catch
            Return "Z"
        End Try
    End Function

    Public Shared Sub UpdateRowStatus(ByVal RangoABorrar As Integer, ByVal ColFin As Integer, ByVal BorrarRec As Boolean)
        ' Table names are LINEAS_FORMULAS followed by the number, and both statements go to the
        ' server as one batch.
        Dim lsSql As String = "delete from LINEAS_FORMULAS" + CStr(RangoABorrar) + " WHERE campo >= '" + CStr(RangoABorrar) + "' AND CAMPO <= '" + CStr(RangoABorrar) + "' AND campo <> '" + CStr(RangoABorrar) + "' AND numero <> " + CStr(ColFin) + ";"
        If BorrarRec Then lsSql += "DELETE FROM LINEAS_FORMULAS" + CStr(ColFin) + " WHERE campo='" + CStr(ColFin) + "' OR campo='" + CStr(ColFin) + "' OR numero = " + CStr(ColFin) + ";"
        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(lsSql, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
    End Sub

    ''' <summary>
    ''' Each row of pGridResultado describes one column of pGridDatos by its row index: cell 1 "S"
    ''' turns the check on, cell 3 picks SUMATORIA or FECHA, and cell 4 receives the outcome.
    ''' </summary>
    Public Shared Function ValidateGridRows(ByVal pGridDatos As DataGrid, ByVal pGridResultado As DataGrid) As Boolean
        Dim lbValido As Boolean = True
        Try
            Dim lnRowCount As Integer = CType(pGridResultado.DataSource, DataView).Table.Rows.Count
            Dim lsResultado As String

            ' The loop runs through every row even after a failure, so all rows get their cell 4
            ' filled before the overall result is returned.
            For nRow As Integer = 1 To lnRowCount
                If pGridResultado.Item(nRow - 1, 3).ToString = "SUMATORIA" And pGridResultado.Item(nRow - 1, 1).ToString = "S" Then
                    lsResultado = SumValCol(nRow - 1, pGridDatos)
                    pGridResultado.Item(nRow - 1, 4) = lsResultado
                    If lsResultado.StartsWith("#") Then
                        lbValido = False
                    End If
                ElseIf pGridResultado.Item(nRow - 1, 3).ToString = "FECHA" And pGridResultado.Item(nRow - 1, 1).ToString = "S" Then
                    lsResultado = DifValDate(nRow - 1, pGridDatos)
                    pGridResultado.Item(nRow - 1, 4) = lsResultado
                    If lsResultado.StartsWith("#") Then
                        lbValido = False
                    End If
                Else
                    pGridResultado.Item(nRow - 1, 4) = String.Empty
                End If
            Next

            Return lbValido
        Catch ex As Exception
            MessageBox.Show("Error al validar las columnas " + ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Empty strings are skipped and DBNull counts as zero. The first non-numeric value returns
    ''' "#C" plus its 1-based row. For "10", "" and "2.5" the total is 12.5, formatted "12.50".
    ''' </summary>
    Private Shared Function SumValCol(ByVal pCol As Integer, ByVal pGrid As DataGrid) As String
        Try
            Dim lnRowCount As Integer
            Dim nRowInit As Integer
            Dim dTotalCol As Double = 0.0
            Dim vColumn As String
            Dim vtb As DataTable

            vtb = CType(pGrid.DataSource, DataView).Table

            Try
                lnRowCount = vtb.Rows.Count

                nRowInit = 1
                While nRowInit <= lnRowCount
                    If (IsDBNull(pGrid.Item(nRowInit - 1, pCol))) Then
                        vColumn = "0"
                    Else
                        vColumn = CStr(pGrid.Item(nRowInit - 1, pCol))
                    End If

                    If (vColumn.Length > 0) Then
                        If (IsNumeric(vColumn)) Then
                            dTotalCol = dTotalCol + CDbl(vColumn)
                        Else
                            Return "#C" + CStr(nRowInit)
                        End If
                    End If
                    nRowInit += 1
                End While
            Catch
                ' An exception while reading cells is reported against the row being read when it
                ' happened.
                Return "#C" + CStr(nRowInit)
            End Try

            Return Format(dTotalCol, "###,###,###,##0.00")
        Catch er As Exception
            MessageBox.Show("Error al cargar las columnas de sumatoria " + er.Message)
            ' The outer failure marker does not start with "#", so ValidateGridRows does not count
            ' it as invalid.
            Return "null"
        End Try
    End Function

    ''' <summary>
    ''' Checks that every non-empty cell is a month/day/year date; it returns "OK" or a code plus
    ''' the 1-based row: #A year, #M month, #D day, #C anything else.
    ''' </summary>
    Private Shared Function DifValDate(ByVal pCol As Integer, ByVal pGrid As DataGrid) As String
        Try
            Dim nRowCount As Integer
            Dim nRowInit As Integer
            Dim vColumn As String
            Dim nPos1 As Integer

            Dim tb As DataTable
            tb = CType(pGrid.DataSource, DataView).Table

            Try
                nRowCount = tb.Rows.Count
                nRowInit = 1
                While nRowInit <= nRowCount
                    ' A DBNull cell makes CStr throw, which the inner Catch reports as #C for this
                    ' row.
                    vColumn = CStr(pGrid.Item(nRowInit - 1, pCol))

                    If vColumn.Length > 0 Then
                        ' InStr is 1-based. Trace "12/31/2020": nPos1 = 3, so month = Substring(0,
                        ' 2) = "12"; nPos2 = 6, so day = Substring(3, 2) = "31" and year =
                        ' Substring(6) = "2020".
                        nPos1 = InStr(vColumn, "/")
                        If nPos1 < 0 Then
                            Return "#C" + CStr(nRowInit)
                        End If

                        Dim lsMes As String = vColumn.Substring(0, nPos1 - 1)
                        Dim nPos2 As Integer = InStr(nPos1 + 1, vColumn, "/")
                        If nPos2 < 0 Then
                            Return "#C" + CStr(nRowInit)
                        End If
                        Dim lsDia As String = vColumn.Substring(nPos1, nPos2 - nPos1 - 1)
                        Dim lsAno As String = vColumn.Substring(nPos2)

                        ' Year is checked first, then month, then day, so a row with several bad
                        ' parts reports the year.
                        If Not IsNumeric(lsAno) Then
                            Return "#A" + CStr(nRowInit)
                        End If
                        If Not IsNumeric(lsMes) Then
                            Return "#M" + CStr(nRowInit)
                        End If
                        If Not IsNumeric(lsDia) Then
                            Return "#D" + CStr(nRowInit)
                        End If

                        Dim dFecha As Date
                        Try
                            ' The Date constructor rejects values such as month 13 or February 30,
                            ' and that surfaces as #C.
                            dFecha = New Date(CInt(lsAno), CInt(lsMes), CInt(lsDia))
                        Catch
                            Return "#C" + CStr(nRowInit)
                        End Try

                        If IsNothing(dFecha) Then
                            Return "#C" + CStr(nRowInit)
                        End If
                    End If

                    nRowInit += 1
                End While
            Catch
                Return "#C" + CStr(nRowInit)
            End Try

            Return "OK"
        Catch er As Exception
            MessageBox.Show("Error al cargar las columnas de resultados " + er.Message)
            Return "null"
        End Try
    End Function

    ''' <summary>
    ''' pPathArchivo is the workbook file handed to the Jet provider, and pNombreArchivo is the
    ''' worksheet name. An empty path falls back to "C:\".
    ''' </summary>
    Public Shared Function LoadSheet(ByVal pNombreArchivo As String, ByVal pPathArchivo As String) As System.Data.DataTable
        Dim dtConsulta As New DataTable
        Dim ls_Sql As String

        If pPathArchivo.Length = 0 Then
            'si PATH ARCHIVO VACIO ------ ASIGNAR RUTA POR DEFECTO
            pPathArchivo = "C:\"
        End If
        Try
            Dim myConn As OleDb.OleDbConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; " + "Data Source=" + Trim(pPathArchivo) + ";Extended Properties=Excel 8.0;")
            ' Removing "]" keeps the bracket-quoted name intact, and the "$" suffix makes Jet read
            ' the sheet itself rather than a named range.
            ls_Sql = "Select * from [" + Trim(pNombreArchivo).Replace("]", "") + "$]"
            dtConsulta = sp_ConsultaSqlDB(myConn, ls_Sql)

            ' sp_ConsultaSqlDB returns Nothing after its own error message, so the caller may get
            ' Nothing on either path.
            If Not dtConsulta Is Nothing Then
                dtConsulta.TableName = Trim(pNombreArchivo)
            End If
        Catch ex As Exception
            MessageBox.Show("Error al cargar el archivo " + ex.Message, ".:: BASE DE CONOCIMIENTO ::.")
            Return Nothing
        End Try
        Return dtConsulta

    End Function

    ''' <summary>
    ''' The adapter opens and closes the connection itself during Fill, so callers pass it unopened.
    ''' </summary>
    Private Shared Function sp_ConsultaSqlDB(ByVal cn As OleDb.OleDbConnection, ByVal sql As String) As DataTable
        Dim dt As New DataTable
        sp_ConsultaSqlDB = Nothing

        Try
            Dim Da As New OleDb.OleDbDataAdapter(sql, cn)
            Da.Fill(dt)

            sp_ConsultaSqlDB = dt

        Catch ex As Exception
            MessageBox.Show("Error al ejecutar sql " + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' ShowDialog's result is not examined, so a canceled dialog returns whatever FileName held,
    ''' the preset ls_Archivo.
    ''' </summary>
    Public Shared Function ShowOpenFileDialog(ByVal lsRutaDefecto As String, ByVal ls_Archivo As String) As String
        Using BuscarRuta As New OpenFileDialog

        BuscarRuta.Multiselect = False
        BuscarRuta.Title = "Abrir archivo para importar datos"
        BuscarRuta.Filter = "Archivos y Libros (*.xls)|*.xls|All files (*.*)|*.*"
        BuscarRuta.InitialDirectory = lsRutaDefecto
        BuscarRuta.FileName = ls_Archivo
        BuscarRuta.ShowDialog()
        Application.DoEvents()
        BuscarRuta.RestoreDirectory = True
        Return BuscarRuta.FileName
        End Using
    End Function
End Class
