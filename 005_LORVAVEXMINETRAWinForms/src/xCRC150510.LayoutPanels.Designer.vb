Imports DevExpress.XtraLayout

Partial Class xCRC150510
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents LayoutControlItem1 As LayoutControlItem
    Friend WithEvents ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As LayoutControlItem
    Friend WithEvents LayoutControlItem3 As LayoutControlItem
    Friend WithEvents LayoutControlItem4 As LayoutControlItem
    Friend WithEvents LayoutControlItem5 As LayoutControlItem
    Friend WithEvents LayoutControlItem6 As LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As LayoutControlGroup
    Friend WithEvents LayoutControlItem7 As LayoutControlItem
    Friend WithEvents LayoutControlItem8 As LayoutControlItem
    Friend WithEvents LayoutControlItem9 As LayoutControlItem
    Friend WithEvents LayoutControlItem10 As LayoutControlItem
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup3 As LayoutControlGroup
    Friend WithEvents LayoutControlItem11 As LayoutControlItem
    Friend WithEvents LayoutControlItem12 As LayoutControlItem
    Friend WithEvents LayoutControlItem13 As LayoutControlItem
    Friend WithEvents LayoutControlItem14 As LayoutControlItem
    Friend WithEvents LayoutControlItem15 As LayoutControlItem
    Friend WithEvents LayoutControlItem16 As LayoutControlItem
    Friend WithEvents LayoutControlItem17 As LayoutControlItem
    Friend WithEvents LayoutControlItem18 As LayoutControlItem
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem19 As LayoutControlItem
    Friend WithEvents LayoutControlItem20 As LayoutControlItem
    Friend WithEvents LayoutControlItem21 As LayoutControlItem
    Friend WithEvents LayoutControlItem22 As LayoutControlItem
    Friend WithEvents LayoutControlItem23 As LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem24 As LayoutControlItem
    Friend WithEvents LayoutControlItem25 As LayoutControlItem
    Friend WithEvents LayoutControlItem26 As LayoutControlItem
    Friend WithEvents LayoutControlItem27 As LayoutControlItem
    Friend WithEvents LayoutControlItem28 As LayoutControlItem
    Friend WithEvents LayoutControlItem29 As LayoutControlItem
    Friend WithEvents LayoutControl4 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup5 As LayoutControlGroup
End Class
