' Stand-in for SpreadsheetGear (namespace SpreadsheetGear): the library can't be had here, so workbooks are opened,
' read and written through ClosedXML. An Excel 97-2003 (.xls) file is read through ExcelDataReader into a ClosedXML
' workbook (its cell values only: no formats, hidden rows or columns). Limits of the stand-in: SaveAs writes Office
' Open XML whatever FileFormat is asked for, also under a .xls name (Excel opens it after a warning), and a new
' workbook holds one sheet named "Hoja1" (sheets added later are Hoja2, Hoja3 …).

Namespace SpreadsheetGear

    Public NotInheritable Class Factory
        Private Sub New()
        End Sub

        ''' <summary>A new workbook with one empty sheet.</summary>
        Public Shared Function GetWorkbook() As IWorkbook
            Dim book As New XLWorkbook()
            book.Worksheets.Add("Hoja1")
            Return New Workbook(book)
        End Function

        ''' <summary>Opens the workbook file; throws when it is missing or isn't a workbook that can be read.</summary>
        Public Shared Function GetWorkbook(fileName As String) As IWorkbook
            If Not File.Exists(fileName) Then Throw New FileNotFoundException("The workbook file does not exist.", fileName)
            Dim bytes As Byte()
            Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using ms As New MemoryStream()
                    fs.CopyTo(ms)
                    bytes = ms.ToArray()
                End Using
            End Using
            Try
                Return New Workbook(New XLWorkbook(New MemoryStream(bytes)))
            Catch ex As Exception
                Try
                    Return New Workbook(ReadExcel97(bytes))
                Catch
                    Throw New IOException(String.Format("'{0}' is not a workbook that can be opened: {1}", fileName, ex.Message), ex)
                End Try
            End Try
        End Function

        ''' <summary>The sheets and cell values of an Excel 97-2003 workbook, copied into a ClosedXML workbook.</summary>
        Private Shared Function ReadExcel97(bytes As Byte()) As XLWorkbook
            Dim book As New XLWorkbook()
            Using reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateBinaryReader(New MemoryStream(bytes))
                Do
                    Dim sheet As IXLWorksheet = book.Worksheets.Add(If(String.IsNullOrEmpty(reader.Name), "Hoja" & (book.Worksheets.Count + 1), reader.Name))
                    Dim row As Integer = 0
                    While reader.Read()
                        row += 1
                        For col As Integer = 0 To reader.FieldCount - 1
                            Dim value As Object = reader.GetValue(col)
                            If value IsNot Nothing Then Range.SetCell(sheet.Cell(row, col + 1), value, False)
                        Next
                    End While
                Loop While reader.NextResult()
            End Using
            If book.Worksheets.Count = 0 Then Throw New InvalidDataException("The workbook holds no sheet.")
            Return book
        End Function

        Public Shared Function GetWorkbookSet() As IWorkbookSet
            Return New WorkbookSet()
        End Function
    End Class

    Friend NotInheritable Class WorkbookSet
        Implements IWorkbookSet
    End Class

    Friend NotInheritable Class Workbook
        Implements IWorkbook, IWorksheets, ISheets

        Private ReadOnly _book As XLWorkbook

        Friend Sub New(book As XLWorkbook)
            _book = book
        End Sub

        Public ReadOnly Property Worksheets As IWorksheets Implements IWorkbook.Worksheets
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Sheets As ISheets Implements IWorkbook.Sheets
            Get
                Return Me
            End Get
        End Property

        Public Property ProtectStructure As Boolean Implements IWorkbook.ProtectStructure
            Get
                Return _book.IsProtected
            End Get
            Set(value As Boolean)
                If value AndAlso Not _book.IsProtected Then
                    _book.Protect()
                ElseIf Not value AndAlso _book.IsProtected Then
                    _book.Unprotect()
                End If
            End Set
        End Property

        Public ReadOnly Property Count As Integer Implements IWorksheets.Count, ISheets.Count
            Get
                Return _book.Worksheets.Count
            End Get
        End Property

        Private ReadOnly Property SheetItem(index As Integer) As ISheet Implements ISheets.Item
            Get
                Return Item(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As IWorksheet Implements IWorksheets.Item
            Get
                If index < 0 OrElse index >= _book.Worksheets.Count Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return New Worksheet(_book.Worksheet(index + 1))
            End Get
        End Property

        ''' <summary>The sheet of that name, or Nothing when there is none.</summary>
        Default Public ReadOnly Property Item(name As String) As IWorksheet Implements IWorksheets.Item
            Get
                Dim sheet As IXLWorksheet = Nothing
                If name IsNot Nothing AndAlso _book.Worksheets.TryGetWorksheet(name, sheet) Then Return New Worksheet(sheet)
                Return Nothing
            End Get
        End Property

        ''' <summary>Adds an empty sheet after the last one.</summary>
        Public Function Add() As IWorksheet Implements IWorksheets.Add
            Dim n As Integer = _book.Worksheets.Count + 1
            While _book.Worksheets.Contains("Hoja" & n)
                n += 1
            End While
            Return New Worksheet(_book.Worksheets.Add("Hoja" & n))
        End Function

        Public Sub SaveAs(fileName As String, fileFormat As FileFormat) Implements IWorkbook.SaveAs
            Using ms As New MemoryStream()
                _book.SaveAs(ms)
                File.WriteAllBytes(fileName, ms.ToArray())
            End Using
        End Sub

        Public Sub Close() Implements IWorkbook.Close
            _book.Dispose()
        End Sub

        ''' <summary>Each sheet as one table named after it, read from its used range.</summary>
        Public Function GetDataSet(flags As GetDataFlags) As DataSet Implements IWorkbook.GetDataSet
            Dim ds As New DataSet()
            For Each sheet As IXLWorksheet In _book.Worksheets
                ds.Tables.Add(ReadSheet(sheet, flags))
            Next
            Return ds
        End Function

        Private Shared Function ReadSheet(sheet As IXLWorksheet, flags As GetDataFlags) As DataTable
            Dim table As New DataTable(sheet.Name)
            Dim used As IXLRange = sheet.RangeUsed()
            If used Is Nothing Then Return table
            Dim withHidden As Boolean = (flags And GetDataFlags.HiddenCellValues) <> 0
            Dim asText As Boolean = (flags And GetDataFlags.FormattedText) <> 0
            Dim firstRow As Integer = used.RangeAddress.FirstAddress.RowNumber, lastRow As Integer = used.RangeAddress.LastAddress.RowNumber
            Dim firstCol As Integer = used.RangeAddress.FirstAddress.ColumnNumber, lastCol As Integer = used.RangeAddress.LastAddress.ColumnNumber
            Dim cols As List(Of Integer) = Enumerable.Range(firstCol, lastCol - firstCol + 1).Where(Function(c) withHidden OrElse Not sheet.Column(c).IsHidden).ToList()
            Dim rows As List(Of Integer) = Enumerable.Range(firstRow, lastRow - firstRow + 1).Where(Function(r) withHidden OrElse Not sheet.Row(r).IsHidden).ToList()
            Dim headerRow As Integer = 0
            If (flags And GetDataFlags.NoColumnHeaders) = 0 AndAlso rows.Count > 0 Then
                headerRow = rows(0)
                rows.RemoveAt(0)
            End If
            Dim values As New List(Of Object())
            For Each r As Integer In rows
                values.Add(cols.Select(Function(c) CellValue(sheet.Cell(r, c), asText)).ToArray())
            Next
            For i As Integer = 0 To cols.Count - 1
                Dim name As String = If(headerRow > 0, sheet.Cell(headerRow, cols(i)).GetFormattedString().Trim(), String.Empty)
                If name.Length = 0 Then name = "Column" & (i + 1)
                Dim unique As String = name, n As Integer = 1
                While table.Columns.Contains(unique)
                    n += 1
                    unique = name & n
                End While
                Dim index As Integer = i
                Dim columnType As Type = GetType(Object)
                If asText Then
                    columnType = GetType(String)
                ElseIf (flags And GetDataFlags.NoColumnTypes) = 0 Then
                    Dim types = values.Select(Function(v) v(index)).Where(Function(v) v IsNot DBNull.Value).Select(Function(v) v.GetType()).Distinct().ToList()
                    columnType = If(types.Count = 1, types(0), GetType(String))
                    If types.Count > 1 Then
                        For Each v As Object() In values
                            If v(index) IsNot DBNull.Value Then v(index) = Convert.ToString(v(index))
                        Next
                    End If
                End If
                table.Columns.Add(unique, columnType)
            Next
            For Each v As Object() In values
                table.Rows.Add(v)
            Next
            Return table
        End Function

        Private Shared Function CellValue(cell As IXLCell, asText As Boolean) As Object
            If cell.IsEmpty() Then Return DBNull.Value
            If asText AndAlso cell.DataType = XLDataType.DateTime Then
                ' ClosedXML 0.95 shows a date as its serial number here, so a date is shown in the current culture.
                Dim d As DateTime = cell.GetDateTime()
                Return If(d.TimeOfDay = TimeSpan.Zero, d.ToShortDateString(), d.ToString())
            End If
            If asText Then Return cell.GetFormattedString()
            Return cell.Value
        End Function
    End Class

    Friend NotInheritable Class Worksheet
        Implements IWorksheet

        Private ReadOnly _sheet As IXLWorksheet

        Friend Sub New(sheet As IXLWorksheet)
            _sheet = sheet
        End Sub

        Public Property Name As String Implements ISheet.Name
            Get
                Return _sheet.Name
            End Get
            Set(value As String)
                _sheet.Name = value
            End Set
        End Property

        Public ReadOnly Property Cells As IRange Implements IWorksheet.Cells
            Get
                Return New Range(_sheet, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber, False)
            End Get
        End Property

        ''' <summary>The range from the first to the last cell in use; A1 on an empty sheet.</summary>
        Public ReadOnly Property UsedRange As IRange Implements IWorksheet.UsedRange
            Get
                Dim used As IXLRange = _sheet.RangeUsed()
                If used Is Nothing Then Return New Range(_sheet, 1, 1, 1, 1, False)
                Dim a = used.RangeAddress
                Return New Range(_sheet, a.FirstAddress.RowNumber, a.FirstAddress.ColumnNumber, a.LastAddress.RowNumber, a.LastAddress.ColumnNumber, False)
            End Get
        End Property

        ''' <summary>Protects the sheet; only unlocked cells then take input. Nothing or "" protects without a password.</summary>
        Public Sub Protect(password As String) Implements IWorksheet.Protect
            If String.IsNullOrEmpty(password) Then _sheet.Protect() Else _sheet.Protect(password)
        End Sub
    End Class

End Namespace
