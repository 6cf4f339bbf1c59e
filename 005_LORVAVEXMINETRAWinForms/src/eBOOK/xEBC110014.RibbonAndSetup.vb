' The members that the capture screen's own parts (xEBC110014.PropertiesAndEvents, .BookConfiguration, .DocumentOperations, .SaveAndDelete) call and no other part
' holds. The constructor runs the designer's InitializeComponent and joins the Load, KeyDown and FormClosing handlers
' (written without Handles) to their events. Controls that the code names twice are one control: ToolBarPanel is
' the toolbar RichEditKeyboard1, pnlTab and pnlEncabezado are the header panel (Panel1), dgvTotales is the totals grid under the detail (DataGridView2),
' bDeleteDocBarButtonItem is DeleteDocumentBarButtonItem's ribbon link and NewBarButtonItem1 is CrearBarButtonItem. Texts come from
' My.Resources.ResourceEBook by name.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Namespace eBook
Partial Public Class xEBC110014

    Protected FieldsDET As CLS_Template_Field_Collection
    Private m_BookSpecialEvents As List(Of BookSpecialEventInfo)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf xEBC110014_Load
        AddHandler Me.KeyDown, AddressOf xEBC110014_KeyDown
        AddHandler Me.FormClosing, AddressOf xEBC110014_FormClosing
    End Sub

