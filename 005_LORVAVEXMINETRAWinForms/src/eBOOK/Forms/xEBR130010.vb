' Shows a report in a ribbon print-preview window and fills it from a stored procedure. When the
' form is first shown, the report's printing system is attached to the preview control.
' LoadReportData then asks the user for filter answers, runs the procedure and binds the result,
' and only after that is the document generated. LoadReportData also hooks
' ParametersRequestSubmit, so later parameter submissions in the preview rerun the same procedure
' and refill the bound table in place. ReportInfo, ReportQuestions and ReportAnswers are read from
' properties the caller sets before showing the form.
Namespace eBook.Forms
    Partial Public Class xEBR130010
        Inherits eBookGeneralRibbonForm

        Friend WithEvents btnPrint As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Friend WithEvents btnExportDocument As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Friend WithEvents btnPrinterSetup As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Friend WithEvents btnPageSetup As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Friend WithEvents btnZoomOut As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Friend WithEvents btnZoomIn As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Friend WithEvents btnShowFirstPage As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Friend WithEvents btnShowPrevPage As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Friend WithEvents btnShowNextPage As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Friend WithEvents btnShowLastPage As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Friend WithEvents PrintPreviewStaticItem1 As DevExpress.XtraPrinting.Preview.PrintPreviewStaticItem
        Friend WithEvents PreviewStatusBarStaticItem As DevExpress.XtraBars.BarStaticItem
        Friend WithEvents PreviewProgressItem As DevExpress.XtraPrinting.Preview.ProgressBarEditItem
        Friend WithEvents ProgressBarEditScript As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        Friend WithEvents ExportFileButton As DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        Friend WithEvents RefreshButton As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents lblPages As DevExpress.XtraPrinting.Preview.PrintPreviewStaticItem
        Friend WithEvents tbZoom As DevExpress.XtraPrinting.Preview.ZoomTrackBarEditItem
        Friend WithEvents repositoryItemZoomTrackBar1 As DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
        Friend WithEvents PrintingSystemRibbonPage As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPage
        Friend WithEvents printingSystemFileRibbonPageGroup As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
        Friend WithEvents printingSystemZoomRibbonPageGroup As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
        Friend WithEvents printingSystemNavigationRibbonPageGroup As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
        Friend WithEvents printingSystemSelectPdfRibbonPageGroup As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
        Friend WithEvents ExportOptionsgroup As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
        Friend WithEvents BookmarkRibbonPageGroup As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
        Friend WithEvents InsertRibbonPageGroup As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
        Friend WithEvents LastPrintingSystem As DevExpress.XtraPrinting.PrintingSystem

#Region " Propiedades "
        ''' <summary>
        ''' Report to display. The Shown handler skips loading when this is Nothing, and
        ''' LoadReportData fetches data only while its DataSource is still Nothing, so a report that
        ''' already has data is shown as is.
        ''' </summary>
        Public Property XtraReport() As DevExpress.XtraReports.UI.XtraReport
#End Region

#Region " Atributos "

        Private _clsReportInfo As CoreFoundation.eBook.EntityObjects.CLS_ReportInfo
#End Region

#Region " Propiedades "
        ''' <summary>
        ''' Describes the stored procedure used to fetch the rows. Its StoredProcedure value also
        ''' becomes the name of the bound table and the report's DataMember.
        ''' </summary>
        Public Property ReportInfo() As CoreFoundation.eBook.EntityObjects.CLS_ReportInfo
            Get
                Return _clsReportInfo
            End Get
            Set(ByVal Value As CoreFoundation.eBook.EntityObjects.CLS_ReportInfo)
                _clsReportInfo = Value
            End Set
        End Property
        Public Property ReportQuestions() As List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)
        ''' <summary>
        ''' Passed, together with ReportQuestions, to CLS_Report.LoadReportAnswers.
        ''' </summary>
        Public Property ReportAnswers() As ArrayList
