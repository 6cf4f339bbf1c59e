' A wizard form that turns one Excel sheet into a stored template. On the forward move from
' FilePage, valida1 checks the inputs and obtenerHojasExcel loads every sheet into dsExcel and
' lists the sheets in SheetList. On the forward move from PreviewPage, pintadatosenDatagrid shows
' the chosen sheet in SourceGrid and builds a five-column mapping grid with one row per source
' column. On the forward move from MappingPage, validaRelacionExcel checks that mapping and fills
' mearrHeaderType. guardaDatosExcelEnTablas then inserts the template and block records, creates
' the tables through one SQL batch, saves the mapping into ConfiguracionImportacion and records
' the hidden fields. The steps share dsExcel, rpCol, mearrHeaderType and ConfiguracionImportacion,
' so they must run in this order.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms

Public NotInheritable Class ExcelImportForm3

#Region "Variables Generales"
    ''' <summary>
    ''' Holds one DataTable per loaded sheet. obtenerHojasExcel replaces it, and
    ''' pintadatosenDatagrid indexes it by SheetList's selected index.
    ''' </summary>
    Private dsExcel As DataSet
    Private colKey() As Integer
    ''' <summary>
    ''' Column styles of the mapping grid, at indexes 0 to 4, in the same order as the mapping
    ''' table's columns. The context-menu handlers write through rpCol(current column).TextBox, so
    ''' this array must match the styles that are currently bound.
    ''' </summary>
    Dim rpCol() As DataGridTextBoxColumn
    ''' <summary>
    ''' Lets the spreadsheet engine probe in Form_Activated run only on the first activation.
    ''' </summary>
    Private _PrilazaImportFirstRecord As Boolean = True
    ''' <summary>
    ''' Saved import mapping. When the search flag is set, it prefills the sheet choice and the
    ''' mapping rows. guardarConfiguracion overwrites it and persists it with saveConf.
    ''' </summary>
    Private ConfiguracionImportacion As New CLS_FILE_VIRTUAL_CNF
    ''' <summary>
    ''' Starts as True, but valida1 sets it to False before the sheets load. After FilePage
    ''' validation, the sheet list therefore falls back to index 0, the mapping rows keep their
    ''' defaults and MappingGroup is enabled.
    ''' </summary>
    Private _PrilazaUseConfigimportfromSearch As Boolean = True
    Private mearrHeaders() As String
    Private DatosBrutosExcel As New DataTable
    ''' <summary>
    ''' Filled by validaRelacionExcel from a comma-terminated list, so its last element is an empty
    ''' string. guardaDatosExcelEnTablas skips that element by checking the length.
    ''' </summary>
    Private mearrHeaderType() As String
    ''' <summary>
    ''' Read by validaRelacionExcel and DataGrid2_Enter. While it is 0, validaRelacionExcel selects
    ''' every SourceGrid row, and focusing SourceGrid shows no status message.
    ''' </summary>
    Private _sheetSelected As Integer = 0
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Procedimientos"
    ''' <summary>
    ''' Cycles the type code from the value in MappingGrid's current cell, not from the argument: U
    ''' goes to C, C to D, D to N and N back to U. Any other value yields CST_FIELD_TYPE_DEFAULT.
    ''' The Space key in the type column uses this.
    ''' </summary>
    Private Function getTypeOfDataGridRow(ByVal valor As DataGridCell) As String
        Dim valordato As String = Me.MappingGrid.Item(Me.MappingGrid.CurrentRowIndex, Me.MappingGrid.CurrentCell.ColumnNumber).ToString

        Select Case valordato
            Case CST_FIELD_TYPE_U
                Return CST_FIELD_TYPE_C
            Case CST_FIELD_TYPE_C
                Return CST_FIELD_TYPE_D
            Case CST_FIELD_TYPE_N
                Return CST_FIELD_TYPE_U
            Case CST_FIELD_TYPE_D
                Return CST_FIELD_TYPE_N
            Case Else
                Return CST_FIELD_TYPE_DEFAULT
        End Select
    End Function

    ''' <summary>
    ''' Toggles the include cell of the current row between include and skip. Any other value gives
    ''' an empty string, which the key handler then writes back into the grid.
    ''' </summary>
    Private Function isInc(ByVal valor As DataGridCell) As String
        Dim valordato As String = Me.MappingGrid.Item(Me.MappingGrid.CurrentRowIndex, Me.MappingGrid.CurrentCell.ColumnNumber).ToString
        Select Case valordato
            Case CST_RECORD_INCLUDE
                Return CST_RECORD_SKIP
            Case CST_RECORD_SKIP
                Return CST_RECORD_INCLUDE
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' Toggles the key cell of the current row between CST_TRUE and CST_FALSE. An unrecognised
    ''' value becomes an empty string.
    ''' </summary>
    Private Function isKey(ByVal valor As DataGridCell) As String
        Dim valordato As String = Me.MappingGrid.Item(Me.MappingGrid.CurrentRowIndex, Me.MappingGrid.CurrentCell.ColumnNumber).ToString
        Select Case valordato
            Case CST_TRUE
                Return CST_FALSE
            Case CST_FALSE
                Return CST_TRUE
            Case Else
                Return String.Empty
        End Select
    End Function


    ''' <summary>
    ''' Fills SheetList and replaces the caller's DataSet, which is passed ByRef. On failure it
    ''' rethrows with a prefixed message, and Finally restores the cursor either way.
    ''' </summary>
    Private Sub obtenerHojasExcel(ByRef dsExcel As DataSet, ByVal fileName As String)
        Dim sho As Integer
        Dim countHojas As Integer
        Dim workBook_ As SpreadsheetGear.IWorkbook
        Dim hojasOffice As SpreadsheetGear.ISheets
        Dim indice As Integer
        Dim InByName As Boolean = False
        Me.SheetList.Items.Clear()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The extension is upper-cased before the comparison, so ".xls" also takes the
            ' SpreadsheetGear branch. Any other extension, ".xlsx" included, goes to the
            ' single-table branch.
            If UCase(System.IO.Path.GetExtension(fileName)) = ".XLS" Then

                workBook_ = SpreadsheetGear.Factory.GetWorkbook(fileName)
                hojasOffice = workBook_.Sheets
                ' pintadatosenDatagrid reads dsExcel.Tables at SheetList's index, so the order of
                ' these tables is expected to follow the order in which the sheet names are added
                ' below.
                dsExcel = workBook_.GetDataSet(CType(7, SpreadsheetGear.Data.GetDataFlags))


                countHojas = hojasOffice.Count
                ' ReDim with countHojas gives countHojas + 1 elements.
                ReDim colKey(countHojas)
                For sho = 1 To countHojas
                    ' Sheets is zero-based while the loop runs from 1, hence sho - 1. Names are
                    ' trimmed before they are compared with the saved worksheet name.
                    Dim nombreTab As String = hojasOffice.Item(sho - 1).Name.Trim

                    indice = Me.SheetList.Items.Add(nombreTab)

                    ' If two trimmed names equal the saved name, the later one ends up selected
                    ' because the selection is overwritten in the loop.
                    If _PrilazaUseConfigimportfromSearch AndAlso nombreTab = Me.ConfiguracionImportacion.WorkSheetName Then
                        Me.SheetList.SelectedIndex = indice
                        InByName = True

                    End If
                Next
            Else
                ' Other formats always appear as a single entry under the default sheet name, so a
                ' saved configuration matches only if it stored that default name.
                countHojas = 1
                'Se agrega la hoja
                indice = Me.SheetList.Items.Add(CST_EXCEL_SHEET_DEFAULT_NAME)


                If _PrilazaUseConfigimportfromSearch AndAlso CST_EXCEL_SHEET_DEFAULT_NAME = Me.ConfiguracionImportacion.WorkSheetName Then
                    Me.SheetList.SelectedIndex = indice
                    InByName = True

                End If


                dsExcel = New DataSet
                Dim lcNombrePlantilla As String = System.IO.Path.GetFileNameWithoutExtension(fileName)
                Dim pcDirSource As String = System.IO.Path.GetDirectoryName(fileName)


                ' LoadSheet takes the base name and the folder separately, so the file name is
                ' split here. Its one table becomes Tables(0), which matches SheetList index 0.
                Dim dtExcelEntrada As DataTable = SheetUtilities.LoadSheet(lcNombrePlantilla, pcDirSource)
                dsExcel.Tables.Add(dtExcelEntrada)
            End If
            ' Picks the first sheet unless a saved name was matched above; in that case the
            ' earlier selection stays.
            If countHojas > 0 Then
                If Not _PrilazaUseConfigimportfromSearch Then
                    Me.SheetList.SelectedIndex = 0
                Else
                    If Not InByName Then
                        Me.SheetList.SelectedIndex = 0
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Errors are passed to the caller with the error text.
            Throw New Exception("Error::xEBC14001201pobtenadatosdeexcel " & ex.Message)
        Finally
            ' Finally resets the cursor even when the Catch rethrows.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Binds the selected sheet to SourceGrid and builds a new mapping table with grid styles each
    ''' time it runs, so edits made earlier in the mapping grid are lost. On success it returns
    ''' True. Failures are rethrown as a wrapped exception.
    ''' </summary>
    Private Function pintadatosenDatagrid(ByRef dsExcel As DataSet) As Boolean
        Dim sCol, indCols As Integer
        Dim dtImportSourceData As New DataTable
        Dim tlImp As New DataTable

        Dim lx As Integer

        Try

            ' With no sheet selected, the index is -1 and the table lookup below throws, which
            ' reaches the caller as the wrapped exception.
            lx = Me.SheetList.SelectedIndex
            Me.Cursor = Cursors.WaitCursor

            dtImportSourceData = dsExcel.Tables(lx)

            ' For .XLS sources, the columns are renamed to letters from their one-based position
            ' (1, 2, 3 through ColumnLetters). The rename acts on the DataTable held in dsExcel,
            ' so later runs see the letters already in place.
            If UCase(System.IO.Path.GetExtension(Me.NameEdit.Text.Trim)) = ".XLS" Then

                indCols = dtImportSourceData.Columns.Count
                For sCol = 1 To indCols
                    dtImportSourceData.Columns(sCol - 1).ColumnName = SheetUtilities.ColumnLetters(sCol)
                Next

            End If

            Me.SourceGrid.DataSource = dtImportSourceData.DefaultView

            Dim dc As DataColumn

            'Se establecen las columnas que podrán ser utilizadas durante la 
            'importación
            '1.- Existe el nombre de Hoja de Excel con Columnas
            '2.- Existe el tipo de columna de Excel (Numeric,Date,Character)
            '3.- Existe la opción: Critería de Inclusión(Incluir,Omitir)
            '4.- Existe correspondencia de campo
            '5.- Indica si el campo origen será utilizado como llave (bandera necesaria para identificar
            'DETALLE Y ENCABEZADOS)


            '---------------------------Origen Columna
            dc = New DataColumn("certx")
            dc.DataType = System.Type.GetType("System.String")
            dc.ReadOnly = True
            ' Column order is load-bearing: other methods read MappingGrid cells by position, with
            ' 0 as the original name, 1 as include, 2 as the target name, 3 as the type and 4 as
            ' the key.
            tlImp.Columns.Add(dc)


            '---------------------------Incluir Columa
            dc = New DataColumn(CST_RECORD_INCLUDE)
            dc.DataType = System.Type.GetType("System.String")
            dc.ReadOnly = False
            tlImp.Columns.Add(dc)

            '---------------------------CAMPO ORIGEN
            dc = New DataColumn("origen")
            dc.DataType = System.Type.GetType("System.String")
            dc.ReadOnly = False
            tlImp.Columns.Add(dc)
            '---------------------------CAMPO DESTINO
            dc = New DataColumn("destino")
            dc.DataType = System.Type.GetType("System.String")
            dc.ReadOnly = False
            tlImp.Columns.Add(dc)
            '---------------------------CAMPO LLAVE
            dc = New DataColumn("llave")
            dc.DataType = System.Type.GetType("System.String")
            dc.ReadOnly = False
            tlImp.Columns.Add(dc)
            ' The table name must equal the table style's MappingName set below, or the DataGrid
            ' ignores the custom column styles.
            tlImp.TableName = "temporal1"

            Dim prueba As Integer = dtImportSourceData.Columns.Count

            ' Adds one mapping row per source column. The row defaults to included, not a key,
            ' type U, with the target name equal to the source name. Three source columns A, B and
            ' C give three rows with origen values A, B and C.
            For sCol = 1 To prueba
                Dim drow As DataRow

                drow = tlImp.NewRow
                drow("certx") = dtImportSourceData.Columns(sCol - 1).ColumnName.Trim
                drow("origen") = dtImportSourceData.Columns(sCol - 1).ColumnName.Trim
                drow("destino") = CST_FIELD_TYPE_U
                drow(CST_RECORD_INCLUDE) = CST_RECORD_INCLUDE
                drow("llave") = CST_FALSE
                tlImp.Rows.Add(drow)
            Next


            'Se ubican las columnas encontradas en el 
            If _PrilazaUseConfigimportfromSearch Then
                ' Saved settings overlay the rows by position. Entries past the sheet's column
                ' count are ignored, so five saved entries against three columns change only rows
                ' 0 to 2. An include value other than CST_YES becomes skip. An unknown saved type
                ' leaves the default U.
                Dim lxTot As Integer
                lxTot = Me.ConfiguracionImportacion.IncludeColumn.Length
                For i As Integer = 1 To lxTot
                    'Se valida que la columnas que cuentan con configuración sean 
                    'Menores o iguales que las columnas actuales en excel
                    If i <= dtImportSourceData.Columns.Count Then


                        Dim ldRow As DataRow = tlImp.Rows(i - 1)
                        If ConfiguracionImportacion.IncludeColumn(i - 1) = CST_YES Then
                            ldRow(CST_RECORD_INCLUDE) = CST_RECORD_INCLUDE
                        Else
                            ldRow(CST_RECORD_INCLUDE) = CST_RECORD_SKIP
                        End If

                        ldRow("origen") = ConfiguracionImportacion.ColumnName(i - 1)
                        Select Case ConfiguracionImportacion.ColumnType(i - 1)
                            Case CST_CONF_TYPE_N
                                ldRow("destino") = CST_FIELD_TYPE_N
                            Case CST_CONF_TYPE_U
                                ldRow("destino") = CST_FIELD_TYPE_U
                            Case CST_CONF_TYPE_C
                                ldRow("destino") = CST_FIELD_TYPE_C
                            Case CST_CONF_TYPE_D
                                ldRow("destino") = CST_FIELD_TYPE_D
                        End Select

                    End If
                Next
            End If
            ' Fixing the row set keeps the row count equal to the source column count, which the
            ' later loops over MappingGrid rely on.
            tlImp.DefaultView.AllowNew = False
            tlImp.DefaultView.AllowDelete = False
            Me.MappingGrid.AllowSorting = False
            Dim table1 As New DataGridTableStyle
            table1.GridColumnStyles.Clear()

            With table1
                .MappingName = tlImp.TableName.Trim
                .AllowSorting = False
            End With
            Me.MappingGrid.TableStyles.Clear()
            Me.MappingGrid.TableStyles.Add(table1)


            ' MappingGroup is enabled only when no saved configuration drives the mapping.
            If _PrilazaUseConfigimportfromSearch Then
                Me.MappingGroup.Enabled = False
            Else
                Me.MappingGroup.Enabled = True
            End If

            table1.GridColumnStyles.Clear()
            ' ReDim with the column count of 5 gives six slots, and only indexes 0 to 4 are filled
            ' below.
            ReDim rpCol(tlImp.Columns.Count)

            ' Columns 0, 1, 3 and 4 are read-only, so their values change only through the key
            ' handlers and the context menus. Only column 2, the target name, accepts typing, with
            ' up to 50 characters.
            For indCols = 0 To tlImp.Columns.Count - 1



                If indCols = 0 Then
                    rpCol(indCols) = New DataGridTextBoxColumn
                    rpCol(indCols).HeaderText = tlImp.Columns(indCols).ColumnName
                    rpCol(indCols).MappingName = tlImp.Columns(indCols).ColumnName
                    rpCol(indCols).NullText = String.Empty
                    rpCol(indCols).ReadOnly = True
                    rpCol(indCols).Width = 70
                    rpCol(indCols).TextBox.MaxLength = 4
                    table1.GridColumnStyles.Add(rpCol(indCols))

                End If

                If indCols = 1 Then
                    rpCol(indCols) = New DataGridTextBoxColumn
                    rpCol(indCols).HeaderText = tlImp.Columns(indCols).ColumnName
                    rpCol(indCols).MappingName = tlImp.Columns(indCols).ColumnName
                    rpCol(indCols).NullText = String.Empty
                    rpCol(indCols).ReadOnly = True
                    rpCol(indCols).Width = 100
                    rpCol(indCols).TextBox.MaxLength = 20
                    rpCol(indCols).TextBox.ContextMenu = Me.ColumnContextMenu
                    table1.GridColumnStyles.Add(rpCol(indCols))
                    ' Handlers attach to the text boxes of the newly created styles, so a rebuild
                    ' does not stack handlers on the old boxes.
                    AddHandler rpCol(indCols).TextBox.KeyDown, AddressOf DataGrid4_Keydown_Incluir
                    AddHandler rpCol(indCols).TextBox.Leave, AddressOf DataGrid4_Leave

                End If
                If indCols = 2 Then
                    rpCol(indCols) = New DataGridTextBoxColumn
                    rpCol(indCols).HeaderText = tlImp.Columns(indCols).ColumnName
                    rpCol(indCols).MappingName = tlImp.Columns(indCols).ColumnName
                    rpCol(indCols).NullText = String.Empty
                    rpCol(indCols).Width = 200
                    rpCol(indCols).TextBox.MaxLength = 50
                    table1.GridColumnStyles.Add(rpCol(indCols))

                End If
                If indCols = 3 Then
                    rpCol(indCols) = New DataGridTextBoxColumn
                    rpCol(indCols).HeaderText = tlImp.Columns(indCols).ColumnName
                    rpCol(indCols).MappingName = tlImp.Columns(indCols).ColumnName
                    rpCol(indCols).NullText = String.Empty
                    rpCol(indCols).ReadOnly = True
                    rpCol(indCols).Width = 100
                    rpCol(indCols).TextBox.MaxLength = 20
                    rpCol(indCols).TextBox.ContextMenu = Me.CellContextMenu
                    table1.GridColumnStyles.Add(rpCol(indCols))
                    AddHandler rpCol(indCols).TextBox.KeyDown, AddressOf DataGrid4_Keydown_DataType
                    AddHandler rpCol(indCols).TextBox.Leave, AddressOf DataGrid4_Leave

                End If
                If indCols = 4 Then
                    rpCol(indCols) = New DataGridTextBoxColumn
                    rpCol(indCols).HeaderText = tlImp.Columns(indCols).ColumnName
                    rpCol(indCols).MappingName = tlImp.Columns(indCols).ColumnName
                    rpCol(indCols).NullText = String.Empty
                    rpCol(indCols).ReadOnly = True
                    rpCol(indCols).Width = 80
                    rpCol(indCols).TextBox.MaxLength = 5
                    rpCol(indCols).TextBox.ContextMenu = Me.CellContextMenu
                    table1.GridColumnStyles.Add(rpCol(indCols))
                    AddHandler rpCol(indCols).TextBox.KeyDown, AddressOf DataGrid4_Keydown_Llave
                    AddHandler rpCol(indCols).TextBox.Leave, AddressOf DataGrid4_Leave
                End If

            Next

            ' The view is bound after the styles, so the grid opens with the custom columns
            ' already in place.
            Me.MappingGrid.DataSource = tlImp.DefaultView
            Me.Cursor = Cursors.Default

            pintadatosenDatagrid = True

        Catch ex As Exception

            Throw New Exception("Error::xEBC14001201pobtenadatosdeexcel " & ex.Message)

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function
    ''' <summary>
    ''' Inserts the template, then the block that references it, then creates the block's tables and
    ''' saves the configuration, then records the hidden fields. It returns
    ''' guardadatosExcelTablasENC's result, which is 0, or -1 when a step fails. IdPlantilla
    ''' receives the template id once the first insert succeeds and keeps it even if later steps
    ''' fail.
    ''' </summary>
    Private Function guardaDatosExcelEnTablas(ByRef IdPlantilla As Integer) As Integer
        Dim tot_col_adic, numRegistrosDET As Integer
        Dim bookTemplate As New CLS_PLANTILLA
        Dim detailtempl As New CLS_BLOQUE

        Dim campos As String = String.Empty
        Dim iRespIni, IDBloq, iRespEnc As Integer
        Dim indiceExcel() As Integer = Nothing
        Dim Tipos() As String = Nothing
        Dim CopyName As String = String.Empty
        Try

            'Inserta la plantilla Si hay un error en el proceso entonces inicializa la variable
            Me.Cursor = Cursors.WaitCursor
            IdPlantilla = 0
            With bookTemplate
                .DESC_DOC = Me.FilePathEdit.Text.Trim
                .CommonTemplate = 1
                iRespIni = .insert()
                ' A non-positive id counts as failure. GoTo jumps to the label inside the Try, so
                ' Finally still resets the cursor, and the result is -1.
                If iRespIni <= 0 Then
                    MessageBox.Show(CST_MSG_TEMPLATE_INSERT_ERROR, CST_MSG_TEMPLATE_INSERT_TITLE_ERROR)
                    guardaDatosExcelEnTablas = -1
                    GoTo salir
                End If

                IdPlantilla = iRespIni
            End With

            With detailtempl
                .DES_BLOQ = Me.FilePathEdit.Text.Trim
                .CVE_DOC = iRespIni
                .BOOKVIRTUAL = 1
                Dim iRespInid As Integer = .insert()

                If iRespInid <= 0 Then
                    MessageBox.Show(CST_MSG_DETAIL_INSER_ERROR, CST_MSG_DETAIL_INSER_TITLE_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    guardaDatosExcelEnTablas = -1
                    GoTo salir
                End If
                IDBloq = iRespInid
                ' CVE_BLOQ must be set before the next call, because guardadatosExcelTablasENC
                ' builds the table names from it.
                detailtempl.CVE_BLOQ = iRespInid


                iRespEnc = 0
                ' Of the ByRef outputs, only indiceExcel is used afterwards, as the ColumnCode
                ' passed to guardarConfiguracion.
                iRespEnc = guardadatosExcelTablasENC(detailtempl, iRespIni, tot_col_adic, numRegistrosDET, indiceExcel, CopyName, Tipos)
                ' Runs before iRespEnc is checked, so the configuration is saved whatever the
                ' table creation returned.
                guardarConfiguracion(IDBloq, iRespIni, indiceExcel)

                If iRespEnc = 0 Then
                    campos = String.Empty
                    ' Builds one INSERT per non-empty key-flagged name, in a single batch string,
                    ' with single quotes doubled. With pcHidden set to "A,B,", the split gives A,
                    ' B and an empty string, so two INSERTs are built.
                    For Each i As String In mearrHeaderType

                        If i.Trim.Length > 0 Then
                            campos = campos & "INSERT INTO minetra_hidden_fields  (CVE_BLOQ, DESCRIPTION, TABLE_NAME, DOC_NAME, WORKSHEET)  VALUES (" & CStr(IDBloq) & ",'" & i.Replace("'", "''") & "', 'ENC" & CStr(IDBloq) & "', '" & Me.NameEdit.Text.Trim.Replace("'", "''") & "', '" & Me.SheetList.Items(Me.SheetList.SelectedIndex).ToString.Replace("'", "''") & "');"
                        End If
                    Next

                    Try
                        ' A negative count from ExecuteNonQuery counts as failure and ends the
                        ' method with -1.
                        If SqlHelper.ExecuteNonQuery(campos, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) < 0 Then
                            MessageBox.Show(MsgDestinoCamposOcultosNoInsertados, CST_MSG_HIDDEN_FIELDS_TITLE_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Default
                            guardaDatosExcelEnTablas = -1
                            Exit Function

                        End If
                    Catch ex As Exception
                        ' If the batch throws, the user decides. Yes continues to the success
                        ' message and the 0 result, while No returns -1.
                        If MessageBox.Show(MsgDestinoCamposOcultosNoInsertados2 & ex.Message, CST_MSG_HIDDEN_FIELDS_TITLE_ERROR, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = System.Windows.Forms.DialogResult.No Then
                            Me.Cursor = Cursors.Default
                            guardaDatosExcelEnTablas = -1
                            Exit Function
                        End If
                    End Try


                    MessageBox.Show(CST_MSG_TEMPLATE_DETAIL_INSERTED & Me.FilePathEdit.Text.Trim & " Se insertó correctamente con el No: " & CStr(IDBloq), CST_MSG_DETAIL_INSER_TITLE_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End With

            ' Reached only when both inserts succeeded, giving 0 or -1 from the table step.
            guardaDatosExcelEnTablas = iRespEnc

salir:
        Catch ex As Exception
            ' Any other exception in this method ends in a message and -1.
            MessageBox.Show(CST_MSG_Import_GETFROM_DATAGIRD & ex.Message)
            guardaDatosExcelEnTablas = -1
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Checks the mapping before anything is saved. It walks the rows marked include and normalises
    ''' each target name in place. It rejects empty or reserved names by throwing, requires at least
    ''' one included row and at least one key row, and refuses case-insensitive duplicates by
    ''' returning False. It fills mearrHeaderType, which guardaDatosExcelEnTablas reads afterwards.
    ''' </summary>
    Private Function validaRelacionExcel() As Boolean
        Dim l_Total As Integer = 0
        Dim pcColumnasExcel As String = String.Empty
        Dim pcHidden As String = String.Empty
        Dim pcFilas As String = String.Empty
        Dim lnNumColumnas As Integer = 0



        Dim lnReg As Integer
        Try
            Me.Cursor = Cursors.WaitCursor

            ' DataSource is the mapping table's DefaultView, so Count is the number of mapping
            ' rows; it is resolved late-bound.
            Dim lnRegTotales As Integer = Me.MappingGrid.DataSource.Count
            For lnReg = 1 To lnRegTotales
                'Si es origen y el destino = columna excel entonces se envia...
                If CStr(Me.MappingGrid.Item(lnReg - 1, 1)) = CST_RECORD_INCLUDE Then
                    l_Total += 1

                    Dim cmpdestino As String = Me.MappingGrid.Item(lnReg - 1, 2).ToString.Trim
                    ' Spaces become underscores, and the result is written back into the grid, so
                    ' "Fecha Alta" is stored and saved as "Fecha_Alta".
                    cmpdestino = cmpdestino.Replace(" "c, "_"c)
                    Me.MappingGrid.Item(lnReg - 1, 2) = cmpdestino


                    If cmpdestino.Trim.Length = 0 Then
                        ' Moving the current row to the offending mapping row before throwing puts
                        ' the user on the name to fix.
                        Me.MappingGrid.CurrentRowIndex = lnReg - 1
                        Throw New Exception("Favor de proporcionar nombre de columna")
                    Else
                        If isReservedName(cmpdestino.Trim) Then
                            Me.MappingGrid.CurrentRowIndex = lnReg - 1
                            Throw New Exception("El nombre de columna " & cmpdestino.Trim & " está reservado, favor de capturar otro nombre")
                        End If
                    End If

                    ' Names and their mapping row indexes are kept in step as two comma-terminated
                    ' lists, so the same position in both refers to the same row.
                    pcColumnasExcel &= cmpdestino.Trim & ","
                    pcFilas &= CStr(lnReg - 1) & ","
                    ' Only included rows whose key cell equals CST_TRUE count towards the key
                    ' requirement checked below.
                    If Me.MappingGrid.Item(lnReg - 1, 4).ToString.Trim = CST_TRUE Then

                        lnNumColumnas += 1
                        pcHidden &= cmpdestino.Trim & ","
                    End If

                End If

            Next

            If l_Total < 1 Then
                Throw New Exception("Favor de seleccionar el campo Incluir en la columna origen")
            End If
            If lnNumColumnas < 1 Then
                Throw New Exception("Favor de identificar las columnas en la opción de Incluir por lo menos un renglón debe de tener la leyenda 'Incluir'")
            End If

            'Validación de datos
            Dim pcArrColumnas() As String = pcColumnasExcel.Split(","c)
            Me.mearrHeaderType = pcHidden.Split(","c)

            ' The split leaves a trailing empty element, so n names give n + 1 elements, and the
            ' loops compare every pair of the n names once. With "A,B,a,", element 0 is compared
            ' with 1 and then with 2, where A equals a, so mapping row 0 is focused.
            For lnReg = 1 To pcArrColumnas.Length - 1
                For ctrl As Integer = lnReg + 1 To pcArrColumnas.Length - 1
                    If pcArrColumnas(lnReg - 1).ToUpper = pcArrColumnas(ctrl - 1).ToUpper Then
                        ' pcFilas turns the name's position back into its mapping grid row.
                        Me.MappingGrid.CurrentRowIndex = CInt(pcFilas.Split(","c)(lnReg - 1))
                        MessageBox.Show("El nombre de columna " & pcArrColumnas(lnReg - 1) & " está duplicado, favor de capturar otro nombre", CST_MSG_TEMPLATE_INSERT_TITLE_ERROR)
                        Return False
                    End If
                Next
            Next

            Dim lbBandera As Boolean = False
            Dim lnNumero As Integer = Me.SourceGrid.DataSource.Count
            'Validamos si existe un registro marcado
            For i As Integer = 1 To lnNumero
                If Me.SourceGrid.IsSelected(i - 1) Then
                    lbBandera = True
                    Exit For
                End If
            Next


            ' When no source row is selected, or _sheetSelected is 0, every SourceGrid row is
            ' selected.
            If Not lbBandera Or _sheetSelected = 0 Then
                Dim lnNumeroAct As Integer = Me.SourceGrid.DataSource.Count
                For i As Integer = 1 To lnNumeroAct
                    Me.SourceGrid.Select(i - 1)
                Next

            End If


            Return True

        Catch ex As Exception

            Throw ex
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Function

    ''' <summary>
    ''' Copies every mapping row, not just the included ones, into five parallel arrays, together
    ''' with the book and sheet details, and then calls saveConf. Errors are only shown, not
    ''' rethrown, so the caller carries on either way.
    ''' </summary>
    Private Sub guardarConfiguracion(ByVal pnBookIdx As Integer, ByVal pnTemplateIdx As Integer, ByVal ArraycolumnCatalogIdx() As Integer)
        Dim catalogo4Import() As String
        Dim catalogo4ImportInclude() As String
        Dim catalogo4ImportType() As String
        Dim catalogo4ImportKey() As String
        Dim catalogo4ImportOriginal() As String
        Dim lnReg As Integer

        Try
            ' ReDim with count - 1 gives exactly one slot per mapping row.
            ReDim catalogo4ImportInclude(CInt(Me.MappingGrid.DataSource.count - 1))
            ReDim catalogo4Import(CInt(Me.MappingGrid.DataSource.count - 1))
            ReDim catalogo4ImportType(CInt(Me.MappingGrid.DataSource.count - 1))
            ReDim catalogo4ImportOriginal(CInt(Me.MappingGrid.DataSource.count - 1))
            ReDim catalogo4ImportKey(CInt(Me.MappingGrid.DataSource.count - 1))

            Me.ConfiguracionImportacion.BookName = Me.FilePathEdit.Text.Trim
            Me.ConfiguracionImportacion.bookCode = pnBookIdx
            Me.ConfiguracionImportacion.templateCode = pnTemplateIdx
            Me.ConfiguracionImportacion.lastFileImported = Me.NameEdit.Text.Trim
            Me.ConfiguracionImportacion.lastImportDate = Now
            Me.ConfiguracionImportacion.WorkSheetName = Me.SheetList.Items(Me.SheetList.SelectedIndex).ToString
            ' ColumnCode holds mapping row indexes for the included rows only, while the arrays
            ' built below have one entry for every row.
            Me.ConfiguracionImportacion.ColumnCode = ArraycolumnCatalogIdx

            'Se debe de agregar un nuevo elemento por cada uno de los que se comiencen a agregar

            Dim lnRegs As Integer = Me.MappingGrid.DataSource.count

            For lnReg = 1 To lnRegs



                If Me.MappingGrid.Item(lnReg - 1, 1).ToString = CST_RECORD_INCLUDE Then
                    ' Stored as CST_YES or CST_NO because pintadatosenDatagrid reads include back
                    ' by comparing with CST_YES.
                    catalogo4ImportInclude(lnReg - 1) = CST_YES
                Else
                    catalogo4ImportInclude(lnReg - 1) = CST_NO
                End If

                catalogo4Import(lnReg - 1) = Me.MappingGrid.Item(lnReg - 1, 2).ToString.Trim

                Dim destino As String = Me.MappingGrid.Item(lnReg - 1, 3).ToString
                ' Anything other than C, N or U, including D and a blank cell, is stored as
                ' CST_CONF_TYPE_D.
                Select Case destino
                    Case CST_FIELD_TYPE_C
                        catalogo4ImportType(lnReg - 1) = CST_CONF_TYPE_C
                    Case CST_FIELD_TYPE_N
                        catalogo4ImportType(lnReg - 1) = CST_CONF_TYPE_N
                    Case CST_FIELD_TYPE_U
                        catalogo4ImportType(lnReg - 1) = CST_CONF_TYPE_U
                    Case Else
                        catalogo4ImportType(lnReg - 1) = CST_CONF_TYPE_D
                End Select
                catalogo4ImportKey(lnReg - 1) = Me.MappingGrid.Item(lnReg - 1, 4).ToString
                catalogo4ImportOriginal(lnReg - 1) = Me.MappingGrid.Item(lnReg - 1, 0).ToString.Trim
            Next

            Me.ConfiguracionImportacion.ColumnName = catalogo4Import
            Me.ConfiguracionImportacion.ColumnType = catalogo4ImportType
            Me.ConfiguracionImportacion.IncludeColumn = catalogo4ImportInclude
            Me.ConfiguracionImportacion.KeyColumn = catalogo4ImportKey
            Me.ConfiguracionImportacion.OriginalName = catalogo4ImportOriginal

            Me.ConfiguracionImportacion.saveConf()
            Exit Sub

        Catch ex As Exception
            MessageBox.Show("Error::guardarconfiguracion " & ex.Message & " " & ex.StackTrace)
        End Try

    End Sub
    ''' <summary>
    ''' Picks a size from the field count: under 100 gives 2, from 100 to 999 gives 100, and 1000 or
    ''' more gives 500. For example, 99 gives 2, 250 gives 100 and 1000 gives 500. Zero and negative
    ''' counts give 2.
    ''' </summary>
    Private Function maximoSubstring(ByVal nroCampos As Integer) As Integer
        If nroCampos < 100 Then
            Return 2
        ElseIf nroCampos < 1000 Then
            Return 100
        Else
            Return 500

        End If
    End Function
    ''' <summary>
    ''' Validates the first page in order: template name, duplicate template, source name, readable
    ''' file and Excel file. Then it loads the sheets. Every failure throws, and the page handler
    ''' turns that into a message and keeps the wizard on the page.
    ''' </summary>
    Private Sub valida1()
        Dim l_CHAR As Long
        Try
            'Validación de datos
            If Me.FilePathEdit.Text.Trim.Length = 0 Then
                Throw New Exception("Favor de proporcionar el nombre de la plantilla de Excel")
            End If

            Dim lo_book As New CLS_BLOQUE

            ' The name is rejected only when the book check passes and a template with that name
            ' also returns a positive id.
            If New CLS_Book().ChkifBookExists(Me.FilePathEdit.Text.Trim) Then
                If lo_book.GetPlantillabyNombre(Me.FilePathEdit.Text.Trim) > 0 Then
                    Throw New Exception("Este documento ya existe como plantilla, favor de proporcionar un archivo o renombrar esta plantilla")
                End If
            End If

            If Me.NameEdit.Text.Trim.Length = 0 Then
                Throw New Exception("Se necesita proporcionar el archivo fuente")
            End If
            ' When TryGetFileLength fails, the method moves focus to the file box and throws.
            If Not SheetUtilities.TryGetFileLength(Me.NameEdit, l_CHAR) Then
                Me.NameEdit.Focus()
                Throw New Exception("El archivo seleccionado no existe o no es un archivo válido")
            End If
            If Not SheetUtilities.IsExcelFile(Me.NameEdit.Text.Trim) Then
                Throw New Exception("El archivo seleccionado no existe o no es un archivo válido")
            End If
            ' Evaluates to False. From here on the sheet selection and mapping rows come from the
            ' file, not from the saved configuration.
            Me._PrilazaUseConfigimportfromSearch = Not (True)
            ' dsExcel is passed ByRef, so the field itself receives the newly built DataSet.
            obtenerHojasExcel(Me.dsExcel, Me.NameEdit.Text.Trim)

            Me.SheetList.Focus()

            Exit Sub
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' sender is used late-bound, so it must expose CurrentHelp and Text. The xEBC140012 dialog
    ''' opens seeded with the sender's current value. On OK with a selection, the selected Id goes
    ''' to CurrentHelp and its Description to Text. Using disposes the dialog.
    ''' </summary>
    Private Sub xmostrarhelp(ByVal sender As Object)
        Try
            Using frmhlp As New xEBC140012
                With frmhlp

                    ' When the sender has no current value, the dialog keeps its own starting
                    ' value.
                    If sender.CurrentHelp Is Nothing Then

                    Else
                        .CurrentHelp = sender.CurrentHelp
                    End If
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        If Not .SelectedHelp Is Nothing Then
                            sender.CurrentHelp = .SelectedHelp.Id
                            sender.Text = .SelectedHelp.Description
                        End If
                    End If
                End With
            End Using

        Catch ex As Exception
            MessageBox.Show(String.Format("Error al intentar presentar la ayuda: {0}", ex.Message))

        End Try

    End Sub
    ''' <summary>
    ''' Opens the lookup over the common template list. On a chosen row, it shows DESC_DOC and keeps
    ''' ID_CONS_PLANTILLAS in Tag. A null row leaves both unchanged.
    ''' </summary>
    Private Sub buscarPlantilla()
        Dim dr As DataRow

        Dim dt As New DataTable
        Try
            Me.Cursor = Cursors.WaitCursor

            dr = Funciones.ayudaF4x_(CLS_EXCEL_IMPORT_LIST.getAllCommonTemplatesList, Me.ExtraEdit.Text, _
                                  "1", "Nombre de Plantilla", "DESC_DOC", _
                                  String.Empty, String.Empty, String.Empty, _
                                  String.Empty, String.Empty, String.Empty)


            If Not dr Is Nothing Then
                ' Text must be set before Tag, because ExtraEdit_TextChanged clears Tag on every
                ' text change.
                Me.ExtraEdit.Text = dr("DESC_DOC").ToString.Trim
                Me.ExtraEdit.Tag = dr("ID_CONS_PLANTILLAS").ToString.Trim
            End If


            Exit Sub

        Catch ex As Exception

            MessageBox.Show(CST_MESSAGE_SEARCH_TEMPLATE_ERROR & ex.Message, CST_MSG_TEMPLATE_INSERT_TITLE_ERROR)


        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds one SQL batch and runs it in one call. The batch creates the ENC table for this
    ''' block, with one bracketed column per included mapping row typed from its type cell, then the
    ''' DET table, then the ENC and relation inserts. It returns 0, or -1 after showing a message.
    ''' The ByRef outputs describe the included columns.
    ''' </summary>
    Private Function guardadatosExcelTablasENC(ByRef bloque As CLS_BLOQUE, ByVal idHeader As Integer, ByRef tot_col_adic As Integer, ByRef _Recs_det As Integer, ByRef _indices() As Integer, _
            ByRef pcCopyName As String, ByRef pcType() As String) As Integer
        Dim sql As String
        Dim idBloque As Integer
        Dim TipoDato As String = String.Empty
        Dim totColumnas As Integer
        Dim lnReg, lnRegs As Integer
        Try
            idBloque = bloque.CVE_BLOQ
            sql = CST_SQL_CREATE_TABLE_ENC & CStr(idBloque) & CST_SQL_TABLE_FIELDS_OPEN & bloque.sqlCamposENC

            lnRegs = Me.MappingGrid.DataSource.Count
            For lnReg = 1 To lnRegs
                If Me.MappingGrid.Item(lnReg - 1, 1).ToString.Trim = CST_RECORD_INCLUDE Then
                    ' The arrays grow by one per included row, so with rows 0 and 2 included,
                    ' _indices becomes {0, 2} and totColumnas ends at 2.
                    ReDim Preserve _indices(totColumnas)
                    ReDim Preserve pcType(totColumnas)
                    _indices(totColumnas) = lnReg - 1

                    Dim columnName As String = Me.MappingGrid.Item(lnReg - 1, 2).ToString.Trim
                    Dim columnOption As String = Me.MappingGrid.Item(lnReg - 1, 3).ToString.Trim
                    pcType(totColumnas) = columnOption

                    If columnOption = CST_FIELD_TYPE_C Then
                        TipoDato = CST_TYPE_CHAR_SIZE
                    End If
                    If columnOption = CST_FIELD_TYPE_U Then
                        TipoDato = CST_TYPE_DATE_HOUR
                    End If
                    If columnOption = CST_FIELD_TYPE_D Then
                        TipoDato = CST_TYPE_DATE
                    End If
                    If columnOption = CST_FIELD_TYPE_N Then
                        TipoDato = CST_TYPE_NUMBER
                    End If

                    ' Brackets keep each name a single identifier, and a "]" in the name is
                    ' doubled. For example, Total]X becomes [Total]]X].
                    sql = sql & ",[" & columnName.Replace("]", "]]") & "] " & TipoDato & " "
                    ' Each name is added with a leading comma, so two columns give ",A,B".
                    pcCopyName = pcCopyName & "," & columnName
                    totColumnas = totColumnas + 1
                End If
            Next

            sql = sql & CST_TYPE_CONSTRAIN_PRIMARY_KEY

            tot_col_adic = totColumnas
            ' Counts every mapping row, whether included or not.
            _Recs_det = Me.MappingGrid.DataSource.Count

            sql = sql & CST_SQL_CREATE_TABLE_DET & CStr(idBloque) & CST_SQL_TABLE_FIELDS_OPEN & bloque.sqlCamposDET & CST_TYPE_CONSTRAIN_PRIMARY_KEY
            sql = sql & CST_SQL_INSERT_ENC & CStr(idBloque) & CST_SQL_INSERT_ENC_END
            sql = sql & CST_SQL_INSERT_REL & CStr(idBloque) & "," & CStr(idHeader) & CST_SQL_INSERT_REL_SELECT & CStr(idBloque) & CST_SQL_INSERT_REL_WHERE & CStr(idBloque) & CST_COMILLA_SIMPLE_PUNTO_COMA

            ' The affected-row count is not checked; a failed batch reaches the caller only as an
            ' exception, which the Catch turns into -1.
            SqlHelper.ExecuteNonQuery(sql, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            guardadatosExcelTablasENC = 0
        Catch ex As Exception
            MessageBox.Show("Error::guardadatosExcelTablasENC " & ex.Message)
            guardadatosExcelTablasENC = -1
        End Try

    End Function
#End Region

    ''' <summary>
    ''' The open dialog returns an empty string on cancel, which sends focus back to the file box. A
    ''' chosen path is shown first and then checked. A path over 50 characters stays in the box, and
    ''' only a message is shown. A non-Excel path is cleared.
    ''' </summary>
    Private Sub BtnBrowseSoFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseButton.Click
        Dim longitud As Integer
        Dim archivo As String = SheetUtilities.ShowOpenFileDialog(String.Empty, String.Empty)
        longitud = archivo.Length

        If longitud = 0 Then
            Me.NameEdit.Focus()
        Else
            Me.NameEdit.Text = archivo
            Me.NameEdit.Properties.MaxLength = 50

            If Me.NameEdit.Properties.MaxLength >= longitud Then
                If Not SheetUtilities.IsExcelFile(Me.NameEdit.Text.Trim) Then
                    Me.NameEdit.Text = String.Empty
                    MessageBox.Show("El archivo seleccionado no existe o no es un archivo válido")
                End If
            Else
                MessageBox.Show("El nombre de Archivo supera la longitud permitida de documento", CST_MSG_TEMPLATE_INSERT_TITLE_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The form closes at once when no book id above zero is configured.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.FormNameBarStaticItem.Caption = Me.Name
        Me.FilePathEdit.Tag = String.Empty


        If CLS_CONFIGIMPORTEXCEL.getBookId <= 0 Then

            MessageBox.Show(CST_IMPORT_EXCEL_NO_BOOK_INFORMATION, CST_MSG_TEMPLATE_INSERT_TITLE_ERROR)
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Shared by four menu items. The item's caption goes into the current cell and into that
    ''' column's editing text box, so the open editor shows the same value as the cell.
    ''' </summary>
    Private Sub MenuTipo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyMenuItem.Click, FillMenuItem.Click, NewMenuItem.Click, TruncateMenuItem.Click
        Me.MappingGrid.Item(Me.MappingGrid.CurrentRowIndex, Me.MappingGrid.CurrentCell.ColumnNumber) = sender.Text
        Me.rpCol(Me.MappingGrid.CurrentCell.ColumnNumber).TextBox.Text = sender.Text
    End Sub

    Private Sub MenuIncluir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpMenuItem.Click, ExtraMenuItem.Click
        Me.MappingGrid.Item(Me.MappingGrid.CurrentRowIndex, Me.MappingGrid.CurrentCell.ColumnNumber) = sender.Text
        Me.rpCol(Me.MappingGrid.CurrentCell.ColumnNumber).TextBox.Text = sender.Text
    End Sub

    ''' <summary>
    ''' Keys set the type code in the read-only type column: C, F, N and T, with Space cycling
    ''' through getTypeOfDataGridRow. Any other key writes the box's current text back unchanged.
    ''' Writing straight into the grid item commits the value, because the box cannot be typed into.
    ''' </summary>
    Private Sub DataGrid4_Keydown_DataType(ByVal sender As Object, ByVal e As KeyEventArgs)

        If e.KeyCode = Keys.C Then
            sender.Text = CST_FIELD_TYPE_C
        End If

        If e.KeyCode = Keys.F Then
            sender.Text = CST_FIELD_TYPE_D
        End If

        If e.KeyCode = Keys.N Then
            sender.Text = CST_FIELD_TYPE_N
        End If

        If e.KeyCode = Keys.T Then
            sender.Text = CST_FIELD_TYPE_U
        End If

        If e.KeyCode = Keys.Space Then
            sender.Text = MyClass.getTypeOfDataGridRow(Me.MappingGrid.CurrentCell)
        End If

        Dim miDataGrid As DataGrid
        miDataGrid = Me.MappingGrid

        miDataGrid.Item(miDataGrid.CurrentRowIndex, miDataGrid.CurrentCell.ColumnNumber) = sender.Text

    End Sub

    ''' <summary>
    ''' Clears the editing text box when it loses focus; the value already committed to the grid
    ''' stays.
    ''' </summary>
    Private Sub DataGrid4_Leave(ByVal sender As Object, ByVal e As EventArgs)
        sender.Clear()
    End Sub

    Private Sub DataGrid4_Keydown_Incluir(ByVal sender As Object, ByVal e As KeyEventArgs)

        If e.KeyCode = Keys.I Then
            sender.Text = CST_RECORD_INCLUDE
        End If

        If e.KeyCode = Keys.N Then
            sender.Text = CST_RECORD_SKIP
        End If

        If e.KeyCode = Keys.Space Then
            sender.Text = MyClass.isInc(Me.MappingGrid.CurrentCell)
        End If


        Dim miDataGrid As DataGrid
        miDataGrid = Me.MappingGrid

        miDataGrid.Item(miDataGrid.CurrentRowIndex, miDataGrid.CurrentCell.ColumnNumber) = sender.Text


    End Sub
    ''' <summary>
    ''' S sets CST_TRUE, N sets CST_FALSE and Space toggles through isKey. The result is committed
    ''' straight into the current cell.
    ''' </summary>
    Private Sub DataGrid4_Keydown_Llave(ByVal sender As Object, ByVal e As KeyEventArgs)

        If e.KeyCode = Keys.S Then
            sender.Text = CST_TRUE
        End If

        If e.KeyCode = Keys.N Then
            sender.Text = CST_FALSE
        End If

        If e.KeyCode = Keys.Space Then
            sender.Text = MyClass.isKey(Me.MappingGrid.CurrentCell)
        End If

        Dim miDataGrid As DataGrid
        miDataGrid = Me.MappingGrid

        miDataGrid.Item(miDataGrid.CurrentRowIndex, miDataGrid.CurrentCell.ColumnNumber) = sender.Text


    End Sub

    Private Sub DataGrid4_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles MappingGrid.GotFocus
        MyBase.SetProgramMessage("Presione f4 para desplegar tipos de columnas. S=Llave; N=No Llave")
    End Sub

    ''' <summary>
    ''' The status hint depends on _sheetSelected; when it is 0 the status text is cleared.
    ''' </summary>
    Private Sub DataGrid2_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles SourceGrid.GotFocus
        If Me._sheetSelected = 1 Then
            MyBase.SetProgramMessage(UNIQUE_KEY_INDEX)
        Else
            MyBase.SetProgramMessage(String.Empty)
        End If
    End Sub

    Private Sub DataGrid4_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MappingGrid.LostFocus
        MyBase.SetProgramMessage(String.Empty)
    End Sub

    Private Sub DataGrid2_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles SourceGrid.LostFocus
        MyBase.SetProgramMessage(String.Empty)
    End Sub

    ''' <summary>
    ''' F4 in the file box opens the same browse dialog as the button.
    ''' </summary>
    Private Sub NameEdit_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles NameEdit.KeyUp
        If e.KeyCode = Keys.F4 Then
            BtnBrowseSoFile_Click(sender, e)
        End If
    End Sub

    Private Sub btnSoFileEnter(ByVal sender As Object, ByVal e As EventArgs) Handles NameEdit.GotFocus
        MyBase.SetProgramMessage("Ingrese el archivo de origen de Excel")
    End Sub

    Private Sub btnSoFileLeave(ByVal sender As Object, ByVal e As EventArgs) Handles NameEdit.LostFocus
        MyBase.SetProgramMessage(String.Empty)
    End Sub

    Private Sub BtnBrowseSoFile_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles BrowseButton.GotFocus
        MyBase.SetProgramMessage(String.Empty)
    End Sub

    Private Sub btnSearchFile_LostFocus1(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.SetProgramMessage(String.Empty)
    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus, so the flag restricts this to the first
    ''' time. Creating an empty workbook checks that the spreadsheet engine loads; if it fails, the
    ''' form is disposed after a message.
    ''' </summary>
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If Me._PrilazaImportFirstRecord Then
            Me._PrilazaImportFirstRecord = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SpreadsheetGear.Factory.GetWorkbook()
            Catch ex As Exception
                MessageBox.Show(CST_MSG_SPREADSHEET_ENGINE_ERROR, CST_MSG_TEMPLATE_INSERT_TITLE_ERROR)
                Me.Dispose()
            Finally
                Me.Cursor = Cursors.Default
            End Try
            Me.NameEdit.Text = String.Empty
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape disposes the form directly, without any prompt.
            Me.Dispose()
        End If
    End Sub

    Private Sub SheetList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SheetList.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' A double-click rebuilds both grids for the newly chosen sheet, which replaces the current
    ''' mapping.
    ''' </summary>
    Private Sub SheetList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles SheetList.DoubleClick
        If pintadatosenDatagrid(Me.dsExcel) Then
            Me.MappingGrid.Focus()
        End If
    End Sub

    Private Sub NameEdit_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles NameEdit.DoubleClick
        BtnBrowseSoFile_Click(sender, e)
    End Sub

    Private Sub Label16_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles FilePathEdit.GotFocus
        MyBase.SetProgramMessage("Ingrese el nombre con el que se identificará posteriormente el documento Excel a Importar")
    End Sub

    Private Sub Label16_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles FilePathEdit.LostFocus
        MyBase.SetProgramMessage(String.Empty)
    End Sub

    ''' <summary>
    ''' With no file name, the user gets a message and focus returns to the box. If the file length
    ''' cannot be read, nothing is shown here. A name that passes IsExcelFile is opened with
    ''' LaunchFile after a notice.
    ''' </summary>
    Private Sub btnSearchFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckButton.Click

        If Me.NameEdit.Text.Trim.Length = 0 Then
            MessageBox.Show(CST_MSG_BLANK_SOFILE)
            Me.NameEdit.Focus()
        Else
            Dim lnDocNumber As Long
            If SheetUtilities.TryGetFileLength(Me.NameEdit, lnDocNumber) Then
                If Not SheetUtilities.IsExcelFile(Me.NameEdit.Text.Trim) Then
                    MessageBox.Show("El nombre de archivo contiene caracteres extraños o caracteres especiales que pudieran causar un error")
                Else
                    MessageBox.Show(CST_MSG_OPEN_SOURCE_FILE, CST_MSG_TEMPLATE_INSERT_TITLE_ERROR)
                    SheetUtilities.LaunchFile(Me.NameEdit.Text.Trim)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' The check button is usable only while a file name is entered.
    ''' </summary>
    Private Sub NameEdit_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NameEdit.TextChanged
        If Me.NameEdit.Text.Trim.Length = 0 Then
            Me.CheckButton.Enabled = False
        Else
            Me.CheckButton.Enabled = True
        End If
    End Sub

    Private Sub RowEdit_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles RowOneEdit.GotFocus, RowTwoEdit.GotFocus, RowThreeEdit.GotFocus, RowFourEdit.GotFocus, RowFiveEdit.GotFocus
        MyBase.SetProgramMessage(CST_MESSAGE_HELP_F4)
    End Sub

    Private Sub RowEdit_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles RowOneEdit.LostFocus, RowTwoEdit.LostFocus, RowThreeEdit.LostFocus, RowFourEdit.LostFocus, RowFiveEdit.LostFocus
        MyBase.SetProgramMessage(String.Empty)
    End Sub

    Private Sub RowEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles RowOneEdit.KeyDown, RowTwoEdit.KeyDown, RowThreeEdit.KeyDown, RowFourEdit.KeyDown, RowFiveEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            xmostrarhelp(sender)
        End If
    End Sub

    Private Sub RowEdit_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles RowOneEdit.DoubleClick, RowTwoEdit.DoubleClick, RowThreeEdit.DoubleClick, RowFourEdit.DoubleClick, RowFiveEdit.DoubleClick
        xmostrarhelp(sender)
    End Sub

    ''' <summary>
    ''' Blocks printable characters, so these boxes get their values only through xmostrarhelp;
    ''' control keys still pass.
    ''' </summary>
    Private Sub RowEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RowOneEdit.KeyPress, RowTwoEdit.KeyPress, RowThreeEdit.KeyPress, RowFourEdit.KeyPress, RowFiveEdit.KeyPress
        If Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Any text change drops the stored id, so Tag only holds an id that came with the last lookup.
    ''' </summary>
    Private Sub ExtraEdit_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ExtraEdit.TextChanged
        sender.Tag = String.Empty
    End Sub

    Private Sub ExtraEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ExtraEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            buscarPlantilla()
        End If
    End Sub

    Private Sub ExtraEdit_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ExtraEdit.DoubleClick
        buscarPlantilla()
    End Sub

    ''' <summary>
    ''' Blocks printable characters and Backspace, so the box changes only through buscarPlantilla.
    ''' </summary>
    Private Sub ExtraEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ExtraEdit.KeyPress
        If Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        ElseIf e.KeyChar = ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    Private Sub ExtraEdit_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ExtraEdit.GotFocus
        MyBase.SetProgramMessage(CST_MESSAGE_SEARCH_TEMPLATE)
    End Sub

    Private Sub ExtraEdit_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ExtraEdit.LostFocus
        MyBase.SetProgramMessage(String.Empty)
    End Sub

    ''' <summary>
    ''' Validates only on the forward move. A thrown message sets e.Valid to False, which keeps the
    ''' wizard on FilePage.
    ''' </summary>
    Private Sub WizardPage1_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles FilePage.PageValidating
        Try
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                Me.Cursor = Cursors.Default

                MyClass.valida1()

            End If
        Catch ex As Exception
            e.Valid = False
            MessageBox.Show(ex.Message, CST_MINETRA_WARNING_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Building the mapping happens on the forward move. A failure shows the message and keeps the
    ''' wizard on PreviewPage.
    ''' </summary>
    Private Sub WizardPage3_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles PreviewPage.PageValidating
        Try
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                If pintadatosenDatagrid(Me.dsExcel) Then
                    Me.MappingGrid.Focus()
                End If
            End If
        Catch ex As Exception
            e.Valid = False
            MessageBox.Show(ex.Message, CST_MINETRA_WARNING_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' On the forward move, it validates the mapping and saves it. A non-negative result opens
    ''' xEBC100013 modally with the template id and esVirtual set, then disposes both forms. Only
    ''' exceptions set e.Valid to False; a False or -1 result has already shown its own message.
    ''' </summary>
    Private Sub WizardPage5_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles MappingPage.PageValidating
        Dim int As Integer
        Try
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                If MyClass.validaRelacionExcel() Then
                    If guardaDatosExcelEnTablas(int) >= 0 Then
                        Dim xEBC100013 As New xEBC100013(int) With {.esVirtual = True}
                        xEBC100013.ShowDialog()

                        xEBC100013.Dispose()
                        Me.Dispose()

                    End If
                End If
            End If

        Catch ex As Exception
            e.Valid = False
            MessageBox.Show(ex.Message, CST_MINETRA_WARNING_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try


    End Sub


End Class