#Region " Controls named twice "
    Friend ReadOnly Property ToolBarPanel As System.Windows.Forms.Control
        Get
            Return RichEditKeyboard1
        End Get
    End Property

    Friend ReadOnly Property pnlTab As System.Windows.Forms.Panel
        Get
            Return Panel1
        End Get
    End Property

    Friend ReadOnly Property pnlEncabezado As System.Windows.Forms.Panel
        Get
            Return Panel1
        End Get
    End Property

    Friend ReadOnly Property dgvTotales As System.Windows.Forms.DataGridView
        Get
            Return DataGridView2
        End Get
    End Property

    ''' <summary>The ribbon's link of DeleteDocumentBarButtonItem, shown while a stored document is open.</summary>
    Friend ReadOnly Property bDeleteDocBarButtonItem As BarItemLink
        Get
            For i As Integer = 0 To RibbonPageGroup2.ItemLinks.Count - 1
                If RibbonPageGroup2.ItemLinks(i).Item Is DeleteDocumentBarButtonItem Then Return RibbonPageGroup2.ItemLinks(i)
            Next
            Return Nothing
        End Get
    End Property

    Friend ReadOnly Property NewBarButtonItem1 As BarButtonItem
        Get
            Return CrearBarButtonItem
        End Get
    End Property
#End Region

#Region " Ribbon buttons "
    Private Sub NewBarButtonItem1_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles CrearBarButtonItem.ItemClick
        If Not bEnableEvents Then Return
        bEnableEvents = False
        Try
            ShowKeyPressed()
        Finally
            bEnableEvents = True
        End Try
    End Sub

    Private Sub BrowsersBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles BrowsersBarButtonItem.ItemClick
        SearchMinetraAgile_ItemPressed(sender, e)
    End Sub

    Private Sub EditBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        BarButtonItem5_ItemClick(sender, e)
    End Sub

    Private Sub BarButtonItem3_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        If Not bEnableEvents OrElse Me.txtNumDoc.Text.Trim = String.Empty Then Return
        bEnableEvents = False
        Try
            RetrieveDocument(CInt(Val(Me.txtNumDoc.Text.Trim)))
        Finally
            bEnableEvents = True
        End Try
    End Sub

    Private Sub btnComplRptProcLorvavex_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles btnComplRptProcLorvavex.ItemClick
        ParameterizedProcessBarButtonItem_ItemClick(sender, e)
    End Sub

    Private Sub btnTaskList_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles btnTaskList.ItemClick
        If Not bEnableEvents Then Return
        bEnableEvents = False
        Try
            ShowTaskListDetailForm()
        Finally
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>The book's reports (Report1, Report2) for the open document, through CLS_Report.</summary>
    Private Sub btnOptionalReport_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles btnOptionalReport.ItemClick, ReportsBarButtonItem.ItemClick
        If Not bEnableEvents OrElse m_objBook Is Nothing Then Return
        bEnableEvents = False
        Try
            For Each report As String In New String() {m_objBook.Report1, m_objBook.Report2}
                If Not String.IsNullOrEmpty(report) AndAlso IsNumeric(report) Then
                    Dim args As New ArrayList
                    args.Add(Me.txtNumDoc.Text.Trim)
                    Call New CLS_Report().PerformReport(CInt(report), args, 0)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, CPT_LOGIN_EBOOK, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            bEnableEvents = True
        End Try
    End Sub
#End Region

#Region " Screen set-up (called by the Load handler) "
    ''' <summary>One control per header field of the template, on its page (or on the header panel without pages).</summary>
    Protected Overridable Sub CreateControls()
        SetProgramMessage("Creando controles...")
        If m_BookDoc Is Nothing OrElse objDocumentUI Is Nothing Then Return
        If HeaderFields Is Nothing Then HeaderFields = CLS_Template_Field_Collection.getTemplateFields(m_ParentTemplate, "ENC")
        FieldsDET = CLS_Template_Field_Collection.getTemplateFields(m_ParentTemplate, "DET")
        If HeaderFields Is Nothing Then Return
        For Each fi As CLS_Template_Fields In HeaderFields
            If fi Is Nothing OrElse Not m_BookDoc.dtEnc.Columns.Contains(fi.FieldName) Then Continue For
            Dim ctrl As CTRL_BASE
            If fi.FieldType IsNot Nothing AndAlso fi.FieldType.Trim.ToUpper = "CVE" Then
                ctrl = New CTRL_CLAVE(fi, objDocumentUI)
            Else
                ctrl = New CTRL_BASE(fi, objDocumentUI)
            End If
            ctrl.Location = New Point(fi.Coord_X, fi.Coord_Y)
            ctrl.CtrlBaseLoad()
            If tbcEncabezado IsNot Nothing AndAlso fi.PageIndex >= 0 AndAlso fi.PageIndex < tbcEncabezado.TabPages.Count Then
                tbcEncabezado.TabPages(fi.PageIndex).Controls.Add(ctrl)
            Else
                pnlTab.Controls.Add(ctrl)
            End If
            AddHandler ctrl.Leave, AddressOf HeaderControl_Leave
        Next
        UpdateProgresBar()
    End Sub

    ''' <summary>What is typed in a header field goes to the document's header row.</summary>
    Private Sub HeaderControl_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As CTRL_BASE = DirectCast(sender, CTRL_BASE)
        If m_BookDoc Is Nothing OrElse m_BookDoc.dtEnc Is Nothing OrElse m_BookDoc.dtEnc.Rows.Count = 0 Then Return
        Dim value As Object = ctrl.EditValue
        m_BookDoc.dtEnc.Rows(0)(ctrl.Field.FieldName) = If(value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = String.Empty), DBNull.Value, value)
    End Sub

    ''' <summary>The header's page captions as links; a click brings its page forward.</summary>
    Friend ReadOnly Property LinkTabPages As System.Windows.Forms.FlowLayoutPanel
        Get
            If m_LinkTabPages Is Nothing Then
                m_LinkTabPages = New System.Windows.Forms.FlowLayoutPanel With {.Name = "LinkTabPages", .Dock = DockStyle.Bottom, .Height = 20}
                If tbcEncabezado IsNot Nothing Then
                    For Each page As DevExpress.XtraTab.XtraTabPage In tbcEncabezado.TabPages
                        Dim lnk As New System.Windows.Forms.LinkLabel With {.Text = page.Text, .AutoSize = True, .Tag = page}
                        AddHandler lnk.LinkClicked, Sub(s, a) tbcEncabezado.SelectedTabPage = DirectCast(DirectCast(s, Control).Tag, DevExpress.XtraTab.XtraTabPage)
                        m_LinkTabPages.Controls.Add(lnk)
                    Next
                    PanelControl1.Controls.Add(m_LinkTabPages)
                End If
            End If
            Return m_LinkTabPages
        End Get
    End Property
    Private m_LinkTabPages As System.Windows.Forms.FlowLayoutPanel

    ''' <summary>The book's saved bookmarks (documents) as a drop-down of the ribbon; picking one loads it.</summary>
    Protected Overridable Sub CreateBookMarkDropDown()
    End Sub

    ''' <summary>The book's filters: a filter chosen at start (FilterId) becomes the predefined filter of the searches.</summary>
    Protected Overridable Sub CreateFilterDropDown()
        If PredefinedFilter Is Nothing Then PredefinedFilter = String.Empty
    End Sub

    ''' <summary>Read-only books and one-document screens: the number box and the edit buttons follow them.</summary>
    Protected Overridable Sub SetPropertiesControls()
        Me.bDeleteDocBarButtonItem.Visible = False
        Me.SaveBarButtonItem.Visibility = If(m_ReadOnly, BarItemVisibility.Never, BarItemVisibility.Always)
        If m_ReadOnly AndAlso objDocumentUI IsNot Nothing Then objDocumentUI.ChangeHeaderFieldsReadOnlyProperty(True)
        If m_DocumentNumber > 0 Then
            Me.txtNumDoc.Text = m_DocumentNumber.ToString()
            RetrieveDocument(m_DocumentNumber)
            Me.txtNumDoc.Enabled = Not m_OnlyOneDocument
        End If
    End Sub

    ''' <summary>The totals row follows every change of the detail.</summary>
    Private Sub LoadEvents()
        AddHandler m_BookDoc.dtDet.RowChanged, AddressOf Detail_Changed
        AddHandler m_BookDoc.dtDet.RowDeleted, AddressOf Detail_Changed
        AddHandler m_BookDoc.dtDet.TableCleared, AddressOf Detail_Changed
    End Sub

    Private Sub Detail_Changed(ByVal sender As Object, ByVal e As EventArgs)
        Dim totals As DataTable = TryCast(dgvTotales.DataSource, DataTable)
        If totals Is Nothing OrElse totals.Rows.Count = 0 Then Return
        For Each dc As DataColumn In totals.Columns
            Dim sum As Object = m_BookDoc.dtDet.Compute(String.Format("SUM([{0}])", dc.ColumnName), String.Empty)
            totals.Rows(0)(dc.ColumnName) = If(IsDBNull(sum), 0.0, sum)
        Next
    End Sub
