' Replicates the client company captured on this form into every hotel returned by the hotel
' lookup, keeps a record of which company code each hotel holds, and emails per-recipient PDF
' reports. UpdateClientCompany walks the hotels and asks FindCompanyRelationByHotelId for each
' hotel's stored relation. It builds a company record from the form's text controls and the first
' three header-table rows, and saves a new relation only after a successful replication into a
' hotel that had none. SendAutomaticEmail calls ExportPDFReport once per recipient row, attaches
' the exported file plus any existing PDF paths listed for the category, sends the message and
' then deletes the exported file. Most failures are shown in message boxes instead of being
' thrown, so callers see Nothing, empty strings or an early return.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports System.Text
Imports System.IO
Imports System.ComponentModel
Imports System.Web.UI
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports LORVAVEX.MINETRA.CoreFoundation.Common.UserInterface
Imports LORVAVEX.MINETRA.CoreFoundation.Common.UserInterface.eMotions
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Web
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraNavBar.ViewInfo
Imports DevExpress.XtraNavBar.Customization
Imports System.Data.Common
Imports MSXML2
Imports bcParser.NET
Imports Microsoft.mshtml
Imports LORVAVEX.MINETRA.CoreFoundation.Common.ApplicationLayer
Imports LORVAVEX.MINETRA.WinForms.UserAdmin
Imports DevExpress.XtraScheduler.Native
Imports LORVAVEX.EVRERA.BusinessLayer
Partial Public Class xCRC150510
    Inherits eBookGeneralRibbonForm

    Private L As DevExpress.XtraEditors.TextEdit

    Private Fc As CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo

    ''' <summary>
    ''' Read only by ValidaEntradaE1, which does anything only when this value and ClientId are both
    ''' positive.
    ''' </summary>
    Private dcy As Int32

    ''' <summary>
    ''' Returns one line per hotel whose replication failed, or an empty string when every hotel
    ''' succeeded or no hotels were found. It returns Nothing after showing a message box when an
    ''' exception escapes the loop, for example from a missing contact column, so callers must
    ''' handle Nothing as well as an empty string.
    ''' </summary>
    Private Function UpdateClientCompany() As String
        Dim sbMessages As StringBuilder = Nothing
        Try
            ' The search object carries only CompanyId = ClientId. The resulting list is fetched
            ' once here and then scanned in memory for each hotel, instead of querying per hotel.
            Dim cnCompanRelationSearch As New CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo

            With cnCompanRelationSearch
                .CompanyId = ClientId
            End With

            Dim lstHotelCompanyRelation As List(Of CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo) = CoreFoundation.CRM.BusinessLayer.CLS_HotelCompanyRelationBAL.FindBy(cnCompanRelationSearch)

            ' The builder is created after the relation lookup, so an exception in that lookup
            ' skips straight to the handler and Nothing is returned.
            sbMessages = New StringBuilder

            ' An empty hotel object is passed as the search template, and every hotel returned is
            ' processed in the loop below.
            Dim lstHotel As List(Of CoreFoundation.CRM.EntityObjects.CLS_HotelInfo) = CoreFoundation.CRM.BusinessLayer.CLS_HotelBAL.FindBy(New CoreFoundation.CRM.EntityObjects.CLS_HotelInfo)

            If lstHotel IsNot Nothing Then
                If lstHotel.Count > 0 Then

                    For Each itemHotel As CoreFoundation.CRM.EntityObjects.CLS_HotelInfo In lstHotel
                        SetProgramMessage(String.Format("Procesando el Hotel {0} ", itemHotel.Name))

                        'Buscando la relación de la empresa del cliente y el Hotel
                        Dim itemHotelCompanyRelation As CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo = FindCompanyRelationByHotelId(lstHotelCompanyRelation, CInt(itemHotel.Id))

                        'Obteniendo la empresa del cliente según el Hotel relacionado
                        Dim itemHotelCompany As New CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyInfo()

                        'Actualizando los datos de la empresa del cliente
                        With itemHotelCompany
                            ' Picks the company code for this hotel. An existing relation with Id
                            ' > 0 and a non-empty CompanyCode supplies its own code, e.g. Id 7
                            ' with code "A12" gives "A12". A missing relation, Id 0 or an empty
                            ' code falls back to the client ID typed on the form.
                            If itemHotelCompanyRelation IsNot Nothing Then
                                If itemHotelCompanyRelation.Id > 0 AndAlso String.IsNullOrEmpty(itemHotelCompanyRelation.CompanyCode) = False Then
                                    'La empresa del cliente en este hotel
                                    .CveCia = itemHotelCompanyRelation.CompanyCode
                                Else
                                    'El cliente de esta empresa, NO está asignado a este hotel
                                    .CveCia = txtClientID.Text
                                End If
                            Else
                                'El cliente de esta empresa, NO está asignado a este hotel
                                .CveCia = txtClientID.Text
                            End If
                            ' Name, city, postal code and neighbourhood are copied from the form
                            ' as typed; TypTab is the only field taken from the hotel itself.
                            .NomCia = txtCompany.Text
                            .TypTab = itemHotel.StatType
                            .Ciudad = txtCiudad.Text
                            .CodPos = txtCP.Text
                            .Coloni = txtColonia.Text
                            ' The hotel named "MINETRA" takes its classification fields from
                            ' other controls than the rest. The match ignores case and surrounding
                            ' spaces.
                            If itemHotel.Name.Trim.ToUpper = "MINETRA" Then
                                ' Split on " -" keeps the text before the first " -", so "05 -
                                ' Norte" yields "05". A control still showing its NullText is
                                ' skipped, which leaves the property at its default. CvSeme and
                                ' Otro19 always receive the same value.
                                If txtField9_CM.Text <> txtField9_CM.Properties.NullText Then
                                    .CvSeme = Split(txtField9_CM.Text, " -")(0)
                                End If
                                If txtField9_CM.Text <> txtField9_CM.Properties.NullText Then
                                    .Otro19 = Split(txtField9_CM.Text, " -")(0)
                                End If

                                If txtField10_CM.Text <> txtField10_CM.Properties.NullText Then
                                    .Otro20 = Split(txtField10_CM.Text, " -")(0)
                                End If
                            Else
                                ' Same code extraction as above, but reading the section control
                                ' and the other field for every hotel whose name does not match.
                                If txtSeccion.Text <> txtSeccion.Properties.NullText Then
                                    .CvSeme = Split(txtSeccion.Text, " -")(0)
                                End If
                                If txtSeccion.Text <> txtSeccion.Properties.NullText Then
                                    .Otro19 = Split(txtSeccion.Text, " -")(0)
                                End If

                                If txtField20_1S.Text <> txtField20_1S.Properties.NullText Then
                                    .Otro20 = Split(txtField20_1S.Text, " -")(0)
                                End If
                            End If
                            .Direcc = txtDireccion.Text
                            .Email = txtEMail.Text
                            ' Estado is left unset when the location control shows only its
                            ' NullText.
                            If txtLocation.Text <> txtLocation.Properties.NullText Then
                                .Estado = txtLocation.Text
                            End If
                            .Pais = txtPais.Text
                            .Fax = txtFax.Text
                            .RazonS = txtRazonSocial.Text
                            .RFC = txtRFC.Text
                            .Telefo = txtTelefono.Text

                            ' Stores the 1-based position of the selection: index 0 becomes 1,
                            ' index 2 becomes 3. With no selection (index -1) OriEmp is not set.
                            If cmbOrigenEmpresa.SelectedIndex >= 0 Then
                                .OriEmp = cmbOrigenEmpresa.SelectedIndex + 1
                            End If

                            ' Fills contact slots 1 to 3 from the header table's current rows in
                            ' the order Select returns them with no filter and no sort. Deleted
                            ' rows are excluded by CurrentRows, and rows beyond the third are
                            ' ignored. The columns Nombre, Puesto, E-Mail, Telefono and Ext must
                            ' exist, otherwise the outer handler ends the whole update.
                            If Cc IsNot Nothing Then
                                If Cc.HeaderTable.Rows.Count > 0 Then
                                    Dim drAuxs As DataRow() = Cc.HeaderTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)

                                    Dim drData As DataRow
                                    Dim indexRow As Int32 = 0
                                    For Each drData In drAuxs
                                        ' indexRow 0, 1 and 2 map to contact slots 1, 2 and 3;
                                        ' each Exit Select only leaves the current case, and the
                                        ' counter still advances below.
                                        Select Case indexRow
                                            Case 0
                                                .Conta1 = drData("Nombre").ToString.Trim

                                                .PuesC1 = drData("Puesto").ToString.Trim

                                                .Email1 = drData("E-Mail").ToString.Trim

                                                .TelC1 = drData("Telefono").ToString.Trim

                                                .ExtC1 = drData("Ext").ToString.Trim

                                                Exit Select
                                            Case 1
                                                .Conta2 = drData("Nombre").ToString.Trim

                                                .PuesC2 = drData("Puesto").ToString.Trim

                                                .Email2 = drData("E-Mail").ToString.Trim

                                                .TelC2 = drData("Telefono").ToString.Trim

                                                .ExtC2 = drData("Ext").ToString.Trim

                                                Exit Select
                                            Case 2
                                                .Conta3 = drData("Nombre").ToString.Trim

                                                .PuesC3 = drData("Puesto").ToString.Trim

                                                .Email3 = drData("E-Mail").ToString.Trim

                                                .TelC3 = drData("Telefono").ToString.Trim

                                                .ExtC3 = drData("Ext").ToString.Trim

                                                Exit Select
                                            Case Else
                                                Exit Select
                                        End Select
                                        indexRow = indexRow + 1
                                    Next

                                End If
                            End If

                        End With

                        Dim resultSave As Boolean

                        Try
                            ' An exception from replication is treated as a plain failure, so the
                            ' loop records a message and continues with the next hotel instead of
                            ' aborting the update.
                            resultSave = CoreFoundation.CRM.BusinessLayer.CLS_HotelBAL.ReplicateCompany(itemHotel, itemHotelCompany)
                        Catch ex As Exception
                            resultSave = False

                        End Try

                        ' A relation is written only when replication succeeded and no relation
                        ' was found in the list. An existing relation is never updated here, even
                        ' one with Id 0 or an empty code.
                        If resultSave Then
                            If itemHotelCompanyRelation Is Nothing Then
                                If resultSave Then
                                    itemHotelCompanyRelation = New CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo
                                    With itemHotelCompanyRelation
                                        ' The saved code is the CveCia just replicated, so later
                                        ' runs find this hotel's relation in the client's list and
                                        ' reuse it.
                                        .CompanyCode = itemHotelCompany.CveCia
                                        .CompanyId = ClientId
                                        .HotelId = CInt(itemHotel.Id)
                                    End With
                                    CoreFoundation.CRM.BusinessLayer.CLS_HotelCompanyRelationBAL.Save(itemHotelCompanyRelation)
                                End If
                            End If
                        Else
                            ' Failed hotels are collected here and returned to the caller;
                            ' successful ones add nothing.
                            sbMessages.AppendLine(String.Format("No se pudo actualizar la información de la empresa del cliente en el Hotel {0}", itemHotel.Name))
                        End If

                    Next

                End If
            End If

            Return sbMessages.ToString

        Catch ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al actualizar los datos en la empresa del cliente: {0}", ex.Message))
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Linear scan that returns the first relation whose HotelId matches; later duplicates are
    ''' ignored. A null or empty list, or no match, returns Nothing.
    ''' </summary>
    Private Function FindCompanyRelationByHotelId(ByVal listCompanyRelation As List(Of CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo), ByVal hotelId As Int32) As CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo
        Dim itemHotelCompany As CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo = Nothing
        Try

            If listCompanyRelation IsNot Nothing Then
                If listCompanyRelation.Count > 0 Then
                    Dim auxHotelCompany As CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo
                    For Each auxHotelCompany In listCompanyRelation
                        If auxHotelCompany.HotelId = hotelId Then
                            itemHotelCompany = auxHotelCompany
                            Exit For
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al obtener la información de la empresa del cliente: {0}", ex.Message))
        End Try

        Return itemHotelCompany
    End Function

    ''' <summary>
    ''' Returns the path produced by ExportReportToPDF, or an empty string when the report does not
    ''' exist, has no RPT path, its variables were not answered, or an exception occurred.
    ''' </summary>
    Private Function ExportPDFReport(ByVal hotelId As Int32, ByVal reportId As Int32, ByVal fileName As String) As String
        Dim bookFilePDF As String = String.Empty
        Try

            Dim bBAL As New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
            Dim itemReport As CoreFoundation.eBook.EntityObjects.CLS_ReportInfo = bBAL.GetReport(reportId)

            If itemReport IsNot Nothing AndAlso itemReport.Id > 0 Then
                ' The RPT location is resolved from the process's current directory, so it depends
                ' on the directory the application was started from.
                Dim rptFilePath As String = bBAL.GetRPTFilePath(Environment.CurrentDirectory, reportId)

                If String.IsNullOrEmpty(rptFilePath) = False Then
                    Dim resultReportRead As Boolean = True

                    Dim htReportParameters As New ArrayList

                    ' Positional parameters: the hotel id first, then the current user's name. The
                    ' same list is passed both to LoadReportAnswers and to the export call.
                    htReportParameters.Add(hotelId)
                    htReportParameters.Add(gUsuario.Nombre)

                    Dim listReportParameters As List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo) = bBAL.GetReportVariables(reportId)
                    Dim htReportVariables As Hashtable = WinForms.eBook.CLS_Report.LoadReportAnswers(Me, listReportParameters, htReportParameters, resultReportRead)

                    ' When the answer loading reports resultReportRead as False, the export is
                    ' abandoned and no folder is created.
                    If resultReportRead = False Then
                        Return String.Empty
                    End If

                    Dim bookReport As New WinForms.eBook.CLS_Report()

                    WinForms.eBook.CLS_Report.LoadRPT(rptFilePath, htReportVariables).Dispose()

                    Dim fileExportName As String = String.Format("{0}-{1}-{2}", fileName, hotelId, Format(Date.Now, "ddMMyyyy"))

                    ' Exports go to Repository\<user initials> under the current directory, which
                    ' is created before the export if it does not exist.
                    Dim folderPath As String = String.Format("{0}\Repository\{1}", Environment.CurrentDirectory, gUsuario.Iniciales)

                    Dim fileToExport As String = String.Format("{0}\{1}", folderPath, fileExportName)

                    If Directory.Exists(folderPath) = False Then Directory.CreateDirectory(folderPath)

                    bookFilePDF = bookReport.ExportReportToPDF(fileName, htReportParameters, folderPath)
                    Return bookFilePDF
                Else
                    MessageBox.Show("Reporte inválido.")
                End If


            Else
                MessageBox.Show("No existe el reporte a crear.")
            End If

            ' Reached only after one of the two message boxes above, so the caller receives an
            ' empty string.
            bookFilePDF = String.Empty

        Catch ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al exportar el reporte: {0}", ex.Message))
        End Try

        Return bookFilePDF
    End Function

    ''' <summary>
    ''' Loads report dcy for the current client only when both ids are positive; lookup errors are
    ''' shown in a message box instead of being thrown.
    ''' </summary>
    Private Sub ValidaEntradaE1()
        Try
            If dcy > 0 AndAlso ClientId > 0 Then
                Dim itemReport As CoreFoundation.eBook.EntityObjects.CLS_ReportInfo = (New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL).GetReport(dcy)

                If itemReport IsNot Nothing AndAlso itemReport.Id > 0 Then
                    Dim htReportVariables As New Hashtable From {{"AID", ClientId}}
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al cargar los reportes para la ejecución de los mismos: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Needs a non-empty category and positive email-template and hotel ids, otherwise it only
    ''' shows a message. Recipients are derived from the header table through
    ''' FindHotelEmployeesByCategory, and each recipient gets its own exported report and its own
    ''' message.
    ''' </summary>
    Private Sub SendAutomaticEmail(ByVal categorySearch As String, ByVal autoEmailId As Int32, ByVal hotelId As Integer)
        Try
            If String.IsNullOrEmpty(categorySearch) = False AndAlso autoEmailId > 0 AndAlso hotelId > 0 Then

                Dim dtHotels As DataTable = Cc.HeaderTable

                If dtHotels IsNot Nothing Then
                    If dtHotels.Rows.Count > 0 Then

                        Dim dtWelravias As DataTable = FindHotelEmployeesByCategory(dtHotels)

                        If dtWelravias IsNot Nothing Then
                            If dtWelravias.Rows.Count > 0 Then
                                ' Single quotes in the category are doubled before the value is
                                ' placed in the SQL text. Every row's PDF column is later offered
                                ' as an extra attachment for each recipient.
                                Dim dtTemp As DataTable = CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT * FROM VW_MinetraParametros WHERE Categoria = '{0}'", Replace(categorySearch, "'", "''")), CONFIG.SystemConnectionString)
                                Dim autoEmailItem As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_EmailTemplateInfo = (New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_EmailTemplate).GetEmailTemplate(autoEmailId)
                                SetProgramMessage("Generando correos: ")

                                Dim reportFileName As String
                                Dim fileSubject As String
                                Dim reportId As Int32

                                ' Each recipient row supplies the address in Correo and a display
                                ' name in Nombre, which is used only in progress and error
                                ' messages.
                                For Each rowWelravia As DataRow In dtWelravias.Rows
                                    Dim emailAddress As String = rowWelravia("Correo").ToString.Trim
                                    fileSubject = rowWelravia("Nombre").ToString.Trim

                                    reportId = 0
                                    ' AutReporte counts only when it is not DBNull, is numeric and
                                    ' is greater than zero. Rows that leave reportId at 0 are
                                    ' skipped without any message.
                                    If Not IsDBNull(rowWelravia("AutReporte")) Then
                                        If IsNumeric(rowWelravia("AutReporte")) AndAlso CInt(rowWelravia("AutReporte")) > 0 Then
                                            reportId = rowWelravia("AutReporte")
                                        End If
                                    End If

                                    If reportId > 0 Then
                                        ' An empty or invalid address ends the whole method with
                                        ' Exit Sub, so the remaining recipients are not processed
                                        ' and the success message is not shown.
                                        If String.IsNullOrEmpty(emailAddress) = False AndAlso BusinessLayer.CLS_Email.IsValidEmailAddress(emailAddress) Then

                                            Dim emailTo As New List(Of String)
                                            emailTo.Add(emailAddress)

                                            Dim attachments As New List(Of String)
                                            SetProgramMessage("Exportando PDF a partir de la aprobacion del documento: ")


                                            ' The category doubles as the file name passed to the
                                            ' export, so every recipient's PDF is exported under
                                            ' the same name.
                                            reportFileName = Me.ExportPDFReport(hotelId, reportId, categorySearch)

                                            If String.IsNullOrEmpty(reportFileName) = False Then
                                                SetProgramMessage(String.Format("Procesando el envío del correo electrónico a {0}", fileSubject))

                                                attachments.Add(reportFileName)

                                                Dim drAdjunto As DataRow


                                                ' Extra attachments are added only for non-empty
                                                ' paths that exist on disk at send time; missing
                                                ' files are dropped silently.
                                                For Each drAdjunto In dtTemp.Rows
                                                    If (Not String.IsNullOrEmpty(drAdjunto("PDF").ToString.Trim())) Then
                                                        If File.Exists(drAdjunto("PDF").ToString.Trim()) Then attachments.Add(drAdjunto("PDF").ToString.Trim())
                                                    End If
                                                Next

                                                ' {USUARIOACTUAL} is replaced by the current user's
                                                ' name. MAILUSUARIOENTURNO is replaced by the E-Mail
                                                ' of the first password-book row whose Firmas_Docs
                                                ' contains "[initials]"; if no row matches, the
                                                ' placeholder stays in the body.
                                                Dim emailBodytxt As String = autoEmailItem.Body

                                                emailBodytxt = Replace(emailBodytxt, "{USUARIOACTUAL}", gUsuario.Nombre)

                                                Dim passBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasswordsTable
                                                Dim booksPasswords As New CoreFoundation.eBook.BusinessLayer.CLS_BookDataset(passBAL.BookName, String.Format("WHERE Det=1 AND Firmas_Docs LIKE '%[{0}]%' AND NA_EBK_OcultarEnHistorial=0", Replace(gUsuario.Iniciales, "'", "''")))
                                                If booksPasswords.HeaderTable IsNot Nothing AndAlso booksPasswords.HeaderTable.Rows.Count > 0 Then
                                                    emailBodytxt = Replace(emailBodytxt, "MAILUSUARIOENTURNO", booksPasswords.HeaderTable.Rows(0)("E-Mail").ToString.Trim)
                                                End If

                                                'Enviando el correo electrónico
                                                Call BusinessLayer.CLS_Email.SendEmailMessage(Fc.SmtpServer, Fc.SmtpPort, gUsuario.Correo, Fc.SmtpPass, gUsuario.Correo, autoEmailItem.DisplayName, emailTo, autoEmailItem.Subject, emailBodytxt, False, True, attachments, Fc.SmtpSSL)

                                                ' Only the exported report is deleted after sending;
                                                ' the extra PDFs from the category are left in
                                                ' place, and any error while deleting is ignored.
                                                Try
                                                    'Eliminando el archivo generado para enviar el correo
                                                    If File.Exists(reportFileName) Then
                                                        File.Delete(reportFileName)
                                                    End If
                                                Catch ex As Exception

                                                End Try

                                            Else
                                                ' An export failure shows a message but the loop
                                                ' continues with the next recipient.
                                                MessageBox.Show(String.Format("No se pudo exportar el reporte para obtener el PDF, revisar el archivo {0}", fileSubject))
                                            End If

                                        Else
                                            MessageBox.Show(String.Format("No se encaontró el correo electrónico VÁLIDO del destinatario a enviar el correo, revisar el archivo {0}", fileSubject), "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            Exit Sub
                                        End If
                                    End If
                                Next

                                ' Shown after the loop even when some rows were skipped for having
                                ' no report or when their exports failed.
                                MessageBox.Show("Los correos se generaron de manera exitosa.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    Else
                        ' Both empty cases, an empty header table and a missing one, show the same
                        ' message.
                        MessageBox.Show("No se encontraron los destinatarios del correo.")
                    End If
                Else
                    MessageBox.Show("No se encontraron los destinatarios del correo.")
                End If

            Else
                MessageBox.Show("Falta capturar información para el envío del correo electrónico automático.")
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Ocurrió un error al generar el correo electrónico: {0}", ex.Message))
        End Try
    End Sub

End Class
