' Stand-in for SAP Crystal Reports for .NET (CrystalDecisions.Windows.Forms): the report viewer control. The renderer
' can't be had, so the viewer shows the report it holds as text (name, parameters, data rows) and prints that text.

Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None = 0
        GroupTree = 1
        ParameterPanel = 2
    End Enum

    Public Class CrystalReportViewer
        Inherits WinForms.UserControl

        Private ReadOnly _text As New WinForms.TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = WinForms.ScrollBars.Both,
                                                            .WordWrap = False, .Dock = WinForms.DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9.0!)}
        Private _reportSource As Object
        Private _printLines As List(Of String)
        Private _printIndex As Integer

        Public Sub New()
            Controls.Add(_text)
        End Sub

        ''' <summary>The report shown: a ReportDocument.</summary>
        Public Property ReportSource As Object
            Get
                Return _reportSource
            End Get
            Set(value As Object)
                _reportSource = value
                ShowReport()
            End Set
        End Property

        Public Property ActiveViewIndex As Integer = -1
        Public Property DisplayGroupTree As Boolean = True
        Public Property EnableDrillDown As Boolean = True
        Public Property EnableRefresh As Boolean = True
        Public Property SelectionFormula As String = String.Empty
        Public Property ViewTimeSelectionFormula As String = String.Empty
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowExportButton As Boolean = True
        Public Property ShowGroupTreeButton As Boolean = True
        Public Property ShowLogo As Boolean = True
        Public Property ShowParameterPanelButton As Boolean = True
        Public Property ShowPrintButton As Boolean = True
        Public Property ShowRefreshButton As Boolean = True
        Public Property ToolPanelView As ToolPanelViewType = ToolPanelViewType.GroupTree

        Public Overrides Sub Refresh()
            ShowReport()
            MyBase.Refresh()
        End Sub

        Private Function ReportLines() As List(Of String)
            Dim report = TryCast(_reportSource, ReportDocument)
            If report Is Nothing OrElse Not report.IsLoaded Then Return New List(Of String)
            Return ReportWriter.ToLines(report.ReportName, report.GetContent())
        End Function

        Private Sub ShowReport()
            _text.Lines = ReportLines().Select(Function(l) l.Replace(vbTab, "    ")).ToArray()
        End Sub

        ''' <summary>Asks for a printer and prints the report shown.</summary>
        Public Sub PrintReport()
            _printLines = ReportLines()
            If _printLines.Count = 0 Then Throw New InvalidOperationException("There is no report to print.")
            Using doc As New PrintDocument(), dialog As New WinForms.PrintDialog With {.Document = doc, .UseEXDialog = True}
                AddHandler doc.PrintPage, AddressOf PrintPage
                _printIndex = 0
                If dialog.ShowDialog(Me) = WinForms.DialogResult.OK Then doc.Print()
            End Using
        End Sub

        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            Dim y As Single = e.MarginBounds.Top
            Dim lineHeight As Single = _text.Font.GetHeight(e.Graphics)
            While _printIndex < _printLines.Count AndAlso y + lineHeight <= e.MarginBounds.Bottom
                e.Graphics.DrawString(_printLines(_printIndex).Replace(vbTab, "    "), _text.Font, Brushes.Black, e.MarginBounds.Left, y)
                y += lineHeight
                _printIndex += 1
            End While
            e.HasMorePages = _printIndex < _printLines.Count
        End Sub
    End Class

End Namespace
