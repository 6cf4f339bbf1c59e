' Stand-in for SAP Crystal Reports for .NET (CrystalDecisions.Shared): the engine can't be had here.
' Plain holders for the connection, logon and export settings that the suite's code sets on a report.
Namespace CrystalDecisions.Shared

    Public Enum OpenReportMethod
        OpenReportByDefault = 0
        OpenReportByTempCopy = 1
    End Enum

    Public Enum ExportDestinationType
        DiskFile = 1
    End Enum

    ''' <summary>The export formats the suite asks for: PDF, Word (written as RTF) and Excel (written as XML Spreadsheet 2003).</summary>
    Public Enum ExportFormatType
        WordForWindows = 3
        Excel = 4
        PortableDocFormat = 5
    End Enum

    Public Class ConnectionInfo
        Public Property ServerName As String = String.Empty
        Public Property DatabaseName As String = String.Empty
        Public Property UserID As String = String.Empty
        Public Property Password As String = String.Empty
        Public Property IntegratedSecurity As Boolean
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    Public Class PdfRtfWordFormatOptions
    End Class

    Public Class ExcelFormatOptions
        Public Property ExcelUseConstantColumnWidth As Boolean = True
    End Class

    ''' <summary>Where and in which format ReportDocument.Export writes.</summary>
    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType = ExportDestinationType.DiskFile
        Public Property ExportFormatType As ExportFormatType = ExportFormatType.PortableDocFormat
        Public Property FormatOptions As Object
        Public Property DestinationOptions As Object

        ''' <summary>The same setting as FormatOptions, under its other name.</summary>
        Public Property ExportFormatOptions As Object
            Get
                Return FormatOptions
            End Get
            Set(value As Object)
                FormatOptions = value
            End Set
        End Property
    End Class

    Public Interface IParameterField
        ReadOnly Property Name As String
    End Interface

    ''' <summary>The request a cached report is asked for (no members used).</summary>
    Public Class RequestContext
    End Class

End Namespace
