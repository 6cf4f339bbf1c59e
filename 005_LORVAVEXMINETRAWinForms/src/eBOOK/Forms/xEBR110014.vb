' Shows a Crystal Reports report in a ribbon form, first collecting answers to the report's
' questions through a filter bar when that is needed. On the first load it reads session values
' and fetches the report's questions if the caller did not supply them. It then either runs the
' report at once or waits for the filter bar's search event; both routes store the answers in
' ReportAnswer and call ReportShow. ReportShow loads the file at RPTFilePath into the shared
' ReportDoc and binds it to the viewer, which the ribbon buttons then print or export to
' timestamped files in an export folder under the current directory. Every handler checks the
' inherited bEnableEvents flag, clears it while it works and restores it in Finally, so a click
' during a running operation is ignored.
Imports System.IO
Imports DevExpress.XtraBars.Ribbon
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook.Forms

   Partial Public Class xEBR110014
      Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region " Windows Form Designer generated code "

      'El Diseñador de Windows Forms requiere este método
      Public Sub New()
         MyBase.New()

         'El Diseñador de Windows Forms requiere esta llamada.
         InitializeComponent()

         'Agregar cualquier inicialización después de la llamada a InitializeComponent()

      End Sub

#End Region

#Region "Declaraciones"

      ''' <summary>
      ''' Created in Load and used there only to fetch the report's questions by report id.
      ''' </summary>
      Private oRptBAL As CLS_ReportBAL
      Private _Reportinfo As CLS_ReportInfo
      Private _ReportQuestions As List(Of CLS_ReportQuestionInfo)
      ''' <summary>
      ''' Passed to the filter bar together with the questions when the form loads.
      ''' </summary>
      Private _ReportAnswers As ArrayList
      ''' <summary>
      ''' Answers read back from the filter bar and passed to CLS_Report.LoadRPT each time the
      ''' report is run.
      ''' </summary>
      Private _ReportAnswer As Hashtable
      Private _RPTFilePath As String
      ''' <summary>
      ''' Zero or less means no session, so GetSessionVariables reads nothing.
      ''' </summary>
      Private _SessionId As Integer
      Private _DestinationEmail As String
      Private _EmailSubject As String
#End Region


#Region "Propiedades"

      Public Property Reportinfo() As CLS_ReportInfo
         Get
            Reportinfo = _Reportinfo
         End Get
         Set(ByVal value As CLS_ReportInfo)
            _Reportinfo = value
         End Set
      End Property
      Public Property ReportQuestions() As List(Of CLS_ReportQuestionInfo)
         Get
            Return _ReportQuestions
         End Get
         Set(ByVal value As List(Of CLS_ReportQuestionInfo))
            _ReportQuestions = value
         End Set
      End Property
      Public Property ReportAnswers() As ArrayList
         Get
            Return _ReportAnswers
         End Get
         Set(ByVal value As ArrayList)
            _ReportAnswers = value
         End Set
      End Property
      Public Property ReportAnswer() As Hashtable
         Get
            Return _ReportAnswer
         End Get
         Set(ByVal value As Hashtable)
            _ReportAnswer = value
         End Set
      End Property
      Public Property RPTFilePath() As String
         Get
            Return _RPTFilePath
         End Get
         Set(ByVal value As String)
            _RPTFilePath = value
         End Set
      End Property
      Public Property SessionId() As Integer
         Get
            Return _SessionId
         End Get
         Set(ByVal value As Integer)
            _SessionId = value
         End Set
      End Property
      Public Property DestinationEmail() As String
         Get
            Return _DestinationEmail
         End Get
         Set(ByVal value As String)
            _DestinationEmail = value
         End Set
      End Property
      Public Property EmailSubject() As String
         Get
            Return _EmailSubject
         End Get
         Set(ByVal value As String)
            _EmailSubject = value
         End Set
      End Property
#End Region

#Region "Eventos"

      ''' <summary>
      ''' The body runs only once, because bStart is cleared on the first pass and any later Load
      ''' returns at once.
      ''' </summary>
      Private Sub xEBR110014_Load(sender As Object, e As EventArgs) Handles MyBase.Load
         If Not bStart Then
            Return
         End If
         bStart = False
         If bEnableEvents Then
            Try
               bEnableEvents = False
               Me.Cursor = Cursors.WaitCursor

               FormNameBarStaticItem.Caption = Me.Name
               HelpRibbonPage.ImageIndex = 3

               ' Runs before the questions are loaded; when SessionId is not positive it changes
               ' nothing.
               GetSessionVariables()

               '//// Cargar Respuestas Usuario
               oRptBAL = New CLS_ReportBAL

               ' Questions supplied by the caller are kept. Otherwise they are fetched by report
               ' id, which needs Reportinfo to be set; if it is not, the resulting exception is
               ' shown by the Catch below.
               If ReportQuestions Is Nothing Then
                  ReportQuestions = oRptBAL.GetReportVariables(Me.Reportinfo.Id)
               End If

               FilterBarXtraUserControl1.LoadReportQuestions(ReportQuestions, ReportAnswers)

               ' With no questions, or every question already answered, there is nothing left for
               ' the user to fill in, so the filter bar is hidden and the report runs straight
               ' away. Otherwise the report waits for the filter bar's search button.
               If ReportQuestions.Count = 0 OrElse FilterBarXtraUserControl1.AllQuestionAnswered Then
                  FilterBarXtraUserControl1.Visible = False
                  ReportAnswer = FilterBarXtraUserControl1.GetReportAnswers
                  ReportShow()
               End If

            Catch ex As Exception
               MessageBox.Show(String.Format("Ocurrió un error al intentar realizar la consulta. Detalle: {0}", ex.Message))
            Finally
               Me.Cursor = Cursors.Default
               ' Restored in Finally so that a failed load does not leave every button handler
               ' disabled.
               bEnableEvents = True
            End Try

         End If
      End Sub
      ''' <summary>
      ''' Reruns the report with the current ReportAnswer; the handlers below call the export
      ''' helpers directly.
      ''' </summary>
      Private Sub btnExcel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelButton.ItemClick
         If Not bEnableEvents Then
            Return
         End If

         bEnableEvents = False
         Cursor = Cursors.WaitCursor
         Try
            ReportShow()
         Catch Ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al intentar realizar la consulta. Detalle: {0}", Ex.Message))
         Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Cursor = Cursors.Default
         End Try

      End Sub
      Private Sub btnImprimir_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles OpenInExcelButton.ItemClick
         If Not bEnableEvents Then
            Return
         End If

         ' Catch Ex below reuses this local as its exception variable.
         Dim Ex As Exception
         bEnableEvents = False
         Cursor = Cursors.WaitCursor
         Try
            ' Prints whatever document the viewer currently shows, which is the one set by the
            ' last ReportShow call.
            RptViewer.PrintReport()
         Catch Ex
            MessageBox.Show(String.Format("Ocurrió un error al intentar Imprimir la consulta. Detalle: {0}", Ex.Message))
         Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Cursor = Cursors.Default
         End Try
      End Sub
      ''' <summary>
      ''' Exports ReportDoc with the Excel format type to a file named with an .rtf extension. The
      ''' helper opens the file itself and shows its own errors without rethrowing, so this Catch
      ''' only sees failures from building the path or creating the folder.
      ''' </summary>
      Private Sub btnExport2Excel_OnClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintRptButton.ItemClick
         If Not bEnableEvents Then
            Return
         End If

         bEnableEvents = False
         Cursor = Cursors.WaitCursor
         Try
            Dim ExportDirectory As String = Path.Combine(Environment.CurrentDirectory, DefaultValues.ExportDirectoryName)
            If Directory.Exists(ExportDirectory) = False Then Directory.CreateDirectory(ExportDirectory)
            ' The name is ExportReportExcel_ followed by Now in the default file-name format, so
            ' each export gets a new file unless two exports share the same formatted time.
            Dim ExportFile As String = Path.Combine(ExportDirectory, String.Format("ExportReportExcel_{0}.rtf", Format(Now, DefaultValues.Default_Date_Format_For_FileNames)))
            ExportReportToRTF(ExportFormatType.Excel, ExportFile)
         Catch ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al intentar exportar la consulta a RTF (Edit Word). Detalle: {0}", ex.Message))
         Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Cursor = Cursors.Default
         End Try
      End Sub
      Private Sub btnExportPDF_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportPdfButton.ItemClick
         If Not bEnableEvents Then
            Return
         End If

         bEnableEvents = False
         Cursor = Cursors.WaitCursor
         Try
            Dim ExportDirectory As String = Path.Combine(Environment.CurrentDirectory, DefaultValues.ExportDirectoryName)
            If Directory.Exists(ExportDirectory) = False Then Directory.CreateDirectory(ExportDirectory)

            Dim ExportFile As String = Path.Combine(ExportDirectory, String.Format("ExportReportPDF_{0}.pdf", Format(Now, DefaultValues.Default_Date_Format_For_FileNames)))
            ExportReportFileToPDF(ExportFormatType.PortableDocFormat, ExportFile)
            ' Opens the PDF with its associated application. If the export fails, the user sees
            ' two messages, the helper's and then this handler's.
            Process.Start(ExportFile)
         Catch Ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al intentar Exportar la consulta a formato PDF. Detalle: {0}", Ex.Message))
         Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Cursor = Cursors.Default
         End Try

      End Sub
      Private Sub btnExportRpt_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ReportButton.ItemClick
         If Not bEnableEvents Then
            Return
         End If

         bEnableEvents = False
         Cursor = Cursors.WaitCursor
         Try
            Dim ExportDirectory As String = Path.Combine(Environment.CurrentDirectory, DefaultValues.ExportDirectoryName)
            If Directory.Exists(ExportDirectory) = False Then Directory.CreateDirectory(ExportDirectory)

            Dim ExportFile As String = Path.Combine(ExportDirectory, String.Format("ExportRptSource_{0}.rpt", Format(Now, DefaultValues.Default_Date_Format_For_FileNames)))
            ' ReportDoc's ExportOptions are shared by all the export buttons, so each helper sets
            ' the destination, format and options again before calling Export.
            ExportReportFileToCrystalRPT(ExportFile)
            Process.Start(ExportFile)
         Catch Ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al intentar exportar el reporte. Detalle: {0}", Ex.Message))
         Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Cursor = Cursors.Default
         End Try

      End Sub
      ''' <summary>
      ''' Exports the report to PDF and hands the file to an RR120010 dialog, showing progress in
      ''' the program message bar while it works.
      ''' </summary>
      Private Sub btnImprimirTodo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintAllButton.ItemClick
         If Not bEnableEvents Then
            Return
         End If

         bEnableEvents = False
         Try
            SetProgramMessage("Exportando Reporte Source.")

            ' Stays zero when no Reportinfo is set, and the dialog still opens.
            Dim IdMailHelp As Integer = 0
            If Not Reportinfo Is Nothing Then
               IdMailHelp = Reportinfo.IdMailHelp
            End If

            Dim ExportDirectory As String = Path.Combine(Environment.CurrentDirectory, DefaultValues.ExportDirectoryName)
            If Directory.Exists(ExportDirectory) = False Then Directory.CreateDirectory(ExportDirectory)
            Dim ExportFile As String = Path.Combine(ExportDirectory, String.Format("ExportRptSource_{0}.pdf", Format(Now, DefaultValues.Default_Date_Format_For_FileNames)))
            ExportReportFileToPDF(ExportFormatType.PortableDocFormat, ExportFile)

            ' Using disposes the dialog once ShowDialog returns. The PDF helper rethrows on
            ' failure, so the dialog is never shown for a file that was not written.
            Using oFrmSend As New RR120010
               With oFrmSend
                  .FileName = ExportFile
                  .IdHelpMail = IdMailHelp
                  .SessionId = SessionId
                  .ShowDialog()
               End With
            End Using
         Catch Ex As Exception
            MessageBox.Show(Ex.Message)
         Finally
            SetProgramMessage(String.Empty)
            Cursor = Cursors.Default
            bEnableEvents = True
         End Try

      End Sub
      ''' <summary>
      ''' Rereads the answers from the filter bar on every search so that edited filters take
      ''' effect, then reruns the report.
      ''' </summary>
      Private Sub btnBuscar_SearchButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles FilterBarXtraUserControl1.SearchButtonClick
         If Not bEnableEvents Then
            Return
         End If

         Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            SetProgramMessage("Buscando los Resultados del Reporte.")
            ReportAnswer = FilterBarXtraUserControl1.GetReportAnswers()
            ReportShow()
         Catch Ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al intentar realizar la consulta. Detalle: {0}", Ex.Message))
         Finally
            SetProgramMessage(String.Empty)
            Cursor = Cursors.Default
            bEnableEvents = True
         End Try

      End Sub
