' Stand-in for SpreadsheetGear (namespace SpreadsheetGear): a range of cells and its formatting, worked through
' ClosedXML. Rows and columns count from 0 at the range's top left, as SpreadsheetGear's callers expect.

Namespace SpreadsheetGear

    Friend NotInheritable Class Range
        Implements IRange, IFont, IInterior, IBorders

        Private ReadOnly _sheet As IXLWorksheet
        Private ReadOnly _row1, _col1, _row2, _col2 As Integer
        Private ReadOnly _entireColumns As Boolean

        Friend Sub New(sheet As IXLWorksheet, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer, entireColumns As Boolean)
            _sheet = sheet
            _row1 = row1 : _col1 = col1 : _row2 = row2 : _col2 = col2
            _entireColumns = entireColumns
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As IRange Implements IRange.Item
            Get
                Return New Range(_sheet, _row1 + row, _col1 + column, _row1 + row, _col1 + column, False)
            End Get
        End Property

        Default Public ReadOnly Property Item(address As String) As IRange Implements IRange.Item
            Get
                Dim a = _sheet.Range(address).RangeAddress
                Return New Range(_sheet, _row1 - 1 + a.FirstAddress.RowNumber, _col1 - 1 + a.FirstAddress.ColumnNumber,
                                 _row1 - 1 + a.LastAddress.RowNumber, _col1 - 1 + a.LastAddress.ColumnNumber, False)
            End Get
        End Property

        Private ReadOnly Property FirstCell As IXLCell
            Get
                Return _sheet.Cell(_row1, _col1)
            End Get
        End Property

        Private ReadOnly Property Style As IXLStyle
            Get
                If _entireColumns Then Return _sheet.Columns(_col1, _col2).Style
                Return _sheet.Range(_row1, _col1, _row2, _col2).Style
            End Get
        End Property

        ''' <summary>The top left cell's value (Nothing when empty); setting writes every cell of the range.</summary>
        Public Property Value As Object Implements IRange.Value
            Get
                If FirstCell.IsEmpty() Then Return Nothing
                Return FirstCell.Value
            End Get
            Set(value As Object)
                For r As Integer = _row1 To _row2
                    For c As Integer = _col1 To _col2
                        SetCell(_sheet.Cell(r, c), value, False)
                    Next
                Next
            End Set
        End Property

        Friend Shared Sub SetCell(cell As IXLCell, value As Object, asText As Boolean)
            If value Is Nothing OrElse value Is DBNull.Value Then
                cell.Clear(XLClearOptions.Contents)
            ElseIf asText OrElse TypeOf value Is String OrElse TypeOf value Is Char OrElse TypeOf value Is Guid Then
                cell.SetValue(Convert.ToString(value))
                cell.DataType = XLDataType.Text
            Else
                cell.Value = value
                ' A date shows as a date (short date, or date and time when it has one), not as its serial number.
                If TypeOf value Is DateTime Then cell.Style.NumberFormat.Format = If(DirectCast(value, DateTime).TimeOfDay = TimeSpan.Zero, "dd/mm/yyyy", "dd/mm/yyyy hh:mm")
            End If
        End Sub

        ''' <summary>Writes the table from the range's top left: a header row of column names (unless NoColumnHeaders), then its rows.</summary>
        Public Sub CopyFromDataTable(dataTable As DataTable, flags As SetDataFlags) Implements IRange.CopyFromDataTable
            If dataTable Is Nothing Then Throw New ArgumentNullException(NameOf(dataTable))
            Dim asText As Boolean = (flags And SetDataFlags.AllText) <> 0
            Dim r As Integer = _row1
            If (flags And SetDataFlags.NoColumnHeaders) = 0 Then
                For c As Integer = 0 To dataTable.Columns.Count - 1
                    SetCell(_sheet.Cell(r, _col1 + c), dataTable.Columns(c).ColumnName, True)
                Next
                r += 1
            End If
            For Each row As DataRow In dataTable.Rows
                If row.RowState = DataRowState.Deleted Then Continue For
                For c As Integer = 0 To dataTable.Columns.Count - 1
                    SetCell(_sheet.Cell(r, _col1 + c), row(c), asText)
                Next
                r += 1
            Next
        End Sub

        Public Property Locked As Boolean Implements IRange.Locked
            Get
                Return FirstCell.Style.Protection.Locked
            End Get
            Set(value As Boolean)
                Style.Protection.Locked = value
            End Set
        End Property

        Public Property ColumnWidth As Double Implements IRange.ColumnWidth
            Get
                Return _sheet.Column(_col1).Width
            End Get
            Set(value As Double)
                _sheet.Columns(_col1, _col2).Width = value
            End Set
        End Property

        Public ReadOnly Property EntireColumn As IRange Implements IRange.EntireColumn
            Get
                Return New Range(_sheet, 1, _col1, XLHelper.MaxRowNumber, _col2, True)
            End Get
        End Property

        ''' <summary>The same cells, taken as columns (AutoFit and ColumnWidth act on the columns).</summary>
        Public ReadOnly Property Columns As IRange Implements IRange.Columns
            Get
                Return Me
            End Get
        End Property

        ''' <summary>Fits the width of the range's columns to their contents.</summary>
        Public Sub AutoFit() Implements IRange.AutoFit
            _sheet.Columns(_col1, _col2).AdjustToContents()
        End Sub

        Public ReadOnly Property Font As IFont Implements IRange.Font
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Interior As IInterior Implements IRange.Interior
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Borders As IBorders Implements IRange.Borders
            Get
                Return Me
            End Get
        End Property

        Private Property Bold As Boolean Implements IFont.Bold
            Get
                Return FirstCell.Style.Font.Bold
            End Get
            Set(value As Boolean)
                Style.Font.Bold = value
            End Set
        End Property

        Private Property FontColor As Color Implements IFont.Color
            Get
                Return FirstCell.Style.Font.FontColor.Color
            End Get
            Set(value As Color)
                Style.Font.FontColor = XLColor.FromColor(value)
            End Set
        End Property

        Private Property FillColor As Color Implements IInterior.Color
            Get
                Return FirstCell.Style.Fill.BackgroundColor.Color
            End Get
            Set(value As Color)
                Style.Fill.BackgroundColor = XLColor.FromColor(value)
            End Set
        End Property

        Private Property LineStyle As LineStyle Implements IBorders.LineStyle
            Get
                Select Case FirstCell.Style.Border.LeftBorder
                    Case XLBorderStyleValues.None : Return LineStyle.None
                    Case XLBorderStyleValues.Double : Return LineStyle.Double
                    Case Else : Return LineStyle.Continuous
                End Select
            End Get
            Set(value As LineStyle)
                Dim border As XLBorderStyleValues = If(value = LineStyle.Double, XLBorderStyleValues.Double, If(value = LineStyle.None, XLBorderStyleValues.None, XLBorderStyleValues.Thin))
                With Style.Border
                    .LeftBorder = border : .RightBorder = border : .TopBorder = border : .BottomBorder = border
                End With
            End Set
        End Property

        Private Property BorderColor As Color Implements IBorders.Color
            Get
                Return FirstCell.Style.Border.LeftBorderColor.Color
            End Get
            Set(value As Color)
                Dim color As XLColor = XLColor.FromColor(value)
                With Style.Border
                    .LeftBorderColor = color : .RightBorderColor = color : .TopBorderColor = color : .BottomBorderColor = color
                End With
            End Set
        End Property
    End Class

End Namespace
