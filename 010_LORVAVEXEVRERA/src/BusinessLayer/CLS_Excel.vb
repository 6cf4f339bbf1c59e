' Moves tabular data between ADO.NET tables and spreadsheet or CSV files, and exports DevExpress
' grids to Excel. Writing goes through the Save2ExcelFile overloads, which chain from path and
' name, to full name, to the SpreadsheetGear writer. ExportToExcel snapshots grid layouts with
' GetLayoutXml and restores them after export. Reading uses SpreadsheetGear first with a ClosedXML
' fallback (GetExcelDataSet), or the DevExpress spreadsheet engine, or CSV through the ODBC text
' driver after a schema.ini is written beside the file, or manual pipe splitting. All members are
' Shared and keep no state, and most catch blocks log to the console and rethrow.
Imports System.Data.Odbc
Imports DevExpress.Export
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports System.IO
Imports ClosedXML.Excel
Imports DevExpress.XtraGrid

Namespace BusinessLayer
Public Class CLS_Excel
    ''' <summary>
    ''' Builds the full name from Funciones.mod_path_ applied to Path, then FileName and a fixed
    ''' ".xls" suffix. It delegates to the two-argument overload, which calls the three-argument
    ''' writer with AllText False. When an argument is Nothing or FileName is blank, result is never
    ''' assigned and the Integer default 0 is returned, the same value the writer returns on
    ''' success.
    ''' </summary>
    Public Shared Function Save2ExcelFile(ByVal dt As DataTable, ByVal Path As String, ByVal FileName As String) As Integer
        Dim result As Integer
        Try
            If dt IsNot Nothing AndAlso Path IsNot Nothing AndAlso FileName IsNot Nothing AndAlso FileName.Trim <> String.Empty Then
                Dim FullFileName As String = Funciones.mod_path_(Path) & FileName & ".xls"
                result = Save2ExcelFile(dt, FullFileName)
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("Exception:{0}", ex), "Error")
            Throw ex
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Exports the grid control's default view, not the DataView argument, which is overwritten at
    ''' once. DataViewDetail is reconfigured and later restored, but the export calls run on the
    ''' main view. Declared without a return type, it returns Object and yields Nothing.
    ''' </summary>
    Public Shared Function ExportToExcel(ByVal FileName As String, ByVal DataView As GridView, ByVal DataViewDetail As GridView, ByVal GridC As GridControl, ByVal AutoSize As Boolean)


        Try
            Dim MainView As GridView = CType(GridC.DefaultView, GridView)
            DataView = MainView

            ' Takes the layout snapshot before any option changes, so the restore near the end
            ' brings the on-screen grid back to its prior look.
            Dim layoutViewStreamMain = GetLayoutXml(DataView)

            DataView.OptionsPrint.PrintFooter = False
            DataView.OptionsPrint.UsePrintStyles = False
            DataView.OptionsPrint.AutoWidth = False
            DataView.OptionsPrint.ExpandAllDetails = True
            DataView.OptionsPrint.ExpandAllGroups = True
            DataView.OptionsPrint.PrintDetails = True
            DataView.OptionsBehavior.AutoPopulateColumns = True
            ' With ColumnAutoWidth off, the BestFit widths set below are kept instead of columns
            ' being stretched to the view width.
            DataView.OptionsView.ColumnAutoWidth = False

            For i As Integer = 0 To DataView.Columns.Count - 1
                DataView.Columns(i).BestFit()
            Next
            DataView.BorderStyle = BorderStyles.Flat

            Dim layoutViewStreamDetail = GetLayoutXml(DataViewDetail)

            DataViewDetail.OptionsPrint.PrintFooter = False
            DataViewDetail.OptionsPrint.UsePrintStyles = False
            DataViewDetail.OptionsPrint.AutoWidth = False
            DataViewDetail.OptionsPrint.ExpandAllDetails = True
            DataViewDetail.OptionsPrint.ExpandAllGroups = True
            DataViewDetail.OptionsPrint.PrintDetails = True
            DataViewDetail.OptionsBehavior.AutoPopulateColumns = True
            DataViewDetail.OptionsView.ColumnAutoWidth = False
            For i As Integer = 0 To DataViewDetail.Columns.Count - 1
                DataViewDetail.Columns(i).BestFit()
            Next
            DataViewDetail.BorderStyle = BorderStyles.Flat

            ' TextExportMode.Text writes cell values as displayed text rather than typed values.
            ' SingleFile produces one output file.
            Dim xlsxExportOptionsEx1 As XlsxExportOptionsEx = New XlsxExportOptionsEx(TextExportMode.Text) With {
                .ExportType = ExportType.WYSIWYG,
                .ExportMode = XlsxExportMode.SingleFile,
                .SuppressMaxRowsWarning = True
            }

            Dim info As FileInfo = New FileInfo(FileName)
            ' Only an extension equal to ".xlsx" selects XLSX output. Anything else, including a
            ' missing extension, is written with the XLS exporter under the given name.
            Select Case info.Extension
                Case ".xlsx"
                    Call DataView.ExportToXlsx(FileName, xlsxExportOptionsEx1)
                Case Else
                    Dim xlsxExportOptionsEx As XlsExportOptionsEx = New XlsExportOptionsEx With {
                .ExportType = ExportType.WYSIWYG
            }
                    Call DataView.ExportToXls(FileName, xlsxExportOptionsEx)
            End Select
            DataView.OptionsView.ColumnAutoWidth = True
            DataViewDetail.OptionsView.ColumnAutoWidth = True
            ' Restoring from the snapshots puts back the widths, auto-width setting and other
            ' layout that the export preparation changed.
            DataView.RestoreLayoutFromStream(layoutViewStreamMain)
            DataViewDetail.RestoreLayoutFromStream(layoutViewStreamDetail)

            ' Opens the exported file as a process target before showing the success notice; a
            ' failure to open it also propagates to the caller.
            Process.Start(FileName)
            MessageBox.Show("Proceso ejecutado satisfactoriamente.", "Aviso", MessageBoxButtons.OK)
        Catch exc As Exception
            Throw exc
        End Try

    End Function


    ''' <summary>
    ''' Returns the layout as a MemoryStream rewound to position 0, ready for
    ''' RestoreLayoutFromStream. Editor is untyped and its members are bound late, so any object
    ''' exposing SaveLayoutToStream is accepted. A Nothing editor yields an empty stream.
    ''' </summary>
    Public Shared Function GetLayoutXml(Editor) As Object
        Dim ms As MemoryStream = New MemoryStream()

        If Editor IsNot Nothing Then
            ' The type test is exact, so a class derived from GridView takes the single-argument
            ' branch rather than FullLayout.
            If Editor.[GetType]() Is GetType(GridView) Then

                Editor.SaveLayoutToStream(ms, OptionsLayoutBase.FullLayout)
            Else
                Editor.SaveLayoutToStream(ms)
            End If

            ' Resets the read position to the start. Without the rewind, a later restore would
            ' read from the end of the written data and find nothing.
            ms.Seek(0, SeekOrigin.Begin)
            ms.Position = 0
        End If

        Return ms
    End Function

    ''' <summary>
    ''' Passes AllText False, so values keep their types where the library maps them. As with the
    ''' path-and-name overload, invalid input falls through and yields 0.
    ''' </summary>
    Public Shared Function Save2ExcelFile(ByVal dt As DataTable, ByVal FullFileName As String) As Integer
        Try
            If dt IsNot Nothing AndAlso (Not String.IsNullOrEmpty(FullFileName)) Then
                Return Save2ExcelFile(dt, FullFileName, False)
            End If

        Catch ex As Exception
            Console.WriteLine(String.Format("Exception:{0}", ex), "Error")
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Writes dt into the first worksheet of a new workbook starting at A1, then saves it at
    ''' FullFileName. Returns 0 on success, and failures throw.
    ''' </summary>
    Public Shared Function Save2ExcelFile(ByVal dt As DataTable, ByVal FullFileName As String, ByVal AllText As Boolean) As Integer
        Try
            If dt IsNot Nothing AndAlso (Not String.IsNullOrEmpty(FullFileName)) Then
                Dim book = SpreadsheetGear.Factory.GetWorkbook()
                Dim sheet = book.Worksheets(0)
                Dim range = sheet.Cells("A1")
                ' With AllText every value is written as text. With None the library keeps numbers
                ' and dates as typed cells.
                If AllText Then
                    range.CopyFromDataTable(dt, SpreadsheetGear.Data.SetDataFlags.AllText)
                Else
                    range.CopyFromDataTable(dt, SpreadsheetGear.Data.SetDataFlags.None)
                End If

                ' Any existing file is deleted first. A file that cannot be deleted, for example
                ' one open in another program, raises here before anything is written.
                If File.Exists(FullFileName) Then
                    File.Delete(FullFileName)
                End If
                sheet.UsedRange.Columns.AutoFit()
                ' Excel8 is the Excel 97-2003 binary format, matching the ".xls" suffix added by
                ' the path-and-name overload.
                book.SaveAs(FullFileName, SpreadsheetGear.FileFormat.Excel8)
                book.Close()
                ' 0 signals success. If dt is Nothing or the name is empty, the function ends
                ' without Return and also yields 0.
                Return 0
            End If

        Catch ex As Exception
            Console.WriteLine(String.Format("Exception:{0}", ex), "Error")
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Writes each table of dsXls to its own worksheet, in table order, and saves under path plus
    ''' fileName plus ".xls". Returns False only when an argument is missing; I/O or library
    ''' failures throw.
    ''' </summary>
    Public Shared Function Save2ExcelFile(ByVal dsXls As DataSet, ByVal path As String, ByVal fileName As String) As Boolean
        Try
            If dsXls IsNot Nothing AndAlso path IsNot Nothing AndAlso fileName IsNot Nothing AndAlso fileName.Trim <> String.Empty Then
                Dim workbook = SpreadsheetGear.Factory.GetWorkbook()
                Dim nSheet = 0
                For Each dt As DataTable In dsXls.Tables
                    ' The first table reuses the worksheet at index 0. Each later table adds a
                    ' sheet and then addresses it by the running index nSheet.
                    If nSheet <> 0 Then
                        workbook.Worksheets.Add()
                    End If
                    Dim sheet = workbook.Worksheets(nSheet)
                    sheet.Cells("A1").CopyFromDataTable(dt, SpreadsheetGear.Data.SetDataFlags.None)
                    sheet.UsedRange.Columns.AutoFit()
                    sheet.Name = dt.TableName
                    nSheet = nSheet + 1
                Next
                ' Unlike the DataTable overload, no existing file is deleted before SaveAs.
                Dim rutaFull As String = Funciones.mod_path_(path) & fileName & ".xls"
                workbook.SaveAs(rutaFull, SpreadsheetGear.FileFormat.Excel8)
                workbook.Close()
                Return True
            End If
            Return False
        Catch ex As Exception
            Console.WriteLine(String.Format("Exception:{0}", ex.ToString))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Starts the given file as a process, with its folder as the working directory. It has no
    ''' Return, so it always yields 0 when no exception occurs.
    ''' </summary>
    Public Shared Function OpenExcelFile(ByVal FileFullName As String) As Integer
        Dim path As String = ""
        Dim proc As New Process
        Try
            path = FileFullName
            ' The directory is the text up to and including the last backslash, Chr(92). Example:
            ' "C:\a\b.xls" gives position 5 and dir "C:\a\". A name with no backslash gives
            ' position 0 and an empty dir.
            Dim dir = path.Substring(0, InStrRev(path, Chr(92)))

            ' The file itself is the start target, so the program that opens it depends on how the
            ' system handles that file type.
            Dim startInfo As New ProcessStartInfo(FileFullName)
            startInfo.WorkingDirectory = dir
            startInfo.Arguments = String.Empty
            proc.StartInfo = startInfo
            proc.Start()
        Catch ex As Exception
            Console.WriteLine(String.Format("Exception: {0}", ex.Message))
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Loads the file with SpreadsheetGear and returns every sheet as a DataTable in one DataSet.
    ''' </summary>
    Public Shared Function GetExcelData(ByVal FileName As String) As DataSet
        Try
            Dim workbook = SpreadsheetGear.Factory.GetWorkbook(FileName)
            ' FormattedText returns each cell as its displayed text, and HiddenCellValues includes
            ' hidden cells. The None flag is 0, so it adds nothing to the combination.
            Dim ds As DataSet = workbook.GetDataSet(SpreadsheetGear.Data.GetDataFlags.None Or SpreadsheetGear.Data.GetDataFlags.FormattedText Or SpreadsheetGear.Data.GetDataFlags.HiddenCellValues)
            Return ds
        Catch ex As Exception
            ' Only the message survives; the original exception is not attached. GetExcelDataSet
            ' folds this message into its combined error.
            Dim exc = String.Format("Error al obtener la informacion del archivo. {0}", ex.Message)
            Console.WriteLine(exc)
            Throw New Exception(exc)
        End Try
    End Function

    ''' <summary>
    ''' obtiene la informacion de un archivo XLSX por medio de la libreria ClosedXML
    ''' </summary>
    ''' <param name="FileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetExcelDataXLSX(ByVal FileName As String) As DataSet
        ' Reads each worksheet in two passes: the first finds the column span, and the second
        ' fills a DataTable whose first used row gives the column names. Every value is stored as
        ' a string.
        Try
            Using workbook As XLWorkbook = New XLWorkbook(FileName)
                Dim sheetcount As Integer = workbook.Worksheets.Count
                Dim ds As DataSet = New DataSet(Path.GetFileName(FileName))

                ' ClosedXML worksheet indexes are 1-based, so the loop runs from 1 to the count.
                For i As Integer = 1 To sheetcount
                    Dim ws As IXLWorksheet = workbook.Worksheet(i)
                    Dim first As Boolean = True
                    Dim firstColumn As Integer = 0
                    Dim lastColumn As Integer = 0
                    Dim dt As DataTable = New DataTable(ws.Name)

                    For Each row As IXLRow In ws.Rows()

                        For Each cell As IXLCell In row.Cells()

                            ' firstColumn takes the column of the first cell visited, which is in
                            ' the first used row. lastColumn becomes the largest column seen in
                            ' any row. Example: cells B1:D1 and B2:F2 give firstColumn 2 and
                            ' lastColumn 6, so every row is read across B to F.
                            If (firstColumn = 0) Then
                                firstColumn = cell.Address.ColumnNumber
                            End If

                            If (cell.Address.ColumnNumber > lastColumn) Then
                                lastColumn = cell.Address.ColumnNumber
                            End If
                        Next
                    Next

                    ' Second pass. Each row is read across the same firstColumn to lastColumn
                    ' span, including empty cells, so values line up with the header columns by
                    ' position.
                    For Each row As IXLRow In ws.Rows()

                        If first Then

                            For Each cell As IXLCell In (row.Cells(firstColumn, lastColumn))

                                ' The header text becomes the DataColumn name. A repeated header
                                ' raises a duplicate-name exception, which the catch turns into
                                ' the generic read error.
                                dt.Columns.Add(cell.Value.ToString())
                            Next
                            first = False
                        Else
                            ' An empty row is added first and then filled through the last-row
                            ' index, one column per cell in the span.
                            dt.Rows.Add()
                            Dim cellIndex As Integer = 0

                            For Each cell As IXLCell In (row.Cells(firstColumn, lastColumn))

                                dt.Rows((dt.Rows.Count - 1))(cellIndex) = cell.Value.ToString()
                                cellIndex += 1
                            Next
                        End If
                    Next

                    ' A sheet with no used cells still adds an empty table named after the sheet.
                    ds.Tables.Add(dt)
                Next
                workbook.Dispose()
                Return ds
            End Using
        Catch ex As Exception
            Dim exc = String.Format("Error al obtener la informacion del archivo. {0}", ex.Message)
            Console.WriteLine(exc)
            Throw New Exception(exc)
        End Try
    End Function

    ''' <summary>
    ''' Tries the SpreadsheetGear reader first and falls back to the ClosedXML reader only when the
    ''' first one throws.
    ''' </summary>
    Public Shared Function GetExcelDataSet(ByVal FileName As String) As DataSet
        Try
            Try
                Return GetExcelData(FileName)
            Catch exDev As Exception
                Try
                    Return GetExcelDataXLSX(FileName)
                Catch ex As Exception
                    ' When both readers fail, both messages are joined with a hint to save as
                    ' xlsx. The outer catch then wraps this text again, so the caller sees the
                    ' outer prefix followed by the inner one.
                    Throw New Exception(String.Format("no fue posible leer el archivo excel: {0}. {1}. {2}", exDev.Message, ex.Message, "Guarde el archivo en formato xlsx"))
                End Try
            End Try

        Catch ex As Exception
            Dim exc = String.Format("Error al leer informacion del archivo. {0}", ex.Message)
            Console.WriteLine(exc)
            Throw New Exception(exc)
        End Try
    End Function

    ''' <summary>
    ''' Reads a CSV file into a DataTable through the ODBC text driver, after rewriting schema.ini
    ''' in the file's folder so the driver parses it as headerless comma-delimited ANSI text.
    ''' </summary>
    Public Shared Function GetCSVFileData(ByVal CSVFilePath As String) As DataTable
        Dim result As DataTable = Nothing
        Dim csv_ConnectionOleDB As OdbcConnection = Nothing
        Dim csv_DataAdapter As OdbcDataAdapter = Nothing
        Try
            'create schema file
            Call Generate_SchemaIniFile4_TableCSV(CSVFilePath)
            Dim CSV As FileInfo = New FileInfo(CSVFilePath)
            Dim CSV_DataTableReader As DataTable = Nothing
            ' The text driver treats the folder named by Dbq as the database and each file in it
            ' as a table. It reads schema.ini from that same folder, which is why the schema is
            ' written first.
            csv_ConnectionOleDB = New OdbcConnection("Driver={Microsoft Text Driver (*.txt; *.csv)};Dbq=" & CSV.Directory.FullName & ";Extensions=asc,csv,tab,txt;Persist Security Info=False;")
            csv_ConnectionOleDB.Open()
            ' The file name is the table name inside brackets. Any ']' is doubled so the
            ' identifier still closes correctly; for example "a]b.csv" becomes [a]]b.csv].
            csv_DataAdapter = New OdbcDataAdapter(String.Format("SELECT * FROM [{0}]", CSV.Name.Replace("]", "]]")), csv_ConnectionOleDB)
            ' The table is named after the file with its extension text removed, so "data.csv"
            ' gives "data". Replace removes every occurrence of that text, not only the trailing
            ' one.
            CSV_DataTableReader = New DataTable(CSV.Name.Replace(CSV.Extension, String.Empty))
            csv_DataAdapter.Fill(CSV_DataTableReader)
            csv_ConnectionOleDB.Close()
            result = CSV_DataTableReader
        Catch ex As Exception
            Dim exception As String = String.Format("Error al obtener informacion del archivo .CSV Exc:{0}", ex.Message)
            Console.WriteLine(exception)
            Throw New Exception(exception)
        Finally
            ' The Finally block covers the failure paths: it closes the connection if it is still
            ' open and disposes both objects, whether Fill succeeded or not.
            If csv_ConnectionOleDB IsNot Nothing AndAlso csv_ConnectionOleDB.State = ConnectionState.Open Then
                csv_ConnectionOleDB.Close()
            End If
            If csv_ConnectionOleDB IsNot Nothing Then
                csv_ConnectionOleDB.Dispose()
            End If
            If csv_DataAdapter IsNot Nothing Then
                csv_DataAdapter.Dispose()
            End If
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Genera el archivo que contiene la estructura esquema de la tabla
    ''' </summary>
    ''' <param name="CSVFilePath"></param>
    ''' <remarks></remarks>
    Private Shared Sub Generate_SchemaIniFile4_TableCSV(ByVal CSVFilePath As String)
        ' Writes a single section, named by the CSV file name, that the text driver matches to the
        ' table in the SELECT.
        Try
            Dim CSV As FileInfo = New FileInfo(CSVFilePath)
            ' FileMode.Create truncates any schema.ini already in the folder, so afterwards it
            ' holds only this file's section.
            Using writer As StreamWriter = New StreamWriter(New FileStream(Path.Combine(CSV.Directory.FullName, "schema.ini"), FileMode.Create, FileAccess.Write))
                writer.WriteLine(String.Format("[{0}]", CSV.Name))
                ' ColNameHeader=False makes the driver treat the first line as data rather than
                ' column names.
                writer.WriteLine("ColNameHeader=False")
                writer.WriteLine("Format=CSVDelimited")
                ' MaxScanRows=0 makes the driver scan every row when guessing column types.
                writer.WriteLine("MaxScanRows=0")
                writer.WriteLine("CharacterSet=ANSI")
                writer.Close()
            End Using
        Catch ex As Exception
            Dim exception As String = String.Format("Error al crear el schema.ini Exc:{0}", ex.Message)
            Console.WriteLine(exception)
            Throw New Exception(exception)
        End Try
    End Sub

    ''' <summary>
    ''' Same connection, query and cleanup as GetCSVFileData. Only the schema differs: it also
    ''' declares a catalog-dependent number of Text columns.
    ''' </summary>
    Public Shared Function GetCSVFileData69(ByVal CSVFilePath As String, ByVal ds As DataSet, ByVal Catalogo As String, ByVal A69 As String) As DataTable
        Dim result As DataTable = Nothing
        Dim csv_ConnectionOleDB As OdbcConnection = Nothing
        Dim csv_DataAdapter As OdbcDataAdapter = Nothing
        Try
            'create schema file
            Call Generate_SchemaIniFile4_TableCSV69(CSVFilePath, ds, Catalogo, A69)

            Dim CSV As FileInfo = New FileInfo(CSVFilePath)
            Dim CSV_DataTableReader As DataTable = Nothing
            csv_ConnectionOleDB = New OdbcConnection("Driver={Microsoft Text Driver (*.txt; *.csv)};Dbq=" & CSV.Directory.FullName & ";Extensions=asc,csv,tab,txt;Persist Security Info=False;")
            csv_ConnectionOleDB.Open()
            csv_DataAdapter = New OdbcDataAdapter(String.Format("SELECT * FROM [{0}]", CSV.Name.Replace("]", "]]")), csv_ConnectionOleDB)
            CSV_DataTableReader = New DataTable(CSV.Name.Replace(CSV.Extension, String.Empty))
            csv_DataAdapter.Fill(CSV_DataTableReader)
            csv_ConnectionOleDB.Close()
            result = CSV_DataTableReader
        Catch ex As Exception
            Dim exception As String = String.Format("Error al obtener informacion del archivo .CSV Exc:{0}", ex.Message)
            Console.WriteLine(exception)
            Throw New Exception(exception)
        Finally
            If csv_ConnectionOleDB IsNot Nothing AndAlso csv_ConnectionOleDB.State = ConnectionState.Open Then
                csv_ConnectionOleDB.Close()
            End If
            If csv_ConnectionOleDB IsNot Nothing Then
                csv_ConnectionOleDB.Dispose()
            End If
            If csv_DataAdapter IsNot Nothing Then
                csv_DataAdapter.Dispose()
            End If
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Genera el archivo que contiene la estructura esquema de la tabla
    ''' </summary>
    ''' <param name="CSVFilePath"></param>
    ''' <remarks></remarks>
    Private Shared Sub Generate_SchemaIniFile4_TableCSV69(ByVal CSVFilePath As String, ByVal ds As DataSet, ByVal Catalogo As String, ByVal A69 As String)
        ' Writes the base CSV settings, then declares ColN Text entries whose count comes from a
        ' lookup chain through the SP4, SP3 and SP2 tables of ds.
        Try
            Dim CSV As FileInfo = New FileInfo(CSVFilePath)
            Dim IDSP4 As Integer = 0
            Using writer As StreamWriter = New StreamWriter(New FileStream(Path.Combine(CSV.Directory.FullName, "schema.ini"), FileMode.Create, FileAccess.Write))
                writer.WriteLine(String.Format("[{0}]", CSV.Name))
                writer.WriteLine("ColNameHeader=False")
                writer.WriteLine("Format=CSVDelimited")
                writer.WriteLine("MaxScanRows=0")
                writer.WriteLine("CharacterSet=ANSI")
                ' The first SP4 row whose CATALOGO equals Catalogo supplies IDSP3. With no match,
                ' only the base settings are written.
                Dim SP4() As DataRow = ds.Tables("SP4").Select(String.Format("CATALOGO='{0}'", Catalogo))
                If SP4.Length > 0 Then
                    If ds IsNot Nothing AndAlso ds.Tables.Contains("SP3") AndAlso ds.Tables("SP3").Rows.Count > 0 Then
                        ' The SP3 row whose ID equals that IDSP3 supplies IDSP2, kept in IDSP4. If
                        ' no SP3 row matches, indexing (0) throws and the catch reports it as a
                        ' schema.ini error.
                        IDSP4 = Convert.ToInt32(ds.Tables("SP3").Select(String.Format("ID='{0}'", SP4(0)("IDSP3")))(0)("IDSP2"))
                        If ds IsNot Nothing AndAlso ds.Tables.Contains("SP2") AndAlso ds.Tables("SP2").Rows.Count > 0 Then
                            ' The number of SP2 rows whose ID equals IDSP4 decides how many
                            ' columns are declared.
                            Dim SP6() As DataRow = ds.Tables("SP2").Select(String.Format("ID='{0}'", IDSP4))
                            'bucle que carga la cantidad de columnas de numeración correlativa segun el SP6
                            For i As Integer = 1 To SP6.Length
                                ' Each declared column is named ColN and typed Text, so the driver
                                ' returns those values as strings instead of inferring numbers.
                                ' Example: 3 matching SP2 rows write Col1, Col2 and Col3.
                                writer.WriteLine(String.Format("Col{0}=Col{0} Text", i))
                            Next
                            ' A69 equal to "S" declares one more Text column; with 3 matching rows
                            ' that is Col4.
                            If A69 = "S" Then
                                writer.WriteLine(String.Format("Col{0}=Col{0} Text", SP6.Length + 1))
                            End If
                        End If
                    End If
                End If

                writer.Close()
            End Using
        Catch ex As Exception
            Dim exception As String = String.Format("Error al crear el schema.ini Exc:{0}", ex.Message)
            Console.WriteLine(exception)
            Throw New Exception(exception)
        End Try
    End Sub


    ''' <summary>
    ''' Same reading flow as GetCSVFileData, with a schema sized from the whole SP2 table of ds.
    ''' </summary>
    Public Shared Function GetCSVFileData69Local(ByVal CSVFilePath As String, ds As DataSet) As DataTable
        Dim result As DataTable = Nothing
        Dim csv_ConnectionOleDB As OdbcConnection = Nothing
        Dim csv_DataAdapter As OdbcDataAdapter = Nothing
        Try
            'create schema file
            Call Generate_SchemaIniFile4_TableCSV69Local(CSVFilePath, ds)

            Dim CSV As FileInfo = New FileInfo(CSVFilePath)
            Dim CSV_DataTableReader As DataTable = Nothing
            csv_ConnectionOleDB = New OdbcConnection("Driver={Microsoft Text Driver (*.txt; *.csv)};Dbq=" & CSV.Directory.FullName & ";Extensions=asc,csv,tab,txt;Persist Security Info=False;")
            csv_ConnectionOleDB.Open()
            csv_DataAdapter = New OdbcDataAdapter(String.Format("SELECT * FROM [{0}]", CSV.Name.Replace("]", "]]")), csv_ConnectionOleDB)
            CSV_DataTableReader = New DataTable(CSV.Name.Replace(CSV.Extension, String.Empty))
            csv_DataAdapter.Fill(CSV_DataTableReader)
            csv_ConnectionOleDB.Close()
            result = CSV_DataTableReader
        Catch ex As Exception
            Dim exception As String = String.Format("Error al obtener informacion del archivo .CSV Exc:{0}", ex.Message)
            Console.WriteLine(exception)
            Throw New Exception(exception)
        Finally
            If csv_ConnectionOleDB IsNot Nothing AndAlso csv_ConnectionOleDB.State = ConnectionState.Open Then
                csv_ConnectionOleDB.Close()
            End If
            If csv_ConnectionOleDB IsNot Nothing Then
                csv_ConnectionOleDB.Dispose()
            End If
            If csv_DataAdapter IsNot Nothing Then
                csv_DataAdapter.Dispose()
            End If
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Genera el archivo que contiene la estructura esquema de la tabla
    ''' </summary>
    ''' <param name="CSVFilePath"></param>
    ''' <remarks></remarks>
    Private Shared Sub Generate_SchemaIniFile4_TableCSV69Local(ByVal CSVFilePath As String, dSs As DataSet)
        ' Declares one Text column per row of the SP2 table, with no filtering. If ds has no SP2
        ' table, the lookup fails and the catch reports it as a schema.ini error.
        Try
            Dim CSV As FileInfo = New FileInfo(CSVFilePath)
            Using writer As StreamWriter = New StreamWriter(New FileStream(Path.Combine(CSV.Directory.FullName, "schema.ini"), FileMode.Create, FileAccess.Write))
                writer.WriteLine(String.Format("[{0}]", CSV.Name))
                writer.WriteLine("ColNameHeader=False")
                writer.WriteLine("Format=CSVDelimited")
                writer.WriteLine("MaxScanRows=0")
                writer.WriteLine("CharacterSet=ANSI")
                'bucle que carga la cantidad de columnas de numeración correlativa segun el SP6
                For i As Integer = 1 To dSs.Tables("SP2").Rows.Count
                    writer.WriteLine(String.Format("Col{0}=Col{0} Text", i))
                Next
                writer.Close()
            End Using
        Catch ex As Exception
            Dim exception As String = String.Format("Error al crear el schema.ini Exc:{0}", ex.Message)
            Console.WriteLine(exception)
            Throw New Exception(exception)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the column list from catalog metadata in ds, then parses the pipe-delimited file by
    ''' hand: lines up to the one containing "CODTMP" are skipped, optional blank rows are inserted,
    ''' and each later line becomes one row.
    ''' </summary>
    Public Shared Function GetCSVFile69New(ByVal CSVFilePath As String, ByVal ds As DataSet, ByVal Catalogo As String, ByVal A69 As String) As DataTable
        Try


            Dim DtNew As DataTable = New DataTable()
            Dim idsp2 As Integer = 0
            Dim c As Integer = 0
            ' If no SP4 row matches Catalogo, no columns are defined, and the parsing below adds
            ' rows that hold no fields.
            Dim SP4() As DataRow = ds.Tables("SP4").Select(String.Format("CATALOGO='{0}'", Catalogo))
            If SP4.Length > 0 Then
                ' SP6Table is a copy, so the deletions below leave ds.Tables("SP2") untouched.
                Dim SP6Table As DataTable = ds.Tables("SP2").Copy
                If ds IsNot Nothing Then
                    If ds.Tables.Contains("SP3") AndAlso ds.Tables("SP3").Rows.Count > 0 Then
                        If ds IsNot Nothing AndAlso ds.Tables.Contains("SP1") AndAlso ds.Tables("SP1").Rows.Count > 0 Then

                            ' The SP1 row whose ID equals the catalog's IDSP3 supplies two counts:
                            ' ID_O becomes idsp2, which controls the leading ADDAMIN columns, and
                            ' ID_N becomes c, which controls the blank leading rows.
                            Dim rows As DataRow() = ds.Tables("SP1").Select(String.Format("ID='{0}'", SP4(0)("IDSP3")))
                            idsp2 = Convert.ToInt32(rows(0)("ID_O"))
                            c = Convert.ToInt32(rows(0)("ID_N"))
                        End If


                        ' Rows are walked from the end so that deleting one does not shift indexes
                        ' still to be visited. A row is dropped when its IDSP2 differs from the
                        ' catalog's IDSP3 or its ID_N is "S". Removing the "S" rows also keeps the
                        ' Convert.ToInt32 below from meeting that text.
                        For i As Integer = SP6Table.Rows.Count - 1 To 0 Step -1
                            Dim r As DataRow = SP6Table.Rows(i)
                            If (r.Item("IDSP2").ToString <> SP4(0)("IDSP3") Or r.Item("ID_N").ToString = "S") Then
                                r.Delete()
                            End If
                        Next

                        ' AcceptChanges physically removes the rows marked Deleted, so the later
                        ' For Each sees only the kept rows.
                        SP6Table.AcceptChanges()

                        Dim dtNewSP6 As DataTable = ds.Tables("SP2").Clone()

                        dtNewSP6.Columns.Remove(dtNewSP6.Columns("ID_N"))

                        ' ID_N is redeclared as Int32 so the sort below is numeric. As strings
                        ' "10" sorts before "9"; as integers 9 comes first.
                        dtNewSP6.Columns.Add("ID_N", System.Type.[GetType]("System.Int32"))

                        For Each r As DataRow In SP6Table.Rows
                            Dim source As DataRow = dtNewSP6.NewRow()
                            ' The value is converted to Integer in the source row, and ImportRow
                            ' then copies the row by column name into the Int32-typed clone.
                            r.Item("ID_N") = Convert.ToInt32(r.Item("ID_N"))
                            source = r
                            dtNewSP6.ImportRow(source)
                        Next

                        ' Sorting the default view and materialising it with ToTable yields a new
                        ' table in ascending ID_N order.
                        dtNewSP6.DefaultView.Sort = "ID_N ASC"
                        dtNewSP6 = dtNewSP6.DefaultView.ToTable()


                        If dtNewSP6 IsNot Nothing AndAlso dtNewSP6.Rows.Count > 0 Then
                            ' Only rows with ID_O equal to '5' contribute data columns, in ID_N
                            ' order.
                            Dim SP6() As DataRow = dtNewSP6.Select("ID_O='5'")

                            ' idsp2 - 1 leading columns are added first. Example: idsp2 = 3 gives
                            ' ADDAMIN1 and ADDAMIN2, while 0 or 1 adds none.
                            If idsp2 > 1 Then
                                For i As Integer = 1 To idsp2 - 1
                                    DtNew.Columns.Add(String.Format("ADDAMIN{0}", i))
                                Next
                            End If

                            ' A row becomes a column named by NOMETA when DATA is "S" or empty. A
                            ' repeated NOMETA raises a duplicate-name exception.
                            For Each r As DataRow In SP6
                                If r("DATA").ToString() = "S" Or r("DATA").ToString() = String.Empty Then

                                    DtNew.Columns.Add(r("NOMETA").ToString())
                                End If
                            Next
                        End If
                    End If
                End If
            End If

            ' The whole file is read with Encoding.Default, run through the regex replacement and
            ' written back in place with the same encoding, then reopened for line-by-line
            ' reading.
            Dim reader As System.IO.StreamReader = New System.IO.StreamReader(CSVFilePath, System.Text.Encoding.Default)
            Dim data As String = System.Text.RegularExpressions.Regex.Replace(reader.ReadToEnd(), "^\s*$[\r\n]*", String.Empty)
            reader.Close()
            reader.Dispose()
            File.WriteAllText(CSVFilePath, data, System.Text.Encoding.Default)

            reader = New System.IO.StreamReader(CSVFilePath, System.Text.Encoding.Default)

            ' Lines are skipped up to and including the first one containing "CODTMP", so data
            ' starts on the next line. If no line contains it, ReadLine returns Nothing at end of
            ' file, the ToString call throws, and the result is the generic header error.
            Dim isFisrstData As Boolean = False
            While isFisrstData = False

                If reader.ReadLine.ToString.Contains("CODTMP") Then
                    isFisrstData = True
                End If
            End While

            ' When c is greater than 1, c empty rows go before the data. Example: c = 2 gives two
            ' blank rows, while c = 1 gives none.
            If c > 1 Then
                For i As Integer = 1 To c
                    Dim dRow As DataRow = DtNew.NewRow()
                    DtNew.Rows.Add(dRow)
                Next
            End If

            While Not reader.EndOfStream
                ' The pattern "\|" splits on a literal pipe. No quoting is recognised, so a pipe
                ' inside a value starts a new field.
                Dim split() As String = System.Text.RegularExpressions.Regex.Split(reader.ReadLine(), "\|")

                Dim dRow As DataRow = DtNew.NewRow()
                ' Fields map to columns by position, and both branches assign split(i) whenever
                ' that field exists. Short lines leave trailing columns DBNull and extra fields
                ' are ignored. Example: with 4 columns, the line "a|b" fills only the first two.
                For i As Integer = 0 To DtNew.Columns.Count - 1
                    If split.Length = DtNew.Columns.Count Then
                        dRow(i) = split(i)
                    ElseIf (i <= split.Length - 1) Then
                        dRow(i) = split(i)
                    End If
                Next
                DtNew.Rows.Add(dRow)
            End While
            reader.Close()
            reader.Dispose()

            Return DtNew

        Catch ex As Exception
            Dim exception As String = String.Format("Error al obtener headers CSV Exc:{0}", ex.Message)
            Console.WriteLine(exception)
            Throw New Exception(exception)
        End Try
    End Function
    ''' <summary>
    ''' Parses a pipe-delimited file whose first line holds the column names and whose remaining
    ''' lines each become one row.
    ''' </summary>
    Public Shared Function GetCSVFile69NewLocal(ByVal CSVFilePath As String) As DataTable
        Try


            Dim DtNew As DataTable = New DataTable()


            Dim reader As System.IO.StreamReader = New System.IO.StreamReader(CSVFilePath, System.Text.Encoding.Default)
            ' An empty file makes ReadLine return Nothing, so Split throws and the generic header
            ' error is raised.
            Dim Headers() As String = reader.ReadLine.Split("|"c)
            For Each h As String In Headers
                ' Double quotes are stripped from header names. A repeated name raises a
                ' duplicate-name exception.
                DtNew.Columns.Add(h.Replace("""", String.Empty))

            Next


            While Not reader.EndOfStream
                ' Data lines use the same positional mapping as GetCSVFile69New, and unlike the
                ' headers they keep any double quotes.
                Dim split() As String = reader.ReadLine().Split("|"c)

                Dim dRow As DataRow = DtNew.NewRow()
                For i As Integer = 0 To DtNew.Columns.Count - 1
                    If split.Length = DtNew.Columns.Count Then
                        dRow(i) = split(i)
                    ElseIf (i <= split.Length - 1) Then
                        dRow(i) = split(i)
                    End If
                Next
                DtNew.Rows.Add(dRow)
            End While
            reader.Close()
            reader.Dispose()

            Return DtNew

        Catch ex As Exception
            Dim exception As String = String.Format("Error al obtener headers CSV Exc:{0}", ex.Message)
            Console.WriteLine(exception)
            Throw New Exception(exception)
        End Try
    End Function

    ''' <summary>
    ''' Reads every sheet with the DevExpress spreadsheet engine into a DataTable named after the
    ''' sheet, using row 0 as headers. Declared without a return type, it returns the DataSet as
    ''' Object.
    ''' </summary>
    Public Shared Function GetDataOfExcel(ByVal FileName As String)
        Dim workbook As DevExpress.Spreadsheet.Workbook = Nothing
        Try
            Dim dsResult As DataSet = New DataSet
            workbook = New Workbook()
            ' FileMode.Open requires the file to exist. Using closes the stream after all sheets
            ' are copied.
            Using fileStream As FileStream = New FileStream(FileName, FileMode.Open)
                ' Equals is case-sensitive here, so only ".xlsx" loads as XLSX; ".XLSX" and every
                ' other extension load as XLS.
                If Path.GetExtension(FileName).Equals(".xlsx") Then
                    workbook.LoadDocument(fileStream, DevExpress.Spreadsheet.DocumentFormat.Xlsx)
                Else
                    workbook.LoadDocument(fileStream, DevExpress.Spreadsheet.DocumentFormat.Xls)
                End If

                For Sheet As Integer = 0 To workbook.Worksheets.Count - 1
                    ' LastUsedIndex values are zero-based, so both loops run inclusive to them.
                    ' Example: last used row 3 and column 2 give columns 0 to 2, row 0 as headers
                    ' and rows 1 to 3 as data.
                    Dim TotalRows As Integer = workbook.Worksheets(Sheet).Rows.LastUsedIndex
                    Dim TotalCols As Integer = workbook.Worksheets(Sheet).Columns.LastUsedIndex
                    Dim dtResult As DataTable = New DataTable(workbook.Worksheets(Sheet).Name)
                    Dim columnName As String = String.Empty
                    For Col As Integer = 0 To TotalCols
                        ' TextValue is Nothing for a cell that does not hold text, and then the
                        ' name COLUMN_n, with n the column index, is used instead. Repeated header
                        ' texts raise a duplicate-name exception.
                        columnName = workbook.Worksheets(Sheet).Columns(Col)(0).Value.TextValue
                        dtResult.Columns.Add(IIf(columnName IsNot Nothing, columnName, String.Format("COLUMN_{0}", Col)))
                    Next

                    For Row As Integer = 1 To TotalRows
                        Dim dr As DataRow = dtResult.NewRow()
                        For Col As Integer = 0 To TotalCols
                            ' Date cells are stored as text in yyyy/MM/dd form, which drops any
                            ' time part. Other cells are assigned their cell value unchanged.
                            If workbook.Worksheets(Sheet).Columns(Col)(Row).Value.IsDateTime Then
                                dr(Col) = workbook.Worksheets(Sheet).Columns(Col)(Row).Value.DateTimeValue.ToString("yyyy/MM/dd")
                            Else
                                dr(Col) = workbook.Worksheets(Sheet).Columns(Col)(Row).Value
                            End If

                        Next
                        dtResult.Rows.Add(dr)
                    Next
                    dsResult.Tables.Add(dtResult)
                Next

                Return dsResult
            End Using
        Catch ex As Exception
            Throw New Exception(String.Format("Error al cargar informacion del excel {0}", ex.Message))
        Finally
            ' The workbook is disposed on both the success and failure paths.
            workbook.Dispose()
        End Try
    End Function

End Class
End Namespace
