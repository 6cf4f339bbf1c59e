Namespace DORVOVIK.Forms
Partial Class xPWC100011
    Inherits eBookGeneralRibbonForm

    Friend WithEvents pnlDetalle As Panel
    Friend WithEvents grbIdentificador As GroupBox
    Friend WithEvents llblnk As LinkLabel
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents cboFiltro As ComboBox
    Friend WithEvents prilazaEsConIlo As CheckBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtfechaest As TextBox
    Friend WithEvents txtfechainic As TextBox
    Friend WithEvents Label37 As ComboBox
    Friend WithEvents txtobserva As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents txtfechafincmp As TextBox
    Friend WithEvents cboComboBox13 As ComboBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtTextBox3 As TextBox
    Friend WithEvents txtTextBox5 As TextBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents cmd1 As Button
    Friend WithEvents btnAdd2 As Button
    Friend WithEvents btnAdd3 As Button
    Friend WithEvents cmd4 As Button
    Friend WithEvents cmd5 As Button
    Friend WithEvents cmd6 As Button
    Friend WithEvents btnDel14 As Button
    Friend WithEvents btnDel15 As Button
    Friend WithEvents btnDel16 As Button
    Friend WithEvents btnDel17 As Button
    Friend WithEvents btnDel18 As Button
    Friend WithEvents btnDel19 As Button
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents CheckBox1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents cboTipoCambio As ComboBox
End Class
End Namespace
