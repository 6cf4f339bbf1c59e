' The capture steps of CTRL_BookCapture, called from its own files (LoadData, HotKey, ShowCapture, PrepareFormLayout,
' ClearCapture, createTableStyle) and from its host xEBC110020. They follow
' the capture screen xEBC110014, which does the same job (RetrieveDocument, ExecuteCreateNewDoc, SaveDocument,
' HasPendingChanges); the document's data stays in CoreFoundation's CLS_Book_Document (m_BookDoc).
Namespace eBOOK
Partial Public Class CTRL_BookCapture

    ''' <summary>Raised by OnMessageState with the loading step being run.</summary>
    Public Event CurrentBook(ByVal sender As Object, ByVal Message As String)

    ''' <summary>False while a handler runs, so focus and key events raised meanwhile are ignored.</summary>
    Private m_EventsEnabled As Boolean = True
    ''' <summary>True until LoadData has run once.</summary>
    Private m_PendingLoad As Boolean = True
    ''' <summary>The Avp1..Avp10 values received through the session.</summary>
    Private m_Avps As ArrayList
    Private dgPop As CLS_EBOOKCAPTURA_DATAGRIDVIEW
    ''' <summary>The totals of the detail's Double columns (one row), built by createTableStyle.</summary>
    Private ReadOnly totals As New DataGridView With {.Name = "totals"}

    ''' <summary>The book being captured is the one the host sets in BookId.</summary>
    Private ReadOnly Property m_iActualBook As Integer
        Get
            Return Me.BookId
        End Get
    End Property

    Private ReadOnly Property m_ParentBook As Integer
        Get
            Return m_BookParent
        End Get
    End Property

    ''' <summary>The detail capture grid.</summary>
    Public ReadOnly Property BookCaptureDataView As CLS_EBOOKCAPTURA_DATAGRIDVIEW
        Get
            If dgvCapture Is Nothing Then dgvCapture = New CLS_EBOOKCAPTURA_DATAGRIDVIEW With {.Name = "dgvCapture"}
            Return dgvCapture
        End Get
    End Property

    Private ReadOnly Property pm As CLS_EBOOKCAPTURA_DATAGRIDVIEW
        Get
            Return BookCaptureDataView
        End Get
    End Property

    ''' <summary>The detail grid under the name the tabular capture (CTRL_TabularBookCapture) reads it by.</summary>
    Public ReadOnly Property MINETRA_GRIDDETAIL As CLS_EBOOKCAPTURA_DATAGRIDVIEW
        Get
            Return BookCaptureDataView
        End Get
    End Property

    ''' <summary>The capture's toolbar (the tabular capture hides it).</summary>
    Public ReadOnly Property MINETRA_TOOLBAR As XtraMinetraToolBar
        Get
            If XtraMinetraToolBar1 Is Nothing Then XtraMinetraToolBar1 = New XtraMinetraToolBar
            Return XtraMinetraToolBar1
        End Get
    End Property

    ''' <summary>The row under the detail grid that repeats its columns (the totals line).</summary>
    Public ReadOnly Property BookCaptureDetailView As DataGridView
        Get
            Return dgvDetailGrid
        End Get
    End Property

    Public ReadOnly Property MainLayoutControl As DevExpress.XtraLayout.LayoutControl
        Get
            Return LayoutControl1
        End Get
    End Property

    Public ReadOnly Property MainLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
        Get
            Return Root
        End Get
    End Property

    Private Function GetMainLayoutControl() As DevExpress.XtraLayout.LayoutControl
        Return LayoutControl1
    End Function

#Region "Botones"
    ''' <summary>The capture's current stage; RefreshButtons sets the buttons from it.</summary>
    Public Property ButtonStatus As CoreFoundation.eBook.EntityObjects.InternalBooks.Datasets.CLS_BookDataset.ActionCodes

    ''' <summary>Save follows an open header row; delete an open stored document; neither in read-only capture.</summary>
    Public Sub RefreshButtons()
        Dim HasRow As Boolean = m_BookDoc IsNot Nothing AndAlso m_BookDoc.dtEnc IsNot Nothing AndAlso m_BookDoc.dtEnc.Rows.Count > 0
        fireButtonEnabling(ButtonStatusEventArgs.eButton.GUARDAR_DOCUMENTO, HasRow AndAlso Not Me.ReadOnly)
        fireButtonEnabling(ButtonStatusEventArgs.eButton.BORRAR_DOCUMENTO, HasRow AndAlso Not Me.ReadOnly AndAlso ButtonStatus = CoreFoundation.eBook.EntityObjects.InternalBooks.Datasets.CLS_BookDataset.ActionCodes.LOAD_DOCUMENT)
    End Sub

    Public Sub ButtonStatusControl(ByVal Button As ButtonStatusEventArgs.eButton, ByVal Enabled As Boolean)
        fireButtonEnabling(Button, Enabled)
    End Sub

    Public Sub ButtonVisibleControl(ByVal Button As ButtonStatusEventArgs.eButton, ByVal Visible As Boolean)
        fireButtonVisibility(Button, Visible)
    End Sub
