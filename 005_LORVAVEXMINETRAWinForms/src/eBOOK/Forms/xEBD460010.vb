' Shows a dashboard whose definition is stored as XML in DashboardInfo, fills its query parameters
' from Answers, and reloads it on a countdown timer or on request. LoadData rewrites the XML and
' loads it into DashboardViewer1. The viewer's DashboardLoaded event then restarts the countdown,
' whose tick calls LoadData again. LoadAdditionalProcess builds ribbon buttons from stored button
' records; clicking one runs a process with parameters from GetParametersValue, which draws on the
' login, the session and the last clicked dashboard row. The shared bEnableEvents flag lets only
' one load, reload, send or process handler run at a time, and DashboardInfo must be set before
' the form loads.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.DashboardCommon
Imports DevExpress.DataAccess.ConnectionParameters
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Classes
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace eBOOK.Forms

Partial Class xEBD460010

    ''' <summary>
    ''' Seconds left before the next automatic reload; StartReloadTimer sets it from
    ''' DashboardInfo.ReloadInterval and each one-second timer tick lowers it by one.
    ''' </summary>
    Private ReloadCountdown As Integer = 0
    Private DashboardName As String
    ''' <summary>
    ''' Data of the dashboard item the user last clicked, or Nothing before any click;
    ''' GetParametersValue reads only its first row.
    ''' </summary>
    Private UnderlyingData As DashboardUnderlyingDataSet

    ''' <summary>
    ''' Answers to the report questions, keyed by parameter name; LoadData matches these keys to the
    ''' XML parameter names without regard to case and replaces Nothing with an empty table.
    ''' </summary>
    Public Property Answers As Hashtable
    Public Property XMLString As String
    ''' <summary>
    ''' Supplies the XMLContent, XMLName, ReloadInterval and Id that the methods below read, so it
    ''' has to be assigned before the form loads.
    ''' </summary>
    Public Property DashboardInfo As CLS_DashboardInfo
    ''' <summary>
    ''' Questions asked again by the reload button; when the list is empty a reload reuses the
    ''' current Answers.
    ''' </summary>
    Public Property Questions As List(Of CLS_ReportQuestionInfo) = New List(Of CLS_ReportQuestionInfo)

    Private Sub xEBD460010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When another handler already holds the flag, the whole load is skipped rather than
        ' queued.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            FormNameBarStaticItem.Caption = Me.Name
            Try
                ' LoadData runs first, so if it throws, LoadAdditionalProcess never runs and no
                ' process buttons are built.
                LoadData()
                LoadAdditionalProcess()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error loading the report: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub DashboardViewer1_ConnectionError(sender As Object, e As DashboardConnectionErrorEventArgs) Handles DashboardViewer1.ConnectionError
        ' Marking the event handled replaces the viewer's default handling of connection failures.
        e.Handled = True
    End Sub

    Private Sub DashboardViewer1_ConfigureDataConnection(sender As Object, e As DashboardConfigureDataConnectionEventArgs) Handles DashboardViewer1.ConfigureDataConnection
        ' Each data connection of the dashboard is pointed at the configured server and database,
        ' whatever the stored XML says.
        Dim connectionParameters As MsSqlConnectionParameters = TryCast(e.ConnectionParameters, MsSqlConnectionParameters)
        connectionParameters.ServerName = CONFIG.Server
        connectionParameters.DatabaseName = CONFIG.DbSystem
        connectionParameters.UserName = CONFIG.Username
        connectionParameters.Password = CONFIG.Password
        ' SQL Server authentication is set first and then replaced by Windows authentication when
        ' no user name is configured, so an empty CONFIG.Username means integrated login.
        connectionParameters.AuthorizationType = MsSqlAuthorizationType.SqlServer
        If String.IsNullOrEmpty(CONFIG.Username) Then
            connectionParameters.AuthorizationType = MsSqlAuthorizationType.Windows
        End If
    End Sub

    Private Sub ExportToPDFBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ExportToPDFBarButtonItem.ItemClick
        ' Opens the viewer's print preview rather than writing a file.
        DashboardViewer1.ShowPrintPreview()
    End Sub

    Private Sub ProcessBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ProcessBarButtonItem.ItemClick
        ' Opens the viewer's export dialog preset to Excel.
        DashboardViewer1.ShowExportDashboardDialog(DashboardExportFormat.Excel)
    End Sub

    Private Sub DownloadBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles DownloadBarButtonItem.ItemClick
        DashboardViewer1.ShowExportDashboardDialog(DashboardExportFormat.PDF)
    End Sub

    Private Sub ExportToImage(sender As Object, e As ItemClickEventArgs)
        DashboardViewer1.ShowExportDashboardDialog(DashboardExportFormat.Image)
    End Sub

    Private Sub DashboardViewer1_DashboardLoaded(sender As Object, e As DevExpress.DashboardWin.DashboardLoadedEventArgs) Handles DashboardViewer1.DashboardLoaded
        ' This event fires after every LoadDashboard call, so the initial, timed and manual loads
        ' all restart the countdown from the full interval.
        StartReloadTimer()
    End Sub

    Private Sub ProcessButton_ItemClick(sender As Object, e As ItemClickEventArgs)
        Dim buttonInfo As CLS_ButtonInfo
        If bEnableEvents Then
            Me.Cursor = Cursors.WaitCursor
            bEnableEvents = False
            Try
                Dim processRunner As New CLS_Process()
                ' The Tag holds the CLS_ButtonInfo stored by LoadAdditionalProcess when the button
                ' was created.
                buttonInfo = CType(CType(e.Item, BarButtonItem).Tag, CLS_ButtonInfo)
                ' Parameters are gathered at click time, so field references resolve against
                ' whichever dashboard row was clicked last.
                processRunner.ExecuteProcess(buttonInfo, GetParametersValue(buttonInfo))
            Catch ex As Exception
                MessageBox.Show(String.Format("Error running the process: {0}", ex.Message), "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub StartReloadTimer()
        ' A zero or negative interval leaves the timer stopped, which turns automatic reloads off.
        If DashboardInfo.ReloadInterval > 0 Then
            ReloadCountdown = DashboardInfo.ReloadInterval
            ' Ticks come every 1000 ms, so the interval counts seconds: a ReloadInterval of 60
            ' reloads about a minute after the dashboard loads.
            ReloadDataTimer.Interval = 1000
            ReloadDataTimer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Counts down the seconds set by StartReloadTimer; at zero the timer stops and the dashboard
    ''' data is loaded again (DashboardLoaded then starts the next countdown).
    ''' </summary>
    Private Sub ReloadDataTimer_Tick(sender As Object, e As EventArgs) Handles ReloadDataTimer.Tick
        ' With a countdown of 3, the ticks leave 2, 1 and then 0, so the reload happens on the
        ' third tick.
        ReloadCountdown -= 1
        If ReloadCountdown > 0 Then Exit Sub
        ReloadDataTimer.Stop()
        LoadData()
    End Sub

    Public Sub LoadData()
        Dim parameterValue As String
        Dim dashboardXml As XDocument
        Dim optionsElement As XElement
        Dim parameterName As String
        Dim dashboardFolder As String
        Dim upperAnswers As Hashtable
        Dim sourcesElement As XElement
        Dim timeoutAttribute As XAttribute
        Try
            If Answers Is Nothing Then
                Answers = New Hashtable()
            End If
            ' Keys are copied in upper case so that a lookup works whatever case the XML uses;
            ' when two keys differ only in case, whichever the Hashtable enumerates first is kept.
            upperAnswers = New Hashtable()
            For Each answer As DictionaryEntry In Answers
                If Not upperAnswers.ContainsKey(answer.Key.ToString().ToUpper()) Then
                    upperAnswers.Add(answer.Key.ToString().ToUpper(), answer.Value)
                End If
            Next
            dashboardXml = XDocument.Parse(DashboardInfo.XMLContent)
            sourcesElement = dashboardXml.Element("RootElement").Element("SourcesElement")
            If sourcesElement IsNot Nothing Then
                For Each sourceElement As XElement In sourcesElement.Elements("SourceElement")
                    For Each queryElement As XElement In sourceElement.Elements("QueryElement")
                        For Each parameterElement As XElement In queryElement.Elements("ParameterElement")
                            ' A parameter named fromDate in the XML is looked up as FROMDATE.
                            parameterName = parameterElement.Attribute("NameAttribute").Value.ToUpper()
                            If Not upperAnswers.ContainsKey(parameterName) Then
                                ' Every parameter in every query needs an answer; a missing one
                                ' stops the load, and the outer Catch wraps the exception.
                                Throw New Exception(String.Format("No answer was found for the parameter {0}", parameterName))
                            End If
                            parameterValue = upperAnswers(parameterName).ToString()
                            If parameterElement.Attribute("TypeAttribute").Value = "DoubleType" Then
                                ' Double parameters are written as the Base64 text of the value's
                                ' eight BitConverter bytes rather than as decimal text.
                                parameterValue = Convert.ToBase64String(BitConverter.GetBytes(Convert.ToDouble(parameterValue)))
                            End If
                            If parameterElement.Attribute("TypeAttribute").Value = "DateTimeType" Then
                                ' DateTime parameters are written as the tick count since
                                ' DateTime.MinValue, which is the same as the date's Ticks value.
                                parameterValue = (Convert.ToDateTime(parameterValue) - DateTime.MinValue).Ticks.ToString()
                            End If
                            ' Replaces the parameter's stored value in the in-memory XML, so the
                            ' loaded dashboard uses the answers and not the saved defaults.
                            parameterElement.Value = parameterValue
                        Next
                    Next
                    optionsElement = sourceElement.Element("OptionsElement")
                    ' Every source gets a timeout attribute of 900, whether it had one before or
                    ' not; a source without an OptionsElement makes this step throw.
                    timeoutAttribute = New XAttribute("TimeoutAttribute", 900)
                    If optionsElement.Attribute("TimeoutAttribute") Is Nothing Then
                        optionsElement.Add(timeoutAttribute)
                    Else
                        optionsElement.Attribute("TimeoutAttribute").SetValue(900)
                    End If
                Next
            End If
            Using dashboardStream As New MemoryStream()
                dashboardXml.Save(dashboardStream)
                ' Save leaves the stream positioned at its end, so it is rewound before the viewer
                ' reads it.
                dashboardStream.Seek(0, SeekOrigin.Begin)
                DashboardViewer1.LoadDashboard(dashboardStream)
                Try
                    ' A copy of the rewritten XML is written under the Dashboards folder with
                    ' DashboardInfo.XMLName; any failure here is swallowed, so it never stops the
                    ' dashboard from showing.
                    dashboardFolder = Path.Combine(Funciones.mod_path_(Application.StartupPath), "Dashboards")
                    If Not Directory.Exists(dashboardFolder) Then
                        Directory.CreateDirectory(dashboardFolder)
                    End If
                    dashboardXml.Save(String.Format("{0}\{1}", dashboardFolder, DashboardInfo.XMLName))
                Catch ex As Exception
                End Try
            End Using
        Catch ex As Exception
            ' Callers see one message that includes the inner error's text; the original exception
            ' is not kept as an inner exception.
            Throw New Exception(String.Format("Error loading the dashboard data: {0}", ex.Message))
        End Try
    End Sub

    Public Sub LoadAdditionalProcess()
        Dim buttonInfo As CLS_ButtonInfo
        Dim buttonIndex As Integer
        Dim buttons As List(Of CLS_ButtonInfo)
        Try
            buttonInfo = New CLS_ButtonInfo()
            With buttonInfo
                .ProgramName = CLS_ButtonInfo.eProgramName.eBOOK.ToString()
                .ProgramSectionName = CLS_OptionTypeInfo.eMinetraElement.Dashboard.ToString()
                .IdConfiguracion = DashboardInfo.Id
            End With
            ' Looks up the stored buttons for this program, the Dashboard section and this
            ' dashboard's Id.
            buttons = New CLS_Button().FindBy(buttonInfo)
            If buttons IsNot Nothing AndAlso buttons.Count > 0 Then
                ' The group is cleared before buttons are added, so calling this again does not
                ' duplicate them.
                RibbonPageGroup3.ItemLinks.Clear()
                buttonIndex = 0
                For Each buttonInfo In buttons
                    ' Records with no Id or an Id of zero or less are skipped, but buttonIndex
                    ' still advances: for Ids 5, 0 and 7 the buttons are named ProcessButton0 and
                    ' ProcessButton2.
                    If buttonInfo IsNot Nothing AndAlso buttonInfo.Id > 0 Then
                        Dim setupArgs As SuperToolTipSetupArgs
                        Dim buttonImage As System.Drawing.Image
                        Dim processButton As BarButtonItem
                        Dim buttonSuperTip As New SuperToolTip()
                        setupArgs = New SuperToolTipSetupArgs()
                        setupArgs.Title.Text = buttonInfo.Prompt
                        setupArgs.Contents.Text = buttonInfo.Description
                        setupArgs.ShowFooterSeparator = True
                        setupArgs.Footer.Text = "Programming Module"
                        buttonSuperTip.Setup(setupArgs)
                        buttonImage = Nothing
                        ' When the icon file is missing, the first image of ImageCollection1 is
                        ' used instead.
                        If Not File.Exists(buttonInfo.IconPath) Then
                            buttonImage = ImageCollection1.Images(0)
                        Else
                            buttonImage = System.Drawing.Image.FromFile(buttonInfo.IconPath)
                        End If
                        If buttonImage IsNot Nothing Then
                            ImageCollection1.AddImage(buttonImage, "ProcessButton" & CStr(buttonIndex))
                        End If
                        processButton = New BarButtonItem()
                        processButton.Caption = buttonInfo.Prompt
                        processButton.Description = buttonInfo.Description
                        processButton.Name = "ProcessButton" & CStr(buttonIndex)
                        processButton.LargeGlyph = buttonImage
                        processButton.Tag = buttonInfo
                        processButton.SuperTip = buttonSuperTip
                        ' A button whose record is not Enabled is still created and linked but
                        ' stays hidden.
                        processButton.Visibility = CType(IIf(buttonInfo.Enabled, BarItemVisibility.Always, BarItemVisibility.Never), BarItemVisibility)
                        RibbonPageGroup3.ItemLinks.Add(processButton)
                        ' All generated buttons share ProcessButton_ItemClick, which tells them
                        ' apart by their Tag.
                        AddHandler processButton.ItemClick, AddressOf ProcessButton_ItemClick
                    End If
                    buttonIndex += 1
                Next
            Else
                ' With no buttons found, the whole group is hidden and any links defined at design
                ' time are left in place.
                RibbonPageGroup3.Visible = False
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error loading the additional processes: {0}", ex.Message))
        End Try
    End Sub

    Public Function GetParametersValue(ProcessInfo As CLS_ButtonInfo) As Hashtable
        Dim parameter As String
        Dim parameters As Hashtable
        Dim sessionId As Integer
        Dim parameterList As String()
        Dim part As String
        Dim parts As String()
        Dim parameterText As String
        Dim parameterName As String
        Dim fieldValue As Object
        Dim isFieldParameter As Boolean
        Dim dataValue As Object
        Try
            parameters = New Hashtable()
            SetProgramMessage("Getting the process parameters...")
            ' Tokens are separated by single spaces; the empty tokens that repeated spaces produce
            ' are skipped below.
            parameterList = ProcessInfo.ExeParameters.Trim().Split(New Char() {" "c})
            If parameterList IsNot Nothing AndAlso parameterList.Count() > 0 Then
                For Each parameter In parameterList
                    If Not String.IsNullOrEmpty(parameter) Then
                        ' Keywords are matched without regard to case, but each is stored under
                        ' the token as written, so "user" is stored under the key "user".
                        Select Case parameter.Trim().ToUpper()
                            Case "USER"
                                parameters.Add(parameter, gUsuario.Login)
                            Case "PASSWORD"
                                parameters.Add(parameter, gUsuario.Password)
                            Case "OPTION1", "OPTION2"
                                parameters.Add(parameter, parameter)
                            Case "SESSION"
                                sessionId = CInt(New CLS_SESS_VARS().getSessionId())
                                parameters.Add(parameter, sessionId)
                            Case Else
                                ' Any other token is a comma-separated list of name=value pairs or
                                ' bare @field references.
                                parts = Split(parameter, ",")
                                If parts IsNot Nothing AndAlso parts.Count() > 0 Then
                                    For Each part In parts
                                        If part.Contains("=") Then
                                            ' InStr is one-based: for "Id=5" it returns 3, so
                                            ' Substring(0, 2) gives "Id" and Substring(3) gives
                                            ' "5"; only the first "=" splits the pair.
                                            parameterName = part.Substring(0, InStr(part, "=") - 1)
                                            parameterText = part.Substring(InStr(part, "="))
                                            If Not String.IsNullOrEmpty(parameterText) Then
                                                Dim hasFieldMarker As Boolean = InStr(parameterText, "@") > 0
                                                part = parameterText.Replace("@", String.Empty)
                                                ' "@CustomerId" becomes CustomerId and is read from
                                                ' the first row of the last clicked item; with no
                                                ' click yet, the ?. operator yields Nothing.
                                                fieldValue = UnderlyingData?.GetValue(0, part)
                                                If fieldValue IsNot Nothing Then
                                                    parameters.Add(parameterName, fieldValue)
                                                ElseIf Not hasFieldMarker Then
                                                    ' This is reached only when the lookup returned
                                                    ' Nothing and the text had no @, so Mode='A' is
                                                    ' stored as Mode mapped to A, while an unresolved
                                                    ' @field adds nothing.
                                                    part = part.Replace("'", String.Empty)
                                                    parameters.Add(parameterName, part)
                                                End If
                                            End If
                                        Else
                                            ' A bare part is added only when it has an @ and its
                                            ' row value is not empty, under a key that keeps the
                                            ' @, for example "@Total".
                                            isFieldParameter = InStr(part, "@") > 0
                                            part = part.Replace("@", String.Empty)
                                            dataValue = UnderlyingData?.GetValue(0, part)
                                            If Not String.IsNullOrEmpty(CStr(dataValue)) And isFieldParameter Then
                                                parameters.Add(IIf(isFieldParameter, String.Format("@{0}", part), part), dataValue)
                                            End If
                                        End If
                                    Next
                                End If
                        End Select
                    End If
                Next
            End If
            Return parameters
        Catch ex As Exception
            ' A name repeated across tokens makes Hashtable.Add throw, and that error is reported
            ' through this wrapper.
            Throw New Exception(String.Format("Error getting the process parameters: {0}", ex.Message))
        End Try
    End Function

    Private Sub DashboardViewer1_DashboardItemClick(sender As Object, e As DevExpress.DashboardWin.DashboardItemMouseActionEventArgs) Handles DashboardViewer1.DashboardItemClick
        ' The data of the clicked item is stored for later button clicks; clicking another item
        ' replaces it.
        UnderlyingData = e.GetUnderlyingData()
    End Sub

    Private Function GetChartRanges() As Hashtable
        Dim ranges As Hashtable
        Dim items As DashboardItemCollection
        Dim itemIndex As Integer
        Dim componentName As String
        Dim chart As DevExpress.XtraCharts.ChartControl
        Try
            items = DashboardViewer1.Dashboard.Items
            ranges = New Hashtable()
            If items.Count > 0 Then
                For itemIndex = 1 To items.Count
                    ' Only items whose component name contains lowercase "chart" are read, because
                    ' Contains is case-sensitive here.
                    If items(itemIndex - 1).ComponentName.Contains("chart") Then
                        componentName = items(itemIndex - 1).ComponentName
                        chart = CType(DashboardViewer1.GetUnderlyingControl(componentName), DevExpress.XtraCharts.ChartControl)
                        ' Each chart adds four keys, such as chart1_MinX, chart1_MaxX, chart1_MinY
                        ' and chart1_MaxY, holding its visible X and Y axis ranges as doubles; the
                        ' diagram must be an XYDiagram or the cast throws.
                        ranges.Add(componentName & "_MinX", Convert.ToDouble(CType(chart.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.VisualRange.MinValue))
                        ranges.Add(componentName & "_MaxX", Convert.ToDouble(CType(chart.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.VisualRange.MaxValue))
                        ranges.Add(componentName & "_MinY", Convert.ToDouble(CType(chart.Diagram, DevExpress.XtraCharts.XYDiagram).AxisY.VisualRange.MinValue))
                        ranges.Add(componentName & "_MaxY", Convert.ToDouble(CType(chart.Diagram, DevExpress.XtraCharts.XYDiagram).AxisY.VisualRange.MaxValue))
                    End If
                Next
            End If
            Return ranges
        Catch ex As Exception
            Throw New Exception(String.Format("Error reading the chart ranges: {0}", ex.Message))
        End Try
    End Function

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Dim parentForm As Form
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                SetProgramMessage("Reloading the report...")
                parentForm = Me.MdiParent
                ' Without questions the reload simply runs LoadData again with the current
                ' Answers.
                If Questions.Count > 0 Then
                    Dim newAnswers As Hashtable
                    newAnswers = CLS_Report.LoadReportAnswers(parentForm, Questions, New ArrayList(), True)
                    If newAnswers Is Nothing Then
                        ' A Nothing result means the user cancelled; Return leaves Answers
                        ' unchanged, and the Finally block still restores the cursor, message and
                        ' bEnableEvents.
                        Return
                    End If
                    Answers = newAnswers
                End If
                ' LoadData raises DashboardLoaded, so a manual reload also restarts the automatic
                ' countdown.
                LoadData()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error reloading the report: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub BarButtonItem2_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        Dim exportFolder As String
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Sending the dashboard...")
                ' The PDF is written under the application's Temp folder and named after the
                ' dashboard Id, so it overwrites any earlier export of the same dashboard.
                exportFolder = Path.Combine(Application.StartupPath, "Temp")
                If Not Directory.Exists(exportFolder) Then
                    Directory.CreateDirectory(exportFolder)
                End If
                Dim pdfFile As String = Path.Combine(exportFolder, String.Format("Dashboard_{0}.pdf", DashboardInfo.Id))
                DashboardViewer1.ExportToPdf(pdfFile)
                ' The success message appears only when sending returns True; a False result shows
                ' nothing.
                If CLS_Email.SendSimpleMailWithAttachment(pdfFile) Then
                    MessageBox.Show("The dashboard was sent successfully.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' The temporary PDF is removed after sending, and a failed delete is ignored so
                ' the send is still reported.
                If File.Exists(pdfFile) Then
                    Try
                        File.Delete(pdfFile)
                    Catch ex As Exception
                    End Try
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error sending the dashboard: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

End Class

End Namespace
