' Declares a Windows Forms dialog that holds two data grids, several list boxes, buttons and
' context menus, along with the private data state that those controls share. The state consists
' of a DataSet, column-index, grid-column and column-name arrays, a result DataTable, a
' CLS_EXCEL_IMPORT_CNF object, a CLS_EXCEL_IMPORT_LIST reference and a few flags. The constructor
' runs the field initializers and then calls InitializeComponent. Dispose releases the component
' container before handing off to the base form.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Partial Public NotInheritable Class ExcelImportForm
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets procedures in this class attach to these controls' events through Handles
    ''' clauses, and it rebinds those handlers whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents SourceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SourceList As System.Windows.Forms.ListBox
    Friend WithEvents DetailGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DetailPanel As System.Windows.Forms.Panel
    Friend WithEvents DetailNameLabel As System.Windows.Forms.Label
    Friend WithEvents DetailValueLabel As System.Windows.Forms.Label
    Friend WithEvents TargetGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TargetList As System.Windows.Forms.ListBox
    Friend WithEvents ImportButton As System.Windows.Forms.Button
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents ActionPanel As System.Windows.Forms.Panel
    Friend WithEvents ActionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents OptionsLabelOne As System.Windows.Forms.Label
    Friend WithEvents OptionsLabelTwo As System.Windows.Forms.Label
    Friend WithEvents PreviewGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LogGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PickFileButton As System.Windows.Forms.Button
    Friend WithEvents ValidateButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SourceGrid As System.Windows.Forms.DataGrid
    Friend WithEvents ResultGrid As System.Windows.Forms.DataGrid
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents GridCopyItem As System.Windows.Forms.MenuItem
    Friend WithEvents GridPasteItem As System.Windows.Forms.MenuItem
    Friend WithEvents GridClearItem As System.Windows.Forms.MenuItem
    Friend WithEvents GridSelectAllItem As System.Windows.Forms.MenuItem
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents ListRemoveItem As System.Windows.Forms.MenuItem
    Friend WithEvents ListRenameItem As System.Windows.Forms.MenuItem
    Friend WithEvents StatusLabel2 As System.Windows.Forms.Label
    Friend WithEvents StatusPanel As System.Windows.Forms.Panel
    Friend WithEvents StatusGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Private _dataSet As System.Data.DataSet
    ''' <summary>
    ''' These three arrays are declared without a size, so each one stays Nothing until it is
    ''' assigned, and any code that indexes them first has to check for Nothing.
    ''' </summary>
    Private _columnIndexes() As Integer
    Private _gridColumns() As System.Windows.Forms.DataGridTextBoxColumn
    ''' <summary>
    ''' Both flags start as True, so preview and the pending-changes state are on before any user
    ''' action.
    ''' </summary>
    Private _showPreview As Boolean = True
    ''' <summary>
    ''' The config object is created at field initialization, whereas _importList stays Nothing
    ''' until it is assigned.
    ''' </summary>
    Private _importConfig As CLS_EXCEL_IMPORT_CNF = New CLS_EXCEL_IMPORT_CNF
    Private _importList As CLS_EXCEL_IMPORT_LIST
    Private _hasChanges As Boolean = True
    Private _columnNames() As String
    ''' <summary>
    ''' The result table starts out empty, with no columns or rows.
    ''' </summary>
    Private _resultTable As System.Data.DataTable = New System.Data.DataTable
    Private _autoSelectAll As Integer = 0

    ''' <summary>
    ''' VB runs the field initializers right after MyBase.New, so _importConfig and _resultTable
    ''' already exist when InitializeComponent executes.
    ''' </summary>
    Sub New()
        MyBase.New()

        'Il metodo InitializeComponent() è richiesto per la Progettazione Windows Form.
        InitializeComponent()

    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False on the finalizer path, where other managed objects must not be
        ' touched, so only the base call runs in that case.
        If disposing Then
            ' The container can be Nothing if it was never created, and this check keeps Dispose
            ' from failing in that case.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' The base call runs on both paths so the form itself is always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
