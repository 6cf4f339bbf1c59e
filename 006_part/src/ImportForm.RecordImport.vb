Imports System.IO
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports SpreadsheetGear

Partial Public NotInheritable Class ImportForm
  Inherits Form

#Region "Fields..."

#End Region

  Private Function ValidateFieldNames() As Boolean
    Dim i As Integer
    Dim columnCount As Integer = 0
    Dim columnNames As String = String.Empty
    Dim columnRows As String = String.Empty
    Dim rowCount As Integer
    Dim fieldName As String
    Dim names() As String
    Dim j As Integer
    Dim anySelected As Boolean

    Try

      Me.Cursor = Cursors.WaitCursor
      rowCount = GetDataGridSlot4().DataSource.Count

      For i = 1 To rowCount
        If CStr(GetDataGridSlot4().Item(i - 1, 1)) = StringResources.GetString(-439607304) Then

          columnCount += 1
          'Obtengo las columnas del grid
          fieldName = GetDataGridSlot4().Item(i - 1, 2).ToString().Trim()
          fieldName = fieldName.Replace(" "c, "_"c)
          GetDataGridSlot4().Item(i - 1, 2) = fieldName
          If fieldName.Trim().Length = 0 Then
            GetDataGridSlot4().CurrentRowIndex = i - 1
            MessageBox.Show("Todas las columnas deben llevar especificado el Campo", "Crear Libro")
            Return False
          End If

          If ModFunciones.isReservedName(fieldName.Trim()) Then
            GetDataGridSlot4().CurrentRowIndex = i - 1
            MessageBox.Show("El nombre de columna '" & fieldName.Trim() & "' es inválido", "Crear Libro")
            Return False
          End If

          columnNames += fieldName.Trim() & ","
          columnRows += CStr(i - 1) & ","
        End If
      Next

      If columnCount < 1 Then
        MessageBox.Show("Debe existir al Menos una columna en el Libro", "Crear Libro")
        Return False
      End If

      names = columnNames.Split(","c)
      For i = 1 To names.Length - 1
        For j = i + 1 To names.Length - 1
          If names(i - 1).ToUpper() = names(j - 1).ToUpper() Then
            GetDataGridSlot4().CurrentRowIndex = CInt(columnRows.Split(","c)(i - 1))
            MessageBox.Show("El nombre de columna '" & names(i - 1) & "' está duplicado", "Crear Libro")
            Return False
          End If
        Next
      Next

      anySelected = False
      For i = 1 To GetDataGridSlot3().DataSource.Count
        If GetDataGridSlot3().IsSelected(i - 1) Then
          anySelected = True
          Exit For
        End If
      Next
      'SI no hay seleccionado ningun campo o si es la libreria entonces selecciono todo, sino respeto la seleccion
      If Not anySelected Or _currentMode = 0 Then
        For i = 1 To GetDataGridSlot3().DataSource.Count
          GetDataGridSlot3().Select(i - 1)
        Next
      End If
      'Valido que exista tablas en el archivo
      ValidateFieldNames = SheetUtilities.ValidateGridRows(GetDataGridSlot3(), GetDataGridSlot4())

      If Not ValidateFieldNames Then
        MessageBox.Show("No existen columnas seleccionadas")
      End If

      Exit Function
    Catch ex As Exception
      MessageBox.Show("Error al validar: " & ex.Message)
      Return False
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Function

  Private Sub EnableEditing(ByVal sender As Object, ByVal e As EventArgs)
    GetFilterPanel().Enabled = True
    GetDataGridSlot4().Focus()
    GetFilterPanel().BringToFront()
    GetHeaderPanel().Enabled = False
    GetListPanel().Enabled = False
    GetPreviewPanel().Enabled = False
    GetPanelSlot17().Enabled = False
  End Sub

  Private Sub OnSaveClick(ByVal sender As Object, ByVal e As EventArgs)
    If ValidateInputs() Then
      ImportRecords()
    End If
  End Sub

  Private Sub OnNoOpClick(ByVal sender As Object, ByVal e As EventArgs)

  End Sub

  Private Sub OnDataFileModeChanged(ByVal sender As Object, ByVal e As EventArgs)
    If _currentMode = 1 Then
      GetLabelSlot15().Text = "Archivo de datos"
    Else
      GetLabelSlot15().Text = String.Empty
    End If

  End Sub

  Private Sub OnClearTextClick(ByVal sender As Object, ByVal e As EventArgs)
    GetLabelSlot15().Text = String.Empty
  End Sub

  Private Sub OnResetClick(ByVal sender As Object, ByVal e As EventArgs)
    GetLabelSlot15().Text = String.Empty
  End Sub

  Private Sub ImportRecords()
    Dim row As Integer
    Dim bookCode As Integer
    Dim columnIndex As Integer
    Dim rowValues As String
    Dim templateCode As Integer
    Dim sqlBatch As String
    Dim fromRow As Integer
    Dim result As Integer
    Dim columnTypes() As String
    Dim columnCodes() As Integer
    Dim invalidDate As Boolean
    Dim files As CLS_FileAttachInfo
    Dim batchSize As Integer
    Dim dateText As String
    Dim firstSlash As Integer
    Dim columnList As String
    Dim toRow As Integer
    Dim processed As Integer
    Dim skipPrompt As Integer
    Dim selectedList As String
    Dim secondSlash As Integer
    Dim fileInfo As FileInfo
    Dim fs As FileStream
    Dim plantilla As New CLS_PLANTILLA
    Dim insertHeader As String
    Dim selectedRows() As String
    Dim numberText As String
    Dim dateValue As Date
    Dim dayText As String
    Dim monthText As String
    Dim yearText As String
    Dim messageAnswer As DialogResult
    Dim fileData() As Byte
    Dim columnName As String
    Dim lineCount As Integer
    Dim columnKind As Integer
    Dim numberValue As Double
    Dim LibroBloque As New CLS_BLOQUE
    Dim colcount As Integer
    Dim i As Integer

    insertHeader = String.Empty
    rowValues = String.Empty
    sqlBatch = String.Empty
    columnIndex = 0
    columnList = String.Empty
    columnCodes = Nothing
    columnTypes = Nothing
    batchSize = 500
    skipPrompt = 0
    processed = 0
    selectedList = String.Empty

    Try

      'Validando que el campo descripcion no este vacio
      If GetTextBoxSlot13().Text.Trim().Length = 0 Then
        MessageBox.Show(StringResources.GetString(-439578983), StringResources.GetString(-439578939))
        Exit Sub
      End If
      colcount = CType(GetDataGridSlot3().DataSource, DataView).Table.Columns.Count

      For row = 1 To GetDataGridSlot3().DataSource.Count
        If GetDataGridSlot3().IsSelected(row - 1) Then
          selectedList = selectedList & CType(row - 1, String) & ","
        End If
      Next

      'Seleccionando las filas
      selectedRows = selectedList.Split(","c)
      For row = 1 To selectedRows.Length - 1
        GetDataGridSlot3().Select(CType(selectedRows(row - 1), Integer))
      Next
      Me.Cursor = Cursors.WaitCursor
      If Not _isConfigLoaded Then
        plantilla.DESC_DOC = GetValueBox().Text.Trim()

        templateCode = plantilla.insert()
        If templateCode <= 0 Then
          MessageBox.Show("No fue posible grabar la configuracion, verifique que se otorgaron los permisos necesarios para guardar la plantilla", "Crear Libro")
          Return
        End If

        bookCode = InsertBlock(LibroBloque, templateCode, lineCount, columnKind, columnCodes, columnList, columnTypes)

        If (bookCode <= 0) Then
          Exit Sub
        End If

      Else

        templateCode = _importConfig.templateCode

        If GetPrimaryRadio().Checked Then
          bookCode = InsertBlock(LibroBloque, templateCode, lineCount, columnKind, columnCodes, columnList, columnTypes)
          If (bookCode <= 0) Then
            Exit Sub
          End If
        Else
          bookCode = _importConfig.bookCode
        End If

        lineCount = _importConfig.ColumnCode.Length
        columnCodes = _importConfig.ColumnCode
        ReDim columnTypes(columnCodes.Length - 1)
        columnIndex = 0

        For i = 0 To _importConfig.ColumnType.Length - 1
          If _importConfig.IncludeColumn(i) = "SI" Then
            If _importConfig.ColumnType(i) = "MEMO" Then
              columnTypes(columnIndex) = "MEMOALTO"
            End If
            If _importConfig.ColumnType(i) = "TEXTO" Then
              columnTypes(columnIndex) = "TEXTO"
            End If
            If _importConfig.ColumnType(i) = "NUMERICO" Then
              columnTypes(columnIndex) = "NUMERICO"
            End If
            If _importConfig.ColumnType(i) = "FECHA" Then
              columnTypes(columnIndex) = "FECHA"
            End If
            columnIndex = columnIndex + 1
          End If
        Next
        columnList = String.Empty

        For row = 1 To GetDataGridSlot4().DataSource.Count
          If GetDataGridSlot4().Item(row - 1, 1).ToString().Trim() = StringResources.GetString(-439607304) Then
            columnName = GetDataGridSlot4().Item(row - 1, 2).ToString().Trim()
            columnList = columnList & "," & columnName
          End If
        Next

        If GetRememberCheck().Checked Then
          sqlBatch = "INSERT INTO Z$PCM_INTERFAZ_GRID(COD_DATO, NOM_DATO) VALUES (" & bookCode & StringResources.GetString(-439607517)
          GetLabelSlot16().Text = "Actualizando Configuracion..."
          result = SqlHelper.ExecuteNonQuery(sqlBatch, CONFIG.SystemConnectionString)
          GetLabelSlot16().Text = String.Empty
        End If
      End If

      batchSize = GetProgressStep(GetDataGridSlot3().DataSource.Count)
      fromRow = 1

      insertHeader = "INSERT INTO [T$" & bookCode & "](X$ID, X$PADRE " & columnList & ", X$USUARIO_CREADOR,X$USUARIO_ULTIMA_CRC, X$FECHA_CREACION, X$FECHA_ULTIMA_CRC, X$TIPO, X$ESTADO, X$IP) VALUES (" & _
                     bookCode & StringResources.GetString(-439578747) & AppGlobals.CurrentUser.Iniciales & StringResources.GetString(-439608328) & AppGlobals.CurrentUser.Iniciales & StringResources.GetString(-439578648)

      sqlBatch = String.Empty

      GetLabelSlot16().Text = "[" & fromRow & " / " & _
                                    IIf(((fromRow + batchSize - 1) < GetDataGridSlot3().DataSource.Count), (fromRow + batchSize - 1), GetDataGridSlot3().DataSource.Count)

      For row = 1 To GetDataGridSlot3().DataSource.Count

        System.Windows.Forms.Application.DoEvents()
        If GetDataGridSlot3().IsSelected(row - 1) Then
          rowValues = String.Empty
          For columnIndex = 1 To lineCount
            If (columnTypes(columnIndex - 1) = "MEMOALTO" Or columnTypes(columnIndex - 1) = "TEXTO") Then
              rowValues = rowValues & ",'" & SheetUtilities.EscapeQuotes(GetDataGridSlot3().Item(row - 1, columnCodes(columnIndex - 1)).ToString().Trim()) & "'"
            End If
            If columnTypes(columnIndex - 1) = "NUMERICO" Then
              numberText = SheetUtilities.EscapeQuotes(GetDataGridSlot3().Item(row - 1, columnCodes(columnIndex - 1)).ToString().Trim())
              If IsNumeric(numberText) Then
                numberValue = CDbl(numberText)
                rowValues = rowValues & "," & numberValue.ToString(System.Globalization.CultureInfo.InvariantCulture)
              Else
                rowValues = rowValues & ", NULL "
              End If
            End If

            If columnTypes(columnIndex - 1) = "FECHA" Then
              invalidDate = False
              dateText = SheetUtilities.EscapeQuotes(GetDataGridSlot3().Item(row - 1, columnCodes(columnIndex - 1)).ToString().Trim())

              If dateText.Length > 0 Then
                firstSlash = InStr(dateText, "/")
                If firstSlash <= 0 Then
                  invalidDate = True
                Else

                  monthText = dateText.Substring(0, firstSlash - 1)
                  secondSlash = InStr(firstSlash + 1, dateText, "/")

                  If secondSlash <= 0 Then
                    invalidDate = True
                  Else
                    dayText = dateText.Substring(firstSlash, secondSlash - firstSlash - 1)
                    yearText = dateText.Substring(secondSlash)
                    If Not IsNumeric(yearText) Then
                      invalidDate = True
                    End If
                    If Not IsNumeric(monthText) Then
                      invalidDate = True
                    End If
                    If Not IsNumeric(dayText) Then
                      invalidDate = True
                    End If

                    Try
                      dateValue = New Date(CInt(yearText), CInt(monthText), CInt(dayText))
                    Catch
                      invalidDate = True
                    End Try

                    If IsNothing(dateValue) Then
                      invalidDate = True
                    End If

                  End If
                End If

                If Not invalidDate Then
                  rowValues = rowValues & ",'" & Format(dateValue, "yyyy/MM/dd") & "'"
                Else
                  rowValues = rowValues & ", NULL "
                End If
              Else

                rowValues = rowValues & ", NULL "
              End If
            End If
          Next
          sqlBatch = sqlBatch & insertHeader & rowValues & "),"

          If (row Mod batchSize) = 0 Then

            toRow = row
            GetLabelSlot16().Text = "Insertando Registros [" & fromRow & " / " & toRow
            GetLabelSlot16().Text = String.Empty

            Try

              result = SqlHelper.ExecuteNonQuery(sqlBatch, CONFIG.SystemConnectionString)

            Catch ex As Exception
              result = -1
            End Try

            processed = 1
            If result < 0 Then
              If skipPrompt = 0 Then
                messageAnswer = MessageBox.Show("Error al Insertar los Registros desde [" & fromRow & "] al [" & CType(toRow, String) & "], desea Continuar?", "Crear Libro", MessageBoxButtons.YesNoCancel)
                If (messageAnswer = DialogResult.No) Then
                  skipPrompt = 1
                ElseIf (messageAnswer = DialogResult.Cancel) Then
                  SheetUtilities.UpdateRowStatus(bookCode, templateCode, False)
                  MyBase.Dispose()
                  Exit Sub
                End If
              End If
            End If

            sqlBatch = String.Empty
            fromRow = row + 1

            GetLabelSlot16().Text = "[" & fromRow & " / " & _
                          IIf(((fromRow + batchSize - 1) < GetDataGridSlot3().DataSource.Count), (fromRow + batchSize - 1), GetDataGridSlot3().DataSource.Count)

          End If


        End If
      Next
      'Si quedo pendiente algo por insertar.
      If sqlBatch.Length > 0 Then
        toRow = GetDataGridSlot3().DataSource.Count
        result = SqlHelper.ExecuteNonQuery(sqlBatch, CONFIG.SystemConnectionString)
        processed = 1
        If result < 0 AndAlso skipPrompt = 0 AndAlso MessageBox.Show("Error al Insertar los Registros desde [" & fromRow & "] al [" & CType(toRow, String) & "], desea Continuar?", "Crear Libro", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
          SheetUtilities.UpdateRowStatus(bookCode, templateCode, False)
          MyBase.Dispose()
          Exit Sub
        End If
      End If

      GetLabelSlot16().Text = "Asignando columnas al Libro..."
      sqlBatch = "DELETE FROM COLUMNS_PCM WHERE COD_ENTIDAD = " & bookCode & StringResources.GetString(-439567019) & GetDataGridSlot3().DataSource.Count & _
                 StringResources.GetString(-439566958) & bookCode & StringResources.GetString(-439607517)

      result = SqlHelper.ExecuteNonQuery(sqlBatch, CONFIG.SystemConnectionString)

      If result <> 0 Then
        MessageBox.Show("Error al borrar columnas anteriores del libro " & bookCode, "Crear Libro")
      End If

      GetLabelSlot16().Text = String.Empty
      If Not _isConfigLoaded Or (_isConfigLoaded And GetPrimaryRadio().Checked) Then

        sqlBatch = "INSERT INTO FORMULAS_PCM(COD_ENTIDAD,TIPO_ENTIDAD, COD_COLUMNA_PADRE,COD_COLUMNA_HIJA,TIPO_CALCULO, DESCRIPCION	) " & vbCr & _
              "SELECT " & bookCode & "," & templateCode & StringResources.GetString(-439553452) & bookCode & StringResources.GetString(-439553370) & bookCode & StringResources.GetString(-439608358)

        result = SqlHelper.ExecuteNonQuery(sqlBatch, CONFIG.SystemConnectionString)

        If result <> 0 Then
          MessageBox.Show("Error al Migrar las Formulas", "Crear Libro")
        End If

      End If


      If GetCheckBoxSlot14().Checked = True Then
        fileInfo = New FileInfo(GetTextBoxSlot30().Text)

        files = New CLS_FileAttachInfo
        files.ProgramSec = StringResources.GetString(-439553306)
        files.IdSec = bookCode

        fs = New FileStream(fileInfo.FullName, FileMode.Open, FileAccess.Read)


        files.FileName = GetTextBoxSlot30().Text
        files.ContentType = fileInfo.Extension
        files.IdSec = bookCode
        files.ProgramSec = StringResources.GetString(-439553306)
        files.AttachDate = Now()

        ReDim fileData(CType(fileInfo.Length, Integer) - 1)

        fs.Read(fileData, 0, CType(fs.Length, Integer))
        fs.Close()
        files.FileData = fileData

        With New CLS_FileAttach
          .ConnectionString = AppGlobals.UserText

          .Save(files)
        End With


      End If

      If Not _isConfigLoaded Then
        If result = 0 Then
          If processed <> 0 AndAlso MessageBox.Show("Continuar?", "Crear Libro", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
            SheetUtilities.UpdateRowStatus(bookCode, templateCode, False)
            MyBase.Dispose()
            Exit Sub
          End If

          'Asignando Columnas al Libro
          SaveImportConfig(bookCode, templateCode, columnCodes)

          'Aviso al Usuario de la creacion del libro
          MessageBox.Show("Libro " & GetTextBoxSlot13().Text.Trim() & " Creado Exitosamente, Código Libro " & CType(bookCode, String) & StringResources.GetString(-439603516), "Crear Libro")
          MyBase.Dispose()
        End If
      Else

        If result = 0 Then
          If processed <> 0 Then
            MessageBox.Show("Registros insertados parcialmente", "Crear Libro")
            SaveImportConfig(bookCode, templateCode, columnCodes)
            MyBase.Dispose()
            Exit Sub
          End If

          SaveImportConfig(bookCode, templateCode, columnCodes)
          'Aviso al Usuario de la creacion del libro
          MessageBox.Show("Libro " & GetTextBoxSlot13().Text.Trim() & StringResources.GetString(-439553939), "Crear Libro")
          MyBase.Dispose()

        End If
      End If


    Catch ex As Exception
      MessageBox.Show("Ocurrio un error " & ex.Message & _
                      " " & ex.StackTrace)
    Finally
      Me.Cursor = Cursors.Default

    End Try

  End Sub

  Private Sub OnKeyDownF4(ByVal sender As Object, ByVal e As KeyEventArgs)
    If e.KeyCode = Keys.F4 Then
      OnTextEntered(sender, e)
    End If
  End Sub

  Private Sub ShowStatusMessage(ByVal sender As Object, ByVal e As EventArgs)
    GetLabelSlot33().Text = StringResources.GetString(-439581703)
  End Sub

  Private Sub ClearStatusMessage(ByVal sender As Object, ByVal e As EventArgs)
    GetLabelSlot33().Text = String.Empty
  End Sub

  Private Sub ResetStatusMessage(ByVal sender As Object, ByVal e As EventArgs)
    GetLabelSlot33().Text = String.Empty
  End Sub

  Private Sub ClearStatusText(ByVal sender As Object, ByVal e As EventArgs)
    GetLabelSlot33().Text = String.Empty
  End Sub

  Private Sub ClearStatusNote(ByVal sender As Object, ByVal e As EventArgs)
    GetLabelSlot33().Text = String.Empty
  End Sub

  Private Sub InitializeWorkbook(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
    If _isLoaded Then
      _isLoaded = False

      Dim workbook As IWorkbook
      Me.Cursor = Cursors.WaitCursor
      Try

        workbook = Factory.GetWorkbook()

      Catch ex As Exception

        MessageBox.Show(StringResources.GetString(-439582672), "Crear Libro")
        Me.Dispose()

      Finally
        Me.Cursor = Cursors.Default

      End Try
      GetTextBoxSlot30().Text = String.Empty
      Me.Cursor = Cursors.Default
    End If

  End Sub

End Class
