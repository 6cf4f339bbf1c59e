Partial Public NotInheritable Class ImportForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents OptionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxSlot27 As System.Windows.Forms.GroupBox
    Friend WithEvents PrimaryRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SecondaryRadio As System.Windows.Forms.RadioButton
    Friend WithEvents RememberCheck As System.Windows.Forms.CheckBox
    Friend WithEvents LabelSlot28 As System.Windows.Forms.Label
    Friend WithEvents ValueBox As System.Windows.Forms.TextBox
    Friend WithEvents LabelSlot24 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSlot30 As System.Windows.Forms.TextBox
    Friend WithEvents LabelSlot25 As System.Windows.Forms.Label
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ButtonSlot34 As System.Windows.Forms.Button

#End Region

End Class
