' Builds the editable header section of a book document at run time, creating one input control
' per template field and laying them out either on tabs or on a single scrolling panel.
' LoadControls is the entry point and must run first: it resolves the book and template, builds
' the header dataset, optionally creates the tab control, then creates field controls and finally
' complementary grids and labels. The shared CLS_Book_Document in objDocumentUI links those field
' controls, and the public edit, validation and save methods act on it. Save writes the first
' header row to the database, then saves notes, field notes and files, and runs the book's
' external program and database procedure.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports System.IO

Namespace eBook.Controls
Partial Public Class BookHeaderXtraUserControl
    ''' <summary>
    ''' Set only by LoadTemplatePages, and only when the template has more than one header page.
    ''' Later steps read Nothing here as "single panel layout": controls then go straight into
    ''' scrollableControlBody.
    ''' </summary>
    Dim xTabSuperior As DevExpress.XtraTab.XtraTabControl
    ''' <summary>
    ''' Set from outside; combined with isExternalLoad it picks the connection string that
    ''' CreateEbookFields uses to load template fields.
    ''' </summary>
    Public isView As Boolean = False
    ''' <summary>
    ''' Result of the external-data check in LoadBookData; stays False when the caller supplies
    ''' Book, because that check is then skipped.
    ''' </summary>
    Dim isExternalLoad As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#Region "Properties"
    ''' <summary>
    ''' Used to build the header dataset and to check for external book data; CreateEbookFields also
    ''' falls back to it when loading template fields.
    ''' </summary>
    Dim pConnectionString As String = CONFIG.SystemConnectionString

    Private _bookId As Int32
    ''' <summary>
    ''' Used to load the book only when Book is not preset, and always passed to the header dataset
    ''' constructor, even when Book was supplied directly.
    ''' </summary>
    Public Property BookId As Int32
        Get
            Return _bookId
        End Get
        Set(ByVal value As Int32)
            _bookId = value
        End Set
    End Property

    Private _book As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
    ''' <summary>
    ''' When assigned before LoadControls, the lookup by BookId is skipped. Save later reads its Id,
    ''' MandatoryProcess, MandatoryParameters and IdObjetoObligatorio.
    ''' </summary>
    Public Property Book As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
        Get
            Return _book
        End Get
        Set(ByVal value As CoreFoundation.eBook.EntityObjects.CLS_BookInfo)
            _book = value
        End Set
    End Property

    Private _templateId As Int32
    ''' <summary>
    ''' A value of zero or less is replaced by Book.TemplateId in LoadBookData.
    ''' CreateComplementaryControls throws when it is still not positive.
    ''' </summary>
    Public Property TemplateId As Int32
        Get
            Return _templateId
        End Get
        Set(ByVal value As Int32)
            _templateId = value
        End Set
    End Property

#Region "Complementary Template Controls"
    Private _complementaryTemplateControls As List(Of CLS_ComplementaryTemplateControlInfo)
    ''' <summary>
    ''' A list assigned beforehand is used as is; the template lookup runs only while this is
    ''' Nothing.
    ''' </summary>
    Public Property ComplementaryTemplateControls() As List(Of CLS_ComplementaryTemplateControlInfo)
        Get
            Return _complementaryTemplateControls
        End Get
        Set(ByVal value As List(Of CLS_ComplementaryTemplateControlInfo))
            _complementaryTemplateControls = value
        End Set
    End Property

    Private _pages As List(Of CLS_Template_Header_Page)
    Public Property Pages() As List(Of CLS_Template_Header_Page)
        Get
            Return _pages
        End Get
        Set(ByVal value As List(Of CLS_Template_Header_Page))
            _pages = value
        End Set
    End Property

#End Region

#Region "Template Fields"
    Private _fields As CLS_Template_Field_Collection
    ''' <summary>
    ''' A collection assigned beforehand skips loading the header ("H") fields; either way
    ''' CreateEbookFields replaces it with the result sorted by tab index.
    ''' </summary>
    Public Property Fields() As CLS_Template_Field_Collection
        Get
            Return _fields
        End Get
        Set(ByVal value As CLS_Template_Field_Collection)
            _fields = value
        End Set
    End Property

    Private _programMessageStaticBarItem As DevExpress.XtraBars.BarStaticItem
    ''' <summary>
    ''' Optional status target; while it is Nothing, every progress message is dropped without
    ''' error.
    ''' </summary>
    Public Property ProgramMessageStaticBarItem() As DevExpress.XtraBars.BarStaticItem
        Get
            Return _programMessageStaticBarItem
        End Get
        Set(ByVal value As DevExpress.XtraBars.BarStaticItem)
            _programMessageStaticBarItem = value
        End Set
    End Property

    Private _bookDataset As CLS_BookDataset
    ''' <summary>
    ''' Built in LoadBookTemplateFields only if not supplied. Row 0 of its HeaderTable is the record
    ''' that the field controls edit, that Save writes and that command-line placeholders read.
    ''' </summary>
    Public Property BookDataset() As CLS_BookDataset
        Get
            Return _bookDataset
        End Get
        Set(ByVal value As CLS_BookDataset)
            _bookDataset = value
        End Set
    End Property

    Private _predefinedFilter As String = String.Empty
    ''' <summary>
    ''' Reaches the dataset constructor only when this control builds BookDataset itself; it has no
    ''' effect on a dataset that was supplied.
    ''' </summary>
    Public Property PredefinedFilter() As String
        Get
            Return _predefinedFilter
        End Get
        Set(ByVal value As String)
            _predefinedFilter = value
        End Set
    End Property

    Private _objDocumentUI As CLS_Book_Document

    ''' <summary>
    ''' Replaced with a new document object on every CreateEbookFields call. EndEdit, CancelEdit,
    ''' CalculateFields and DataIsValid do nothing while it is Nothing.
    ''' </summary>
    Public Property objDocumentUI() As CLS_Book_Document
        Get
            Return _objDocumentUI
        End Get
        Set(ByVal value As CLS_Book_Document)
            _objDocumentUI = value
        End Set
    End Property

    Private _bookBindingSource As BindingSource
    ''' <summary>
    ''' When set, field controls bind to this source; otherwise they bind straight to
    ''' BookDataset.HeaderTable.
    ''' </summary>
    Public Property BookBindingSource() As BindingSource
        Get
            Return _bookBindingSource
        End Get
        Set(ByVal value As BindingSource)
            _bookBindingSource = value
        End Set
    End Property

    Private _frmNotes As xEBN180021
    ''' <summary>
    ''' Its note is saved after a successful save only if the form was closed with OK.
    ''' </summary>
    Public Property frmNotes() As xEBN180021
        Get
            Return _frmNotes
        End Get
        Set(ByVal value As xEBN180021)
            _frmNotes = value
        End Set
    End Property

