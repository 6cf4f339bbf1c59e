''' <summary>
''' The form's controls as its code reads them (GetX returns the control X that InitializeComponent
''' creates in ExcelImportForm.FormLayout.Designer.vb).
''' </summary>
Partial Public NotInheritable Class ExcelImportForm

    Private Function GetActionPanel() As Panel
        Return ActionPanel
    End Function

    Private Function GetButton13() As Button
        Return Button13
    End Function

    Private Function GetFooterPanel() As Panel
        Return FooterPanel
    End Function

    Private Function GetGridContextMenu() As ContextMenu
        Return GridContextMenu
    End Function

    Private Function GetInputTextBox() As TextBox
        Return InputTextBox
    End Function

    Private Function GetLabel46() As Label
        Return Label46
    End Function

    Private Function GetLabel9() As Label
        Return Label9
    End Function

    Private Function GetListContextMenu() As ContextMenu
        Return ListContextMenu
    End Function

    Private Function GetPanel14() As Panel
        Return Panel14
    End Function

    Private Function GetPreviewGroup() As GroupBox
        Return PreviewGroup
    End Function

    Private Function GetResultGrid() As DataGrid
        Return ResultGrid
    End Function

    Private Function GetSourceGrid() As DataGrid
        Return SourceGrid
    End Function

    Private Function GetStatusLabel2() As Label
        Return StatusLabel2
    End Function

    Private Function GetStatusPanel() As Panel
        Return StatusPanel
    End Function

    Private Function GetTargetList() As ListBox
        Return TargetList
    End Function

    Private Function GetTextBox12() As TextBox
        Return TextBox12
    End Function

    Private Function GetTextBox23() As TextBox
        Return TextBox23
    End Function

    Private Function GetTextBox25() As TextBox
        Return TextBox25
    End Function

    Private Function GetTextBox27() As TextBox
        Return TextBox27
    End Function

    Private Function GetTextBox29() As TextBox
        Return TextBox29
    End Function

    Private Function GetTextBox32() As TextBox
        Return TextBox32
    End Function

    Private Function GetTextBox34() As TextBox
        Return TextBox34
    End Function

    Private Function GetTextBox37() As TextBox
        Return TextBox37
    End Function

    Private Function GetTextBox39() As TextBox
        Return TextBox39
    End Function

    Private Function GetTextBox42() As TextBox
        Return TextBox42
    End Function

    Private Function GetTextBox44() As TextBox
        Return TextBox44
    End Function

    Private Function GetTextBox8() As TextBox
        Return TextBox8
    End Function

End Class
