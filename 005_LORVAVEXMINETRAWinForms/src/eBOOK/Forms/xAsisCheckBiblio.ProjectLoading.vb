' Loads a project's library data into this form's lookups, driven by three user steps. First, a
' certificate is entered and validated against the license service, which fills lueCertValue with
' that license's projects. Second, choosing a project builds the library connection from the
' project's stored server fields, verifies it, and fills eight lookups from the library. Third,
' the update button starts synchronization. The shared bEnableEvents flag stops handlers from
' re-entering while controls are rebound, and CONFIG.SystemConnectionString is reset before each
' loader that receives no connection string.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Common
Imports LORVAVEX.EVRERA.DataAccess
Imports DevExpress.XtraReports
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Security.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer
Imports DevExpress.XtraRichEdit.Forms
Imports LORVAVEX.MINETRA.WinForms.Common


Namespace eBook.Forms
Partial Public Class xAsisCheckBiblio
    Inherits eBookGeneralRibbonForm

    Friend WithEvents btnActualiz As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Created on first use in lueCertValue_Validating and reused by lueCertValue_EditValueChanged
    ''' to read the chosen project; while it is still Nothing, GetProject there throws and the Catch
    ''' reports it.
    ''' </summary>
    Private lic_bal As CLS_LicenseServiceProxy
    ''' <summary>
    ''' License returned for the trimmed certificate text; its SerialKey selects which projects
    ''' appear in lueCertValue.
    ''' </summary>
    Private lic As CLS_LicenseInfo
    ''' <summary>
    ''' Refreshed from CONFIG.CONN_STRING_BOOK on every project change; used only as the global
    ''' connection for the second GetBookSimpleReport call.
    ''' </summary>
    Private strConnStringBook As String
    ''' <summary>
    ''' After a successful connection check, holds the project library's connection string, which
    ''' every later query and loader in the handler uses.
    ''' </summary>
    Private strConnectionString As String
    ''' <summary>
    ''' One check-mark selector per lookup grid view, created in Load; the eight selectors pair with
    ''' the eight lookups filled when a project is chosen.
    ''' </summary>
    Private chmBooksGA As GridCheckMarksSelection
    Private chmViewGA As GridCheckMarksSelection
    Private chmFilterGA As GridCheckMarksSelection
    Private chmAyudaGA As GridCheckMarksSelection
    Private chmTodosCamposGA As GridCheckMarksSelection
    Private chmReportesGA As GridCheckMarksSelection
    Private chmSubconjuntoGA As GridCheckMarksSelection
    Private chmIntegradoresGA As GridCheckMarksSelection
    ''' <summary>
    ''' Set True once every loader in lueCertValue_EditValueChanged has finished; Activated reads it
    ''' to decide whether to show its notice.
    ''' </summary>
    Private bGridLoaded As Boolean

    ''' <summary>
    ''' Each table is also bound as the DataSource of its matching lookup, so the field and the grid
    ''' hold the same rows.
    ''' </summary>
    Public dtBooks_Biblioteca As DataTable
    Public dtViews_Biblioteca As DataTable
    Public dtFiltros_Origen As DataTable
    Public dtAyudasOrigen As DataTable
    Public dtTodosCamposConAyuda As DataTable
    Public dtReportesOrigen As DataTable
    Public dtSubconjuntosOrigen As DataTable
    Public dtIntegradoresOrigen As DataTable


    ''' <summary>
    ''' bStart makes the setup run only on the first Load, and bEnableEvents is cleared so handlers
    ''' that test it do nothing while the selectors are attached.
    ''' </summary>
    Private Sub xAsisCheckBiblio_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Text = eBookResources.FormText_eBook
                FormNameBarStaticItem.Caption = Name

                ' Each selector wraps the popup grid view of one lookup, adding check-mark
                ' selection to that grid.
                chmBooksGA = New GridCheckMarksSelection(lueBooksView)
                chmViewGA = New GridCheckMarksSelection(lueViewView)
                chmFilterGA = New GridCheckMarksSelection(lueFilterView)
                chmAyudaGA = New GridCheckMarksSelection(luehelpView)
                chmTodosCamposGA = New GridCheckMarksSelection(luehelpallView)
                chmReportesGA = New GridCheckMarksSelection(lueReportsView)
                chmSubconjuntoGA = New GridCheckMarksSelection(LueSubconjuntoView)
                chmIntegradoresGA = New GridCheckMarksSelection(LueIntegradoresView)

                Try
                Finally
                    ' The Finally restores the status message, the event flag and the cursor.
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
    Private Sub xAsisCheckBiblio_Shown(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


#Region " Methods "

    ''' <summary>
    ''' Main Data Load
    ''' </summary>

    Private Sub lueCertValue_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Guard against re-entry: binding new DataSources below can raise further edit events,
        ' which return at once while the flag is False; the Finally sets it back.
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try

                ' A cleared selection stops here; Return inside the Try still runs the Finally, so
                ' the flag and cursor are restored.
                If lueCertValue.EditValue Is Nothing Then
                    MessageBox.Show(My.Resources.eBookGeneralRibbonForm.Msm_Importe1, "Integradores Biblioteca Estandar - eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If

                strConnectionString = strConnectionString
                strConnStringBook = CONFIG.CONN_STRING_BOOK

                ' EditValue holds the project id because lueCertValue_Validating sets ProjectId as
                ' the lookup's ValueMember.
                Dim xProjectID As Integer = CType(lueCertValue.EditValue, Integer)

                'Se saca el objeto de Proyecto
                Dim proyecto As CLS_ProjectInfo = lic_bal.GetProject(xProjectID)


                ' Se crea el objeto para la biblioteca
                Dim dbBook As New CLS_DatabaseConnectionInfo

                ' Se copian los datos
                dbBook.Server = proyecto.EbookServer
                dbBook.Database = proyecto.EbookDatabase
                dbBook.UserName = proyecto.EbookUser
                dbBook.Password = proyecto.EbookPassword

                ' Se saca el string connection de la biblioteca
                Dim ebookConnnectionString As String = New Global.LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_DatabaseConnection().GetConnectionString(dbBook)


                ' Se verifica la conexión
                If String.IsNullOrEmpty(ebookConnnectionString) Then
                    MessageBox.Show("No se pudo obtener la cadena de conexión de la biblioteca del proyecto.")
                ElseIf SqlHelper.VerifyDatabaseConnection(ebookConnnectionString) Then
                    MessageBox.Show("Recuerde tener abierto el programa de Automation y/o Sinopticos segun corresponda, ya que desde ese programa se generaran los documentos de reporte.", "Integradores Biblioteca Estandar - eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ' From here on, every query reads the selected project's library.
                    strConnectionString = ebookConnnectionString

                    Dim strQueryHelp As String

                    Dim bookBAL As New CLS_Book
                    bookBAL.ConnectionString = strConnectionString


                    dtBooks_Biblioteca = bookBAL.GetSimpleHelpTable()
                    lueBooks.DataSource = dtBooks_Biblioteca

                    Dim viewBAL As New CLS_View


                    ' These shared loaders take no connection string, so the library connection is
                    ' written to the global setting before each one is called.
                    CONFIG.SystemConnectionString = strConnectionString

                    dtViews_Biblioteca = CLS_View.GetSimpleHelpTableActualizarProyectobyBiblioteca()
                    lueView.DataSource = dtViews_Biblioteca

                    CONFIG.SystemConnectionString = strConnectionString

                    Dim templateFilterBAL As New CLS_TemplateFilters

                    dtFiltros_Origen = CLS_TemplateFilters.GetSimpleHelpTableActualizarProyectobyBiblioteca()
                    lueFilter.DataSource = dtFiltros_Origen


                    CONFIG.SystemConnectionString = strConnectionString
                    Dim oHelpBAL As New CLS_HELP


                    ' All rows of XBL_HELP, unfiltered, for the luehelp lookup.
                    strQueryHelp = "select * from XBL_HELP  "

                    dtAyudasOrigen = SqlHelper.ExecuteDatatable(strQueryHelp, strConnectionString)

                    luehelp.DataSource = dtAyudasOrigen


                    ' Produces one row per translation, carrying its detail field name and its
                    ' parent help id and name. Both joins are inner joins, so a help detail with
                    ' no translation row does not appear.
                    strQueryHelp = "select c.id as XBL_HELP_S_ID , b.id as XBL_HELP_DETAIL_S_ID, "
                    strQueryHelp += "c.name as XBL_HELP_S_NAME, b.FIELD_NAME as XBL_HELP_DETAIL_S_FIELD_NAME, "
                    strQueryHelp += "a.XBL_HELP_DETAIL_TRANSLATE_ID as XBL_HELP_DETAIL_TRANSLATE_S_ID, "
                    strQueryHelp += "a.DESCRIPCION as XBL_HELP_DETAIL_TRANSLATE_S_HEADER,a.SUMMARY as XBL_HELP_DETAIL_TRANSLATE_S_SUMMARY"
                    strQueryHelp += " from XBL_HELP_DETAIL_TRANSLATE a join (XBL_HELP_DETAIL b "
                    strQueryHelp += "join XBL_HELP c on b.XBL_HELP_ID=c.ID)on A.XBL_HELP_DETAIL_ID=b.ID"
                    dtTodosCamposConAyuda = SqlHelper.ExecuteDatatable(strQueryHelp, strConnectionString)

                    luehelpall.DataSource = dtTodosCamposConAyuda

                    ''=====Se carga el dataset de bbl_reports 

                    bookBAL.GetBookSimpleReport()

                    '===== CARGA DATASOURCE DE REPORTES DE LA BIBLIOTECA=====///se coloco el nuevo connection string///
                    CONFIG.SystemConnectionString = strConnStringBook
                    ' The global is switched to the book configuration connection for this second
                    ' report call and then restored, so every loader after it reads the project
                    ' library again.
                    Dim BookBAL2 As New CLS_Book
                    BookBAL2.GetBookSimpleReport()

                    'Se actualiza System Connection String
                    CONFIG.SystemConnectionString = strConnectionString

                    Dim oReportsBAL As New CLS_ReportBAL
                    ' Reads reports from the project library, because the global was restored just
                    ' before.
                    dtReportesOrigen = oReportsBAL.GetSimpleHelpTable()


                    lueReports.DataSource = dtReportesOrigen

                    'Se actualiza System Connection String
                    CONFIG.SystemConnectionString = strConnectionString
                    Dim oSubconjuntosBAL As New CLS_SubSet
                    dtSubconjuntosOrigen = oSubconjuntosBAL.GetSimpleHelpTableActualizarProyectobyBiblioteca()

                    LueSubconjunto.DataSource = dtSubconjuntosOrigen

                    'Se actualiza System Connection String
                    CONFIG.SystemConnectionString = strConnectionString
                    Dim oIntegradores As New CLS_IntegradorConfigBAL
                    dtIntegradoresOrigen = oIntegradores.GetSimpleIntegradorActualizarProyectobyBiblioteca()

                    LueIntegradores.DataSource = dtIntegradoresOrigen

                    ' Any exception in an earlier loader jumps to the Catch and skips this line.
                    bGridLoaded = True
                Else
                    MessageBox.Show("No pudo realizarse la conexión con la BASE DE DATOS, verifique que los datos del proyecto estén correctos. " & vbNewLine & vbNewLine, "Integradores Biblioteca Estandar - eBook", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                ' Every failure in this handler ends here with the exception text appended;
                ' lookups bound before the failure keep their new rows.
                MessageBox.Show(String.Format("En primer lugar confirme si el ID de proyecto ingresado es correcto. " & vbNewLine & vbNewLine & "{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Checks the certificate typed in lueCertId and fills lueCertValue with that license's
    ''' projects. Empty text only shows a message and does not cancel. Text that is not exactly 19
    ''' characters long (untrimmed Text.Length) is cleared and validation is cancelled, so focus
    ''' stays on the control.
    ''' </summary>
    Private Sub lueCertValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try

            If String.IsNullOrEmpty(lueCertId.Text.Trim) Then
                MessageBox.Show("Para cargar un Reporte pgs. 3, reemplace o silmplemente escriba el Certificado de la biblioteca a actualizar", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            If Not String.IsNullOrEmpty(lueCertId.Text.Trim) Then

                If (lueCertId.Text.Length <> 19) Then
                    MessageBox.Show("Para cargar un Reporte pgs. 3, reemplace o silmplemente escriba el Certificado de la biblioteca a actualizar", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    lueCertId.Text = String.Empty
                    e.Cancel = True
                    Exit Sub
                End If

                If lic_bal Is Nothing Then
                    ' Created once and kept in the field, so later validations and project loads
                    ' reuse the same proxy.
                    lic_bal = New CLS_LicenseServiceProxy
                End If

                Dim strMsg As String = "El proyecto indicado para cargar Reportes no pertenece a una licencia istalada"

                Dim licState As CLS_LicenseServiceProxy.eActiveService = lic_bal.LicenseServiceActive()
                String.Format(strMsg, licState.ToString)

                ' An unknown certificate returns Nothing, which shows a message and cancels
                ' validation.
                lic = lic_bal.GetLicense(lueCertId.Text.Trim)

                If lic Is Nothing Then
                    MessageBox.Show("El proyecto indicado para cargar Reportes no pertenece a una licencia istalada", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                    Exit Sub
                Else
                    If Not String.IsNullOrEmpty(lueCertId.Text.Trim) Then
                        ' The project list is replaced only for a license that passes
                        ' ValidateLicense; otherwise the lookup keeps its earlier list and
                        ' validation is not cancelled.
                        If lic_bal.ValidateLicense(lic) Then
                            Dim projectList As List(Of CLS_ProjectInfo) = lic_bal.GetProjects(lic.SerialKey)

                            ' Project names are shown while project ids are stored, and
                            ' lueCertValue_EditValueChanged relies on those ids when it casts
                            ' EditValue to Integer.
                            lueCertValue.Properties.DataSource = projectList
                            lueCertValue.Properties.DisplayMember = CLS_ProjectInfo.FieldName.ProjectName
                            lueCertValue.Properties.ValueMember = CLS_ProjectInfo.FieldName.ProjectId
                        End If

                    End If

                End If
            End If
        Catch ex As Exception
            ' Exceptions are shown but e.Cancel is left unset, so focus can still leave the
            ' control.
            MessageBox.Show(My.Resources.eBookGeneralRibbonForm.ErrorOnValidatingProject + ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnActualiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Synchronization is started with an empty string as its argument.
        Sincronizar(String.Empty)
    End Sub

    Private Sub btnActualiz_EditValueChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnActualiz_Load(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Activated is raised each time the form regains focus, so while no project data has loaded
    ''' the notice repeats on every activation.
    ''' </summary>
    Private Sub xAsisCheckBiblio_Activated(sender As Object, e As EventArgs)
        Select Case bGridLoaded
            Case False
                MessageBox.Show("El Asistente de Integradores al diseminar Bibliotecas Ejecutables no considera necesario modificar la estructura de la Biblioteca, ni los Reportes, ni el Custom y solo necesita configurar el Alcance del Integrador que realizara el proceso de generacion de los archivos Libro.eBook.UI y Libro.eBook.exe", "SINOPTICOS", MessageBoxButtons.OK)
            Case Else
        End Select
    End Sub

#End Region

End Class
End Namespace
