Partial Public NotInheritable Class ImportForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents _separatorLabel As System.Windows.Forms.Label
    Friend WithEvents _formatGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _delimiterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _commaRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _secondaryRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _quoteCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _delimiterLabel As System.Windows.Forms.Label
    Friend WithEvents _delimiterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _quoteLabel As System.Windows.Forms.Label
    Friend WithEvents _quoteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _escapeLabel As System.Windows.Forms.Label
    Friend WithEvents _okButton As System.Windows.Forms.Button
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _helpButton2 As System.Windows.Forms.Button

#End Region

End Class
