Partial NotInheritable Class ExcelImportForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents SecondaryButton As System.Windows.Forms.Button
    Friend WithEvents ContentGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TertiaryButton As System.Windows.Forms.Button
    Friend WithEvents InputTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QuaternaryButton As System.Windows.Forms.Button
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
End Class
