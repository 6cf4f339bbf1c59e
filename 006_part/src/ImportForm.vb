' Declares a Windows Forms form's child controls, creates them in the constructor through
' InitializeComponent, and releases the components container when the form is disposed. Below the
' designer region it keeps per-instance state: a DataSet, a preview DataTable, column index and
' grid column arrays, two flags that start True, and several strings that mostly start empty.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Partial Public NotInheritable Class ImportForm
    Inherits System.Windows.Forms.Form

#Region  " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents so Handles clauses can bind to its events, and every
    ''' field stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents HeaderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FirstButton As System.Windows.Forms.Button
    Friend WithEvents SecondButton As System.Windows.Forms.Button
    Friend WithEvents ThirdButton As System.Windows.Forms.Button
    Friend WithEvents DetailGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SummaryGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SummaryLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryPanel As System.Windows.Forms.Panel
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents ListPanel As System.Windows.Forms.Panel
    Friend WithEvents ListGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ItemListBox As System.Windows.Forms.ListBox
    Friend WithEvents SelectionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SelectionPanel As System.Windows.Forms.Panel
    Friend WithEvents SelectionLabel As System.Windows.Forms.Label
    Friend WithEvents SelectionValueLabel As System.Windows.Forms.Label
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OptionsListBox As System.Windows.Forms.ListBox
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents RemoveButton As System.Windows.Forms.Button
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents FilterPanel As System.Windows.Forms.Panel
    Friend WithEvents FilterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnPanel As System.Windows.Forms.Panel
    Friend WithEvents ColumnLabel As System.Windows.Forms.Label
    Friend WithEvents ColumnValueLabel As System.Windows.Forms.Label
    Friend WithEvents MappingGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PreviewGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PreviewButton As System.Windows.Forms.Button
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Friend WithEvents PreviewPanel As System.Windows.Forms.Panel
    Friend WithEvents GridGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ImportButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Form already has an inherited CancelButton property, so this field's distinct name keeps it
    ''' from shadowing that member.
    ''' </summary>
    Friend WithEvents CancelButton2 As System.Windows.Forms.Button
    Friend WithEvents LogGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LogPanel As System.Windows.Forms.Panel
    Friend WithEvents LogLabel As System.Windows.Forms.Label
    Friend WithEvents LogValueLabel As System.Windows.Forms.Label

    ''' <summary>
    ''' InitializeComponent must run first, because any use of a control field before it would hit
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' When disposing is True, the call came from Dispose(), so the components container is
    ''' released; when it is False, only base cleanup runs, and the Nothing check covers a form
    ''' without a container.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Private _dataSet As DataSet

    ''' <summary>
    ''' Both arrays are Nothing until sized, so indexing or taking a Length before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private _columnIndexes() As Integer
    Private _gridColumns() As DataGridTextBoxColumn
    ''' <summary>
    ''' This flag and _isConfigLoaded begin True rather than the Boolean default of False.
    ''' </summary>
    Private _isLoaded As Boolean = True
    ''' <summary>
    ''' This object is created together with the form, while _importList stays Nothing until
    ''' assigned.
    ''' </summary>
    Private _importConfig As CLS_EXCEL_IMPORT_CNF = New CLS_EXCEL_IMPORT_CNF
    Private _importList As CLS_EXCEL_IMPORT_LIST
    Private _isConfigLoaded As Boolean = True
    Private _sheetNames() As String
    ''' <summary>
    ''' This table starts with no columns and no rows.
    ''' </summary>
    Private _previewTable As DataTable = New DataTable
    Private _firstPartialName As String = String.Empty

    Private _savedValue2 As String = String.Empty
    Private _savedValue3 As String = String.Empty

    Private _connectionString As String = String.Empty
    Private _delimiter As String = String.Empty

    Private _currentMode As Integer = 0
    Private _bookId As Integer
    ''' <summary>
    ''' Unlike the other strings, this one starts as Nothing, not String.Empty, so string methods on
    ''' it need a Nothing check first.
    ''' </summary>
    Private _formattedTemplateCode As String
End Class
