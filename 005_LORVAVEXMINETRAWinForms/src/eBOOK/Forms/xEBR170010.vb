' Shows a Crystal Reports document in a viewer and lets the user export it to a timestamped PDF.
' Callers set ReportSource and RPTPath before the form loads. On Load the data is checked, the
' .rpt template is loaded and bound to the DataSet, its table logons are pointed at the configured
' server and database, and the document is handed to crvReporte. The export handler later reads
' the document back from the viewer, so export works only after a successful load. bEnableEvents
' gates the handler and is set back to True in the Finally blocks of Load and of the handler.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Logic
Imports LORVAVEX.MINETRA.CoreFoundation.Resources
Imports System.Windows.Forms

Namespace eBOOK.Forms
Public Class xEBR170010

#Region " DECLARACIONES "

    ''' <summary>
    ''' Runs when btnHojaTrabajo is clicked. Clearing bEnableEvents first makes repeated clicks stop
    ''' at the guard while an export runs. The Finally block restores the flag, the cursor and the
    ''' status text even when no folder is picked and the Sub exits early.
    ''' </summary>
    Private Sub btnExportarPDF_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnHojaTrabajo.ItemClick
        If Not bEnableEvents Then
            Exit Sub
        End If

        bEnableEvents = False
        Dim strFileName As String = ""

        Me.Cursor = Cursors.WaitCursor
        Try
            SetProgramMessage(Resources.Export_report_SinglePDF)
            Dim objFolderBrowser = New System.Windows.Forms.FolderBrowserDialog
            ' Cancelling the dialog leaves SelectedPath empty, which the next test turns into a
            ' message and an early exit.
            objFolderBrowser.ShowDialog()
            strFileName = objFolderBrowser.SelectedPath

            If strFileName = String.Empty Then
                MessageBox.Show(Resources.YouMustSelectADirectory)
                Exit Sub
            End If

            Dim ReportFileName As String
            Dim rutapdf As String

            ' The name is the checklist resource prefix, then the current time formatted with the
            ' DateWithHour resource, then .pdf, so each export writes a new file. Path.Combine
            ' places it in the chosen folder.
            ReportFileName = String.Format("{0}{1}.pdf", Resources.Checklist_List_Document, Format(Now, Resources.DateWithHour))
            rutapdf = IO.Path.Combine(strFileName, ReportFileName)
            ' ExportToPDF shows its own error message before rethrowing, so a failed export shows
            ' that message and then the one from the Catch below.
            ExportToPDF(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, rutapdf)
            MessageBox.Show(Resources.Successfully_Exported_Document)
        Catch ex As Exception
            MessageBox.Show(String.Format(Resources.Error_Export_Document, ex.Message))
        Finally
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' DataSet bound to the report. It must hold at least one table before the form loads, or Load
    ''' stops after a message.
    ''' </summary>
    Public Property ReportSource As DataSet

    ''' <summary>
    ''' Starts empty, so an unset path fails validation as a blank template path rather than as a
    ''' null.
    ''' </summary>
    Dim _RPTPath As String = String.Empty
    Public Property RPTPath As String
        Get
            Return _RPTPath
        End Get
        Set(value As String)
            _RPTPath = value
        End Set
    End Property

#End Region

#Region " METODOS "

    Private Sub xEBR170010_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim oReport As New ReportDocument
        Dim culture As Globalization.CultureInfo = Nothing
        Try
            Text = Resources.Technological_Availability_Matrix
            FormNameBarStaticItem.Caption = Me.Name
            ' The thread culture is switched to en-US while the report is loaded and bound, and
            ' the saved culture is put back in Finally.
            Dim oldculture = Threading.Thread.CurrentThread.CurrentCulture
            culture = oldculture
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")

            ' On failure the user has already seen a message. The form stays open with an empty
            ' viewer, and Finally still restores the culture and re-enables events.
            If Not ValidatingExportData() Then

                Exit Sub
            End If

            SetProgramMessage(Resources.Loading_Report)
            oReport.Load(Me.RPTPath)

            SetProgramMessage(Resources.Loading_Data)
            oReport.SetDataSource(Me.ReportSource)

            SetProgramMessage(Resources.SetConnection)
            ' Connections are set after the data is bound and before the viewer gets the document,
            ' so it is shown with its tables already pointed at the configured server.
            LoadRPTConnection(oReport)

            SetProgramMessage(Resources.Show_Report)
            crvReporte.ReportSource = oReport
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            SetProgramMessage(String.Empty)
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when ReportSource has at least one table and RPTPath is a non-blank path
    ''' to an existing file. Each failing check shows its own message and returns False. Unexpected
    ''' errors are written to the console and rethrown.
    ''' </summary>
    Private Function ValidatingExportData() As Boolean
        Try
            'Validando si la información es null
            If Me.ReportSource Is Nothing OrElse Me.ReportSource.Tables.Count <= 0 Then
                MessageBox.Show(Resources.FailedLoadingDataTemplate)
                Return False
            End If

            If Me.RPTPath IsNot Nothing AndAlso Me.RPTPath.Trim() <> String.Empty Then
                If Not IO.File.Exists(Me.RPTPath) Then
                    MessageBox.Show(Resources.FailLoadingTemplate)
                    Return False
                End If
            Else
                MessageBox.Show(Resources.FailLoadingTemplate)
                Return False
            End If
            Return True
        Catch ex As Exception
            Console.WriteLine(Resources.Fail_LoadRPT_Exporting_Data + ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Exports the document currently shown in crvReporte, not a fresh copy, so it carries the
    ''' loaded data and connection. Export options are set on that document before Export writes
    ''' strFile. Any error is shown and then rethrown to the caller.
    ''' </summary>
    Private Sub ExportToPDF(ByVal exportformat As CrystalDecisions.[Shared].ExportFormatType, ByVal strFile As String)
        Dim diskoption As DiskFileDestinationOptions
        Try
            rpHojaTrabajo = DirectCast(crvReporte.ReportSource, ReportDocument)
            diskoption = New CrystalDecisions.[Shared].DiskFileDestinationOptions()
            diskoption.DiskFileName = strFile
            With rpHojaTrabajo
                .ExportOptions.ExportDestinationType = ExportDestinationType.DiskFile
                .ExportOptions.FormatOptions = New PdfRtfWordFormatOptions()
                .ExportOptions.ExportFormatType = exportformat
                .ExportOptions.DestinationOptions = diskoption
                .Export()
            End With

            diskoption = Nothing
        Catch ex As Exception
            MessageBox.Show(String.Format(Resources.ExportPDF_Error, ex.Message))
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Carga las credenciales de conexión
    ''' </summary>
    ''' <param name="RPT">Objeto ReportDocument</param>
    Public Sub LoadRPTConnection(RPT As ReportDocument)
        ' Builds connection info from the global configuration values and passes it to the
        ' overload below.
        LoadRPTConnection(RPT, New CLS_DatabaseConnectionInfo With {
                            .Server = Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.Server,
                            .Database = Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.DbSystem,
                            .UserName = Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.Username,
                            .Password = Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.Password})
    End Sub

    ''' <summary>
    ''' Carga las credenciales de conexión de un objeto ReportDocument
    ''' </summary>
    ''' <param name="RPT">Objeto ReportDocument</param>
    ''' <param name="ConnectionInfo">Objeto de la estructura de conexión</param>
    Public Sub LoadRPTConnection(RPT As ReportDocument, ConnectionInfo As CLS_DatabaseConnectionInfo)
        ' Passing Nothing leaves the report's tables untouched. Otherwise a single ConnectionInfo
        ' is shared by every table, and an empty or Nothing UserName switches to integrated
        ' security.
        Try
            Dim Info As New ConnectionInfo
            If ConnectionInfo Is Nothing Then

            Else
                'Cargando parámetros de conexión
                Info.ServerName = ConnectionInfo.Server
                Info.DatabaseName = ConnectionInfo.Database
                Info.UserID = ConnectionInfo.UserName
                Info.Password = ConnectionInfo.Password
                Info.IntegratedSecurity = String.IsNullOrEmpty(ConnectionInfo.UserName)

                'Recorrido para establecer conexiones
                Dim crTables As Tables = RPT.Database.Tables
                Dim _table As Table
                ' Each table whose current logon names a database is re-pointed. The logon is
                ' applied, the location is moved to the configured database, and the server, user,
                ' password and security flag are written onto the table's logon again.
                For Each crTable As Table In crTables
                    _table = crTable
                    'Si el nombre de la base de datos se encuentra vacío, se salta e iteración
                    If String.IsNullOrEmpty(_table.LogOnInfo.ConnectionInfo.DatabaseName) Then
                        Continue For
                    End If

                    'Estableciendo conexion
                    Dim crLogoninfo As TableLogOnInfo = _table.LogOnInfo
                    crLogoninfo.ConnectionInfo = Info
                    _table.ApplyLogOnInfo(crLogoninfo)

                    ' For a Location of "OldDb.dbo.Orders" this gives "dbo.Orders", and the table is
                    ' moved to "NewDb.dbo.Orders" when the configured database is NewDb. A Location
                    ' without a dot is kept as it is.
                    Dim dataTableName As String = IIf(_table.Location.Contains("."),
                            _table.Location.Substring(_table.Location.IndexOf(".") + 1),
                            _table.Location)

                    ' IIf evaluates both arguments. For a location without a dot, IndexOf gives
                    ' -1, so Substring(0) returns the whole name and nothing throws. Such
                    ' locations are also left unchanged here.
                    If _table.Location.Contains(".") Then
                        _table.Location = String.Format("{0}.{1}",
                                                Info.DatabaseName, dataTableName)
                    End If

                    _table.LogOnInfo.ConnectionInfo.ServerName = Info.ServerName
                    _table.LogOnInfo.ConnectionInfo.UserID = Info.UserID
                    _table.LogOnInfo.ConnectionInfo.Password = Info.Password
                    _table.LogOnInfo.ConnectionInfo.IntegratedSecurity = String.IsNullOrEmpty(Info.UserID)
                Next
            End If
        Catch ex As Exception
            ' Any failure is logged and replaced by a plain Exception whose message holds the
            ' original text, so callers see only that message and not the original exception type.
            Dim message As String = String.Format(Resources.Fail_SetConnection_RPew, ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Sub

#End Region


End Class
End Namespace
