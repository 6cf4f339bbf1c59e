' Stand-in for DevExpress (DevExpress.Spreadsheet): a workbook that loads the cell values of an .xlsx document
' (read through ClosedXML) so that code can read its sheets, rows, columns and cells. It draws and calculates nothing.
Namespace DevExpress.Spreadsheet

    Public Enum DocumentFormat
        Undefined = 0
        Xlsx = 1
        Xls = 2
        Csv = 3
        Text = 4
        Xlsm = 5
    End Enum

    ''' <summary>The value of a cell: text, number, date or boolean.</summary>
    Public Class CellValue
        Implements IConvertible
        Private ReadOnly fValue As Object
        Public Sub New(value As Object)
            fValue = value
        End Sub
        Public Shared ReadOnly Property Empty As New CellValue(Nothing)
        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return fValue Is Nothing OrElse (TypeOf fValue Is String AndAlso DirectCast(fValue, String).Length = 0)
            End Get
        End Property
        Public ReadOnly Property IsText As Boolean
            Get
                Return TypeOf fValue Is String AndAlso Not IsEmpty
            End Get
        End Property
        Public ReadOnly Property IsNumeric As Boolean
            Get
                Return TypeOf fValue Is Double
            End Get
        End Property
        Public ReadOnly Property IsDateTime As Boolean
            Get
                Return TypeOf fValue Is DateTime
            End Get
        End Property
        Public ReadOnly Property IsBoolean As Boolean
            Get
                Return TypeOf fValue Is Boolean
            End Get
        End Property
        Public ReadOnly Property TextValue As String
            Get
                If IsText Then Return DirectCast(fValue, String)
                Return Nothing
            End Get
        End Property
        Public ReadOnly Property NumericValue As Double
            Get
                If IsNumeric Then Return DirectCast(fValue, Double)
                Return 0
            End Get
        End Property
        Public ReadOnly Property DateTimeValue As DateTime
            Get
                If IsDateTime Then Return DirectCast(fValue, DateTime)
                Return DateTime.MinValue
            End Get
        End Property
        Public ReadOnly Property BooleanValue As Boolean
            Get
                Return IsBoolean AndAlso DirectCast(fValue, Boolean)
            End Get
        End Property
        Public Overrides Function ToString() As String
            If fValue Is Nothing Then Return String.Empty
            Return Convert.ToString(fValue)
        End Function
        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return TypeCode.Object
        End Function
        Private Function Inner() As IConvertible
            If fValue Is Nothing Then Return String.Empty
            Return DirectCast(fValue, IConvertible)
        End Function
        Public Function ToBoolean(provider As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return Inner().ToBoolean(provider)
        End Function
        Public Function ToChar(provider As IFormatProvider) As Char Implements IConvertible.ToChar
            Return Inner().ToChar(provider)
        End Function
        Public Function ToSByte(provider As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return Inner().ToSByte(provider)
        End Function
        Public Function ToByte(provider As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return Inner().ToByte(provider)
        End Function
        Public Function ToInt16(provider As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return Inner().ToInt16(provider)
        End Function
        Public Function ToUInt16(provider As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return Inner().ToUInt16(provider)
        End Function
        Public Function ToInt32(provider As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return Inner().ToInt32(provider)
        End Function
        Public Function ToUInt32(provider As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return Inner().ToUInt32(provider)
        End Function
        Public Function ToInt64(provider As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return Inner().ToInt64(provider)
        End Function
        Public Function ToUInt64(provider As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return Inner().ToUInt64(provider)
        End Function
        Public Function ToSingle(provider As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return Inner().ToSingle(provider)
        End Function
        Public Function ToDouble(provider As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return Inner().ToDouble(provider)
        End Function
        Public Function ToDecimal(provider As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return Inner().ToDecimal(provider)
        End Function
        Public Function ToDateTime(provider As IFormatProvider) As DateTime Implements IConvertible.ToDateTime
            Return Inner().ToDateTime(provider)
        End Function
        Public Overloads Function ToString(provider As IFormatProvider) As String Implements IConvertible.ToString
            Return ToString()
        End Function
        Public Function ToType(conversionType As Type, provider As IFormatProvider) As Object Implements IConvertible.ToType
            If conversionType Is GetType(String) Then Return ToString()
            Return Inner().ToType(conversionType, provider)
        End Function
    End Class

    Public Class Cell
        Public Sub New(value As CellValue)
            Me.Value = value
        End Sub
        Public Property Value As CellValue
        Public ReadOnly Property DisplayText As String
            Get
                Return Value.ToString()
            End Get
        End Property
    End Class

    ''' <summary>One column of a sheet; indexed by row.</summary>
    Public Class Column
        Private ReadOnly fSheet As Worksheet
        Private ReadOnly fIndex As Integer
        Friend Sub New(sheet As Worksheet, index As Integer)
            fSheet = sheet
            fIndex = index
        End Sub
        Default Public ReadOnly Property Item(row As Integer) As Cell
            Get
                Return fSheet.Cells(row, fIndex)
            End Get
        End Property
    End Class

    Public Class Row
        Private ReadOnly fSheet As Worksheet
        Private ReadOnly fIndex As Integer
        Friend Sub New(sheet As Worksheet, index As Integer)
            fSheet = sheet
            fIndex = index
        End Sub
        Default Public ReadOnly Property Item(column As Integer) As Cell
            Get
                Return fSheet.Cells(fIndex, column)
            End Get
        End Property
    End Class

    Public Class ColumnCollection
        Private ReadOnly fSheet As Worksheet
        Friend Sub New(sheet As Worksheet)
            fSheet = sheet
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return New Column(fSheet, index)
            End Get
        End Property
        ''' <summary>The zero-based index of the last column holding a value, -1 when none.</summary>
        Public ReadOnly Property LastUsedIndex As Integer
            Get
                Return fSheet.LastColumn
            End Get
        End Property
    End Class

    Public Class RowCollection
        Private ReadOnly fSheet As Worksheet
        Friend Sub New(sheet As Worksheet)
            fSheet = sheet
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return New Row(fSheet, index)
            End Get
        End Property
        Public ReadOnly Property LastUsedIndex As Integer
            Get
                Return fSheet.LastRow
            End Get
        End Property
    End Class

    ''' <summary>A sheet's cell values by zero-based row and column.</summary>
    Public Class Worksheet
        Private ReadOnly fValues As New Dictionary(Of Long, Object)
        Friend LastRow As Integer = -1
        Friend LastColumn As Integer = -1
        Public Sub New(name As String)
            Me.Name = name
            Rows = New RowCollection(Me)
            Columns = New ColumnCollection(Me)
        End Sub
        Public Property Name As String
        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Columns As ColumnCollection
        Default Public ReadOnly Property Cells(row As Integer, column As Integer) As Cell
            Get
                Dim v As Object = Nothing
                fValues.TryGetValue(CLng(row) * 100000L + column, v)
                Return New Cell(New CellValue(v))
            End Get
        End Property
        Friend Sub SetValue(row As Integer, column As Integer, value As Object)
            fValues(CLng(row) * 100000L + column) = value
            If value IsNot Nothing Then
                LastRow = Math.Max(LastRow, row)
                LastColumn = Math.Max(LastColumn, column)
            End If
        End Sub
    End Class

    Public Class WorksheetCollection
        Inherits List(Of Worksheet)
        Default Public Overloads ReadOnly Property Item(name As String) As Worksheet
            Get
                Return Me.FirstOrDefault(Function(w) w.Name = name)
            End Get
        End Property
    End Class

    ''' <summary>A workbook; LoadDocument reads the cell values of an .xlsx document.</summary>
    Public Class Workbook
        Implements IDisposable
        Public ReadOnly Property Worksheets As New WorksheetCollection

        Public Sub LoadDocument(stream As IO.Stream, format As DocumentFormat)
            If format <> DocumentFormat.Xlsx AndAlso format <> DocumentFormat.Xlsm Then Throw New NotSupportedException("Only .xlsx documents can be read.")
            Worksheets.Clear()
            Using wb As New ClosedXML.Excel.XLWorkbook(stream)
                For Each ws As ClosedXML.Excel.IXLWorksheet In wb.Worksheets
                    Dim sheet As New Worksheet(ws.Name)
                    For Each c As ClosedXML.Excel.IXLCell In ws.CellsUsed()
                        Dim v As Object
                        Select Case c.DataType
                            Case ClosedXML.Excel.XLDataType.DateTime : v = c.GetDateTime()
                            Case ClosedXML.Excel.XLDataType.Number : v = c.GetDouble()
                            Case ClosedXML.Excel.XLDataType.Boolean : v = c.GetBoolean()
                            Case Else : v = c.GetString()
                        End Select
                        sheet.SetValue(c.Address.RowNumber - 1, c.Address.ColumnNumber - 1, v)
                    Next
                    Worksheets.Add(sheet)
                Next
            End Using
        End Sub

        Public Sub LoadDocument(fileName As String, format As DocumentFormat)
            Using fs As New IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.Read)
                LoadDocument(fs, format)
            End Using
        End Sub

        Public Sub LoadDocument(fileName As String)
            LoadDocument(fileName, DocumentFormat.Xlsx)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Worksheets.Clear()
        End Sub
    End Class

End Namespace
