' Exports DevExpress grids, pivot grids, tree lists and WinForms DataGridViews to Excel. It picks
' the .xls or .xlsx writer from the data size or the chosen file name, then hands the file to the
' business-layer CLS_Excel to open. The instance methods form an import cycle: saveExcelFile
' writes a protected template whose first row labels the columns of a template field list, and
' readExcelFile reads a filled .xlsx back, matches its headers to the same fields and checks every
' non-empty row through SetData. readExcelFile stores the filtered field list in camposImportados
' before any row is checked, and GetValueByField reads it to reject duplicate column names, so the
' row helpers rely on readExcelFile having set it. Files not ending in .xlsx are read as DBF
' tables instead.
Imports System.IO
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraTreeList
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports SpreadsheetGear
Imports SpreadsheetGear.Data

Namespace Common.Classes

    ''' <summary>
    ''' The Shared methods hold no state; the instance methods share only camposImportados, which
    ''' each readExcelFile call overwrites.
    ''' </summary>
    Public Class CLS_Excel

        ''' <summary>
        ''' Genera un archivo Excel apartir de un datagrid
        ''' </summary>
        ''' <param name="GridControl">Control </param>
        ''' <param name="FileName"></param>
        ''' <remarks></remarks>
        Public Shared Sub ExportDx2ExcelFile(ByVal GridControl As GridControl, ByVal FileName As String)

            ' Both checks raise a plain Exception with a Spanish message rather than an argument
            ' exception, so callers must catch Exception to handle them.
            If GridControl Is Nothing Then
                Throw New Exception("El parámetro <GridControl> no puede ser nulo")
            End If

            If String.IsNullOrEmpty(FileName) Then
                Throw New Exception("El parámetro <FileName> no puede ser nulo o vacio")
            End If

            Dim I As Integer
            'Integer para definir el tamaño de las columnas
            Dim IGrid As Integer = 0
            Dim IGrid2 As Integer = 0

            ' The type test is exact, so a DataTable or DataView subclass falls to the Else branch
            ' and is sized by the view's row count. DataSource must be set, since calling GetType
            ' on Nothing raises NullReferenceException.
            If GridControl.DataSource.GetType() Is GetType(DataView) Then
                ' For a DataView the underlying table's full row count is used, not the filtered
                ' count, and IGrid2 stays 0, so only the row limit can force .xlsx. Example: a
                ' view filtered to 10 of 70000 rows still exports as .xlsx.
                IGrid = CType(GridControl.DataSource, DataView).Table.Rows.Count
            ElseIf GridControl.DataSource.GetType() Is GetType(DataTable) Then
                IGrid = CType(GridControl.DataSource, DataTable).Rows.Count
                IGrid2 = CType(GridControl.DataSource, DataTable).Columns.Count
            Else
                ' On this branch IGrid2 also stays 0, so the column limit never applies.
                IGrid = GridControl.DefaultView.RowCount
            End If

            Dim Vista As New GridView

            Vista = CType(GridControl.DefaultView, GridView)

            ' The layout is captured before any print or width option changes, so the final
            ' RestoreLayoutFromStream can undo all of them; GetLayoutXml rewinds the stream so
            ' that read starts at the beginning.
            Dim layout As Object = GetLayoutXml(Vista)

            'Remove Grid Print Footer - Not Appropriate and Sometime Odd when converting to Excel XML
            Vista.OptionsPrint.PrintFooter = False

            'avoid using Print Styles as they don't export to Excel correctly and don't look great
            Vista.OptionsPrint.UsePrintStyles = False

            'make sure all groups are expanded for export
            Vista.OptionsPrint.ExpandAllDetails = True
            Vista.OptionsPrint.ExpandAllGroups = True

            'make sure we are printing all the details including those hidden
            Vista.OptionsPrint.PrintDetails = True

            'turn off the AutoWidth feature so that all columns export
            Vista.OptionsPrint.AutoWidth = False
            Vista.OptionsBehavior.AutoPopulateColumns = True

            Vista.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat


            ' These options reach only the ExportToXls branch; the .xlsx branch writes with
            ' default options.
            Dim options As New XlsExportOptions
            options.FitToPrintedPageWidth = True

            Vista.OptionsPrint.UsePrintStyles = False

            Vista.OptionsView.ColumnAutoWidth = False
            ' ColumnAutoWidth is switched off first so the widths set in this loop are not
            ' squeezed back to the view's width. Each column gets its best width plus 70; for
            ' example a best width of 100 becomes 170.
            For I = 0 To Vista.Columns.Count - 1
                Vista.Columns(I).Width = Vista.Columns(I).GetBestWidth + 70
            Next

            ' The limits sit just under the .xls format's 65,536 rows and 256 columns. Example:
            ' 70000 rows pick ExportToXlsx even for a name ending in .xls. The name test is a
            ' case-sensitive substring match, so only a lowercase ".xlsx" selects the .xlsx writer
            ' by name.
            If IGrid > 65000 OrElse IGrid2 > 255 OrElse FileName.Contains(".xlsx") Then
                Vista.ExportToXlsx(FileName)
            Else
                Vista.ExportToXls(FileName, options)
            End If

            ' These two steps run only after the export returns; if a writer throws, they are
            ' skipped and the view keeps the export settings.
            Vista.OptionsView.ColumnAutoWidth = True
            Vista.RestoreLayoutFromStream(layout)

        End Sub

        ''' <summary>
        ''' Editor is late-bound, so any object with a SaveLayoutToStream method works; only an
        ''' exact GridView gets the FullLayout options, and a Nothing editor yields an empty stream.
        ''' The stream is returned typed as Object and left open for the caller.
        ''' </summary>
        Public Shared Function GetLayoutXml(ByVal Editor As Object)

            Dim Result As New MemoryStream()

            If Editor IsNot Nothing Then

                If Editor.GetType Is GetType(GridView) Then
                    Editor.SaveLayoutToStream(Result, DevExpress.Utils.OptionsLayoutBase.FullLayout)
                Else
                    Editor.SaveLayoutToStream(Result)
                End If

                ' Rewinding is needed because saving leaves the position at the end, and the later
                ' restore reads from the current position.
                Result.Seek(0, SeekOrigin.Begin)
                Result.Position = 0

            End If
            Return Result

        End Function

        ''' <summary>
        ''' Pregunta al usuario el nombre y la ruta de archivo destino donde se desea guardar el archivo de excel.
        ''' </summary>
        ''' <returns>Cadena con el nombre y ubicación del archivo a crear.</returns>
        ''' <remarks></remarks>
        Public Shared Function AskForExcelFileNameToSave() As String
            ' Offers both formats with .xls as the default extension, so a name typed without an
            ' extension gets .xls.
            Dim saveFile As New Windows.Forms.SaveFileDialog
            'Incidencia 14472 - Requerimiento  14152
            With saveFile
                .DefaultExt = ".xls"
                .Filter = "Microsoft Office Excel 97-2003 (*.xls)|*.xls|Microsoft Office Excel 2007-2012 (*.xlsx)|*.xlsx"
                .RestoreDirectory = True
                .Title = "Archivo Excel a Guardar"
            End With

            Dim result As Windows.Forms.DialogResult = saveFile.ShowDialog()

            ' The dialog result is not examined; a cancelled dialog leaves FileName empty, and
            ' every caller here checks IsNullOrEmpty to skip the export.
            Return saveFile.FileName
        End Function

        ''' <summary>
        ''' .xlsx-only variant, used when the row or column count is beyond the .xls limits, so the
        ''' user cannot pick the smaller format.
        ''' </summary>
        Public Shared Function AskForExcelFileNameToSave2() As String
            Dim saveFile As New Windows.Forms.SaveFileDialog

            saveFile.DefaultExt = ".xlsx"
            saveFile.Filter = "Microsoft Office Excel 2007-2012 (*.xlsx)|*.xlsx"
            saveFile.RestoreDirectory = True
            saveFile.Title = "Archivo Excel a Guardar"

            Dim result As Windows.Forms.DialogResult = saveFile.ShowDialog()

            Return saveFile.FileName
        End Function

        ''' <summary>
        ''' Genera y abre un archivo excel con el contenido de un datagridview
        ''' </summary>
        ''' <param name="GridControl">GridControl que contiene los datos</param>
        ''' <remarks></remarks>
        Public Shared Function ExportAndOpenExcelFile(ByVal GridControl As GridControl) As String

            ' Returns the chosen path, or Nothing when the dialog was cancelled.
            Dim ArchivoSeleccionado As String = Nothing

            Dim newFile As String = String.Empty

            'Discriminar si es xls o xlsx
            Dim IGrid As Integer = 0
            Dim IGrid2 As Integer = 0

            If GridControl.DataSource.GetType() Is GetType(DataView) Then
                IGrid = CType(GridControl.DataSource, DataView).Table.Rows.Count
            ElseIf GridControl.DataSource.GetType() Is GetType(DataTable) Then
                IGrid = CType(GridControl.DataSource, DataTable).Rows.Count
                IGrid2 = CType(GridControl.DataSource, DataTable).Columns.Count
            Else
                IGrid = GridControl.DefaultView.RowCount
            End If

            ' Uses the same size test and thresholds as ExportDx2ExcelFile, so the dialog offered
            ' matches the writer that method picks; choosing .xlsx in the two-format dialog still
            ' selects the .xlsx writer through its name test.
            If IGrid > 65000 OrElse IGrid2 > 255 Then
                newFile = CLS_Excel.AskForExcelFileNameToSave2()
            Else
                newFile = CLS_Excel.AskForExcelFileNameToSave()
            End If

            If Not String.IsNullOrEmpty(newFile) Then
                CLS_Excel.ExportDx2ExcelFile(GridControl, newFile)
                LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.OpenExcelFile(newFile)
                ArchivoSeleccionado = newFile

            End If

            Return ArchivoSeleccionado
        End Function

        ''' <summary>
        ''' Master/detail variant: the export itself, including both views and the final False
        ''' argument, is delegated to the business-layer ExportToExcel, and OpenExcelFile is not
        ''' called here.
        ''' </summary>
        Public Shared Function ExportAndOpenExcelFile(ByVal GridControl As GridControl, ByVal DataView As GridView, ByVal DetailDataView As GridView) As String

            Dim ArchivoSeleccionado As String = Nothing

            Dim newFile As String = String.Empty

            'Discriminar si es xls o xlsx
            Dim IGrid As Integer = 0
            Dim IGrid2 As Integer = 0

            ' Unlike the single-grid overload there is no Else branch: any other data source
            ' leaves both counts at 0 and always gets the two-format dialog.
            If GridControl.DataSource.GetType() Is GetType(DataView) Then
                IGrid = CType(GridControl.DataSource, DataView).Table.Rows.Count
            ElseIf GridControl.DataSource.GetType() Is GetType(DataTable) Then
                IGrid = CType(GridControl.DataSource, DataTable).Rows.Count
                IGrid2 = CType(GridControl.DataSource, DataTable).Columns.Count
            End If

            If IGrid > 65000 OrElse IGrid2 > 255 Then
                newFile = CLS_Excel.AskForExcelFileNameToSave2()
            Else
                newFile = CLS_Excel.AskForExcelFileNameToSave()
            End If

            If Not String.IsNullOrEmpty(newFile) Then
                LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.ExportToExcel(newFile, DataView, DetailDataView, GridControl, False)
                ArchivoSeleccionado = newFile

            End If

            Return ArchivoSeleccionado
        End Function
        ''' <summary>
        ''' Genera un fichero Excel a partir de un PivotGrid y el nombre del fichero
        ''' </summary>
        ''' <param name="GridControl"></param>
        ''' <param name="FileName"></param>
        ''' <remarks></remarks>
        Public Shared Sub ExportDx2ExcelFile(ByVal GridControl As PivotGridControl, ByVal FileName As String)


            If GridControl Is Nothing Then
                Throw New Exception("El parámetro <GridControl> no puede ser nulo")
            End If

            If String.IsNullOrEmpty(FileName) Then
                Throw New Exception("El parámetro <FileName> no puede ser nulo o vacio")
            End If

            ' WYSIWYG export writes the pivot grid as it is laid out on screen rather than as a
            ' flat data table.
            Dim options As New XlsExportOptionsEx()
            options.ExportType = DevExpress.Export.ExportType.WYSIWYG

            GridControl.ExportToXls(FileName, options)
        End Sub

        ''' <summary>
        ''' .xlsx counterpart that uses default export options; the WYSIWYG setting from the .xls
        ''' path is not passed here.
        ''' </summary>
        Public Shared Sub ExportDx2XslxFile(ByVal GridControl As PivotGridControl, ByVal FileName As String)


            If GridControl Is Nothing Then
                Throw New Exception("El parámetro <GridControl> no puede ser nulo")
            End If

            If String.IsNullOrEmpty(FileName) Then
                Throw New Exception("El parámetro <FileName> no puede ser nulo o vacio")
            End If

            GridControl.ExportToXlsx(FileName)
        End Sub

        ''' <summary>
        ''' Gerera y abre autominamente un fichero excel a partir del contenido de un pivotgrid
        ''' </summary>
        ''' <param name="GridControl">GridControl que contiene los datos</param>
        ''' <remarks></remarks>
        Public Shared Function ExportAndOpenExcelFile(ByVal GridControl As PivotGridControl) As String

            ' Always offers both formats, since the pivot grid is not sized first; returns the
            ' path, or Nothing on Cancel.
            Dim ArchivoSeleccionado As String = Nothing

            Dim newFile As String = CLS_Excel.AskForExcelFileNameToSave()
            ' Fields(1) is best-fitted before the export and set to width 140 after it, so the
            ' file gets the fitted width while the on-screen grid ends at a fixed width; at least
            ' two fields must exist for that index.
            If Not String.IsNullOrEmpty(newFile) Then

                'Ancho de la primera columna para que se vean los textos completos
                GridControl.Fields(1).BestFit()

                'Si la extesion es xlsx se llama a la funcion correspondiente.
                'como la primera letra de la extension tiene la misma primera letra xlsx que xls
                If InStr(newFile, ".xlsx") > 0 Then
                    ' ".xls" is a prefix of ".xlsx", so the test must look for ".xlsx"; a test for
                    ' ".xls" would also match "report.xlsx" and send it to the .xls writer.
                    CLS_Excel.ExportDx2XslxFile(GridControl, newFile)
                Else
                    CLS_Excel.ExportDx2ExcelFile(GridControl, newFile)
                End If

                ' The file is opened before the width reset below, so it already holds the fitted
                ' width.
                LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.OpenExcelFile(newFile)

                'Ancho de la primera columna para que se vean los textos completos
                GridControl.Fields(1).Width = 140

                ArchivoSeleccionado = newFile


            End If
            Return ArchivoSeleccionado
        End Function

        ''' <summary>
        ''' Chooses the writer by a lowercase ".xlsx" substring in the name; any other name is
        ''' written as .xls with default options.
        ''' </summary>
        Public Shared Sub ExportDx2ExcelFile(ByVal TreeList As TreeList, ByVal FileName As String)

            If TreeList Is Nothing Then
                Throw New Exception("El parámetro <GridControl> no puede ser nulo")
            End If

            If String.IsNullOrEmpty(FileName) Then
                Throw New Exception("El parámetro <FileName> no puede ser nulo o vacio")
            End If

            If FileName.Contains(".xlsx") Then
                TreeList.ExportToXlsx(FileName)
            Else
                TreeList.ExportToXls(FileName)
            End If

        End Sub

        ''' <summary>
        ''' Same prompt, export and open sequence as the other overloads, returning the path or
        ''' Nothing on Cancel.
        ''' </summary>
        Public Shared Function ExportAndOpenExcelFile(ByVal TreeList As TreeList) As String

            Dim ArchivoSeleccionado As String = Nothing

            Dim newFile As String = CLS_Excel.AskForExcelFileNameToSave()
            If Not String.IsNullOrEmpty(newFile) Then
                CLS_Excel.ExportDx2ExcelFile(TreeList, newFile)
                LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.OpenExcelFile(newFile)
                ArchivoSeleccionado = newFile
            End If
            Return ArchivoSeleccionado
        End Function
        ''' <summary>
        '''     Export the content of a DataGridView control to excel file.
        ''' </summary>
        ''' <param name="dgvData">
        '''     DataGridView control to export.
        ''' </param>
        ''' <param name="Filename">
        '''     string: Filename to save the content.
        ''' </param>
        ''' <returns>
        '''     It returns the row number processed.
        ''' </returns>
        ''' <remarks>
        '''     Exporta solamente los elementos visibles.
        ''' </remarks>
        Public Shared Function Export2ExcelFile(dgvData As DataGridView, Filename As String) As Integer

            ' Builds a DataTable with only the visible columns and rows, hands it to the
            ' business-layer Save2ExcelFile and returns its row count; for example 5 visible rows
            ' out of 7 return 5. A Nothing grid or empty name raises an exception with an empty
            ' message, which the Catch writes to the console and rethrows like every other
            ' failure.
            Try
                If dgvData IsNot Nothing AndAlso Not String.IsNullOrEmpty(Filename) Then

                    Dim _newrow As DataRow
                    Dim dtExcel As New DataTable

                    ' Only a plain DataTable source takes the typed path, where columns keep their
                    ' source types and rows are imported whole; any other source, including a
                    ' DataView or a DataTable subclass, takes the cell-by-cell path below.
                    If dgvData.DataSource IsNot Nothing AndAlso GetType(DataTable).Equals(dgvData.DataSource.GetType) Then

                        For Each _gridcolumn As DataGridViewColumn In dgvData.Columns
                            Dim _column As DataGridViewColumn = _gridcolumn
                            If _column.Visible Then
                                ' A column bound to a source column gets that column's type. A
                                ' visible column with no usable binding is still added; with an
                                ' empty DataPropertyName the DataTable assigns a default name such
                                ' as Column1. Two visible columns with the same DataPropertyName
                                ' make Add throw a DuplicateNameException.
                                If _column.DataPropertyName IsNot Nothing AndAlso _
                                   Not _column.DataPropertyName.Trim = String.Empty AndAlso CType(dgvData.DataSource, DataTable).Columns.Contains(_column.DataPropertyName) Then
                                    dtExcel.Columns.Add(_column.DataPropertyName, CType(dgvData.DataSource, DataTable).Columns(_column.DataPropertyName).DataType)
                                Else
                                    dtExcel.Columns.Add(_column.DataPropertyName)
                                End If
                            End If
                        Next
                        For Each _gridrow As DataGridViewRow In dgvData.Rows
                            Dim _row As DataGridViewRow = _gridrow
                            If _row.Visible Then
                                If Not IsNothing(_row.DataBoundItem) Then
                                    ' ImportRow copies values into dtExcel by matching column
                                    ' names, so source columns that are hidden or unbound in the
                                    ' grid are dropped. Rows with no DataBoundItem, such as the
                                    ' new-row placeholder, are skipped.
                                    dtExcel.ImportRow(DirectCast(_row.DataBoundItem, DataRowView).Row)
                                End If

                            End If


                        Next
                    Else
                        For Each _gridcolumn As DataGridViewColumn In dgvData.Columns
                            Dim _column As DataGridViewColumn = _gridcolumn

                            ' On this path columns without a DataPropertyName are skipped
                            ' entirely, and every added column has the default String type, so
                            ' cell values are stored through conversion to String.
                            If _column.DataPropertyName IsNot Nothing Then
                                If Not _column.DataPropertyName.Trim = String.Empty AndAlso _column.Visible Then
                                    dtExcel.Columns.Add(_column.DataPropertyName)
                                End If
                            End If

                        Next
                        For Each _gridrow As DataGridViewRow In dgvData.Rows
                            Dim _row As DataGridViewRow = _gridrow
                            If _row.Visible Then
                                _newrow = dtExcel.NewRow()

                                For Each c As DataColumn In dtExcel.Columns
                                    Try
                                        ' Cells are looked up by the visible grid column whose
                                        ' DataPropertyName matches. When no grid column matches, the
                                        ' Catch leaves the field null and the row is still added.
                                        _newrow(c.ColumnName) = _row.Cells(dgvData.Columns.Cast(Of DataGridViewColumn)().First(Function(g) g.Visible AndAlso g.DataPropertyName = c.ColumnName).Index).Value
                                    Catch

                                    End Try
                                Next
                                ' Each visible row is added even when no cell could be matched, so
                                ' the output row count equals the visible row count.
                                dtExcel.Rows.Add(_newrow)
                            End If
                        Next
                    End If


                    ' dtExcel was created above and is never Nothing, so this branch always runs
                    ' and the count returned is the number of rows written.
                    If dtExcel IsNot Nothing Then
                        LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.Save2ExcelFile(dtExcel, Filename, True)
                        Return dtExcel.Rows.Count
                    End If

                Else
                    Throw New Exception("")
                End If
            Catch ex As Exception
                ' Each failure is printed to the console before it is rethrown, so callers still
                ' receive it.
                Console.WriteLine(String.Format("{0}", ex.Message))
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' The row count from Export2ExcelFile is not used; the file is opened and its path
        ''' returned, or Nothing on Cancel.
        ''' </summary>
        Public Shared Function ExportAndOpenExcelFile(ByVal dgvData As DataGridView) As String

            Dim ArchivoSeleccionado As String = Nothing

            Dim newFile As String = CLS_Excel.AskForExcelFileNameToSave()
            If Not String.IsNullOrEmpty(newFile) Then
                CLS_Excel.Export2ExcelFile(dgvData, newFile)
                LORVAVEX.EVRERA.BusinessLayer.CLS_Excel.OpenExcelFile(newFile)
                ArchivoSeleccionado = newFile
            End If
            Return ArchivoSeleccionado
        End Function


