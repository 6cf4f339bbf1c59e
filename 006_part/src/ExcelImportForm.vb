Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Partial Public NotInheritable Class ExcelImportForm
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each of these fields is declared WithEvents. Assigning a new control to one detaches the
    ''' Handles handlers from the old control and attaches them to the new one, so replacing a
    ''' control at run time keeps its event wiring.
    ''' </summary>
    Friend WithEvents _headerLabel As System.Windows.Forms.Label
    Friend WithEvents _headerPanel As System.Windows.Forms.Panel
    Friend WithEvents _footerPanel As System.Windows.Forms.Panel
    Friend WithEvents _sourceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _sourceList As System.Windows.Forms.ListBox
    Friend WithEvents _detailGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _detailPanel As System.Windows.Forms.Panel
    Friend WithEvents _detailNameLabel As System.Windows.Forms.Label
    Friend WithEvents _detailValueLabel As System.Windows.Forms.Label
    Friend WithEvents _targetGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _targetList As System.Windows.Forms.ListBox
    Friend WithEvents _importButton As System.Windows.Forms.Button
    Friend WithEvents _clearButton As System.Windows.Forms.Button
    Friend WithEvents _closeButton As System.Windows.Forms.Button
    Friend WithEvents _actionPanel As System.Windows.Forms.Panel
    Friend WithEvents _actionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _optionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _optionsPanel As System.Windows.Forms.Panel
    Friend WithEvents _optionsLabelOne As System.Windows.Forms.Label
    Friend WithEvents _optionsLabelTwo As System.Windows.Forms.Label
    Friend WithEvents _previewGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _logGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _pickFileButton As System.Windows.Forms.Button
    Friend WithEvents _validateButton As System.Windows.Forms.Button
    Friend WithEvents _saveButton As System.Windows.Forms.Button
    Friend WithEvents _sourceGrid As System.Windows.Forms.DataGrid
    Friend WithEvents _resultGrid As System.Windows.Forms.DataGrid
    Friend WithEvents _gridContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents _gridCopyItem As System.Windows.Forms.MenuItem
    Friend WithEvents _gridPasteItem As System.Windows.Forms.MenuItem
    Friend WithEvents _gridClearItem As System.Windows.Forms.MenuItem
    Friend WithEvents _gridSelectAllItem As System.Windows.Forms.MenuItem
    Friend WithEvents _listContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents _listRemoveItem As System.Windows.Forms.MenuItem
    Friend WithEvents _listRenameItem As System.Windows.Forms.MenuItem
    Friend WithEvents _statusLabel2 As System.Windows.Forms.Label
    Friend WithEvents _statusPanel As System.Windows.Forms.Panel
    Friend WithEvents _statusGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _runButton As System.Windows.Forms.Button
    Friend WithEvents _resetButton As System.Windows.Forms.Button
    Friend WithEvents _helpButton As System.Windows.Forms.Button
    ''' <summary>
    ''' _dataSet has no initializer and stays Nothing until it is assigned.
    ''' </summary>
    Private _dataSet As System.Data.DataSet
    ''' <summary>
    ''' This array and the two below it have no initializer, so they are Nothing, not empty. Check
    ''' for Nothing before reading Length or indexing.
    ''' </summary>
    Private _columnIndexes() As Integer
    Private _gridColumns() As System.Windows.Forms.DataGridTextBoxColumn
    Private _showPreview As Boolean = True
    ''' <summary>
    ''' _importConfig is created with the form and never starts as Nothing. _importList has no
    ''' initializer and stays Nothing until it is assigned.
    ''' </summary>
    Private _importConfig As CLS_EXCEL_IMPORT_CNF = New CLS_EXCEL_IMPORT_CNF
    Private _importList As CLS_EXCEL_IMPORT_LIST
    ''' <summary>
    ''' This starts True, so a newly opened form already counts as changed before the user edits
    ''' anything.
    ''' </summary>
    Private _hasChanges As Boolean = True
    Private _columnNames() As String
    ''' <summary>
    ''' The table starts with zero columns and zero rows, so code reading it before columns are
    ''' added finds nothing to iterate.
    ''' </summary>
    Private _resultTable As System.Data.DataTable = New System.Data.DataTable
    Private _autoSelectAll As Integer = 0

    Sub New()
        ' Visual Basic runs the field initializers right after MyBase.New and before the rest of
        ' this constructor. So _importConfig and _resultTable already exist when
        ' InitializeComponent runs, and no code may touch the WithEvents controls before that
        ' call.
        MyBase.New()

        'Il metodo InitializeComponent() è richiesto per la Progettazione Windows Form.
        InitializeComponent()

    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed members are released only when disposing is True. On the finalizer path, when it
        ' is False, they may already have been finalized and must not be touched.
        If disposing Then
            ' _components stays Nothing when nothing was ever put in the container. This check
            ' prevents a NullReferenceException in that case.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' The base call runs on both paths and comes last, so the form's window handle and child
        ' controls are released after the component container.
        MyBase.Dispose(disposing)
    End Sub

End Class
