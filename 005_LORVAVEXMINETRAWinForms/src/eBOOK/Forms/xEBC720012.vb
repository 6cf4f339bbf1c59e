' Shows a cost report in a pivot grid built from the OLAP cube definition whose id the caller puts
' in OLAPCubeId before the form is first activated. On that first activation the form loads the
' cube, hides the print and Excel buttons the cube disallows, fetches the linked report and its
' parameter questions, and fills the grid at once only when there are no questions. Otherwise the
' grid stays empty until the filter bar's search button is pressed. Search, print preview, Excel
' export and e-mail all use the grid and report loaded here. They share the bEnableEvents flag as
' a guard against re-entry: each clears it on entry and sets it back in Finally.
#Region "Imports Directives"
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports DevExpress.XtraPivotGrid
Imports LORVAVEX.EVRERA.BusinessLayer
Imports DevExpress.XtraSplashScreen
#End Region

Namespace eBook.Forms
Public Class xEBC720012

#Region "Variables Definition"

    ''' <summary>
    ''' Cube definition read on activation; later handlers take its LayoutFileName from it, so a
    ''' search is expected to follow a successful load. It stays Nothing when OLAPCubeId is not
    ''' positive or the lookup returns Nothing.
    ''' </summary>
    Private mEntityObject As CLS_OLAPCubeInfo
    ''' <summary>
    ''' Helper object that produced mEntityObject; kept in a field for the life of the form.
    ''' </summary>
    Private mOLAPCube As CLS_OLAPCube
    ''' <summary>
    ''' Report metadata fetched by the cube's ReportSourceId; passed to LoadPivotSource on every
    ''' data load and to the e-mail export.
    ''' </summary>
    Private mEntityReportObject As CLS_ReportInfo

#End Region

#Region "Constants Definition"

    ' The window's messages, each worded as its name reads.
    Private Const PROGRAM_NAME As String = "Reporte de Costos"
    ''' <summary>
    ''' Class name written with each error event log entry from activation.
    ''' </summary>
    Private Const CLASE_CLS_REPORTE As String = "CLS_Reporte"
    Private Const PREPARANDO_REPORTE_COSTOS As String = "Preparando reporte de costos..."
    Private Const CARGANDO_OBJETOS_ANALISIS As String = "Cargando objetos de análisis..."
    Private Const CARGANDO_REPORTES As String = "Cargando reportes..."
    Private Const CARGANDO_PREGUNTAS_PARAMETRIZABLES As String = "Cargando preguntas parametrizables..."
    Private Const PARAMETROS_HOMOLOGACION_NO_DEFINIDOS As String = "Parámetros de homologación no definidos."
    Private Const CARGANDO_VISTA_PRELIMINAR As String = "Cargando vista preliminar..."
    ''' <summary>
    ''' The {0} placeholder here and in the Excel message below receives ex.Message.
    ''' </summary>
    Private Const CARGANDO_VISTA_PRELIMINAR_ERROR As String = "Error al cargar la vista preliminar: {0}"
    Private Const GENERANDO_LIBRO_DE_EXCEL As String = "Generando Libro de Excel..."
    Private Const HA_OCURRIDO_UN_ERROR_AL_INICIAR_EXCEL As String = "Ha ocurrido un error al iniciar Excel: {0}"
    Private Const REPORTE_ENVIADO_AL_CORREO_ELECTRONICO As String = "Reporte enviado al correo electrónico."
    Private Const INFORMACION As String = "Información"
    Private Const ACTUALIZANDO_VISUALIZACION As String = "Actualizando visualización..."

#End Region

#Region "Properties Definition"

    ''' <summary>
    ''' Must be greater than zero for anything to load; zero or a negative value only shows the
    ''' parameters-not-defined message.
    ''' </summary>
    Public Property OLAPCubeId As Integer

#End Region

#Region "Constructor Definition"

    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

#End Region

#Region "Methods Definition"

#End Region

#Region "Functions Definition"

#End Region

