' Lets the user export a Crystal Reports ReportDocument to an Excel, Word or PDF file on disk.
' Each format has a pair: an AndOpenIt function asks for a path in a save dialog, writes the file
' through the matching export sub, opens it with Process.Start and returns the path, while the
' plain export sub can be called directly with a known path. The export subs set the document's
' own ExportOptions before calling Export, so those settings stay on the passed document
' afterwards. Errors are shown in a message box at both levels.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace Common.Classes
Public Class CLS_CrystalReports

    ''' <summary>
    ''' Returns the chosen path after a successful export and open, or Nothing when the dialog
    ''' yields no name or any step throws; the export sub rethrows after its own message, so this
    ''' Catch shows a second message and the result stays Nothing.
    ''' </summary>
    Public Shared Function ExportReportToExcelAndOpenIt(ReportDocument As ReportDocument) As String
        ExportReportToExcelAndOpenIt = Nothing
        Try
            Dim fdd As New SaveFileDialog
            Dim FileName As String = String.Empty
            With fdd
                .DefaultExt = "*.xls"
                .Filter = "Excel Files (*.xls)|*.xls"
                .RestoreDirectory = True
                .Title = "Browse Report File"
                ' The dialog result is not read; a cancelled dialog leaves FileName empty, which
                ' the check below treats as nothing to do.
                .ShowDialog()
                FileName = .FileName
            End With
            If Not String.IsNullOrEmpty(FileName) Then
                ExportReportToExcel(ReportDocument, FileName)
                ' Reached only when Export returned without throwing, so the file has been written
                ' before it is opened.
                Process.Start(FileName)
                ExportReportToExcelAndOpenIt = FileName
            End If

        Catch ex As Exception
            MessageBox.Show($"There was a problem exporting this report. {ex.Message}")
        End Try

    End Function
    ''' <summary>
    ''' Writes the report to Filename as Excel. A null or empty name does nothing, and errors are
    ''' shown to the user and then rethrown, so callers can detect a failed export.
    ''' </summary>
    Public Shared Sub ExportReportToExcel(ReportDocument As ReportDocument, Filename As String)

        Dim xlsFormat As CrystalDecisions.Shared.ExcelFormatOptions
        Dim DestOpts As CrystalDecisions.Shared.DiskFileDestinationOptions

        Try
            If Not String.IsNullOrEmpty(Filename) Then
                xlsFormat = New CrystalDecisions.Shared.ExcelFormatOptions()

                ' Lets Excel column widths follow the report layout instead of one fixed width.
                xlsFormat.ExcelUseConstantColumnWidth = False

                DestOpts = New CrystalDecisions.Shared.DiskFileDestinationOptions()
                DestOpts.DiskFileName = Filename

                ' All four export settings are overwritten on every call, so an earlier Word or
                ' PDF export on the same document does not carry its format or destination into
                ' this one.
                With ReportDocument
                    .ExportOptions.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    .ExportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                    .ExportOptions.FormatOptions = xlsFormat
                    .ExportOptions.DestinationOptions = DestOpts
                    .Export()
                End With

                xlsFormat = Nothing
                DestOpts = Nothing

            End If

        Catch ex As Exception
            MessageBox.Show($"There was a problem exporting this report. {ex.Message}")
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the Excel version, with a Word filter and no DefaultExt; returns the path, or
    ''' Nothing on an empty name or a failure.
    ''' </summary>
    Public Shared Function ExportReportToWordAndOpenIt(ReportDocument As ReportDocument) As String
        ExportReportToWordAndOpenIt = Nothing
        Try
            Dim fdd As New SaveFileDialog
            Dim FileName As String = String.Empty
            With fdd
                .Filter = "Word Files (*.doc)|*.doc"
                .RestoreDirectory = True
                .Title = "Browse Report File"
                .ShowDialog()
                FileName = .FileName
            End With
            If Not String.IsNullOrEmpty(FileName) Then
                ExportReportToWord(ReportDocument, FileName)
                Process.Start(FileName)
                ExportReportToWordAndOpenIt = FileName
            End If

        Catch ex As Exception
            MessageBox.Show($"There was a problem exporting this report. {ex.Message}")
        End Try
    End Function
    ''' <summary>
    ''' Writes the report to Filename in Word format; an empty name is ignored, and errors are shown
    ''' and then rethrown.
    ''' </summary>
    Public Shared Sub ExportReportToWord(ReportDocument As ReportDocument, Filename As String)

        Dim DestOpts As CrystalDecisions.Shared.DiskFileDestinationOptions

        Try
            If Not String.IsNullOrEmpty(Filename) Then

                DestOpts = New CrystalDecisions.Shared.DiskFileDestinationOptions()
                DestOpts.DiskFileName = Filename

                With ReportDocument
                    .ExportOptions.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                    ' Word export takes the shared PDF/RTF/Word options object at its defaults.
                    .ExportOptions.FormatOptions = New CrystalDecisions.Shared.PdfRtfWordFormatOptions
                    .ExportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.WordForWindows
                    .ExportOptions.DestinationOptions = DestOpts
                    .Export()
                End With

                DestOpts = Nothing
            End If

        Catch ex As Exception
            MessageBox.Show($"There was a problem exporting this report. {ex.Message}")
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the Excel version, with a PDF filter; returns the path, or Nothing on an empty
    ''' name or a failure.
    ''' </summary>
    Public Shared Function ExportReportToPdfAndOpenIt(ReportDocument As ReportDocument) As String
        ExportReportToPdfAndOpenIt = Nothing
        Try
            Dim fdd As New SaveFileDialog
            Dim FileName As String = String.Empty
            With fdd
                .Filter = "PDF Files (*.pdf)|*.pdf"
                .RestoreDirectory = True
                .Title = "Browse Report File"
                .ShowDialog()
                FileName = .FileName
            End With
            If Not String.IsNullOrEmpty(FileName) Then
                ExportReportToPdf(ReportDocument, FileName)
                Process.Start(FileName)
                ExportReportToPdfAndOpenIt = FileName
            End If

        Catch ex As Exception
            MessageBox.Show($"There was a problem exporting this report. {ex.Message}")
        End Try
    End Function
    ''' <summary>
    ''' Same rules as the Excel export: empty names are ignored and errors are shown, then rethrown.
    ''' </summary>
    Public Shared Sub ExportReportToPdf(ReportDocument As ReportDocument, FileName As String)

        Dim oDestOpts As DiskFileDestinationOptions

        Try
            If Not String.IsNullOrEmpty(FileName) Then
                oDestOpts = New DiskFileDestinationOptions
                oDestOpts.DiskFileName = FileName
                With ReportDocument
                    .ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
                    ' The same default options object as the Word export, paired here with the PDF
                    ' format type.
                    .ExportOptions.FormatOptions = New PdfRtfWordFormatOptions
                    .ExportOptions.ExportFormatType = ExportFormatType.PortableDocFormat
                    .ExportOptions.DestinationOptions = oDestOpts
                    .Export()
                End With
                oDestOpts = Nothing

            End If

        Catch ex As Exception
            MessageBox.Show($"There was a problem exporting this report. {ex.Message}")
            Throw

        End Try

    End Sub

End Class

End Namespace
