Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Partial Public NotInheritable Class ImportForm
    Inherits System.Windows.Forms.Form

#Region  " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Handles clauses attach when each WithEvents field is assigned. Assigning a new control to
    ''' the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents _titleLabel As System.Windows.Forms.Label
    Friend WithEvents _headerPanel As System.Windows.Forms.Panel
    Friend WithEvents _headerGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _firstButton As System.Windows.Forms.Button
    Friend WithEvents _secondButton As System.Windows.Forms.Button
    Friend WithEvents _thirdButton As System.Windows.Forms.Button
    Friend WithEvents _detailGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _summaryGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _summaryLabel As System.Windows.Forms.Label
    Friend WithEvents _summaryPanel As System.Windows.Forms.Panel
    Friend WithEvents _contentPanel As System.Windows.Forms.Panel
    Friend WithEvents _statusLabel As System.Windows.Forms.Label
    Friend WithEvents _footerLabel As System.Windows.Forms.Label
    Friend WithEvents _listPanel As System.Windows.Forms.Panel
    Friend WithEvents _listGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _itemListBox As System.Windows.Forms.ListBox
    Friend WithEvents _selectionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _selectionPanel As System.Windows.Forms.Panel
    Friend WithEvents _selectionLabel As System.Windows.Forms.Label
    Friend WithEvents _selectionValueLabel As System.Windows.Forms.Label
    Friend WithEvents _optionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _optionsListBox As System.Windows.Forms.ListBox
    Friend WithEvents _addButton As System.Windows.Forms.Button
    Friend WithEvents _removeButton As System.Windows.Forms.Button
    Friend WithEvents _clearButton As System.Windows.Forms.Button
    Friend WithEvents _filterPanel As System.Windows.Forms.Panel
    Friend WithEvents _filterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _columnGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _columnPanel As System.Windows.Forms.Panel
    Friend WithEvents _columnLabel As System.Windows.Forms.Label
    Friend WithEvents _columnValueLabel As System.Windows.Forms.Label
    Friend WithEvents _mappingGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _previewGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _previewButton As System.Windows.Forms.Button
    Friend WithEvents _refreshButton As System.Windows.Forms.Button
    Friend WithEvents _exportButton As System.Windows.Forms.Button
    Friend WithEvents _previewPanel As System.Windows.Forms.Panel
    Friend WithEvents _gridGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _importButton As System.Windows.Forms.Button
    Friend WithEvents _cancelButton2 As System.Windows.Forms.Button
    Friend WithEvents _logGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _logPanel As System.Windows.Forms.Panel
    Friend WithEvents _logLabel As System.Windows.Forms.Label
    Friend WithEvents _logValueLabel As System.Windows.Forms.Label

    ''' <summary>
    ''' InitializeComponent must run before any control field is read. Until then every control
    ''' field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, and managed objects must not
        ' be touched. _components is Nothing when the designer created no components, hence the
        ' check.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' Runs on both paths so the base form still releases its handle.
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Private _dataSet As DataSet

    ''' <summary>
    ''' These arrays stay Nothing until filled, so callers must check before indexing or reading
    ''' Length.
    ''' </summary>
    Private _columnIndexes() As Integer
    Private _gridColumns() As DataGridTextBoxColumn
    ''' <summary>
    ''' Field initializers run before the constructor body calls InitializeComponent, so this flag
    ''' is already True while the designer code sets properties. Any handler raised during that
    ''' setup sees True.
    ''' </summary>
    Private _isLoaded As Boolean = True
    ''' <summary>
    ''' Created with the form, so it is never Nothing. _importList below has no initializer and
    ''' stays Nothing until it is assigned.
    ''' </summary>
    Private _importConfig As CLS_EXCEL_IMPORT_CNF = New CLS_EXCEL_IMPORT_CNF
    Private _importList As CLS_EXCEL_IMPORT_LIST
    Private _isConfigLoaded As Boolean = True
    Private _sheetNames() As String
    ''' <summary>
    ''' Starts as an empty table rather than Nothing, so binding or clearing it before any data
    ''' loads does not throw.
    ''' </summary>
    Private _previewTable As DataTable = New DataTable
    ''' <summary>
    ''' String.Empty rather than Nothing, so Length and comparisons work before a value is stored.
    ''' </summary>
    Private _firstPartialName As String = String.Empty

    Private _savedValue2 As String = String.Empty
    Private _savedValue3 As String = String.Empty

    Private _connectionString As String = String.Empty
    Private _delimiter As String = String.Empty

    Private _currentMode As Integer = 0
    ''' <summary>
    ''' Defaults to 0 until set. _formattedTemplateCode, unlike the strings above, starts as
    ''' Nothing.
    ''' </summary>
    Private _bookId As Integer
    Private _formattedTemplateCode As String
End Class
