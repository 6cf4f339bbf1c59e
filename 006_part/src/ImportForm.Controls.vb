''' <summary>
''' The form's controls as its code reads them (GetX returns the control X that InitializeComponent
''' creates in ImportForm.FormLayout.Designer.vb).
''' </summary>
Partial Public NotInheritable Class ImportForm

    Private Function GetCheckBoxSlot14() As CheckBox
        Return CheckBoxSlot14
    End Function

    Private Function GetContextMenuSlot10() As ContextMenu
        Return ContextMenuSlot10
    End Function

    Private Function GetContextMenuSlot5() As ContextMenu
        Return ContextMenuSlot5
    End Function

    Private Function GetDataGridSlot3() As DataGrid
        Return DataGridSlot3
    End Function

    Private Function GetDataGridSlot4() As DataGrid
        Return DataGridSlot4
    End Function

    Private Function GetFilterPanel() As Panel
        Return FilterPanel
    End Function

    Private Function GetHeaderPanel() As Panel
        Return HeaderPanel
    End Function

    Private Function GetHintLabel() As Label
        Return HintLabel
    End Function

    Private Function GetInputGroup() As GroupBox
        Return InputGroup
    End Function

    Private Function GetLabelSlot15() As Label
        Return LabelSlot15
    End Function

    Private Function GetLabelSlot16() As Label
        Return LabelSlot16
    End Function

    Private Function GetLabelSlot33() As Label
        Return LabelSlot33
    End Function

    Private Function GetLabelSlot40() As Label
        Return LabelSlot40
    End Function

    Private Function GetLabelSlot41() As Label
        Return LabelSlot41
    End Function

    Private Function GetLabelSlot42() As Label
        Return LabelSlot42
    End Function

    Private Function GetLabelSlot43() As Label
        Return LabelSlot43
    End Function

    Private Function GetListPanel() As Panel
        Return ListPanel
    End Function

    Private Function GetMappingGroup() As GroupBox
        Return MappingGroup
    End Function

    Private Function GetNameBox() As TextBox
        Return NameBox
    End Function

    Private Function GetNameLabel() As Label
        Return NameLabel
    End Function

    Private Function GetOkButton() As Button
        Return OkButton
    End Function

    Private Function GetOptionGroup() As GroupBox
        Return OptionGroup
    End Function

    Private Function GetOptionsListBox() As ListBox
        Return OptionsListBox
    End Function

    Private Function GetPanelSlot17() As Panel
        Return PanelSlot17
    End Function

    Private Function GetPreviewPanel() As Panel
        Return PreviewPanel
    End Function

    Private Function GetPrimaryRadio() As RadioButton
        Return PrimaryRadio
    End Function

    Private Function GetRememberCheck() As CheckBox
        Return RememberCheck
    End Function

    Private Function GetTextBoxSlot13() As TextBox
        Return TextBoxSlot13
    End Function

    Private Function GetTextBoxSlot30() As TextBox
        Return TextBoxSlot30
    End Function

    Private Function GetTextBoxSlot35() As TextBox
        Return TextBoxSlot35
    End Function

    Private Function GetTextBoxSlot36() As TextBox
        Return TextBoxSlot36
    End Function

    Private Function GetTextBoxSlot37() As TextBox
        Return TextBoxSlot37
    End Function

    Private Function GetTextBoxSlot38() As TextBox
        Return TextBoxSlot38
    End Function

    Private Function GetTextBoxSlot39() As TextBox
        Return TextBoxSlot39
    End Function

    Private Function GetTitleLabel() As Label
        Return TitleLabel
    End Function

    Private Function GetValueBox() As TextBox
        Return ValueBox
    End Function

    Private Function GetValueLabel() As Label
        Return ValueLabel
    End Function

End Class