#End Region

#End Region

#Region "Methods"
    ''' <summary>
    ''' Each step depends on state left by the one before: the book and template id, then the
    ''' dataset, then the tab control, then objDocumentUI, which the complementary grids need. Each
    ''' step catches its own errors, so one failure shows a message and the later steps still run on
    ''' whatever state exists; the catch below only gets errors that escape a step.
    ''' </summary>
    Public Sub LoadControls()
        Try
            LoadBookData()
            LoadBookTemplateFields()
            LoadTemplatePages()
            CreateEbookFields()
            CreateComplementaryControls()
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al cargar la forma: {0}", ex.Message))
        Finally
            ' Clears the status caption whatever the outcome.
            DisplayMessage(String.Empty)
        End Try
    End Sub
    ''' <summary>
    ''' With Book already set, neither BookId nor the external-data check is used. With no Book and
    ''' a BookId of zero or less, the thrown error is caught here, so TemplateId is not filled from
    ''' the book.
    ''' </summary>
    Private Sub LoadBookData()
        Try
            DisplayMessage("Cargando Datos de Cabezote ..")
            If Book Is Nothing Then
                If BookId > 0 Then
                    Dim objBook As New CLS_Book
                    Book = objBook.GetBook(BookId)
                    ' Receives the loaded Book and the control's connection string; its Boolean
                    ' result later chooses which connection loads the template fields.
                    isExternalLoad = objBook.CheckAndGetExternalBookData(Book, pConnectionString)
                Else
                    Throw New Exception("No hay un Libro seleccionado")
                End If
            End If
            ' A template id set by the caller wins; only zero or negative values are taken from
            ' the book, and a Nothing Book makes this line throw into the local catch.
            If TemplateId <= 0 Then TemplateId = Book.TemplateId
        Catch ex As Exception
            MessageBox.Show(String.Format("Errror al Cargar Los datos del Libro: [{0}]", ex.Message))
        End Try
    End Sub
    Private Sub LoadBookTemplateFields()
        Try
            DisplayMessage("Cargando Datos del TemplateId ..")
            If BookDataset Is Nothing Then
                ' Built only once; calling LoadControls again reuses the existing dataset.
                BookDataset = New CLS_BookDataset(pConnectionString, BookId, PredefinedFilter)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Errror al Cargar Los datos del Libro: [{0}]", ex.Message))
        End Try
    End Sub
    'Carga las paginas del template Header
    Private Sub LoadTemplatePages()
        Try
            DisplayMessage("Cargando datos del header del template  ..")
            ' Pages are looked up by TemplateId, so LoadBookData must already have resolved it.
            Dim lstHeaderPages As List(Of CLS_TemplateHeaderPageInfo) = CLS_Template_Header_Page.FindBy(New CLS_TemplateHeaderPageInfo With {.TemplateId = TemplateId})
            If Not lstHeaderPages Is Nothing Then
                ' Tabs are built only for two or more pages. With none or one, xTabSuperior stays
                ' Nothing and every control lands on the scrolling panel.
                If lstHeaderPages.Count > 0 AndAlso lstHeaderPages.Count > 1 Then
                    Dim tabPage As New DevExpress.XtraTab.XtraTabPage
                    tabPage.Text = "Datos Generales"
                    tabPage.AutoScroll = True
                    xTabSuperior = New DevExpress.XtraTab.XtraTabControl
                    xTabSuperior.Dock = Windows.Forms.DockStyle.Fill
                    xTabSuperior.TabStop = False
                    xTabSuperior.ShowToolTips = True
                    xTabSuperior.Font = New Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    xTabSuperior.TabPages.Add(tabPage)
                    ' The tab control fills the body panel, and the first tab exists before the
                    ' loop, so it always sits at index 0.
                    Me.scrollableControlBody.Controls.Add(xTabSuperior)
                    For Each objHeaderPage As CLS_TemplateHeaderPageInfo In lstHeaderPages
                        If Not objHeaderPage Is Nothing Then
                            ' The page with Order 0 only renames the first tab; every other page
                            ' adds a tab in list order, and that position is the PageIndex fields
                            ' use. With pages of Order 0, 1 and 2 the tabs are indexes 0, 1 and 2;
                            ' if no page has Order 0, the first tab keeps its default caption and
                            ' the others start at index 1. Only added tabs get the description
                            ' tooltip.
                            If objHeaderPage.Order = 0 Then
                                tabPage.Text = objHeaderPage.Name
                            Else
                                Dim tabPageNeighbour As New DevExpress.XtraTab.XtraTabPage
                                tabPageNeighbour.Text = objHeaderPage.Name
                                tabPageNeighbour.Tooltip = objHeaderPage.Description
                                tabPageNeighbour.AutoScroll = True
                                Me.xTabSuperior.TabPages.Add(tabPageNeighbour)
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al cargar Las páginas del encabezado de este Libro: [{0}]", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Must run after CreateEbookFields, because each grid receives the objDocumentUI created
    ''' there. The control list is fetched only when a book with the name given by
    ''' CLS_ComplementaryTemplateControls.BookName exists.
    ''' </summary>
    Protected Overridable Sub CreateComplementaryControls()
        Try
            DisplayMessage("Creando controles complementarios ..")

            If TemplateId > 0 Then
                Dim objConfiguration As New CLS_Book

                If objConfiguration.ChkifBookExists(New CLS_ComplementaryTemplateControls().BookName) Then
                    ' A list the caller supplied is kept and not reloaded.
                    If ComplementaryTemplateControls Is Nothing Then
                        Dim objInternalBookController As New CLS_ComplementaryTemplateControls
                        Me.ComplementaryTemplateControls = objInternalBookController.FindBy(New CLS_ComplementaryTemplateControlInfo With {.TemplateId = Me.TemplateId})
                    End If

                    If Not ComplementaryTemplateControls Is Nothing AndAlso ComplementaryTemplateControls.Count > 0 Then
                        For Each objControlComplementary As CLS_ComplementaryTemplateControlInfo In ComplementaryTemplateControls
                            If Not objControlComplementary Is Nothing Then
                                ' Only DataGrid and Label types produce a control; other types are
                                ' skipped silently.
                                Select Case objControlComplementary.ControlType
                                    Case CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.DataGrid
                                        Dim oGridDataComplementary As New CTRL_ComplementaryDataGridView(objControlComplementary)
                                        oGridDataComplementary.Dock = DockStyle.Fill
                                        ' Grids fill their container and share the same document
                                        ' object as the field controls.
                                        oGridDataComplementary.DocumentUI = objDocumentUI
                                        If xTabSuperior Is Nothing Then
                                            scrollableControlBody.Controls.Add(oGridDataComplementary)
                                        ElseIf objControlComplementary.PageIndex < xTabSuperior.TabPages.Count Then
                                            xTabSuperior.TabPages.Item(objControlComplementary.PageIndex).Controls.Add(oGridDataComplementary)
                                        End If
                                    Case CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.Label
                                        Dim objXtraUserControlSeparator As New CTRL_ComplementaryLabelXtraUserControl With {
                                            .ControlConfig = objControlComplementary,
                                            .Height = CType(objControlComplementary.Height, Integer),
                                            .Width = CInt(objControlComplementary.Width)
                                        }
                                        ' Labels, unlike grids, are sized and positioned from the
                                        ' stored Width, Height, CoordX and CoordY values.
                                        objXtraUserControlSeparator.Location = New Point(CType(objControlComplementary.CoordX, Integer), CType(objControlComplementary.CoordY, Integer))
                                        If xTabSuperior Is Nothing Then
                                            scrollableControlBody.Controls.Add(objXtraUserControlSeparator)
                                        ElseIf objControlComplementary.PageIndex < xTabSuperior.TabPages.Count Then
                                            xTabSuperior.TabPages.Item(objControlComplementary.PageIndex).Controls.Add(objXtraUserControlSeparator)
                                        End If
                                End Select
                            End If
                        Next
                    End If
                End If
            Else
                ' Caught just below and shown as a message, so LoadControls carries on.
                Throw New Exception("No hay Template definido para crear los controles complementarios")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al cargar la forma: [{0}]", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Creates one input control per header field and binds it to the header data. It needs
    ''' TemplateId, BookDataset and, when tabs exist, xTabSuperior from the earlier steps.
    ''' </summary>
    Private Sub CreateEbookFields()
        Try
            objDocumentUI = New CLS_Book_Document
            If xTabSuperior Is Nothing Then
                ' The document object is told which container holds the fields: the tab control
                ' when there are several pages, otherwise the scrolling panel.
                objDocumentUI.HeaderPanel = Me.scrollableControlBody
            Else
                objDocumentUI.HeaderPanel = xTabSuperior
            End If
            DisplayMessage("Creating eBOOK Fields ..")
            Dim MyMaskEditBAL As CLS_Template_Fields, MyFieldType As String
            If Me.Fields Is Nothing Then
                ' Uses the system connection only when the book was loaded externally and the
                ' control is in view mode; otherwise it uses pConnectionString.
                Me.Fields = CLS_Template_Field_Collection.getTemplateFields(Me.TemplateId, "H", IIf((isExternalLoad And isView), CONFIG.SystemConnectionString, pConnectionString))
            End If
            DisplayMessage("Ordenando los campos del libro ..")
            ' Sorting before creation makes controls join their containers in tab-index order.
            Me.Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(Me.Fields)
            DisplayMessage("Creando Nuevos Campos ..")
            If Not Me.Fields Is Nothing Then
                If Me.Fields.Count > 0 Then

                    For Each objTemplateField As CLS_Template_Fields In Me.Fields
                        If Not objTemplateField Is Nothing Then
                            MyMaskEditBAL = objTemplateField
                            ' Fields with no matching column in the header table get no control.
                            ' If BookDataset is Nothing this line throws, the catch below shows
                            ' the error, and the remaining fields are not created.
                            If Me.BookDataset.HeaderTable.Columns.Contains(MyMaskEditBAL.FieldName) Then
                                ' The type is trimmed and upper-cased before matching; a type that
                                ' matches no case gets no control.
                                MyFieldType = MyMaskEditBAL.FieldType.Trim.ToUpper
                                Select Case MyFieldType
                                    Case CONTROL_MEMO
                                        ' A memo-type field becomes a memo control only when
                                        ' MultiLine is set; otherwise it gets a single-line text
                                        ' control.
                                        If MyMaskEditBAL.MultiLine Then
                                            Dim objMemo = New CTRL_MEMO(MyMaskEditBAL, objDocumentUI)
                                            objMemo.Book = Me.Book
                                            If (Not xTabSuperior Is Nothing) Then
                                                ' A field whose PageIndex is not below the tab count
                                                ' is not placed on any page, but it is still bound
                                                ' and its messages are still wired below.
                                                If (MyMaskEditBAL.PageIndex < Me.xTabSuperior.TabPages.Count) Then
                                                    Me.xTabSuperior.TabPages.Item(0).Controls.Add(objMemo)
                                                    Me.xTabSuperior.TabPages.Item(0).Controls.Remove(objMemo)
                                                    Me.xTabSuperior.TabPages.Item(MyMaskEditBAL.PageIndex).Controls.Add(objMemo)
                                                    Application.DoEvents()
                                                End If
                                            Else
                                                Me.scrollableControlBody.Controls.Add(objMemo)
                                            End If

                                            ' This same choice between the external binding source
                                            ' and the raw header table is repeated for every field
                                            ' type below.
                                            If Not (Me.BookBindingSource Is Nothing) Then
                                                objMemo.BindTable(Me.BookBindingSource)
                                            Else
                                                objMemo.BindTable(BookDataset.HeaderTable)
                                            End If
                                            ' Messages raised by the field control reach the
                                            ' status bar through the event-handler overload of
                                            ' DisplayMessage.
                                            AddHandler objMemo.My_Message, AddressOf DisplayMessage
                                        Else
                                            Dim objTexto = New CTRL_TEXTO(MyMaskEditBAL, objDocumentUI)
                                            objTexto.Book = Me.Book
                                            If (Not xTabSuperior Is Nothing) Then
                                                If (MyMaskEditBAL.PageIndex < Me.xTabSuperior.TabPages.Count) Then
                                                    Me.xTabSuperior.TabPages.Item(0).Controls.Add(objTexto)
                                                    Me.xTabSuperior.TabPages.Item(0).Controls.Remove(objTexto)
                                                    Me.xTabSuperior.TabPages.Item(MyMaskEditBAL.PageIndex).Controls.Add(objTexto)
                                                    Application.DoEvents()
                                                End If
                                            Else
                                                Me.scrollableControlBody.Controls.Add(objTexto)
                                            End If

                                            If Not (Me.BookBindingSource Is Nothing) Then
                                                objTexto.BindTable(BookBindingSource)
                                            Else
                                                objTexto.BindTable(BookDataset.HeaderTable)
                                            End If
                                            AddHandler objTexto.My_Message, AddressOf DisplayMessage
                                        End If
                                    Case CONTROL_DATETIME
                                        Dim objFecha = New CTRL_FECHA(MyMaskEditBAL, objDocumentUI)
                                        objFecha.Book = Me.Book
                                        If (Not xTabSuperior Is Nothing) Then
                                            If (MyMaskEditBAL.PageIndex < Me.xTabSuperior.TabPages.Count) Then
                                                Me.xTabSuperior.TabPages.Item(0).Controls.Add(objFecha)
                                                Me.xTabSuperior.TabPages.Item(0).Controls.Remove(objFecha)
                                                Me.xTabSuperior.TabPages.Item(MyMaskEditBAL.PageIndex).Controls.Add(objFecha)
                                                Application.DoEvents()
                                            End If
                                        Else
                                            Me.scrollableControlBody.Controls.Add(objFecha)
                                        End If

                                        If Not (Me.BookBindingSource Is Nothing) Then
                                            objFecha.BindTable(BookBindingSource)
                                        Else
                                            objFecha.BindTable(BookDataset.HeaderTable)
                                        End If
                                        AddHandler objFecha.My_Message, AddressOf DisplayMessage
                                    Case CONTROL_CLAVE
                                        Dim objPassword = New CTRL_CLAVE(MyMaskEditBAL, objDocumentUI)
                                        objPassword.Book = Me.Book
                                        If (Not xTabSuperior Is Nothing) Then
                                            If (MyMaskEditBAL.PageIndex < Me.xTabSuperior.TabPages.Count) Then
                                                Me.xTabSuperior.TabPages.Item(0).Controls.Add(objPassword)
                                                Me.xTabSuperior.TabPages.Item(0).Controls.Remove(objPassword)
                                                Me.xTabSuperior.TabPages.Item(MyMaskEditBAL.PageIndex).Controls.Add(objPassword)
                                                Application.DoEvents()
                                            End If
                                        Else
                                            Me.scrollableControlBody.Controls.Add(objPassword)
                                        End If
                                        If Not (Me.BookBindingSource Is Nothing) Then
                                            objPassword.BindTable(BookBindingSource)
                                        Else
                                            objPassword.BindTable(BookDataset.HeaderTable)
                                        End If
                                        AddHandler objPassword.My_Message, AddressOf DisplayMessage
                                    Case CONTROL_NUMBER
                                        Dim objNumber = New CTRL_NUMERO(MyMaskEditBAL, objDocumentUI)
                                        objNumber.Book = Me.Book
                                        If (Not xTabSuperior Is Nothing) Then
                                            If (MyMaskEditBAL.PageIndex < Me.xTabSuperior.TabPages.Count) Then
                                                Me.xTabSuperior.TabPages.Item(0).Controls.Add(objNumber)
                                                Me.xTabSuperior.TabPages.Item(0).Controls.Remove(objNumber)
                                                Me.xTabSuperior.TabPages.Item(MyMaskEditBAL.PageIndex).Controls.Add(objNumber)
                                                Application.DoEvents()
                                            End If
                                        Else
                                            Me.scrollableControlBody.Controls.Add(objNumber)
                                        End If

                                        If Not (Me.BookBindingSource Is Nothing) Then
                                            objNumber.BindTable(BookBindingSource)
                                        Else
                                            objNumber.BindTable(BookDataset.HeaderTable)
                                        End If
                                        AddHandler objNumber.My_Message, AddressOf DisplayMessage
                                    Case CONTROL_FILE
                                        Dim objFile = New CTRL_FILE(MyMaskEditBAL, objDocumentUI)
                                        objFile.Book = Me.Book
                                        If (Not xTabSuperior Is Nothing) Then
                                            If (MyMaskEditBAL.PageIndex < Me.xTabSuperior.TabPages.Count) Then
                                                Me.xTabSuperior.TabPages.Item(0).Controls.Add(objFile)
                                                Me.xTabSuperior.TabPages.Item(0).Controls.Remove(objFile)
                                                Me.xTabSuperior.TabPages.Item(MyMaskEditBAL.PageIndex).Controls.Add(objFile)
                                                Application.DoEvents()
                                            End If
                                        Else
                                            Me.scrollableControlBody.Controls.Add(objFile)
                                        End If

                                        If Not (Me.BookBindingSource Is Nothing) Then
                                            objFile.BindTable(BookBindingSource)
                                        Else
                                            objFile.BindTable(BookDataset.HeaderTable)
                                        End If
                                        AddHandler objFile.My_Message, AddressOf DisplayMessage
                                    Case CONTROL_BOOLEAN
                                        Dim objCheck = New CTRL_CheckBox(MyMaskEditBAL, objDocumentUI)
                                        objCheck.Book = Me.Book
                                        If (Not xTabSuperior Is Nothing) Then
                                            If (MyMaskEditBAL.PageIndex < Me.xTabSuperior.TabPages.Count) Then
                                                Me.xTabSuperior.TabPages.Item(0).Controls.Add(objCheck)
                                                Me.xTabSuperior.TabPages.Item(0).Controls.Remove(objCheck)
                                                Me.xTabSuperior.TabPages.Item(MyMaskEditBAL.PageIndex).Controls.Add(objCheck)
                                                Application.DoEvents()
                                            End If
                                        Else
                                            Me.scrollableControlBody.Controls.Add(objCheck)
                                        End If

                                        If Not (Me.BookBindingSource Is Nothing) Then
                                            objCheck.BindTable(BookBindingSource)
                                        Else
                                            objCheck.BindTable(BookDataset.HeaderTable)
                                        End If
                                        AddHandler objCheck.My_Message, AddressOf DisplayMessage
                                End Select
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al cargar los campos del Libro: [{0}]", ex.Message))
        End Try

    End Sub
    ''' <summary>
    ''' Lets field controls raise My_Message events that update the same status caption.
    ''' </summary>
    Private Sub DisplayMessage(sender As Object, e As LORVAVEX.EVRERA.EventArguments.CLS_MessageEventArgs)
        DisplayMessage(e.Message)
    End Sub
    ''' <summary>
    ''' Does nothing when no status bar item was given.
    ''' </summary>
    Private Sub DisplayMessage(pMessage As String)
        Try
            If Not Me.ProgramMessageStaticBarItem Is Nothing Then
                Me.ProgramMessageStaticBarItem.Caption = pMessage
                ' Processes pending window messages so the new caption paints during long loading
                ' or saving steps on the UI thread.
                Application.DoEvents()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al mostrar mensaje de estado: [{0}]", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Passes Nothing to bindingHeader, whereas a save passes the first header row.
    ''' </summary>
    Public Sub EndEdit()
        Try
            If Not Me.objDocumentUI Is Nothing Then
                Me.objDocumentUI.bindingHeader(Nothing)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al terminar la edición del encabezado: [{0}]", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Hands cancellation to the document object; nothing here touches the dataset.
    ''' </summary>
    Public Sub CancelEdit()
        Try
            If Not Me.objDocumentUI Is Nothing Then
                Me.objDocumentUI.CancelHeaderEdition()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al cancelar la edición del encabezado: [{0}]", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' The same calculation that Save runs before validating, exposed for callers that need derived
    ''' values earlier.
    ''' </summary>
    Public Sub CalculateFields()
        Try
            If Not Me.objDocumentUI Is Nothing Then
                Me.objDocumentUI.CalculateFields()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al calcular campos derivados: [{0}]", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Returns False, the function's default, when there is no document object or when validation
    ''' throws.
    ''' </summary>
    Public Function DataIsValid() As Boolean
        Try
            If Not objDocumentUI Is Nothing Then
                Return objDocumentUI.DataIsValid()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al ejecutar Acción (DataIsValid)error: [ {0} ] ", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the saved header yields a document number above zero, and False in
    ''' every other case, including failed validation or no document object.
    ''' </summary>
    Public Function Save() As Boolean
        Try
            DisplayMessage("Guardando Datos del encabezado ...")
            If Not objDocumentUI Is Nothing Then
                ' Derived fields are calculated before validation, so checks see the computed
                ' values.
                objDocumentUI.CalculateFields()
            End If
            If Me.DataIsValid AndAlso Not objDocumentUI Is Nothing Then
                ' The Integer document number widens to Decimal here; any value of zero or less
                ' counts as failure.
                Dim dcNumDoc As Decimal = Me.SaveDatasetAfterEdition(True)
                If dcNumDoc > 0 Then
                    Return True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al guardar encabezado: [{0}]", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Order matters: linked values are saved, the controls' values are written into row 0, the
    ''' dataset is sent to the database, and only then is the document number read from that row to
    ''' save notes, files, the external program and the database procedure. The result is that
    ''' number, or 0 when saving stops early.
    ''' </summary>
    Private Function SaveDatasetAfterEdition(ByVal a_UpdateTable As Boolean) As Integer
        Dim intNumDoc As Integer = 0, OptionId As Integer = 0
        Try
            If a_UpdateTable Then DisplayMessage("Guardando Datos del encabezado: Cambiar Valores de Campos Enlazados ...")
            ' Links are saved first so that linked field values are in place before the controls
            ' are copied into the header row.
            objDocumentUI.SaveLinks()
            If a_UpdateTable Then DisplayMessage("Guardando Datos del encabezado: actualizar el Header con los datos del control ...")
            If Not BookDataset.HeaderTable Is Nothing AndAlso BookDataset.HeaderTable.Rows.Count > 0 Then
                ' Only the first header row is written; extra rows are never bound.
                objDocumentUI.bindingHeader(BookDataset.HeaderTable.Rows.Item(0))
                Application.DoEvents()
                If a_UpdateTable Then DisplayMessage("Guardando Datos del Libro->Encabezado: Actualizando valores en la Base de datos del Libro->Encabezado ...")
                Try
                    BookDataset.Update()
                Catch ex As Exception
                    MessageBox.Show(MSGERROR & ex.Message, "Guardando Datos del Libro->Encabezado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' A database update error stops the save here, and the function returns 0
                    ' because no result has been assigned yet.
                    Exit Function
                End Try
                ' DocNumCed is read back from the row after Update. A null leaves the number at 0,
                ' and the else branch below then reports an undefined document number.
                If Not IsDBNull(BookDataset.HeaderTable.Rows.Item(0)("DocNumCed")) Then
                    intNumDoc = CInt(BookDataset.HeaderTable.Rows.Item(0)("DocNumCed"))
                    OptionId = CInt(BookDataset.HeaderTable.Rows.Item(0)("OptionId"))
                    ' Because the result is assigned here, an exception in any later step still
                    ' returns this number, so Save reports success once the header row has been
                    ' written, even if notes, files or processes fail afterwards.
                    SaveDatasetAfterEdition = intNumDoc
                End If
                If intNumDoc > 0 Then

                    DisplayMessage("Guardando Notas" & vbCrLf)
                    ' The notes form receives the new document number before it saves, so the note
                    ' is tied to this record.
                    If Not Me.frmNotes Is Nothing AndAlso Me.frmNotes.DialogResult = DialogResult.OK Then
                        Me.frmNotes.Num_Doc = intNumDoc
                        Me.frmNotes.SaveNote()
                    End If
                    If a_UpdateTable Then DisplayMessage("Guardando Valores de Campos Complejos del Libro-> (Variables Complejas)")
                    objDocumentUI.SaveFieldNotes(intNumDoc)
                    If a_UpdateTable Then DisplayMessage("Guardando cambios en los campos de archivo ..")
                    ' File fields are attached using the book id and the OptionId read from the
                    ' saved row.
                    objDocumentUI.AttachFileFields(Book.Id, OptionId)
                    If a_UpdateTable Then DisplayMessage("Ejecutar Proceso vinculado al Libro ..")
                    If Not Book Is Nothing AndAlso Book.MandatoryProcess.Trim <> String.Empty Then
                        Dim processPath As String
                        ' A name containing a backslash is used as a path as it stands; a bare
                        ' name is looked for in the application's startup folder. For example,
                        ' "proc.exe" becomes StartupPath plus "\proc.exe".
                        If Book.MandatoryProcess.Trim.Contains("\"c) Then
                            processPath = Book.MandatoryProcess.Trim
                        Else
                            processPath = String.Format("{0}{1}{2}", Application.StartupPath, "\"c, Book.MandatoryProcess.Trim)
                        End If
                        If IO.File.Exists(processPath) Then
                            Using proceso = New Process
                            proceso.StartInfo = New ProcessStartInfo(processPath, CommandLineFromString(Book.MandatoryParameters.Trim, intNumDoc))
                            ' The program runs in the current process directory, which can differ
                            ' from the folder where the program file is.
                            proceso.StartInfo.WorkingDirectory = Environment.CurrentDirectory
                            proceso.Start()
                            ' Blocks the UI thread until the external program exits, so the save
                            ' does not finish before the program does.
                            proceso.WaitForExit()
                            End Using
                        Else
                            MessageBox.Show(String.Format("El programa referenciado no existe, favor revisar el proceso asociado a este tipo de documento. Programa: {0}", Book.MandatoryProcess.Trim))
                        End If
                    End If
                    If a_UpdateTable Then DisplayMessage("Disparando Acciones de Base de Datos del Libro ...")

                    ' The database procedure runs only for a positive IdObjetoObligatorio that
                    ' resolves to a procedure whose Id is positive.
                    If Not Book Is Nothing AndAlso Book.IdObjetoObligatorio > 0 Then
                        Dim objMandatoryDbProcedure As CLS_ProceduresDbInfo = New CLS_ProceduresDbBAL().GetEntityObjects(Book.IdObjetoObligatorio)
                        If Not objMandatoryDbProcedure Is Nothing AndAlso objMandatoryDbProcedure.Id > 0 Then
                            'execute database routine to Change data
                            Dim objMandatoryProcessOption As New CLS_ButtonInfo With {
                                .MinetraOptionType = CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.Procedimiento,
                                .Description = objMandatoryDbProcedure.Description,
                                .OptionTypeId = objMandatoryDbProcedure.Id,
                                .ProcessType = CLS_ButtonInfo.eType.StoredProcedure, .StoredProcedure = objMandatoryDbProcedure.StoredProcedure,
                                .ProgramName = CONFIG.DbProgramNameToChangeData,
                                .ProgramSectionName = CONFIG.DbSectionNameToChangeData,
                                .Prompt = CONFIG.DbProgramNameToChangeData
                            }

                            ' The new document number is handed to the procedure under the NRODOC
                            ' key.
                            Dim attachedObjects = New System.Collections.Hashtable
                            attachedObjects.Add(NRODOC, intNumDoc)

                            'execute action
                            Dim objProcess As New CLS_Process
                            objProcess.ExecuteProcess(objMandatoryProcessOption, attachedObjects)
                        End If
                    End If

                    ' The external program and the database procedure have both completed before
                    ' the number is returned.
                    Return intNumDoc
                Else
                    MessageBox.Show("Numero de documento indefinido..", "Deshabilitando Botones del libro", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Else
                ' Reached when the header table is Nothing or has no rows, so nothing was written;
                ' the result stays 0 and Save returns False.
                MessageBox.Show("Funciono correctamente, pero no tenia nada que grabar por que quedó vacio.")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al salvar la grabación ..." & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Devuelve una cadena de código formateada como una línea de comandos msdos
    ''' </summary>
    ''' <param name="CodeString">Código CH_LLAVE</param>
    Private Function CommandLineFromString(ByVal CodeString As String, ByVal pDocNum As Integer) As String
        ' The parameter string is split on single spaces, so a run of spaces produces empty words,
        ' which are skipped. Every emitted token is followed by one space, so the result ends with
        ' a trailing space, and any failure returns an empty string after showing a message.
        Try
            Dim words = CodeString.Split(" "c), output As String = String.Empty
            If words.Length > 0 Then
                For i = 0 To words.Length - 1
                    Dim keyword = words(i).Trim().ToUpper()
                    ' Each word is trimmed and upper-cased before it is compared with the keyword
                    ' constants; the user's login and password are quoted, while the book id and
                    ' document number are written unquoted.
                    Select Case keyword
                        Case KEY_FRASE_USUARIO
                            output = output & QuoteArgument(gUsuario.Login) & " "c
                        Case KEY_FRASE_PASSWORD
                            output = output & QuoteArgument(gUsuario.Password) & " "c
                        Case KEY_FRASE_BOOK_ID, KEY_COMMANDLINE_BOOK_ID
                            output = output & Book.Id & " "c
                        Case KEY_FRASE_NRODOC
                            output = output & pDocNum & " "c
                        Case Else
                            Dim fieldName As String = words(i).Trim
                            If Not String.IsNullOrEmpty(fieldName) Then
                                fieldName = fieldName.Replace("@", String.Empty)
                                ' Other words are read as header column names after removing every
                                ' "@". A matching column is replaced by its row-0 value, trimmed
                                ' and quoted; for example "@Total" with a Total value of "1 200"
                                ' gives "1 200" in quotes, and a trailing space.
                                If Not String.IsNullOrEmpty(fieldName) AndAlso BookDataset.HeaderTable.Columns.Contains(fieldName) Then

                                    output = output & QuoteArgument(BookDataset.HeaderTable.Rows(0)(fieldName).ToString.Trim) & " "c
                                Else
                                    ' A word that names no column is passed on without its "@"
                                    ' characters and without quoting, so "@Other" becomes Other.
                                    output = output & fieldName & " "c
                                End If
                            End If
                    End Select
                Next
                Return output
            Else
                Return String.Empty
            End If
        Catch ex As Exception
            MessageBox.Show("Error al Generar linea de comandos para program obligatorio del libro:" & ex.Message)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Quotes one argument for the standard Windows command-line parsing, where backslashes are
    ''' literal unless they come before a double quote.
    ''' </summary>
    Private Function QuoteArgument(ByVal value As String) As String
        ' Values with no whitespace and no double quote are returned as they are. An empty or
        ' Nothing value becomes an empty quoted argument, so the called program still receives it.
        If String.IsNullOrEmpty(value) Then Return """"""
        If value.IndexOfAny(New Char() {" "c, ControlChars.Tab, ControlChars.Lf, ControlChars.Cr, """"c}) < 0 Then
            Return value
        End If
        ' For a value that needs quoting, the whole result is wrapped in double quotes, and
        ' backslashes are counted rather than written at once, so the character that follows
        ' decides how many to emit.
        Dim sb As New System.Text.StringBuilder()
        sb.Append(""""c)
        Dim backslashes As Integer = 0
        For Each c As Char In value
            If c = "\"c Then
                backslashes += 1
            ElseIf c = """"c Then
                ' Backslashes before an embedded quote are doubled and one more escapes the quote;
                ' for example, a " b becomes "a \" b" in quotes, and a backslash before a quote
                ' turns into three.
                sb.Append("\"c, backslashes * 2 + 1)
                sb.Append(""""c)
                backslashes = 0
            Else
                ' Backslashes before any other character are written unchanged, so a path such as
                ' C:\dir x keeps its single backslash.
                sb.Append("\"c, backslashes)
                sb.Append(c)
                backslashes = 0
            End If
        Next
        ' Trailing backslashes are doubled so they cannot escape the closing quote. For example,
        ' C:\dir x\ ends with two backslashes before the closing quote and still parses back to
        ' the original value.
        sb.Append("\"c, backslashes * 2)
        sb.Append(""""c)
        Return sb.ToString()
    End Function

#End Region

End Class
End Namespace
