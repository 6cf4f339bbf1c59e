''' <summary>
''' A form that hosts a Crystal Reports viewer. On load it hides the viewer's built-in status bar.
''' Its toolbar buttons print the report, export it to an .xls or .pdf file the user picks, or close
''' the form. Both export handlers cast the viewer's ReportSource to ReportDocument, so the source
''' must be a loaded ReportDocument. The two public functions take a ReportDocument, apply server,
''' database and login values from Config to its tables, and hand the document back for the caller
''' to show.
''' </summary>
Public NotInheritable Class ReportViewerForm

    ''' <summary>
    ''' Set by cambiaPlano to the status bar found among the viewer's child controls; stays Nothing
    ''' if none matches.
    ''' </summary>
    Private viewerStatusBar As System.Windows.Forms.StatusBar
    Private mainToolBar As System.Windows.Forms.ToolBar

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Both setup calls share one Try, so an exception from either is shown in a message box and
    ''' the form still opens.
    ''' </summary>
    Private Sub ReportViewerForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call cambiaPlano()
            Call verPlano()
            ' If ReportSource holds something other than a ReportDocument, this cast throws and
            ' the Catch below reports it.
            Dim reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument = CType(ReportViewer.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        Catch ex As Exception
            MessageBox.Show("Ocurrio un error en la aplicacion: " & ex.Message)
        End Try
    End Sub

    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ReportViewer.PrintReport()
    End Sub

    ''' <summary>
    ''' Cancelling the dialog exports nothing. Any failure, including a bad ReportSource cast,
    ''' becomes a message box. The dialog is disposed in Finally on every path.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelButton.Click
        Dim SaveDialog As New SaveFileDialog
        Dim exportOpts As CrystalDecisions.Shared.ExcelFormatOptions
        Dim destopts As CrystalDecisions.Shared.DiskFileDestinationOptions
        Dim NombreArchivo As String
        Try
            With SaveDialog
                ' With AddExtension and DefaultExt, a typed name such as "ventas" is saved as
                ' "ventas.xls".
                .AddExtension = True
                .DefaultExt = "xls"
                .Filter = "Archivos de Excel 97-2003 (.xls)|*.xls"
                If (.ShowDialog = Windows.Forms.DialogResult.OK) Then
                    NombreArchivo = .FileName
                    ' ExportOptions belong to the ReportDocument itself, so these settings stay on
                    ' the document after this export and the next export overwrites them.
                    With CType(ReportViewer.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                        exportOpts = New CrystalDecisions.Shared.ExcelFormatOptions
                        ' False lets column widths follow the report's own objects instead of one
                        ' constant width.
                        exportOpts.ExcelUseConstantColumnWidth = False
                        destopts = New CrystalDecisions.Shared.DiskFileDestinationOptions
                        With destopts
                            .DiskFileName = NombreArchivo
                        End With
                        ' Destination type, format and both option objects are all set before
                        ' Export, which then writes to DiskFileName.
                        .ExportOptions.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                        .ExportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                        .ExportOptions.FormatOptions = exportOpts
                        .ExportOptions.DestinationOptions = destopts
                        .Export()
                        exportOpts = Nothing
                        destopts = Nothing
                    End With
                End If
            End With
        Catch ex As Exception
            MessageBox.Show("Not publishing reporting because :" & ex.Message)
        Finally
            SaveDialog.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as the Excel export, but assigns no FormatOptions for PDF.
    ''' </summary>
    Private Sub cmdPlano_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiskExportButton.Click
        Dim SaveDialog As New SaveFileDialog
        Dim destopts As CrystalDecisions.Shared.DiskFileDestinationOptions
        Dim NombreArchivo As String
        Try
            With SaveDialog
                .AddExtension = True
                .DefaultExt = "pdf"
                .Filter = "Archivos de Adobe Acrobat Reader (.pdf)|*.pdf"
                If (.ShowDialog = Windows.Forms.DialogResult.OK) Then
                    NombreArchivo = .FileName
                    With CType(ReportViewer.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                        destopts = New CrystalDecisions.Shared.DiskFileDestinationOptions
                        With destopts
                            .DiskFileName = NombreArchivo
                        End With
                        .ExportOptions.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                        .ExportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                        .ExportOptions.DestinationOptions = destopts
                        .Export()
                        destopts = Nothing
                    End With
                End If
            End With
        Catch ex As Exception
            MessageBox.Show("Not publishing reporting because :" & ex.Message)
        Finally
            SaveDialog.Dispose()
        End Try
    End Sub

    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        ' Disposing the form closes its window and releases the viewer along with the other
        ' controls.
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' The throwaway StatusBar exists only to supply a type for comparison. The Is test matches
    ''' that exact runtime type, not subclasses, and only the first match among the viewer's direct
    ''' children is hidden.
    ''' </summary>
    Private Sub cambiaPlano()
        Dim sb As New StatusBar
        For Each ctl As Object In ReportViewer.Controls
            If ctl.GetType Is sb.GetType Then
                ' This assignment from Object depends on implicit conversion being allowed (Option
                ' Strict Off).
                viewerStatusBar = ctl
                viewerStatusBar.Visible = False
                Exit For
            End If
        Next
        sb.Dispose()
        sb = Nothing
    End Sub

    Private Sub verPlano()
    End Sub

    ''' <summary>
    ''' One ConnectionInfo built from Config is applied to each table in the report's
    ''' Database.Tables. On success the same document is returned. A DataSourceException returns
    ''' Nothing. Other exceptions propagate to the caller after Finally restores the cursor.
    ''' </summary>
    Public Function ApplyConnectionInfo(ByVal reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument) As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim myReport As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim ConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
            With ConnectionInfo
                .ServerName = Config.Server
                .DatabaseName = Config.DbSystem
                .UserID = Config.Username
                .Password = Config.Password
            End With

            Dim Tables As CrystalDecisions.CrystalReports.Engine.Tables = reporte.Database.Tables
            Dim Tabla As CrystalDecisions.CrystalReports.Engine.Table
            For Each Tabla In Tables
                ' Only replacing the ConnectionInfo inside LogOnInfo is not enough; the change
                ' reaches the table through ApplyLogOnInfo.
                Dim tableLogonInfo As CrystalDecisions.Shared.TableLogOnInfo = Tabla.LogOnInfo
                tableLogonInfo.ConnectionInfo = ConnectionInfo
                Tabla.ApplyLogOnInfo(tableLogonInfo)
            Next
            Cursor.Current = Cursors.Default
            myReport = reporte
        Catch ex As CrystalDecisions.CrystalReports.Engine.DataSourceException
            MessageBox.Show("Hubo un error en la conexión de la base de datos" & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Return myReport
    End Function

    ''' <summary>
    ''' When raiz is True, the report is returned unchanged. When False, the logon is rewritten only
    ''' for a report with exactly one table, so reports with zero or several tables pass through
    ''' untouched. That single table is also pointed at a Location built from Config.DbSystem, the
    ''' text "_Comunes_Dsd_" and the trimmed archivo. For example, DbSystem "Ventas" and archivo "
    ''' Clientes " give "Ventas_Comunes_Dsd_Clientes".
    ''' </summary>
    Public Function ApplyConnectionInfoAtLocation(ByVal reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal archivo As String, ByVal raiz As Boolean) As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim myReport As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        Try
            Dim holdCursor As Cursor = Cursors.WaitCursor
            Cursor.Current = holdCursor
            If Not raiz Then

                Dim ConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
                With ConnectionInfo
                    .ServerName = Config.Server
                    .DatabaseName = Config.DbSystem
                    .UserID = Config.Username
                    .Password = Config.Password
                End With

                Dim Tables As CrystalDecisions.CrystalReports.Engine.Tables = reporte.Database.Tables
                If Tables.Count = 1 Then
                    For Each Tabla As CrystalDecisions.CrystalReports.Engine.Table In Tables
                        Dim tableLogonInfo As CrystalDecisions.Shared.TableLogOnInfo = Tabla.LogOnInfo
                        tableLogonInfo.ConnectionInfo = ConnectionInfo
                        Tabla.ApplyLogOnInfo(tableLogonInfo)
                        ' A failure to set Location only shows a message. The logon already
                        ' applied stays in place, and the report is still returned.
                        Try
                            ' If archivo is Nothing, Trim throws inside this inner Try, so that
                            ' case also only produces the message box.
                            Tabla.Location = Config.DbSystem & "_Comunes_Dsd_" & archivo.Trim
                        Catch exTabla As Exception
                            MessageBox.Show("Problema al tratar de establecer el Path para el reporte: " & exTabla.Message, "Error de Publicacion", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    Next
                End If
            End If
            Cursor.Current = Cursors.Default
            myReport = reporte
        Catch ex As CrystalDecisions.CrystalReports.Engine.DataSourceException
            MessageBox.Show("Hubo un error en la conexión de la base de datos" & ex.Message)
        End Try
        Return myReport

    End Function

    Private Sub cmdCerrarPlanos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HiddenButtonOne.Click
    End Sub
End Class
