Namespace DORVOVIK.Forms
Partial Class xPWC110011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents FirstTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FirstTabCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTabCheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents SecondTabPage As System.Windows.Forms.TabPage
    Friend WithEvents SecondTabCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents SecondTabCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents SecondTabCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents SecondTabCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents SecondTabCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents SecondTabCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents SecondTabCheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents SecondTabCheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents SecondTabCheckBox9 As System.Windows.Forms.CheckBox

End Class
End Namespace