#End Region

#Region "Métodos"

      ''' <summary>
      ''' Exports ReportDoc in the given format with Excel options that turn off constant column
      ''' widths, then opens the written file. Errors are shown and swallowed here, so callers carry
      ''' on as if the export succeeded.
      ''' </summary>
      Private Sub ExportReportToRTF(ByVal pType As ExportFormatType, ByVal myFile As String)
         Try

            Dim xlsDestOptions As New ExcelFormatOptions
            xlsDestOptions.ExcelUseConstantColumnWidth = False


            Dim diskOptions As New DiskFileDestinationOptions
            diskOptions.DiskFileName = myFile

            With ReportDoc
               .ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
               .ExportOptions.ExportFormatType = pType
               .ExportOptions.FormatOptions = xlsDestOptions
               .ExportOptions.DestinationOptions = diskOptions
               .Export()
            End With

            xlsDestOptions = Nothing
            diskOptions = Nothing

            ' Process.Start opens the file with the application associated with its extension.
            Process.Start(myFile)
         Catch ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al exportar a formato de Excel. Detalle: {0}", ex.Message))
         End Try
      End Sub
      ''' <summary>
      ''' Errors are shown here and then rethrown, so the calling handler stops after a failed
      ''' export.
      ''' </summary>
      Private Sub ExportReportFileToPDF(ByVal pType As ExportFormatType, ByVal FileName As String)
         Try
            Dim diskOptions As New DiskFileDestinationOptions
            diskOptions.DiskFileName = FileName
            With ReportDoc
               .ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
               .ExportOptions.FormatOptions = New PdfRtfWordFormatOptions
               .ExportOptions.ExportFormatType = pType
               .ExportOptions.DestinationOptions = diskOptions
               .Export()
            End With
            diskOptions = Nothing
         Catch ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al exportar a formato de PDF. Detalle: {0}", ex.Message))
            Throw
         End Try
      End Sub
      ''' <summary>
      ''' Writes ReportDoc to FileName. The format type is assigned twice, and the PortableDocFormat
      ''' value assigned last is the one in force when Export runs. Errors are shown and then
      ''' rethrown.
      ''' </summary>
      Private Sub ExportReportFileToCrystalRPT(ByVal FileName As String)
         Try
            Dim diskOptions As New DiskFileDestinationOptions
            diskOptions.DiskFileName = FileName

            With ReportDoc
               .ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
               .ExportOptions.ExportFormatType = ExportFormatType.WordForWindows
               .ExportOptions.ExportFormatOptions = New PdfRtfWordFormatOptions
               .ExportOptions.ExportFormatType = ExportFormatType.PortableDocFormat
               .ExportOptions.DestinationOptions = diskOptions
               .Export()
            End With
            diskOptions = Nothing
         Catch ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al exportar a formato de Crystal Report. Detalle: {0}", ex.Message))
            Throw
         End Try
      End Sub

      ''' <summary>
      ''' Reads the destination email and the subject from session storage keyed by SessionId; with
      ''' no session, both properties keep their earlier values. Returns True on every path, so the
      ''' result tells the caller nothing.
      ''' </summary>
      Public Function GetSessionVariables() As Boolean
         If _SessionId > 0 Then
            Dim oSESSVARS As New CLS_SESS_VARS(CStr(SessionId))
            Dim lError As Boolean = False
            DestinationEmail = oSESSVARS.getVar(ConstVars.DestinationEmail, lError)
            EmailSubject = oSESSVARS.getVar(ConstVars.EmailSubject, lError)
         End If

         Return True
      End Function

      ''' <summary>
      ''' Runs only when Reportinfo is set, although the file comes from RPTFilePath and the
      ''' parameters come from ReportAnswer. Errors are shown here and not rethrown, so callers such
      ''' as the search handler finish normally.
      ''' </summary>
      Private Sub ReportShow()
         Try
            If Not Me.Reportinfo Is Nothing Then
               Dim PreviousReportDoc As ReportDocument = ReportDoc
               ReportDoc = CLS_Report.LoadRPT(RPTFilePath, ReportAnswer)
               ' The viewer is pointed at the new document before the old one is disposed, so it
               ' never holds a disposed report. The identity check keeps a document that LoadRPT
               ' returns again from being disposed while it is in use.
               RptViewer.ReportSource = ReportDoc
               If PreviousReportDoc IsNot Nothing AndAlso PreviousReportDoc IsNot ReportDoc Then PreviousReportDoc.Dispose()
               RptViewer.Refresh()
            End If
         Catch ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al intentar realizar la consulta. Detalle: {0}", ex.Message))
         End Try
      End Sub

      ''' <summary>
      ''' Tells the base ribbon form that this form is a report element.
      ''' </summary>
      Protected Overrides Function SetElementType() As CLS_OptionTypeInfo.eMinetraElement
         Return CLS_OptionTypeInfo.eMinetraElement.Reporte
      End Function
#End Region

   End Class
End Namespace
