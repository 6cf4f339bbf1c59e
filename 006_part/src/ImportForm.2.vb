Partial Public NotInheritable Class ImportForm
    Inherits Form

    ''' <summary>
    ''' WithEvents lets methods bind to these fields with Handles clauses, so renaming a field
    ''' breaks every handler that names it. Assigning a new control moves those handlers to it, and
    ''' assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents _sheetGroup As GroupBox
    Friend WithEvents _browseButton As Button

    ''' <summary>
    ''' These are the older DataGrid control, so DataGridView members and events do not apply to
    ''' them.
    ''' </summary>
    Friend WithEvents _sourceGrid As DataGrid
    Friend WithEvents _targetGrid As DataGrid

    ''' <summary>
    ''' ContextMenu and MenuItem attach only through a control's ContextMenu property, not
    ''' ContextMenuStrip.
    ''' </summary>
    Friend WithEvents _sourceContextMenu As ContextMenu
    Friend WithEvents _sourceCopyItem As MenuItem
    Friend WithEvents _sourcePasteItem As MenuItem
    Friend WithEvents _sourceClearItem As MenuItem
    Friend WithEvents _sourceSelectItem As MenuItem
    Friend WithEvents _targetContextMenu As ContextMenu
    Friend WithEvents _targetCopyItem As MenuItem
    Friend WithEvents _targetPasteItem As MenuItem
    Friend WithEvents _sheetNameTextBox As TextBox
    Friend WithEvents _hasHeaderCheckBox As CheckBox
    Friend WithEvents _sheetNameLabel As Label
    Friend WithEvents _rowCountLabel As Label
    Friend WithEvents _sheetPanel As Panel
    Friend WithEvents _rangeGroup As GroupBox
    Friend WithEvents _rangeAddButton As Button
    Friend WithEvents _rangeRemoveButton As Button
    Friend WithEvents _rangeClearButton As Button
    Friend WithEvents _validationGroup As GroupBox
    Friend WithEvents _validationPanel As Panel
    Friend WithEvents _validationLabel As Label
    Friend WithEvents _validationValueLabel As Label
    Friend WithEvents _settingsGroup As GroupBox
    Friend WithEvents _connectionGroup As GroupBox
    Friend WithEvents _serverLabel As Label
    Friend WithEvents _serverTextBox As TextBox
    Friend WithEvents _databaseTextBox As TextBox
    Friend WithEvents _databaseLabel As Label
    Friend WithEvents _testConnectionButton As Button
    Friend WithEvents _userLabel As Label
    Friend WithEvents _helpButton As Button
    Friend WithEvents _userTextBox As TextBox
    Friend WithEvents _passwordTextBox As TextBox
    Friend WithEvents _portTextBox As TextBox
    Friend WithEvents _timeoutTextBox As TextBox
    Friend WithEvents _charsetTextBox As TextBox
    Friend WithEvents _portLabel As Label
    Friend WithEvents _timeoutLabel As Label
    Friend WithEvents _charsetLabel As Label
    Friend WithEvents _encodingLabel As Label

End Class
