' Shows a Crystal Reports document in a ribbon form and lets the user rebuild, print, export to
' PDF or Excel, or email it. The search button gets the report's variables through CLS_ReportBAL,
' collects answers with CLS_Report.LoadReportAnswers, loads the RPT file into ReportDoc and binds
' it to ReportViewer. Every export and the email action read that same ReportDoc, so a report has
' to be loaded first. Each handler clears bEnableEvents while it works and restores it in Finally,
' so clicks made during that time are ignored. Exported files go to a Files folder under the
' current directory, named by timestamp.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.Forms
Public Class xEBR110013
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm
    ''' <summary>
    ''' Esta propiedad
    ''' </summary>
    Public Property Reportinfo As CLS_ReportInfo
    ''' <summary>
    ''' Valores Requeridos
    ''' </summary>
    Public Property ReportAnswers As ArrayList
    ''' <summary>
    ''' Archivo RPT de Reporte
    ''' </summary>
    Public Property RPTFilePath As String
    ''' <summary>
    '''Variable de Sesion del Reporte
    ''' </summary>
    Public Property SessionId As Integer
    ''' <summary>
    '''Email de Destino
    ''' </summary>
    Public Property DestinationEmail As String
    ''' <summary>
    '''Asunto electronico del Reporte
    ''' </summary>
    Public Property EmailSubject As String

    Private Sub xEBR110013_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The setup runs only while bStart is True, and clearing it at once makes later
        ' activations of the form skip it.
        If Not bStart Then Exit Sub
        bStart = False
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Me.Name
                BtnSearch.ImageIndex = 3
                'Obtener Variables de Sesion
                GetSessionVariables()
            Catch ex As Exception
                ' Setup errors are only shown to the user; the form stays open, and the Finally
                ' block still re-enables events.
                System.Windows.Forms.MessageBox.Show(String.Format("Error al iniciar la Ventana en eBook....: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub BtnSearch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnSearch.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' With no Reportinfo the click does nothing, yet the Finally block still clears
                ' the status text and restores the cursor.
                If Reportinfo IsNot Nothing Then
                    Dim _result As Boolean = True
                    Dim _lv_variables = (New CLS_ReportBAL).GetReportVariables(Reportinfo.Id)
                    ' LoadReportAnswers reports through _result whether answers were obtained; the
                    ' returned table maps them for LoadRPT.
                    Dim myHT = CLS_Report.LoadReportAnswers(Me, _lv_variables, Me.ReportAnswers, _result)
                    ' Exit Sub inside Try still runs Finally, so bEnableEvents and the cursor are
                    ' restored even when no answers were given.
                    If Not _result Then Exit Sub
                    ' The old document is kept so it can be disposed only after the viewer points
                    ' at the new one, never while it is still displayed.
                    Dim _previousDoc As ReportDocument = ReportDoc
                    ReportDoc = CLS_Report.LoadRPT(RPTFilePath, myHT)
                    ReportViewer.ReportSource = ReportDoc
                    ' If LoadRPT hands back the same instance, disposing it would break the
                    ' viewer, hence the identity check.
                    If _previousDoc IsNot Nothing AndAlso _previousDoc IsNot ReportDoc Then _previousDoc.Dispose()
                    ReportViewer.Refresh()
                End If
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(String.Format("Nombre: {0}", ex.Message))
            Finally
                ' Clears any status text left by the action, whether it succeeded or failed.
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub BtnPrintScreen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnPrintScreen.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Printing goes through the viewer, so it uses whatever document the viewer
                ' currently shows.
                ReportViewer.PrintReport()
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(String.Format("Error al mandar a imprimir .RPT a impresora: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub BtnExpPDF_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnExpPDF.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Dim _path As String
            Dim _filename As String
            Try
                ' Environment.CurrentDirectory can change while the program runs, so the Files
                ' folder follows it rather than the executable's location.
                _path = Path.Combine(Environment.CurrentDirectory, "Files")
                If Not Directory.Exists(_path) Then Directory.CreateDirectory(_path)
                ' Names have one-second resolution: two exports in the same second get the same
                ' name, and the second export writes to the file the first one created.
                _filename = Path.Combine(_path, String.Format("{0}.PDF", Format(Now, "yyyyMMdd-HHmmss")))
                ExportToPDF(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, _filename)
                ' ExportToPDF shows its own error message and rethrows, so this line runs only
                ' after a successful export.
                System.Diagnostics.Process.Start(_filename)
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(String.Format("Error al Exportar .RPT a PDF: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub BtnOpenExcel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnOpenExcel.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Dim _path As String
            Dim _filename As String
            Try
                _path = Path.Combine(Environment.CurrentDirectory, "Files")
                If Not Directory.Exists(_path) Then Directory.CreateDirectory(_path)
                _filename = Path.Combine(_path, String.Format("{0}.XLS", Format(Now, "yyyyMMdd-HHmmss")))
                ' ExportToExcel catches its own errors and does not rethrow, so this handler's
                ' Catch does not run for failed exports; the file is opened inside ExportToExcel.
                ExportToExcel(CrystalDecisions.Shared.ExportFormatType.Excel, _filename)
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(String.Format("Error al Exportar .RPT a Excel: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub BtnOjiva_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnOjiva.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Dim _path As String
            Dim _filename As String
            Try
                _path = Path.Combine(Environment.CurrentDirectory, "Files")
                If Not Directory.Exists(_path) Then Directory.CreateDirectory(_path)
                _filename = Path.Combine(_path, String.Format("{0}.PDF", Format(Now, "yyyyMMdd-HHmmss")))
                ' This overload takes no format argument and always produces a PDF.
                ExportToPDF(_filename)
                ' Reached only if the export did not throw, because this ExportToPDF overload
                ' rethrows after its own message.
                System.Diagnostics.Process.Start(_filename)
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(String.Format("Error al Exportar .RPT: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub BtnSendEMail_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnSendEMail.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                ' The cursor is not set to wait here, though Finally still resets it to the
                ' default.
                SetProgramMessage("Enviando Reporte por Email...")
                Dim _idhelpemail As Integer = 0
                ' Without Reportinfo the dialog gets 0 as its help-mail id.
                If (Reportinfo IsNot Nothing) Then _idhelpemail = Reportinfo.IdMailHelp

                Dim _path As String = Path.Combine(Environment.CurrentDirectory, "Files")

                If Not Directory.Exists(_path) Then Directory.CreateDirectory(_path)

                Dim _filename As String = System.IO.Path.Combine(_path, String.Format("{0}.PDF", Format(Now, "yyyyMMdd-HHmmss")))

                'Generar el archivo como en la impresion
                ExportToPDF(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, _filename)

                ' The dialog is modal; Using disposes it once ShowDialog returns, after the PDF
                ' path, help id and session have been handed over.
                Dim _form = New RR120010()
                Using _form
                    _form.FileName = _filename
                    _form.IdHelpMail = _idhelpemail
                    _form.SessionId = Me.SessionId
                    _form.ShowDialog()
                End Using
            Catch ex As Exception
                ' Errors from the export show twice, first from ExportToPDF and then here, because
                ' ExportToPDF rethrows.
                System.Windows.Forms.MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    '''Exportar a Excel Report
    ''' </summary>
    Private Sub ExportToExcel(ByVal ExportFormat As CrystalDecisions.Shared.ExportFormatType, ByVal FileName As String)
        ' Runs the Excel export of ReportDoc to disk and then opens the file with the shell's
        ' default program.
        Dim _excelOptions As CrystalDecisions.Shared.ExcelFormatOptions
        Dim _DiskOptions As CrystalDecisions.Shared.DiskFileDestinationOptions
        Try
            _excelOptions = New ExcelFormatOptions
            ' False lets column widths follow the report layout instead of one fixed width.
            _excelOptions.ExcelUseConstantColumnWidth = False

            _DiskOptions = New DiskFileDestinationOptions
            _DiskOptions.DiskFileName = FileName

            With ReportDoc
                .ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
                .ExportOptions.ExportFormatType = ExportFormat
                .ExportOptions.FormatOptions = _excelOptions
                .ExportOptions.DestinationOptions = _DiskOptions
                .Export()
            End With
            _excelOptions = Nothing
            _DiskOptions = Nothing
            ' Process.Start opens the file with whatever program the shell associates with .XLS.
            System.Diagnostics.Process.Start(FileName)
        Catch ex As Exception
            ' The exception is swallowed here, so callers cannot tell a failed export from a
            ' successful one.
            MessageBox.Show(String.Format("Error al Exportar formato .rpt a Excel: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    '''Exportar a Pdf
    ''' </summary>
    Private Sub ExportToPDF(ByVal ExportFormat As CrystalDecisions.Shared.ExportFormatType, ByVal FileName As String)
        ' Exports ReportDoc to disk in the format given by the caller; callers in this form pass
        ' PortableDocFormat.
        Dim _DiskOptions As CrystalDecisions.Shared.DiskFileDestinationOptions
        Try
            _DiskOptions = New DiskFileDestinationOptions
            _DiskOptions.DiskFileName = FileName
            With ReportDoc
                .ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
                ' PdfRtfWordFormatOptions is created with its defaults and not set further.
                .ExportOptions.FormatOptions = New PdfRtfWordFormatOptions
                .ExportOptions.ExportFormatType = ExportFormat
                .ExportOptions.DestinationOptions = _DiskOptions
                .Export()
            End With
            _DiskOptions = Nothing
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al Exportar formato .rpt a Pdf: {0}", ex.Message))
            ' Rethrowing lets callers skip opening or mailing a file that was not written.
            Throw
        End Try
    End Sub
    ''' <summary>
    '''Exportar a PDF
    ''' </summary>
    ''' <param name="FileName">File Path</param>
    Private Sub ExportToPDF(ByVal FileName As String)
        ' Exports ReportDoc to FileName as a PDF, showing and rethrowing any error like the other
        ' overload.
        Try
            Dim _DiskOptions = New DiskFileDestinationOptions
            _DiskOptions.DiskFileName = FileName
            With ReportDoc
                .ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
                .ExportOptions.ExportFormatType = ExportFormatType.WordForWindows '/WordForWindows  // CR13 format Doc
                .ExportOptions.ExportFormatOptions = New PdfRtfWordFormatOptions '/ if WordWin
                ' This second assignment replaces the WordForWindows value set just above, so the
                ' export format in effect is PDF.
                .ExportOptions.ExportFormatType = ExportFormatType.PortableDocFormat '/ PortableDocFormat from Doc
                .ExportOptions.DestinationOptions = _DiskOptions
                .Export()
            End With
            _DiskOptions = Nothing
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al Exportar reporte a PDF {0}", ex.Message))
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Obtener Email de Destino 
    ''' </summary>
    Public Function GetSessionVariables() As Boolean
        'Obtener Email Enviado
        If SessionId > 0 Then
            ' The session id is passed as text.
            Dim SV As New CLS_SESS_VARS(CStr(SessionId))
            ' bConversionError is shared by both reads, so after them it cannot tell which
            ' variable failed conversion.
            Dim bConversionError As Boolean = False
            Me.DestinationEmail = SV.getVar("DestinationEmail", bConversionError)
            Me.EmailSubject = SV.getVar("EmailSubject", bConversionError)
        End If
        ' Always returns True; when SessionId is 0 or less the email and subject properties keep
        ' their previous values.
        Return True
    End Function
End Class
End Namespace