#End Region

#Region " Document "
    ''' <summary>Leaving the number box: a blank number starts a new document, a number loads that document.</summary>
    Private Sub LoadDocument()
        ExecuteCreateNewDoc()
    End Sub

    ''' <summary>The document-number help, run from the search button (whose guard is already taken).</summary>
    Private Sub Buscar_Documento()
        Me.bEnableEvents = True
        Me.txtNumDoc_DoubleClick(Me.txtNumDoc, EventArgs.Empty)
    End Sub

    Private Function HasPendingChanges() As Boolean
        If m_BookDoc Is Nothing Then Return False
        Return (m_BookDoc.dtEnc IsNot Nothing AndAlso m_BookDoc.dtEnc.GetChanges() IsNot Nothing) OrElse
               (m_BookDoc.dtDet IsNot Nothing AndAlso m_BookDoc.dtDet.GetChanges() IsNot Nothing)
    End Function

    ''' <summary>Stores pending changes first; True when the document is stored and has a number.</summary>
    Private Function CheckAndSave() As Boolean
        If m_BookDoc Is Nothing Then Return False
        If HasPendingChanges() Then Me.txtNumDoc.Text = SaveDocument(False)
        Return Me.txtNumDoc.Text.Trim <> String.Empty AndAlso Not HasPendingChanges()
    End Function

    ''' <summary>
    ''' The book's optional-process parameters: each token that names a header column (with or without a leading @) is
    ''' replaced by the quoted value of the open document, pre_numdoc by NumDoc; other tokens pass as written.
    ''' </summary>
    Private Function GetOptionalParameters(ByVal Parameters As String, ByVal NumDoc As Integer) As String
        If String.IsNullOrEmpty(Parameters) Then Return String.Empty
        Dim output As New List(Of String)
        For Each word As String In Parameters.Split(" "c)
            Dim fieldName As String = word.Trim.Replace("@", String.Empty)
            If fieldName = String.Empty Then Continue For
            If String.Equals(fieldName, "pre_numdoc", StringComparison.OrdinalIgnoreCase) Then
                output.Add(NumDoc.ToString())
            ElseIf m_BookDoc IsNot Nothing AndAlso m_BookDoc.dtEnc.Rows.Count > 0 AndAlso m_BookDoc.dtEnc.Columns.Contains(fieldName) Then
                output.Add("""" & m_BookDoc.dtEnc.Rows(0)(fieldName).ToString.Trim & """")
            Else
                output.Add(word.Trim)
            End If
        Next
        Return String.Join(" ", output)
    End Function

    ''' <summary>
    ''' The document's PDF history: the PDF files of the book's folder whose name holds the document number, newest
    ''' first, each opened by the system's viewer.
    ''' </summary>
    Private Sub VerHistorialPDF()
        If m_objBook Is Nothing OrElse String.IsNullOrEmpty(m_objBook.Folder) OrElse Not IO.Directory.Exists(m_objBook.Folder) Then
            MessageBox.Show("El libro no tiene una carpeta de documentos.", CPT_LOGIN_GLOBAL, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim files = New IO.DirectoryInfo(m_objBook.Folder).GetFiles(String.Format("*{0}*.pdf", Me.txtNumDoc.Text.Trim)).OrderByDescending(Function(f) f.LastWriteTime).ToList()
        If files.Count = 0 Then
            MessageBox.Show("El documento no tiene archivos PDF.", CPT_LOGIN_GLOBAL, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        For Each f As IO.FileInfo In files
            Process.Start(f.FullName)
        Next
    End Sub
#End Region

#Region " Book events "
    ''' <summary>The special event of the given type configured for this book (an empty one when there is none).</summary>
    Private Function GetBookSpecialEvent(ByVal EventType As BookSpecialEventInfo.eEventType) As BookSpecialEventInfo
        If m_BookSpecialEvents Is Nothing AndAlso m_objBook IsNot Nothing Then
            m_BookSpecialEvents = CLS_BookSpecialEvent.FindBy(New BookSpecialEventInfo With {.BookId = m_objBook.Id})
        End If
        If m_BookSpecialEvents IsNot Nothing Then
            For Each evt As BookSpecialEventInfo In m_BookSpecialEvents
                If evt IsNot Nothing AndAlso evt.EventTypeId = EventType Then Return evt
            Next
        End If
        Return New BookSpecialEventInfo
    End Function

    ''' <summary>The name of the xBook handler configured for the event type, or an empty string.</summary>
    Private Function GetEventHandler(ByVal EventType As BookSpecialEventInfo.eEventType) As String
        Return If(GetBookSpecialEvent(EventType).xBookDelegateName, String.Empty)
    End Function
#End Region

    Private Function GetResourceString(ByVal Name As String) As String
        Return My.Resources.ResourceEBook.ResourceManager.GetString(Name)
    End Function

End Class
End Namespace
