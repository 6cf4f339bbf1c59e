' Loads an eBook's settings and builds its data-entry screen, then opens or lists documents from
' ribbon buttons. Session variables supply the book, template, document number, filter and column
' names. LoadBookConfig fetches the book and its table names, asking for a month when the book is
' monthly. getTableSchema builds the document object from those names, and createTableStyle binds
' the detail and totals grids to it. CreateTabPages builds header tabs from the template pages,
' and CreateComplementaryControls places extra controls on them. Each step reads fields set by an
' earlier one, and each successful step advances ProgressBarEditItem when it holds a value.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.CLS_USUARIOS
Imports LORVAVEX.EVRERA.CLS_CL
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.EVRERA.CLS_ARCHIVADOR
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls

Namespace eBook
Partial Public Class xEBC110014
	Inherits eBookGeneralRibbonForm
#Region "Declaraciones"
    Private m_BarButtonItem As BarButtonItem
	''' <summary>
	''' Book settings filled by LoadBookConfig; getTableSchema needs it, and the document handler
	''' reads its Name for the log entry.
	''' </summary>
	Protected m_objBook As CLS_BookInfo
	''' <summary>
	''' Template built by CreateTabPages from m_ParentTemplate; CreateComplementaryControls throws
	''' when it is still Nothing.
	''' </summary>
	Protected m_Template As CLS_Template
    Public tbcEncabezado As DevExpress.XtraTab.XtraTabControl
    Protected tbpPrincipal As DevExpress.XtraTab.XtraTabPage
    Protected objCRM As CLS_CRM
    Protected BitacoraBAL As CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
    ''' <summary>
    ''' Template id used to build m_Template. External book data sets it unless isView is True;
    ''' otherwise the book's TemplateId fills it when it is not positive.
    ''' </summary>
    Private m_ParentTemplate As Integer
    ''' <summary>
    ''' Handed to the document object as ParentBook in getTableSchema.
    ''' </summary>
    Private m_ParentBook As Integer
    ''' <summary>
    ''' Column names read from up to ten session variables, in key order, skipping empty values.
    ''' </summary>
    Private m_ColumnNames As ArrayList
    ''' <summary>
    ''' When empty, the business objects are built with their single-argument constructors;
    ''' otherwise it is passed along.
    ''' </summary>
    Public ConnectionString As String
    ''' <summary>
    ''' When True, LoadBookConfig keeps m_ParentTemplate from being taken from external book data.
    ''' </summary>
    Public isView As Boolean
#End Region

#Region "Procedimientos Privados"
    Private Sub btnCancelarDocumento_Click(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles btnCancelarDocumento.ItemClick
        ' bEnableEvents blocks re-entry while the dialog is open. This handler runs on the
        ' ribbon's copy-or-move button, and the Finally block turns the flag back on.
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Abriendo documento...")
                ' Opens only when a number is typed and the header table is loaded with at least
                ' one row; otherwise it reports that the document does not exist.
                If txtNumDoc.Text.Trim <> String.Empty AndAlso Not IsNothing(m_BookDoc) AndAlso Not IsNothing(m_BookDoc.dtEnc) AndAlso m_BookDoc.dtEnc.Rows.Count > 0 Then
                    ' The view is logged before the dialog opens, so the entry is written even if
                    ' the dialog later fails.
                    BitacoraBAL.PushBitacora(gUsuario, CLS_BitacoraInfo.eType.View, String.Format("Entrada al libro {0}, al documento {1}", m_objBook.Name, txtNumDoc.Text), Me.Name, CLS_OptionTypeInfo.eMinetraElement.eBook)
                    Dim frm As New xEBP190010
                    frm.SourceBookId = BookId
                    ' CInt throws on non-numeric text; the outer Catch shows that message, and
                    ' Finally still re-enables events.
                    frm.DocumentId = CInt(txtNumDoc.Text.Trim)
                    frm.BookDocument = m_BookDoc
                    Try
                        ' The screen is cleared only when the dialog returns OK and also sets
                        ' ClearScreen. A Cancel leaves the loaded document on screen.
                        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK AndAlso frm.ClearScreen Then
                            DeleteScreen()
                            txtNumDoc.Text = String.Empty
                            txtNumDoc.Enabled = True
                            txtNumDoc.Focus()
                        End If
                    Finally
                        ' Disposing in Finally releases the dialog even when ShowDialog or the
                        ' clearing code throws.
                        If Not frm Is Nothing Then
                            frm.Dispose()
                        End If
                    End Try
                Else
                    Windows.Forms.MessageBox.Show("El documento no existe.")
                    txtNumDoc.Focus()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub btnHistorialDocumentos_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnHistorialDocumentos.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                ' Val reads leading digits, so "abc" gives 0 and shows the message, while "12x"
                ' gives 12 and opens the history.
                If Val(txtNumDoc.Text.Trim) > 0 Then
                    VerHistorialPDF()
                Else
                    Windows.Forms.MessageBox.Show("No existe un documento seleccionado.", CPT_LOGIN_GLOBAL, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, CPT_LOGIN_GLOBAL, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

#End Region

#Region "Procedimientos Protegidos"

    ''' <summary>
    ''' Relays a message from another control's event to the status area; the signature lets it
    ''' serve as an event handler.
    ''' </summary>
    Public Sub ControlMessaging(ByVal sender As Object, ByVal e As LORVAVEX.EVRERA.EventArguments.CLS_MessageEventArgs)
        SetProgramMessage(e.Message)
    End Sub

    ''' <summary>
    ''' Reads the startup parameters for the screen from the session store. Nothing is read unless
    ''' SessionId is positive and the session object reports a non-zero id.
    ''' </summary>
    Protected Overridable Sub LoadSessionVariables()
        Dim value As String
        Dim objSess As CLS_SESS_VARS
        Dim hasError As Boolean

        Try
            If SessionId > 0 Then
                objSess = New CLS_SESS_VARS(SessionId)
                If objSess.getSessionId <> 0 Then
                    ' The key is built from the module id, so the book id follows whatever
                    ' CLS_BookInfo.MODULE_ID holds.
                    value = objSess.getVar(String.Format("P{0}Param01", CLS_BookInfo.MODULE_ID), hasError)
                    If value.Length > 0 Then
                        BookId = value
                    End If
                    value = objSess.getVar("P1048337Param01", hasError)
                    If value.Length > 0 Then
                        TemplateId = value
                    End If
                    ' A document number in Param02 sets OnlyOneDocument, which limits the screen
                    ' to that one document.
                    value = objSess.getVar(String.Format("P{0}Param02", CLS_BookInfo.MODULE_ID), hasError)
                    If value.Length > 0 Then
                        Me.DocumentNumber = value
                        OnlyOneDocument = True
                    End If
                    value = objSess.getVar("P1048312Param01", hasError)
                    ' Only positive integers become FilterId; "0", "-3" or non-numeric text leave
                    ' it unchanged.
                    If value.Length > 0 AndAlso IsNumeric(value) AndAlso CInt(value) > 0 Then Me.FilterId = CInt(value)
                    ' Capacity 10 is the loop bound, so keys Param01 to Param10 are read. Format(i
                    ' + 1, "00") gives "01" for i = 0 and "10" for i = 9. Skipped empty values
                    ' make the list shorter, so list positions need not match key numbers.
                    m_ColumnNames = New ArrayList(10)
                    Dim tmpColumn As String
                    For i As Integer = 0 To m_ColumnNames.Capacity - 1
                        tmpColumn = objSess.getVar("P1048333Param" & Format(i + 1, "00"), hasError)
                        If tmpColumn.Length > 0 Then
                            m_ColumnNames.Add(tmpColumn)
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the book record, adjusts the title and ribbon buttons, and sets the header and detail
    ''' table names. It closes the form when no book id is set or when the book is not found.
    ''' </summary>
    Protected Overridable Sub LoadBookConfig()
        Try
            SetProgramMessage("Cargando configuración del libro...")
            If m_BookId > 0 Then
                Dim BookBAL As New CLS_Book
                BookBAL.ConnectionString = ConnectionString
                m_objBook = BookBAL.GetBook(m_BookId)
                ' When external data applies, the book id is replaced by the id the record now
                ' holds.
                If BookBAL.CheckAndGetExternalBookData(m_objBook, ConnectionString) Then
                    m_BookId = m_objBook.Id
                    If Not isView Then
                        m_ParentTemplate = m_objBook.TemplateId
                    End If
                End If
                With m_objBook
                    If .Id > 0 Then
                        ' The title shows the description in upper case, or the name when the
                        ' description is blank.
                        Me.Text = String.Format("eBook - {0}", IIf(.Description.Trim <> String.Empty, .Description.Trim.ToUpper, .Name.Trim.ToUpper))
                        If m_ParentTemplate <= 0 Then m_ParentTemplate = .TemplateId
                        ' Report, process and task-list buttons are enabled only when the book
                        ' defines the matching setting.
                        Me.btnOptionalReport.Enabled = Not String.IsNullOrEmpty(.Report1) OrElse Not String.IsNullOrEmpty(.Report2)
                        Me.btnComplRptProcLorvavex.Enabled = Not String.IsNullOrEmpty(.OptionalProcess)
                        Me.btnTaskList.Enabled = .TaskList1 > 0 OrElse .TaskList2 > 0
                        If m_objBook.isMonthlyBook Then
                            ' The chosen date is used whatever way the dialog closes, since its
                            ' result is not checked.
                            Dim frm As New frm_Fecha
                            Try
                                With frm
                                    .ShowDialog()
                                    ' The name joins the prefix, a two-digit month, the year's
                                    ' third and fourth digits, and the book id. Book 15 in month 3
                                    ' gives "ENC03", then the two year digits, then "15". The
                                    ' detail name below differs only in its "DET" prefix.
                                    m_objBook.HeaderTableName = "ENC" & Format(.dtpDate.Value.Month, "00") & .dtpDate.Value.Year.ToString.ToCharArray(2, 2) & m_BookId
                                    m_objBook.DetailTableName = "DET" & Format(.dtpDate.Value.Month, "00") & .dtpDate.Value.Year.ToString.ToCharArray(2, 2) & m_BookId
                                End With
                            Finally
                                frm.Dispose()
                            End Try
                        End If
                        ' Built after the table names are final, so it receives the month-specific
                        ' names of a monthly book.
                        objCRM = New CLS_CRM(m_objBook)
                        If Not ProgressBarEditItem.EditValue Is Nothing Then ProgressBarEditItem.EditValue += 1
                    Else
                        Windows.Forms.MessageBox.Show("El Libro seleccionado no existe. Verifique la configuración de accesos. Libro: " & m_BookId, CPT_LOGIN_EBOOK, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.Close()
                    End If
                End With
            Else
                Windows.Forms.MessageBox.Show("No se ha definido el libro que se desea cargar. Verifique la configuración de accesos.", CPT_LOGIN_EBOOK, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
            End If
        Catch ex As Exception
            ' The message names the method that threw (TargetSite) to help locate the error.
            MessageBox.Show(String.Format("Error cargando libro, contacte al administrador.-Metodo:{0}-Message:{1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds m_BookDoc from the book's table names and checks that both loaded tables have
    ''' columns. It needs m_objBook from LoadBookConfig; a missing book, a blank table name or an
    ''' empty schema shows a warning and closes the form.
    ''' </summary>
    Protected Overridable Sub getTableSchema()
        Dim dt As New DataTable

        Try
            SetProgramMessage("Cargando configuración del libro...")
            If Not IsNothing(m_objBook) Then
                With m_objBook
                    ' Both names must be non-blank; a monthly book gets them from the date chosen
                    ' in LoadBookConfig.
                    If Not .HeaderTableName Is Nothing AndAlso .HeaderTableName.Trim <> String.Empty AndAlso Not .DetailTableName Is Nothing AndAlso .DetailTableName.Trim <> String.Empty Then
                        If String.IsNullOrEmpty(ConnectionString) Then
                            m_BookDoc = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(m_objBook)
                        Else
                            m_BookDoc = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(m_objBook, ConnectionString)
                        End If
                        ' Set right after construction, so m_BookDoc carries the parent book
                        ' before any later use.
                        m_BookDoc.ParentBook = m_ParentBook
                        ' Both dtEnc and dtDet need columns; if either is Nothing or has none, the
                        ' schema counts as missing.
                        If Not m_BookDoc.dtEnc Is Nothing AndAlso m_BookDoc.dtEnc.Columns.Count > 0 AndAlso Not m_BookDoc.dtDet Is Nothing AndAlso m_BookDoc.dtDet.Columns.Count > 0 Then
                            If Not ProgressBarEditItem.EditValue Is Nothing Then ProgressBarEditItem.EditValue += 1
                        Else
                            MessageBox.Show("No existe el esquema de la tabla, contacte al administrador.", CPT_LOGIN_GLOBAL, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Me.Close()
                        End If
                    Else
                        MessageBox.Show("Debe existir una plantilla definida para el libro.", CPT_LOGIN_EBOOK, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.Close()
                    End If
                End With

            Else
                MessageBox.Show("El libro que desea abrir es inválido.", CPT_LOGIN_EBOOK, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error intentando cargar esquema tablas, contacte al administrador.-Message:{0}", ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the detail grid to dtDet and the totals grid to a one-row table, then calls LoadEvents
    ''' once both grids have data sources.
    ''' </summary>
    Protected Overridable Sub createTableStyle()
        Dim tmp As DataTable
        Try
            SetProgramMessage("Cargando esquema tabla...")
            With dgvDetail
                .AutoGenerateColumns = False
                .DataSource = m_BookDoc.dtDet
                tmp = New DataTable
                For Each dc As DataColumn In m_BookDoc.dtDet.Columns
                    ' Only Double columns are copied, with the same names. If dtDet has Double
                    ' columns Cantidad and Precio plus a text column, the totals table gets just
                    ' those two, in one empty row.
                    If GetType(Double).Equals(dc.DataType) Then
                        tmp.Columns.Add(dc.ColumnName, GetType(Double))
                    End If
                Next
                tmp.Rows.Add(tmp.NewRow)
            End With
            With dgvTotales
                .AutoGenerateColumns = False
                .DataSource = tmp
            End With
            LoadEvents()
        Catch ex As Exception
            MessageBox.Show(String.Format("Error intentando cargar la grilla de detalle. Metodo = {0}, Mensaje = {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds m_Template from m_ParentTemplate and, when the template has more than one page, a tab
    ''' control inside pnlTab with one tab per page.
    ''' </summary>
    Protected Overridable Sub CreateTabPages()
        Dim item As CLS_TemplateHeaderPageInfo
        Dim tbPage As DevExpress.XtraTab.XtraTabPage
        Dim itemTab As CLS_TemplateHeaderPageInfo

        Try
            SetProgramMessage("Creando pestañas...")
            If String.IsNullOrEmpty(ConnectionString) Then
                m_Template = New CLS_Template(m_ParentTemplate)
            Else
                m_Template = New CLS_Template(m_ParentTemplate, ConnectionString)
            End If
            ' A template with a positive ParentTemplate replaces the title set by LoadBookConfig
            ' with its own description.
            If m_Template.ParentTemplate > 0 Then Me.Text = String.Format("eBook - {0}", m_Template.Description.Trim.ToUpper)
            SetProgramMessage("Creando pestañas del libro...")
            Dim lst As List(Of CLS_TemplateHeaderPageInfo) = m_Template.Pages
            ' With zero or one page no tab control is built here, and later header controls go
            ' straight into pnlTab.
            If Not lst Is Nothing AndAlso lst.Count > 0 AndAlso lst.Count > 1 Then
                Me.Show()
                tbpPrincipal = New DevExpress.XtraTab.XtraTabPage
                tbpPrincipal.Text = "Principal"
                tbpPrincipal.AutoScroll = True
                Me.tbcEncabezado = New DevExpress.XtraTab.XtraTabControl
                tbcEncabezado.Dock = System.Windows.Forms.DockStyle.Fill
                tbcEncabezado.TabStop = False
                tbcEncabezado.ShowToolTips = True
                tbcEncabezado.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                tbcEncabezado.TabPages.Add(Me.tbpPrincipal)
                Me.pnlTab.Controls.Add(Me.tbcEncabezado)
                For Each item In lst
                    If Not item Is Nothing Then
                        itemTab = item
                        ' A page with Order 0 renames the "Principal" tab instead of adding one.
                        ' Pages with orders 0, 1 and 2 therefore give three tabs, with the Order 0
                        ' page at index 0.
                        If itemTab.Order = 0 Then
                            tbpPrincipal.Text = itemTab.Name
                            Continue For
                        End If
                        tbPage = New DevExpress.XtraTab.XtraTabPage
                        tbPage.Text = itemTab.Name
                        tbPage.Tooltip = itemTab.Description
                        tbPage.AutoScroll = True
                        Me.tbcEncabezado.TabPages.Add(tbPage)
                    End If
                Next
            End If
            If Not ProgressBarEditItem.EditValue Is Nothing Then ProgressBarEditItem.EditValue += 1
        Catch ex As Exception
            MessageBox.Show(String.Format("Error intentando crear las pestañas. Metodo = {0}, Mensaje = {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Creates objDocumentUI over the header container and adds the template's complementary
    ''' controls. It needs m_Template and, when one was built, tbcEncabezado from CreateTabPages.
    ''' </summary>
    Protected Overridable Sub CreateComplementaryControls()
        Dim lstComplementaryControlsConfig As List(Of CLS_ComplementaryTemplateControlInfo)
        Dim objComplementaryControl As CLS_ComplementaryTemplateControlInfo
        Dim ctrl As CTRL_ComplementaryDataGridView

        Try
            SetProgramMessage("Creando Controles Complementarios...")
            If Not tbcEncabezado Is Nothing Then
                ' The header container is the tab control when one exists, else pnlTab, matching
                ' how CreateTabPages laid out the header.
                objDocumentUI = New CLS_Book_Document(txtNumDoc, tbcEncabezado, dgvDetail, dgvTotales, Nothing, WebBrowser1)
            Else
                objDocumentUI = New CLS_Book_Document(txtNumDoc, Me.pnlTab, dgvDetail, dgvTotales, Nothing, WebBrowser1)
            End If
            'Obtiene la lista de controles complementarios
            If Not m_Template Is Nothing Then

                Dim objBookBAL As New CLS_Book
                Dim objComplementaryControlBAL As New CLS_ComplementaryTemplateControls

                ' Complementary controls are created only when the book named by the
                ' complementary-control business object exists; otherwise the method ends quietly.
                If objBookBAL.ChkifBookExists(objComplementaryControlBAL.BookName) Then


                    lstComplementaryControlsConfig = m_Template.ComplementaryControls

                    If Not lstComplementaryControlsConfig Is Nothing Then

                        'Si la lista de Controles existe y no es nula crea los mismos.
                        If lstComplementaryControlsConfig.Count > 0 Then
                            For Each objComplementaryControl In lstComplementaryControlsConfig
                                If Not objComplementaryControl Is Nothing Then
                                    Select Case objComplementaryControl.ControlType
                                        Case CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.DataGridViewControl
                                            ' Grid controls fill the tab page at PageIndex, which
                                            ' counts from the "Principal" tab at 0, and share
                                            ' objDocumentUI with the rest of the screen.
                                            ctrl = New CTRL_ComplementaryDataGridView(objComplementaryControl)
                                            ctrl.Dock = DockStyle.Fill
                                            ctrl.DocumentUI = Me.objDocumentUI
                                            Me.tbcEncabezado.TabPages.Item(objComplementaryControl.PageIndex).Controls.Add(ctrl)
                                        Case CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.labelControl
                                            Dim ctrlLabel As New CTRL_ComplementaryLabelXtraUserControl

                                            ctrlLabel.ControlConfig = objComplementaryControl

                                            ' Labels keep the size and position set in their
                                            ' configuration, unlike grids, which are docked to
                                            ' fill.
                                            ctrlLabel.Height = objComplementaryControl.Height
                                            ctrlLabel.Width = objComplementaryControl.Width

                                            ctrlLabel.Location = New Point(objComplementaryControl.CoordX, objComplementaryControl.CoordY)

                                            ' With no tab control, labels fall back to pnlTab,
                                            ' using the same coordinates.
                                            If Not Me.tbcEncabezado Is Nothing Then
                                                Me.tbcEncabezado.TabPages.Item(objComplementaryControl.PageIndex).Controls.Add(ctrlLabel)
                                            Else
                                                Me.pnlTab.Controls.Add(ctrlLabel)
                                            End If
                                    End Select
                                End If
                            Next
                        End If


                    End If

                End If

            Else
                ' The Catch below turns this into a message box, so a missing template stops only
                ' this step.
                Throw New Exception("No se ha cargado la Información de la plantilla.  El sistema no podrá crear Controles Complementarios")
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error intentando crear Controles Complementarios. Mensaje= {0}", ex.Message))
        End Try
    End Sub
#End Region


End Class
End Namespace