#End Region

    Private Sub ShowProgressInfoMessage(ByVal Message As String)
        RaiseEvent OnSetProgramMessage(Me, Message)
    End Sub

    ''' <summary>The totals grid gets one column per column of its table (AutoGenerateColumns is off).</summary>
    Private Sub LoadDefaultColumns()
        Dim dt As DataTable = TryCast(totals.DataSource, DataTable)
        totals.Columns.Clear()
        If dt Is Nothing Then Return
        For Each dc As DataColumn In dt.Columns
            totals.Columns.Add(New DataGridViewTextBoxColumn With {.Name = dc.ColumnName, .DataPropertyName = dc.ColumnName})
        Next
    End Sub

#Region "Carga"
    ''' <summary>The header and detail layout of the book's template, tied to the document.</summary>
    Private Sub DoLoadSpreadBook()
        If m_objBook Is Nothing OrElse m_BookDoc Is Nothing OrElse m_Template Is Nothing Then Return
        IdBook = m_objBook.Id
        IdTemplate = m_TemplateId
        IdD = m_DocumentNumber
        ReadStatus = Me.ReadOnly
        If objDocumentUI Is Nothing Then objDocumentUI = New LORVAVEX.MINETRA.WinForms.eBook.CLS_Book_Document(txtNumDoc, HeaderControls, BookCaptureDataView, BookCaptureDetailView, Nothing, Nothing)
        PrepareFormLayout()
    End Sub

    ''' <summary>The document named at start (DocumentNumber) is shown; the buttons follow the capture's mode.</summary>
    Private Sub DoLoadHeaderData()
        If m_BookDoc Is Nothing Then Return
        ShowCapture()
        If m_OnlyOneDocument Then txtNumDoc.Enabled = False
    End Sub

    ''' <summary>The detail grid shows the document's detail rows.</summary>
    Private Sub DoLoadDetailData()
        If m_BookDoc Is Nothing OrElse m_BookDoc.dtDet Is Nothing Then Return
        BookCaptureDataView.DataSource = m_BookDoc.dtDet
    End Sub

    ''' <summary>Values handed by the host (ParameterValues) become the header's defaults.</summary>
    Private Sub LoadRemoteRecordData()
        If objDocumentUI IsNot Nothing AndAlso ParameterValues.Count > 0 Then objDocumentUI.InitDefaultValues(ParameterValues)
    End Sub

    ''' <summary>With no document open, capture starts on a new one.</summary>
    Private Sub DoLoadNextSequence()
        If m_BookDoc IsNot Nothing AndAlso txtNumDoc.Text.Trim = String.Empty Then NuevoDocumento()
    End Sub

    Private Sub DoDocumentNumberKeyLeft()
        LoadDocument()
    End Sub

    ''' <summary>Leaving the number box: a blank number starts a new document, a number loads that document.</summary>
    Public Sub LoadDocument()
        If m_BookDoc Is Nothing Then Return
        If txtNumDoc.Text.Trim = String.Empty Then
            NuevoDocumento()
            Return
        End If
        ShowProgressInfoMessage("Buscando documento...")
        Try
            Dim NumDoc As Integer = CInt(Val(txtNumDoc.Text.Trim))
            If NumDoc <= 0 Then Return
            ClearCapture()
            ' The header's data layer joins the filter with " AND ".
            m_BookDoc.SetNumDocto(NumDoc, PredefinedFilter.Trim)
            If m_BookDoc.dtEnc IsNot Nothing AndAlso m_BookDoc.dtEnc.Rows.Count > 0 Then
                Me.ButtonStatus = CoreFoundation.eBook.EntityObjects.InternalBooks.Datasets.CLS_BookDataset.ActionCodes.LOAD_DOCUMENT
                If objDocumentUI IsNot Nothing Then objDocumentUI.SetDocumentNumber(m_BookDoc.dtEnc)
                If m_BookDoc.dtEnc.Columns.Contains("NumExp") AndAlso objCRM IsNot Nothing AndAlso Not IsDBNull(m_BookDoc.dtEnc.Rows(0).Item("NumExp")) Then
                    objCRM.setNumDocto(m_BookDoc.dtEnc.Rows(0).Item("NumExp"))
                End If
                DoLoadDetailData()
            Else
                MessageBox.Show("Documento no encontrado.", "Capturar documentos", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Finally
            ShowProgressInfoMessage(String.Empty)
            RefreshButtons()
        End Try
    End Sub

    Private Function IsDocumentModified() As Boolean
        If m_BookDoc Is Nothing Then Return False
        Return (m_BookDoc.dtEnc IsNot Nothing AndAlso m_BookDoc.dtEnc.GetChanges() IsNot Nothing) OrElse
               (m_BookDoc.dtDet IsNot Nothing AndAlso m_BookDoc.dtDet.GetChanges() IsNot Nothing)
    End Function
#End Region

#Region "Acciones"
    ''' <summary>A blank document: pending changes may be stored first, then one new header row with the defaults.</summary>
    Public Sub NuevoDocumento()
        If m_BookDoc Is Nothing OrElse m_BookDoc.dtEnc Is Nothing Then Return
        If IsDocumentModified() AndAlso Not Me.ReadOnly Then
            If MessageBox.Show("El documento ha cambiado. ¿Desea guardarlo antes de crear uno nuevo?", "Capturar documentos", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then GuardarDocumento()
        End If
        txtNumDoc.Text = String.Empty
        ClearCapture()
        If m_BookDoc.dtEnc.Columns.Contains("NumPred") Then m_BookDoc.dtEnc.Columns("NumPred").DefaultValue = Guid.NewGuid
        m_BookDoc.dtEnc.Rows.Add(m_BookDoc.dtEnc.NewRow)
        If objDocumentUI IsNot Nothing Then
            objDocumentUI.InitializeEnvironmentVariables()
            objDocumentUI.SetHelpDescription()
            objDocumentUI.PerformChecksSpecialFunctions()
        End If
        RefreshButtons()
    End Sub

    ''' <summary>Stores the open document: a new one gets its number from Save, an open one is updated.</summary>
    Public Sub GuardarDocumento()
        _SavedDocument = False
        If m_BookDoc Is Nothing OrElse m_BookDoc.dtEnc Is Nothing OrElse m_BookDoc.dtEnc.Rows.Count = 0 OrElse Me.ReadOnly Then Return
        If objDocumentUI IsNot Nothing AndAlso Not objDocumentUI.DataIsValid() Then Return
        Dim NumDoc As Integer
        If txtNumDoc.Text.Trim = String.Empty Then
            NumDoc = m_BookDoc.Save()
        Else
            NumDoc = CInt(Val(txtNumDoc.Text.Trim))
            m_BookDoc.Update()
        End If
        If NumDoc > 0 Then
            txtNumDoc.Text = NumDoc.ToString()
            SavedDocumentNumber = NumDoc
            _SavedDocument = True
            Me.ButtonStatus = CoreFoundation.eBook.EntityObjects.InternalBooks.Datasets.CLS_BookDataset.ActionCodes.LOAD_DOCUMENT
        End If
        RefreshButtons()
    End Sub

    ''' <summary>The document-number help list (F4 / double click).</summary>
    Public Sub BusquedaAvanzada()
        OnHelp(txtNumDoc, EventArgs.Empty)
    End Sub

    ''' <summary>Copies the document of the parent book (BookParent) whose number is typed into a new document of this book.</summary>
    Public Sub ImportarDocumento()
        If m_BookDoc Is Nothing OrElse m_BookParent <= 0 OrElse Val(txtNumDoc.Text) <= 0 Then Return
        m_BookDoc.ImportDocument(m_BookParent, CInt(Val(txtNumDoc.Text)))
        txtNumDoc.Text = String.Empty
        DoLoadDetailData()
        RefreshButtons()
    End Sub

    ''' <summary>The shortcut keys of the toolbar.</summary>
    Public Sub AyudaDeTeclas()
        If XtraMinetraToolBar1 Is Nothing OrElse XtraMinetraToolBar1.keyNames Is Nothing OrElse XtraMinetraToolBar1.keyDescriptions Is Nothing Then Return
        Dim Lines As New List(Of String)
        For i As Integer = 0 To Math.Min(XtraMinetraToolBar1.keyNames.Length, XtraMinetraToolBar1.keyDescriptions.Length) - 1
            Lines.Add(XtraMinetraToolBar1.keyNames(i) & vbTab & XtraMinetraToolBar1.keyDescriptions(i))
        Next
        MessageBox.Show(String.Join(vbCrLf, Lines), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>The book's reports (Report1, Report2) for the open document, as xEBC110014 runs them.</summary>
    Public Sub Reportes()
        If m_objBook Is Nothing Then Return
        For Each report As String In New String() {m_objBook.Report1, m_objBook.Report2}
            If Not String.IsNullOrEmpty(report) AndAlso IsNumeric(report) Then
                Dim args As New ArrayList
                args.Add(txtNumDoc.Text.Trim)
                Call New CLS_Report().PerformReport(CInt(report), args, 0)
            End If
        Next
    End Sub
#End Region

End Class

''' <summary>Format strings the capture names (a fixed number with no decimals).</summary>
Friend NotInheritable Class formatos
    Public Const sformat_fixed_0 As String = "0"
End Class
End Namespace
