Partial Public NotInheritable Class ImportForm
    Inherits Form

    ''' <summary>
    ''' WithEvents lets methods bind to these fields with Handles clauses, so renaming a field
    ''' breaks every handler that names it. Assigning a new control moves those handlers to it, and
    ''' assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents GroupBoxSlot1 As GroupBox
    Friend WithEvents ButtonSlot32 As Button

    ''' <summary>
    ''' These are the older DataGrid control, so DataGridView members and events do not apply to
    ''' them.
    ''' </summary>
    Friend WithEvents DataGridSlot3 As DataGrid
    Friend WithEvents DataGridSlot4 As DataGrid

    ''' <summary>
    ''' ContextMenu and MenuItem attach only through a control's ContextMenu property, not
    ''' ContextMenuStrip.
    ''' </summary>
    Friend WithEvents ContextMenuSlot5 As ContextMenu
    Friend WithEvents MenuItemSlot6 As MenuItem
    Friend WithEvents MenuItemSlot7 As MenuItem
    Friend WithEvents MenuItemSlot8 As MenuItem
    Friend WithEvents MenuItemSlot9 As MenuItem
    Friend WithEvents ContextMenuSlot10 As ContextMenu
    Friend WithEvents MenuItemSlot11 As MenuItem
    Friend WithEvents MenuItemSlot12 As MenuItem
    Friend WithEvents TextBoxSlot29 As TextBox
    Friend WithEvents CheckBoxSlot14 As CheckBox
    Friend WithEvents LabelSlot31 As Label
    Friend WithEvents LabelSlot15 As Label
    Friend WithEvents PanelSlot17 As Panel
    Friend WithEvents InputGroup As GroupBox
    Friend WithEvents ButtonSlot2 As Button
    Friend WithEvents ButtonSlot19 As Button
    Friend WithEvents ButtonSlot20 As Button
    Friend WithEvents GroupBoxSlot18 As GroupBox
    Friend WithEvents PanelSlot23 As Panel
    Friend WithEvents LabelSlot16 As Label
    Friend WithEvents LabelSlot40 As Label
    Friend WithEvents GroupBoxSlot22 As GroupBox
    Friend WithEvents GroupBoxSlot26 As GroupBox
    Friend WithEvents LabelSlot41 As Label
    Friend WithEvents TextBoxSlot35 As TextBox
    Friend WithEvents TextBoxSlot36 As TextBox
    Friend WithEvents LabelSlot42 As Label
    Friend WithEvents ButtonSlot21 As Button
    Friend WithEvents LabelSlot43 As Label
    Friend WithEvents HelpButton As Button
    Friend WithEvents TextBoxSlot37 As TextBox
    Friend WithEvents TextBoxSlot38 As TextBox
    Friend WithEvents TextBoxSlot39 As TextBox
    Friend WithEvents TextBoxSlot13 As TextBox
    Friend WithEvents NameBox As TextBox
    Friend WithEvents TitleLabel2 As Label
    Friend WithEvents NameLabel As Label
    Friend WithEvents LabelSlot33 As Label
    Friend WithEvents ValueLabel As Label

End Class
