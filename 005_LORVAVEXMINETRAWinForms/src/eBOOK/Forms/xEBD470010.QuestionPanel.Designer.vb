Namespace eBOOK.Forms
Partial Class xEBD470010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents R As System.Windows.Forms.ToolStripButton
    Friend WithEvents S As System.Windows.Forms.ToolStripButton
    Friend WithEvents T As System.Windows.Forms.ToolStripButton
    Friend WithEvents U As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents V As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents W As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents X As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Y As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Z As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents aa As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ba As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ca As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents da As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ea As DevExpress.XtraEditors.TextEdit
    Friend WithEvents fa As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ga As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ha As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ia As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ja As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ka As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents la As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ma As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents na As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents oa As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents pa As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents qa As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ra As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents sa As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ta As System.Windows.Forms.ToolStrip
    Friend WithEvents ua As System.Windows.Forms.ToolStripButton
    Friend WithEvents va As System.Windows.Forms.ToolStripButton
    Friend WithEvents wa As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents xa As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ya As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents za As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Aa1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents Ba1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents Ca1 As DevExpress.XtraBars.BarButtonItem

End Class
End Namespace