#End Region

        ''' <summary>
        ''' Loads and renders the report once, on the first showing.
        ''' </summary>
        Private Sub xEBR130010_Shown(sender As Object, e As EventArgs)

            ' bStart is cleared at once so later Shown events do not reload the report.
            If bStart Then
                bStart = False
                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Me.Name
                ' bEnableEvents stays off during the load and is restored in Finally, even when
                ' loading fails.
                If bEnableEvents Then
                    bEnableEvents = False
                    Try
                        SetProgramMessage("Cargando Reporte al Visor de Impresión ...")
                        If Not XtraReport Is Nothing Then
                            ' Attaching the printing system first lets the preview display the
                            ' document that CreateDocument builds below.
                            PrintControl1.PrintingSystem = XtraReport.PrintingSystem
                            ' ----Atender el requerimiento de los parámetros
                            LoadReportData()
                            ' Runs after LoadReportData so the document is built from the freshly
                            ' bound DataSet and parameter values.
                            XtraReport.CreateDocument()

                        End If
                    Catch ex As Exception
                        ' Any load failure is reported to the user instead of escaping the event
                        ' handler.
                        MessageBox.Show(ex.Message)
                    Finally
                        SetProgramMessage(String.Empty)
                        Me.Cursor = Cursors.Default
                        bEnableEvents = True
                    End Try
                End If
            End If


        End Sub

        ''' <summary>
        ''' Atender el requerimiento de los parámetros
        ''' </summary>
        Public Sub ParametersRequestSubmit(ByVal sender As Object, _
                                           ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs)

            ' Assumes DataSource is a DataSet, as LoadReportData binds it. The first table is the
            ' one the report is bound to.
            Dim dt As DataTable = CType(XtraReport.DataSource, DataSet).Tables(0)

            If Not e.ParametersInformation Is Nothing Then
                If e.ParametersInformation.Count > 0 Then
                    Dim businessLayer As New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
                    Dim FilterParams As New Hashtable

                    For Each pInfo As DevExpress.XtraReports.Parameters.ParameterInfo In e.ParametersInformation
                        ' Turns report parameter names back into procedure keys, e.g. parameter
                        ' "Year" with value 5 becomes key "@ParamYear" mapped to 5, which undoes
                        ' the prefix removal in LoadReportData. Hashtable.Add throws on a
                        ' duplicate name.
                        FilterParams.Add(String.Format("@Param{0}", pInfo.Parameter.Name), pInfo.Parameter.Value)
                    Next

                    ' Reruns the same procedure described by ReportInfo, now with the values just
                    ' submitted in the preview.
                    Dim ReportBasedOnProcedure As DataTable = businessLayer.GetReportTableFromStoredProcedure(ReportInfo, FilterParams)

                    ' The existing table is cleared and refilled row by row rather than replaced,
                    ' so the report keeps the same bound table object and its DataMember still
                    ' matches.
                    dt.Clear()
                    For Each dr As DataRow In ReportBasedOnProcedure.Rows
                        dt.ImportRow(dr)
                    Next
                End If
            End If
        End Sub


        ''' <summary>
        ''' Does its work only when the report has no data yet and ReportInfo is set. Otherwise it
        ''' leaves the report untouched.
        ''' </summary>
        Private Function LoadReportData() As Boolean

            If XtraReport.DataSource Is Nothing Then


                If Not ReportInfo Is Nothing Then

                    ' The form is shown first so the status message is visible while
                    ' LoadReportAnswers prompts for the filter values.
                    Show()
                    Me.SetProgramMessage(eBookResources.Resources.STR_BuildingReport)
                    ' Starts as True. The data is fetched only if it is still True after
                    ' LoadReportAnswers returns, and ht then holds the answers keyed by
                    ' FilterName.
                    Dim bCancel As Boolean = True
                    Dim ht As Hashtable = CLS_Report.LoadReportAnswers(Me, ReportQuestions, ReportAnswers, bCancel)

                    If bCancel Then

                        Dim BusinessLayer As New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
                        Dim rpt_dt As DataTable = BusinessLayer.GetReportTableFromStoredProcedure(ReportInfo, ht)
                        ' Naming the table after the procedure lets DataMember select it inside
                        ' the "Reporte" DataSet.
                        rpt_dt.TableName = ReportInfo.StoredProcedure
                        Dim ds As New DataSet("Reporte")
                        ds.Tables.Add(rpt_dt)

                        'Para cada uno de los parámetros preguntados se carga el ds.Parameters

                        If Not ReportQuestions Is Nothing Then
                            For Each question As CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo In ReportQuestions
                                Dim Param As DevExpress.XtraReports.Parameters.Parameter
                                ' The report parameter name is FilterName without its prefix, e.g.
                                ' "@ParamYear" looks up "Year".
                                Param = XtraReport.Parameters.Item(question.FilterName.Replace("@Param", String.Empty))
                                If Param Is Nothing Then
                                    ' A missing parameter is created with the question prompt as
                                    ' its description and its type taken from the answer's runtime
                                    ' type, so ht must hold a non-Nothing value for this
                                    ' FilterName.
                                    XtraReport.Parameters.Add( _
                                               New DevExpress.XtraReports.Parameters.Parameter() With {.Description = question.FilterPrompt, _
                                                                                                       .Name = question.FilterName.Replace("@Param", String.Empty), _
                                                                                                       .Value = ht(question.FilterName), _
                                                                                                       .Type = ht(question.FilterName).GetType} _
                                               )
                                Else
                                    ' An existing parameter keeps its declared type and only
                                    ' receives the new answer.
                                    Param.Value = ht(question.FilterName)
                                End If
                            Next
                        End If

                        ' Binds the report to the procedure's table inside the new DataSet.
                        ' Because DataSource is no longer Nothing afterwards, any later call skips
                        ' the whole load.
                        XtraReport.DataMember = rpt_dt.TableName
                        XtraReport.DataSource = ds
                        ' The handler is added only along with this first data load, so each later
                        ' parameter submission refetches through ParametersRequestSubmit.
                        AddHandler XtraReport.ParametersRequestSubmit, AddressOf ParametersRequestSubmit

                    End If
                End If
            End If
        End Function

        ''' <summary>
        ''' Tells the base form which element type this form belongs to, always NominaReales.
        ''' </summary>
        Protected Overrides Function SetElementType() As CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement
            Return CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.NominaReales
        End Function

    End Class
End Namespace