#Region "Manejo de Excel"


        ''' <summary>
        ''' Genera el archivo excel para que sea llenado y importado por el usuario.
        ''' </summary>
        ''' <param name="ExcelFileName">Nombre del archivo.</param>
        ''' <param name="MINETRA_SHEET_NAME">Nombre de la hoja de Excel, importado.</param>
        ''' <param name="HeaderTable">Tabla con las fuentes de datos a ser mostradas en la hoja de importación.</param>
        ''' <param name="listFields">Listado de campos que serán revisados por el sistema.</param>
        ''' <returns>-1 Si no pudo generar el archivo de Excel.</returns>
        Public Function saveExcelFile(ByRef ExcelFileName As String, ByVal MINETRA_SHEET_NAME As String, ByVal HeaderTable As DataTable, ByVal listFields As List(Of CLS_Template_Fields)) As Integer
            ' Writes an .xls import template: the rows of HeaderTable fill the body, row 0 carries
            ' the labels of the template fields, columns with no matching field stay hidden and
            ' locked, and the sheet and workbook structure are protected before saving. Returns 0
            ' on success and -1 only when HeaderTable is Nothing; every other failure is rethrown
            ' wrapped with its stack trace.
            Dim retorno As Integer = -1

            Try

                Dim ssBook As IWorkbook = SpreadsheetGear.Factory.GetWorkbook()
                ' The new workbook must contain a sheet named "Hoja1"; it is renamed to
                ' MINETRA_SHEET_NAME below.
                Dim worksheet As IWorksheet = ssBook.Worksheets("Hoja1")

                Dim dtb As DataTable
                Dim lastRow As Integer

                ' Returns -1 before any file is written.
                If HeaderTable Is Nothing Then
                    Return retorno
                End If


                ' Works on a copy so the caller's table and its row states are untouched; the copy
                ' still holds deleted rows, which are removed next.
                dtb = HeaderTable.Copy

                If Not dtb Is Nothing Then

                    If dtb.Rows.Count > 0 Then
                        ' The loop runs backwards so RemoveAt does not shift rows not yet visited;
                        ' with three rows and index 1 deleted, index 2 is checked first, then 1 is
                        ' removed, then 0 is checked.
                        For lastRow = (dtb.Rows.Count - 1) To 0 Step -1
                            If dtb.AsEnumerable.ElementAtOrDefault(lastRow).RowState = DataRowState.Deleted Then
                                dtb.Rows.RemoveAt(lastRow)
                            End If
                        Next

                    End If

                End If

                ' MINETRA_SHEET_NAME is the name readExcelFile later searches for;
                ' ProtectStructure below keeps users from renaming the sheet.
                worksheet.Name = MINETRA_SHEET_NAME
                lastRow = dtb.Rows.Count + 1

                'Muestra los datos.
                worksheet.Cells("A2").CopyFromDataTable(dtb, SetDataFlags.NoColumnHeaders)

                ' The data starts at A2 without headers, which leaves row index 0 free for the
                ' labels written below; Item takes zero-based row and column indexes.
                With worksheet.Cells
                    Dim c As Integer

                    'Genera la primera fila vacia en donde se indicarán los datos.
                    .Item(0, 0).Value = "Formatos"
                    ' "Formatos" in A1 is the label readExcelFile recognizes and renames to
                    ' Elemento, which keeps column 0 out of its field matching.
                    .Item(0, 0).Font.Bold = True
                    'Mostrar los headers de la tabla.
                    For c = 1 To dtb.Columns.Count - 1
                        ' Every column from index 1 on starts hidden at width 0, with a locked
                        ' header, gray double borders and a light-yellow fill; only columns
                        ' matched to a template field below are widened and unlocked, so the user
                        ' sees column 0 and the matched fields.
                        With .Item(0, c)
                            .ColumnWidth = 0
                            .Locked = True
                            .EntireColumn.Borders.LineStyle = SpreadsheetGear.LineStyle.Double
                            .EntireColumn.Borders.Color = Color.LightGray
                            .EntireColumn.Interior.Color = Color.LightYellow
                        End With
                    Next

                    'Dibuja las columnas disponibles
                    For Each ptf As CLS_Template_Fields In listFields
                        ' For each template field, the first data column whose name, after
                        ' RemoveSpecialCharacters, equals the field name or description (ignoring
                        ' case) is formatted; the column Caption is used only for the duplicate
                        ' check.
                        Dim fieldName As String = ptf.FieldName.RemoveSpecialCharacters
                        Dim description As String = ptf.Description.RemoveSpecialCharacters
                        Dim ct As Integer

                        For ct = 0 To dtb.Columns.Count - 1
                            Dim datacolumn As String = dtb.Columns(ct).ColumnName.RemoveSpecialCharacters
                            Dim caption As String = dtb.Columns(ct).Caption.RemoveSpecialCharacters

                            ' Any column whose caption equals the description of two or more
                            ' fields aborts the template, matching GetValueByField, which rejects
                            ' the same ambiguity on reading. Example: two fields both described
                            ' "Total" and a column captioned "Total" throw, with the current
                            ' field's description as the message.
                            If listFields.FindAll(Function(i) i.Description.RemoveSpecialCharacters.Equals(caption, StringComparison.OrdinalIgnoreCase)).Count >= 2 Then
                                Throw New Exception(String.Format("{0}", ptf.Description))
                            End If

                            If datacolumn.Equals(fieldName, StringComparison.OrdinalIgnoreCase) _
                                    OrElse datacolumn.Equals(description, StringComparison.OrdinalIgnoreCase) Then

                                'cells.Item(row, col)
                                Dim _celda As IRange = .Item(0, ct)
                                ' The header cell shows the description, the label readExcelFile
                                ' matches back to the field.
                                _celda.Value = ptf.Description
                                ' The whole column is unlocked so data can be typed once the sheet
                                ' is protected; the header cell itself is locked again below.
                                _celda.EntireColumn.Locked = False
                                _celda.EntireColumn.AutoFit()

                                ' Auto-fitted widths of 244 or more are cut to 200 and others gain
                                ' 20; for example 30 becomes 50 and 250 becomes 200.
                                If _celda.EntireColumn.ColumnWidth >= 244 Then
                                    _celda.EntireColumn.ColumnWidth = 200
                                Else
                                    _celda.EntireColumn.ColumnWidth += 20
                                End If


                                ' Red header text marks mandatory fields, which SetData enforces
                                ' on each row during import.
                                If ptf.isMandatory Then
                                    .Item(0, ct).Font.Color = Color.Red
                                End If


                                Dim backColor As Color = Nothing

                                ' The header fill encodes FieldType, compared trimmed and
                                ' uppercased; types other than the four listed get Yellow.
                                Select Case ptf.FieldType.Trim.ToUpper
                                    Case "STRING"
                                        backColor = Color.FromArgb(156, 210, 254)
                                    Case "NUMBER"
                                        backColor = Color.YellowGreen
                                    Case "FECHA"
                                        backColor = Color.FromArgb(254, 214, 136)
                                    Case "BOOLEAN"
                                        backColor = Color.FromArgb(254, 136, 220)
                                    Case Else
                                        backColor = Color.Yellow
                                End Select

                                _celda.Interior.Color = backColor
                                ' Locking the header after unlocking its column leaves only the
                                ' data cells of matched columns editable.
                                _celda.Locked = True
                                _celda.Font.Bold = True

                                ' Only the first matching column for each field is formatted.
                                Exit For
                            End If
                        Next
                    Next


                    ' Protection makes the Locked flags take effect: hidden columns and header
                    ' cells cannot be edited.
                    worksheet.Protect(Nothing)

                    ' Structure protection keeps users from renaming, adding or removing sheets,
                    ' so the sheet name readExcelFile searches for survives.
                    ssBook.ProtectStructure = True

                    ' Excel8 writes the 97-2003 .xls format whatever extension ExcelFileName has;
                    ' readExcelFile parses through SpreadsheetGear only names ending in .xlsx, so
                    ' a filled template must be saved as .xlsx to be read that way.
                    ssBook.SaveAs(ExcelFileName, FileFormat.Excel8)
                    ssBook.Close()
                End With

                retorno = 0

            Catch ex As Exception
                ' The wrapper also catches the duplicate-description error, so callers see it
                ' inside the "Error en SaveExcelFile" message.
                Throw New Exception("Error en SaveExcelFile " & ex.Message & " - " & ex.StackTrace)
            End Try


            Return retorno
        End Function

        ''' <summary>
        ''' Lee un archivo excel y copia en un datatable el contenido del excel</dev>
        ''' </summary>
        ''' <param name="fileName">nombre de archivo</param>
        ''' <param name="dt">datatable llenada excel(solo funciona para una hoja).</param>
        ''' <param name="LookForSheetName">Hoja de Excel a revisarse por el sistema.</param>
        ''' <param name="listFields">Listado de campos que serñan buscados por el sistema.</param>
        ''' <returns>true finaliza correctamente false en error</returns>
        ''' <remarks></remarks>
        Public Function readExcelFile(fileName As String, ByRef dt As DataTable, ByVal LookForSheetName As String, ByVal listFields As List(Of CLS_Template_Fields)) As Boolean
            ' Returns True when an .xlsx sheet was read and checked or a DBF file was loaded, and
            ' False when the sheet has no data rows; a missing sheet, mismatched headers or an
            ' invalid cell throws. dt is replaced through ByRef.
            Dim retorno As Boolean = False
            Try
                ' The extension test ignores case; any other extension, .xls included, is read as
                ' a DBF table.
                If UCase(Path.GetExtension(fileName)) = ".XLSX" Then


                    Dim book As IWorkbook = SpreadsheetGear.Factory.GetWorkbook(fileName)
                    ' GetDataSet turns each worksheet into a DataTable named after the sheet,
                    ' taking the first row as column names; FormattedText delivers cell values as
                    ' displayed text, which is why SetData parses types from strings.
                    Dim ds As DataSet = book.GetDataSet(SpreadsheetGear.Data.GetDataFlags.FormattedText)
                    Dim i As Integer

                    ' i runs from 1, so after Exit For the found table is at index i - 1; without
                    ' a match retorno stays False.
                    For i = 1 To ds.Tables.Count

                        If ds.Tables(i - 1).TableName = LookForSheetName Then
                            retorno = True
                            Exit For
                        End If

                    Next

                    ' The workbook is closed on both paths before dt is used.
                    If Not retorno Then
                        book.Close()
                        Throw New Exception("No se encontró la hoja " & LookForSheetName & " en el Excel.")
                    Else
                        book.Close()
                        dt = ds.Tables(i - 1)
                    End If

                    ' The sheet name is kept because CopyToDataTable below builds a new table,
                    ' which gets the name back at the end.
                    Dim worksheet As String = dt.TableName

                    Dim columnHeader As DataColumn
                    Dim flagMatchFields As Integer = 0

                    Dim lista As New List(Of DataColumn)

                    For Each columnHeader In dt.Columns

                        Dim headerNombre As String = columnHeader.ColumnName.RemoveSpecialCharacters

                        ' This renames the label column written by saveExcelFile to Elemento,
                        ' which is in the reserved list, so that column is never matched to a
                        ' field.
                        If headerNombre.Equals("Formatos", StringComparison.OrdinalIgnoreCase) Then
                            columnHeader.ColumnName = "Elemento"
                            columnHeader.Caption = "Elemento"
                            headerNombre = columnHeader.ColumnName
                        End If

                        ' Reserved column names are neither counted nor matched. Every other
                        ' header except MINETRA_ELIMINAR goes into lista.
                        Dim findMatch As List(Of String) = New String() {"Elemento", "Formatos", "ElementoID", "FormatoID", "ListaCampoMapeo", "Description", "CT_Formats_IMPORT_MANY2ONE", "", "", "ElementoID", "Formato"}.ToList.FindAll(Function(s) s.RemoveSpecialCharacters.Equals(headerNombre, StringComparison.OrdinalIgnoreCase))

                        If findMatch Is Nothing OrElse findMatch.Count <= 0 Then
                            If Not headerNombre.Equals("MINETRA_ELIMINAR", StringComparison.OrdinalIgnoreCase) Then

                                lista.Add(columnHeader)

                                'buscar el campo 
                                For Each ptf As CLS_Template_Fields In listFields
                                    Dim fieldName As String = ptf.FieldName.RemoveSpecialCharacters
                                    Dim description As String = ptf.Description.RemoveSpecialCharacters

                                    ' A header is compared with every field, so one header
                                    ' matching two fields counts twice and takes the last field's
                                    ' name. Renaming to ptf.FieldName lets GetValueByField find
                                    ' the column by field name; if two headers map to the same
                                    ' FieldName, the rename throws a DuplicateNameException.
                                    If headerNombre.Equals(fieldName, StringComparison.OrdinalIgnoreCase) OrElse headerNombre.Equals(description, StringComparison.OrdinalIgnoreCase) Then

                                        'Cambiar el campo por el nombre transformado
                                        columnHeader.ColumnName = ptf.FieldName
                                        columnHeader.Caption = ptf.Description

                                        flagMatchFields += 1

                                    End If
                                Next

                            End If

                        End If


                    Next

                    ' An empty sheet returns False after the headers were renamed, with dt already
                    ' pointing at the sheet's table.
                    If dt.Rows.Count <= 0 Then
                        Return False
                    End If


                    'Se intenta identificar que todos losc ampos del formato exista.

                    If lista.Count <> flagMatchFields OrElse flagMatchFields <> listFields.Count Then
                        Throw New Exception("No existe correspondencia de los campos de la plantilla con los campos del archivo de excel. 'Por favor, utilice la plantilla Excel proporcionada por el Sistema.")
                    End If

                    'Cargar campos
                    listFields = listFields.FindAll(Function(oo) Not oo.Hide AndAlso oo.LinkToBook = 0)
                    Me.camposImportados = listFields

                    'Campos que serán identificados en la lectura como compuestos.
                    Dim lstCompoundFields As List(Of CLS_Template_Fields) = listFields.FindAll(Function(f) f.SpecialFunction.Equals("Compuesto", StringComparison.OrdinalIgnoreCase))


                    'INICIO a partir del dato 2

                    'Permitir recolectar los datos por fila.
                    Dim x As Integer = 2

                    For Each fila As DataRow In dt.Rows

                        If Not IsEmptyRow(fila) Then
                            ' lstDataRows collects the fields already written for this row, so the
                            ' final SetData skips the fields a compound step has handled.
                            Dim lstDataRows As New List(Of CLS_Template_Fields)

                            'Obtiene el valor del ID de la fila anterior del documento.
                            'Tiene que llenar todos los campos en las filas extra
                            If lstCompoundFields IsNot Nothing AndAlso lstCompoundFields.Count > 0 Then

                                For Each comp As CLS_Template_Fields In lstCompoundFields
                                    ' Nothing is passed as the column, so GetValueByField returns
                                    ' only the value and does not report which column held it.
                                    Dim id As String = GetValueByField(fila, comp, Nothing)

                                    ' llave = imports.merge.objeto 
                                    Dim ss() As String = comp.FunctionInParameters.Split(";"c) ' imports.merge.objeto
                                    Dim j As Integer

                                    For j = 0 To ss.Length - 1
                                        Dim functionName As String = ss(j)

                                        Dim s As String = ss(j).RemoveSpecialCharacters   'imports.merge.objeto

                                        'busca el dato mediante la funcion

                                        Dim lookfor = listFields.FindAll(Function(z) z.Description.RemoveSpecialCharacters.Equals(s, StringComparison.OrdinalIgnoreCase) OrElse z.FieldName.RemoveSpecialCharacters.Equals(s, StringComparison.OrdinalIgnoreCase))
                                        If lookfor IsNot Nothing AndAlso lookfor.Count > 0 Then
                                            ' Example: id "Si" with the name "$Total" writes True
                                            ' into the Total field's column; id "No" with the name
                                            ' "Total" writes False.
                                            SetData(lstDataRows, lookfor, fila, x, functionName, id)
                                        End If

                                    Next

                                Next

                            End If

                            'Agregado para obtener los valores compuestos 


                            SetData(lstDataRows, listFields, fila, x)
                            x += 1
                        Else
                            x += 1
                        End If


                    Next

                    'FIN a partir de dato 2


                    'Se remueven las filas vacias...
                    Dim lstRowsToRemove As List(Of DataRow) = (From row As DataRow In dt.Rows.Cast(Of DataRow)() Where row.ItemArray.All(Function(cell) TypeOf (cell) Is DBNull OrElse String.IsNullOrWhiteSpace(TryCast(cell, String)))).ToList()

                    ' A row is blank when every cell is DBNull or, cast to String, is Nothing or
                    ' whitespace; a cell of any non-String type casts to Nothing and also counts
                    ' as blank. Whitespace-only rows are removed here although IsEmptyRow treated
                    ' them as non-empty and checked them.
                    If lstRowsToRemove IsNot Nothing AndAlso lstRowsToRemove.Count > 0 Then
                        For Each r As DataRow In lstRowsToRemove
                            dt.Rows.Remove(r)
                        Next
                    End If

                    ' The query is deferred and, after the removal above, selects every remaining
                    ' row; CopyToDataTable throws on an empty sequence, which the Count test
                    ' avoids, leaving dt as the sheet table when nothing remains.
                    Dim rowsToCopy As IEnumerable(Of DataRow) = (From row As DataRow In dt.Rows.Cast(Of DataRow)() Where Not row.ItemArray.All(Function(cell) TypeOf (cell) Is DBNull OrElse String.IsNullOrWhiteSpace(TryCast(cell, String))))

                    If rowsToCopy.Count > 0 Then
                        dt = rowsToCopy.CopyToDataTable
                    End If

                    ' The new table from CopyToDataTable lacks the sheet name, so the saved name
                    ' is restored.
                    dt.TableName = worksheet

                    retorno = True

                Else

                    ' For a DBF file no header or row checks run; retorno is set first, and a
                    ' failure in getDBFTable reaches the Catch.
                    retorno = True

                    ' The DBF reader takes the file name without extension and its directory
                    ' separately.
                    Dim conex As String = Path.GetFileNameWithoutExtension(fileName)
                    Dim dir As String = Path.GetDirectoryName(fileName)

                    dt = CLS_DBF_INTERFACE.getDBFTable(conex, dir)

                End If

            Catch ex As Exception
                ' All errors are rewrapped with this prefix, so a SetData error reads as this
                ' prefix followed by SetData's own prefix and message.
                Throw New Exception("Error al leer el archivo de Excel: " & ex.Message)
            End Try

            Return retorno

        End Function
        ''' <summary>
        ''' Permite seleccionar el archivo a exportar
        ''' </summary>
        ''' <param name="fName">el nombre del archivo a utilizar</param>
        ''' <remarks></remarks>
        Public Sub showExcelFile(fName As String)
            ' Starts a process for fName with the file's folder as its working directory and no
            ' arguments.
            Dim prcExcel As New Process
            Dim cDir As String

            ' InStrRev is 1-based, so the length taken keeps the trailing backslash:
            ' "C:\Data\a.xls" gives "C:\Data\". A name with no backslash gives 0 and an empty
            ' working directory.
            cDir = fName.Substring(0, InStrRev(fName, "\"))

            Dim startInfo As New ProcessStartInfo(fName)
            startInfo.WorkingDirectory = cDir
            startInfo.Arguments = String.Empty
            prcExcel.StartInfo = startInfo
            prcExcel.Start()
        End Sub

        ''' <summary>
        ''' Dibuja el contenido de campos sobre camposProcesados utilizando los datos de fila
        ''' </summary>
        ''' <param name="camposProcesados"></param>
        ''' <param name="campos"></param>
        ''' <param name="fila"></param>
        ''' <remarks></remarks>
        Private Sub SetData(ByVal camposProcesados As List(Of CLS_Template_Fields), ByVal campos As List(Of CLS_Template_Fields), ByVal fila As DataRow, ByVal numeroFila As Integer)
            ' An empty function name and id make SetData skip the true/false substitution and
            ' validate every field normally.
            SetData(camposProcesados, campos, fila, numeroFila, String.Empty, String.Empty)
        End Sub

        ''' <summary>
        ''' For each field not yet in camposProcesados (matched by name or description), reads its
        ''' cell, checks mandatory, length and type, writes converted dates and booleans back into
        ''' fila, and records the field as processed. Blank optional values are not recorded; NUMBER
        ''' values are only checked and stay as text. Any error is rethrown wrapped.
        ''' </summary>
        Private Sub SetData(ByVal camposProcesados As List(Of CLS_Template_Fields), ByVal campos As List(Of CLS_Template_Fields), ByVal fila As DataRow, ByVal numeroFila As Integer, ByVal nombreFuncion As String, ByVal valorId As String)
            Dim encontrados As List(Of CLS_Template_Fields)
            Try
                For Each _ptf As CLS_Template_Fields In campos
                    Dim field As CLS_Template_Fields = _ptf
                    Dim value As String
                    ' A fresh column is passed so GetValueByField replaces it with the matching
                    ' column; if no column matches, it stays unnamed and the whitespace test below
                    ' skips the field.
                    Dim dColumn As New DataColumn

                    Dim fieldName As String = field.FieldName.RemoveSpecialCharacters
                    Dim description As String = field.Description.RemoveSpecialCharacters
                    encontrados = camposProcesados.FindAll(Function(s) s.Description.RemoveSpecialCharacters.Equals(description, StringComparison.OrdinalIgnoreCase) OrElse s.FieldName.RemoveSpecialCharacters.Equals(fieldName, StringComparison.OrdinalIgnoreCase))

                    If encontrados Is Nothing OrElse encontrados.Count <= 0 Then

                        value = GetValueByField(fila, field, dColumn)

                        If Not String.IsNullOrWhiteSpace(dColumn.ColumnName) Then

                            ' valorId counts as true when IsCorrectDataType accepts it. A true id
                            ' with a "$" in the function name, or a false id without one, writes
                            ' that boolean and skips validation; the other two combinations fall
                            ' through, so id "Si" with "Total" continues to the normal checks.
                            If valorId IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(nombreFuncion) Then
                                'Reemplazo de variables constantes.
                                Dim esVerdadero As Boolean = IsCorrectDataType(valorId)
                                If (esVerdadero AndAlso nombreFuncion.Contains("$")) OrElse (Not esVerdadero AndAlso Not nombreFuncion.Contains("$")) Then
                                    fila(dColumn.ColumnName) = esVerdadero
                                    camposProcesados.Add(field)
                                    Continue For
                                End If
                            End If

                            ' The mandatory check comes before the length and type checks; a
                            ' whitespace-only value counts as missing.
                            If field.isMandatory AndAlso String.IsNullOrWhiteSpace(value) Then
                                Throw New Exception(String.Format("El campo {0} es obligatorio. Fila: {1}.", field.Description, numeroFila))
                            ElseIf Not String.IsNullOrWhiteSpace(value) Then
                                ' The length check runs on the raw text before type parsing, with
                                ' field.Length converted by CInt. Example: Length 10 and a
                                ' 12-character value throw with the row number.
                                If value.Length > CInt(field.Length) Then
                                    Throw New Exception(String.Format("El campo {0} soporta solamente {2} caracteres. Fila: {1}.", field.Description, numeroFila, field.Length))
                                Else

                                    Dim fieldType As String = field.FieldType.Trim.ToUpper

                                    Select Case fieldType

                                        Case "NUMBER"
                                            ' IsNumeric only validates; fila keeps the text value.
                                            If Not IsNumeric(value) Then

                                                Throw New Exception(String.Format("El campo {0} debe ser de tipo numérico. Fila: {1}.", field.Description, numeroFila))
                                            End If

                                        Case "FECHA"
                                            ' A date string is stored as a Date; otherwise a
                                            ' number is read as an OLE Automation date serial, so
                                            ' a date cell delivered as its serial still converts.
                                            ' FromOADate throws for out-of-range numbers, which
                                            ' the outer Catch wraps.
                                            If IsDate(value) Then
                                                fila(dColumn.ColumnName) = CDate(value)
                                            ElseIf IsNumeric(value) AndAlso IsDate(DateTime.FromOADate(value)) Then
                                                fila(dColumn.ColumnName) = Date.FromOADate(value)
                                            Else
                                                Throw New Exception(String.Format("El campo {0} debe ser de tipo fecha. Fila: {1}.", field.Description, numeroFila))
                                            End If

                                        Case "BOOLEAN"
                                            ' Accepted values are True, Yes and Si for true and
                                            ' False, No and 0 for false, ignoring case; "1" or any
                                            ' other text throws.
                                            If value.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse value.Equals("Yes", StringComparison.OrdinalIgnoreCase) OrElse value.Equals("Si", StringComparison.OrdinalIgnoreCase) Then
                                                fila(dColumn.ColumnName) = True
                                            ElseIf value.Equals("False", StringComparison.OrdinalIgnoreCase) OrElse value.Equals("No", StringComparison.OrdinalIgnoreCase) OrElse value.Equals("0", StringComparison.OrdinalIgnoreCase) Then
                                                fila(dColumn.ColumnName) = False
                                            Else
                                                Throw New Exception(String.Format("El campo {0} debe ser de tipo Verdadero o Falso. Fila: {1}.", field.Description, numeroFila))
                                            End If

                                    End Select
                                End If

                                ' Types other than NUMBER, FECHA and BOOLEAN are only
                                ' length-checked; the field is recorded once its value passes.
                                camposProcesados.Add(field)
                            End If

                        End If

                    End If

                Next
            Catch ex As Exception
                ' Nested errors gain this prefix, and readExcelFile adds its own prefix on top.
                Throw New Exception("Error al setear la información del excel: " & ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Devuelve si el archivo especificado existe en f.
        ''' </summary>
        ''' <param name="fileName">Ruta y archivo a verificar su existencia.</param>
        ''' <returns></returns>
        Public Function FileExists(ByVal fileName As String) As Boolean
            Try
                ' FileInfo.Exists is False for a missing file or a directory path; a malformed
                ' path throws and is rewrapped.
                Return New FileInfo(fileName).Exists
            Catch ex As Exception
                Throw New Exception("Error al determinar si el fichero existe: " & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Borra el archivo en f si existe. Devuelve verdadero si pudo borrarlo y falso en caso de error.
        ''' </summary>
        ''' <param name="fileName">Archivo y ruta a borrar.</param>
        ''' <returns></returns>
        Public Function FileDelete(ByVal fileName As String) As Boolean
            Try
                ' FileInfo.Delete does not fail when the file is absent, so True also covers the
                ' case where there was no file; failures throw instead of returning False.
                Call New FileInfo(fileName).Delete()
                Return True

            Catch ex As Exception
                Throw New Exception("Error al borrar el fichero: " & ex.Message)
            End Try

        End Function

        ''' <summary>
        ''' Determina si un DataTable dentro de un libro de Excel tiene filas vacias o filas de espacios en blanco
        ''' </summary>
        ''' <param name="r"></param>
        ''' <returns></returns>
        Private Function IsEmptyRow(ByVal r As DataRow) As Boolean

            'Devuelve verdadero si todas las celdas de la fila están vacías.
            Try
                ' flag becomes True only after at least one empty cell, so a table with no columns
                ' returns False. A cell counts as empty when DBNull or exactly String.Empty;
                ' whitespace-only text makes the row non-empty, unlike the blank-row filter in
                ' readExcelFile.
                Dim flag As Boolean = False
                For Each element As DataColumn In r.Table.Columns
                    If IsDBNull(r.Item(element.ColumnName)) OrElse r.Item(element.ColumnName).Equals(String.Empty) Then
                        flag = True
                    Else
                        ' Returns at the first non-empty cell.
                        Return False
                    End If
                Next
                Return flag
            Catch ex As Exception
                Throw New Exception("Error al verificar si la fila está vacía: " & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Returns True only for True, Yes or Si in any case; every other value, a recognized false
        ''' word or not, returns False. A Nothing value throws and is rewrapped.
        ''' </summary>
        Private Function IsCorrectDataType(ByVal dataType As String) As Boolean
            'Devuelve verdadero si el valor representa un valor verdadero.
            Try
                If dataType.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse dataType.Equals("Yes", StringComparison.OrdinalIgnoreCase) OrElse dataType.Equals("Si", StringComparison.OrdinalIgnoreCase) Then
                    Return True
                End If

                If dataType.Equals("False", StringComparison.OrdinalIgnoreCase) OrElse dataType.Equals("No", StringComparison.OrdinalIgnoreCase) OrElse dataType.Equals("0", StringComparison.OrdinalIgnoreCase) Then
                    Return False
                End If

                Return False

            Catch ex As Exception
                Throw New Exception("No coinciden los tipos. " & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Set by readExcelFile to the visible, unlinked fields before rows are checked; while it
        ''' is Nothing or empty, GetValueByField skips its duplicate check.
        ''' </summary>
        Private camposImportados As List(Of CLS_Template_Fields)

        ''' <summary>
        ''' Scans columns in order and returns the value of the first column whose normalized name
        ''' equals the field's name or description, or an empty string when none matches or the cell
        ''' is DBNull. Each column scanned up to the match is checked against camposImportados, and
        ''' two fields sharing that column's name or description throw.
        ''' </summary>
        Private Function GetValueByField(ByVal r As DataRow, ByVal c As CLS_Template_Fields, ByRef resultColumn As DataColumn) As String
            'Devuelve el contenido de la celda en r que coincide con los datos de c.
            Try
                Dim result As String = String.Empty
                Dim fieldToLookName As String = c.FieldName.RemoveSpecialCharacters
                Dim label As String = c.Description.RemoveSpecialCharacters

                For Each dc As DataColumn In r.Table.Columns
                    Dim dataColumn As String = dc.ColumnName.RemoveSpecialCharacters

                    If Me.camposImportados IsNot Nothing AndAlso Me.camposImportados.Count > 0 AndAlso Me.camposImportados.FindAll(Function(s) s.Description.RemoveSpecialCharacters.Equals(dataColumn, StringComparison.OrdinalIgnoreCase) OrElse s.FieldName.RemoveSpecialCharacters.Equals(dataColumn, StringComparison.OrdinalIgnoreCase)).Count >= 2 Then
                        Throw New Exception(String.Format("El nombre de la columna {0} se repite dos veces. Por favor, verifique su archivo e inténtelo nuevamente.", c.Description))
                    End If

                    If dataColumn.Equals(fieldToLookName, StringComparison.OrdinalIgnoreCase) OrElse dataColumn.Equals(label, StringComparison.OrdinalIgnoreCase) Then

                        If Not IsDBNull(r.Item(dc.ColumnName)) Then
                            ' The cell value is implicitly converted to String, so numbers and
                            ' dates come back as text.
                            result = r.Item(dc.ColumnName)
                        End If

                        ' Passing Nothing means the caller wants only the value; a non-Nothing
                        ' column is replaced by the matching one through ByRef.
                        If resultColumn IsNot Nothing Then
                            resultColumn = dc
                        End If

                        Return (result)

                    End If

                Next

                Return result

            Catch ex As Exception
                Throw New Exception("Error al buscar el campo por su descripción: " & ex.Message)
            End Try
        End Function

#End Region


    End Class

End Namespace
