' Stand-in for SpreadsheetGear (namespace SpreadsheetGear): the library can't be had here. These are the workbook,
' sheet and range contracts the suite's code uses; Factory hands out implementations that do the work through
' ClosedXML (see Workbook.vb).
Namespace SpreadsheetGear

    ''' <summary>The file format SaveAs is asked for. Every workbook is written as Office Open XML (see Workbook.vb).</summary>
    Public Enum FileFormat
        Excel8 = 0
    End Enum

    Public Enum LineStyle
        None = 0
        Continuous = 1
        [Double] = 2
    End Enum

    ''' <summary>A set of workbooks that share settings (no members used).</summary>
    Public Interface IWorkbookSet
    End Interface

    Public Interface IWorkbook
        ReadOnly Property Worksheets As IWorksheets
        ReadOnly Property Sheets As ISheets
        Property ProtectStructure As Boolean
        Function GetDataSet(flags As SpreadsheetGear.Data.GetDataFlags) As DataSet
        Sub SaveAs(fileName As String, fileFormat As FileFormat)
        Sub Close()
    End Interface

    Public Interface ISheet
        Property Name As String
    End Interface

    Public Interface ISheets
        ReadOnly Property Count As Integer
        Default ReadOnly Property Item(index As Integer) As ISheet
    End Interface

    Public Interface IWorksheet
        Inherits ISheet
        ReadOnly Property Cells As IRange
        ReadOnly Property UsedRange As IRange
        Sub Protect(password As String)
    End Interface

    Public Interface IWorksheets
        ReadOnly Property Count As Integer
        Default ReadOnly Property Item(index As Integer) As IWorksheet
        Default ReadOnly Property Item(name As String) As IWorksheet
        Function Add() As IWorksheet
    End Interface

    ''' <summary>A rectangle of cells. Item(row, column) counts from 0 at the top left of the range; Item("A1") takes an address.</summary>
    Public Interface IRange
        Default ReadOnly Property Item(row As Integer, column As Integer) As IRange
        Default ReadOnly Property Item(address As String) As IRange
        Property Value As Object
        Property Locked As Boolean
        Property ColumnWidth As Double
        ReadOnly Property Font As IFont
        ReadOnly Property Interior As IInterior
        ReadOnly Property Borders As IBorders
        ReadOnly Property EntireColumn As IRange
        ReadOnly Property Columns As IRange
        Sub AutoFit()
        Sub CopyFromDataTable(dataTable As DataTable, flags As SpreadsheetGear.Data.SetDataFlags)
    End Interface

    Public Interface IFont
        Property Bold As Boolean
        Property Color As Color
    End Interface

    Public Interface IInterior
        Property Color As Color
    End Interface

    Public Interface IBorders
        Property LineStyle As LineStyle
        Property Color As Color
    End Interface

End Namespace

Namespace SpreadsheetGear.Data

    ''' <summary>How GetDataSet reads sheets into tables.</summary>
    <Flags>
    Public Enum GetDataFlags
        None = 0
        ''' <summary>The first row is data; columns are named Column1, Column2 …</summary>
        NoColumnHeaders = 1
        ''' <summary>Columns hold values as they are (Object) instead of a type read from their cells.</summary>
        NoColumnTypes = 2
        ''' <summary>Cells are read as the text they show.</summary>
        FormattedText = 4
        ''' <summary>Hidden rows and columns are read too.</summary>
        HiddenCellValues = 8
    End Enum

    ''' <summary>How CopyFromDataTable writes a table into cells.</summary>
    <Flags>
    Public Enum SetDataFlags
        None = 0
        ''' <summary>No header row with the column names.</summary>
        NoColumnHeaders = 1
        ''' <summary>Every value is written as text.</summary>
        AllText = 2
    End Enum

End Namespace