#Region "Forms Events"

    ''' <summary>
    ''' Activated fires every time the form regains focus; clearing bStart first makes the load run
    ''' once, even when it fails, so a failed load is not retried.
    ''' </summary>
    Private Sub xEBC720012_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        If bStart Then
            bStart = False

            If bEnableEvents Then
                bEnableEvents = False

                Me.Text = PROGRAM_NAME
                Me.FormNameBarStaticItem.Caption = Me.Name

                Me.Cursor = Cursors.WaitCursor

                ' Shows the form before the wait form so the report window is already on screen
                ' behind it.
                Me.Show()

                ' MDI children get no wait form; every later caption, description and close call
                ' first checks IsSplashFormVisible, so those calls do nothing in that case.
                If Not Me.IsMdiChild Then
                    If Not Me.SplashScreenManager1.IsSplashFormVisible Then
                        Me.SplashScreenManager1.ShowWaitForm()
                    End If
                End If

                If Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.SetWaitFormCaption(PREPARANDO_REPORTE_COSTOS)

                Try

                    If OLAPCubeId > 0 Then

                        If Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.SetWaitFormDescription(CARGANDO_OBJETOS_ANALISIS)

                        mOLAPCube = New CLS_OLAPCube()
                        mEntityObject = mOLAPCube.GetEntityObject(OLAPCubeId, True)

                        If Not mEntityObject Is Nothing Then
                            Me.Text = mEntityObject.Name

                            ' Permissions only hide buttons; nothing in the form makes them
                            ' visible again.
                            If Not mEntityObject.AllowPrintPreview Then Me.PrintPreviewBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                            If Not mEntityObject.AllowExportExcel Then Me.ExportToExcelBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                            Dim BAL As New CLS_ReportBAL

                            Me.SetProgramMessage(CARGANDO_REPORTES)

                            If Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.SetWaitFormDescription(CARGANDO_REPORTES)

                            ' Both the report and its variables come from the same ReportSourceId,
                            ' so the questions always match the report being loaded.
                            mEntityReportObject = BAL.GetReport(mEntityObject.ReportSourceId)

                            Me.SetProgramMessage(CARGANDO_PREGUNTAS_PARAMETRIZABLES)
                            If Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.SetWaitFormDescription(CARGANDO_PREGUNTAS_PARAMETRIZABLES)
                            Dim Variables = BAL.GetReportVariables(mEntityObject.ReportSourceId)
                            ' The filter bar builds its question inputs from the variables; its
                            ' answers are read later through GetReportAnswers.
                            Me.FilterBarXtraUserControl1.LoadReportQuestions(Variables)

                            ' With zero questions there is nothing to ask, so the filter bar is
                            ' hidden and the grid is filled at once with whatever answers the
                            ' empty bar returns; with one or more questions the grid stays empty
                            ' until a search.
                            If Variables.Count = 0 Then
                                Me.FilterBarXtraUserControl1.Visible = False
                                Dim htRespuestas = Me.FilterBarXtraUserControl1.GetReportAnswers
                                CLS_OLAPCube.LoadPivotSource(Me.PivotGridControl1, mEntityReportObject, htRespuestas)

                                Me.PivotGridControl1.RestoreLayoutFromXml(mEntityObject.LayoutFileName)
                            End If
                            ' The saved layout is restored after the best fit, so settings stored
                            ' in the layout are applied after the automatic column sizing.
                            Me.PivotGridControl1.BestFitColumnArea()

                            Me.PivotGridControl1.RestoreLayoutFromXml(mEntityObject.LayoutFileName)
                        End If

                    Else
                        ' Reached only when OLAPCubeId is zero or negative; no cube lookup is
                        ' tried.
                        MessageBox.Show(PARAMETROS_HOMOLOGACION_NO_DEFINIDOS)
                    End If

                Catch ex As Exception


                    ' Errors are logged and shown, and the Finally block still resets the cursor,
                    ' the message, the guard flag and the wait form.
                    CLS_EventLog.WriteToEventLog(String.Format("Error:{0}", ex.Message), PROGRAM_NAME, EventLogEntryType.Error, CLASE_CLS_REPORTE)
                    MessageBox.Show(ex.Message)
                Finally
                    Me.SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default

                    ' Restoring the guard here lets search, print and export work after the load
                    ' has finished, whether it succeeded or failed.
                    bEnableEvents = True


                    If Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.CloseWaitForm()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the pivot grid's own print preview; the button is hidden when the cube does not allow
    ''' it.
    ''' </summary>
    Private Sub PrintPreviewBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            If Not Me.IsMdiChild Then
                If Not Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.ShowWaitForm()
            End If

            Try
                Me.SetProgramMessage(CARGANDO_VISTA_PRELIMINAR)
                If Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.SetWaitFormDescription(CARGANDO_VISTA_PRELIMINAR)
                Me.PivotGridControl1.ShowPrintPreview()

            Catch ex As Exception
                MessageBox.Show(String.Format(CARGANDO_VISTA_PRELIMINAR_ERROR, ex.Message))
            Finally

                If Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.CloseWaitForm()

                Me.SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Hands the grid to the shared Excel helper, which exports it and opens the file; any failure
    ''' is reported with the Excel start-up message.
    ''' </summary>
    Private Sub ExportToExcelBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportToExcelBarButtonItem.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            If Not Me.IsMdiChild Then
                If Not Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.ShowWaitForm()
            End If

            Try

                Me.SetProgramMessage(GENERANDO_LIBRO_DE_EXCEL)
                If Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.SetWaitFormDescription(GENERANDO_LIBRO_DE_EXCEL)

                Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.PivotGridControl1)

            Catch ex As Exception
                MessageBox.Show(String.Format(HA_OCURRIDO_UN_ERROR_AL_INICIAR_EXCEL, ex.Message))
            Finally

                If Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.CloseWaitForm()

                Me.SetProgramMessage(String.Empty)

                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Exports the grid to Excel and sends it by e-mail, with the form title as the report name; a
    ''' confirmation appears only when the helper returns True, so a False result ends silently.
    ''' </summary>
    Private Sub EnviarCorreoToolStripMenuItem_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles MenuItem3.ItemClick

        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            If Not Me.IsMdiChild Then
                If Not Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.ShowWaitForm()
            End If

            Try
                ' Same text as GENERANDO_LIBRO_DE_EXCEL, written out as a literal.
                Me.SetProgramMessage("Generando Libro de Excel...")

                If Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.SetWaitFormDescription("Generando Libro de Excel...")

                Dim blnExito As Boolean = Common.Classes.CLS_Email.ExportToExcelAndSendByMail(Me.PivotGridControl1, Me.Text, mEntityReportObject, 0)

                If blnExito Then
                    MessageBox.Show(REPORTE_ENVIADO_AL_CORREO_ELECTRONICO, INFORMACION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format(HA_OCURRIDO_UN_ERROR_AL_INICIAR_EXCEL, ex.Message))
            Finally
                If Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.CloseWaitForm()

                Me.SetProgramMessage(String.Empty)

                bEnableEvents = True
                Me.Cursor = Cursors.Default

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reloads the grid with the filter bar's current answers, in the same order as activation:
    ''' load data, best fit, then restore the saved layout.
    ''' </summary>
    Private Sub FilterBarXtraUserControl1_SearchButtonClick(sender As Object, e As EventArgs) Handles FilterBarXtraUserControl1.SearchButtonClick

        If bEnableEvents Then
            bEnableEvents = False

            Try

                If Not Me.IsMdiChild Then
                    If Not Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.ShowWaitForm()
                End If

                Me.Cursor = Cursors.WaitCursor
                Me.SetProgramMessage(ACTUALIZANDO_VISUALIZACION)
                If Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.SetWaitFormDescription(ACTUALIZANDO_VISUALIZACION)
                Dim htRespuestas = FilterBarXtraUserControl1.GetReportAnswers
                CLS_OLAPCube.LoadPivotSource(Me.PivotGridControl1, mEntityReportObject, htRespuestas)
                Me.PivotGridControl1.BestFitColumnArea()
                Me.PivotGridControl1.RestoreLayoutFromXml(mEntityObject.LayoutFileName)

            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Me.Cursor = Cursors.Default
            Finally
                If Me.SplashScreenManager1.IsSplashFormVisible Then Me.SplashScreenManager1.CloseWaitForm()

                Me.SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Collapse and expand act only on the grid already loaded and skip the bEnableEvents guard, so
    ''' they run even while another handler is busy.
    ''' </summary>
    Private Sub CollapseAllBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles CollapseAllBarButtonItem.ItemClick
        Me.PivotGridControl1.CollapseAll()
    End Sub

    Private Sub ExpandAllBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExpandAllBarButtonItem.ItemClick
        Me.PivotGridControl1.ExpandAll()
    End Sub

#End Region

    ''' <summary>
    ''' Marks this form as an eBook element for the base form's option type handling.
    ''' </summary>
    Protected Overrides Function SetElementType() As CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement
        Return CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.eBook
    End Function
End Class
End Namespace
