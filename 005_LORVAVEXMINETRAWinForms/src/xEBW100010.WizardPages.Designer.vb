Imports DevExpress.Utils
Imports DevExpress.XtraWizard
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Class xEBW100010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents WizardControl1 As WizardControl
    Friend WithEvents WelcomeWizardPage1 As WelcomeWizardPage
    Friend WithEvents WelcomeMemoEdit As MemoEdit
    Friend WithEvents WizardPage1 As WizardPage
    Friend WithEvents GridControl1 As GridControl
    Friend WithEvents GridView1 As GridView
    Friend WithEvents CompletionWizardPage1 As CompletionWizardPage
    Friend WithEvents CompletionMemoEdit As MemoEdit
    Friend WithEvents WizardPage2 As WizardPage
    Friend WithEvents LayoutControl1 As LayoutControl
    Friend WithEvents CheckEdit1 As CheckEdit
    Friend WithEvents TreeList1 As TreeList
    Friend WithEvents TreeListColumn1 As TreeListColumn
    Friend WithEvents TreeListColumn2 As TreeListColumn
    Friend WithEvents TreeList2 As TreeList
    Friend WithEvents TreeListColumn3 As TreeListColumn
    Friend WithEvents TreeListColumn4 As TreeListColumn
    Friend WithEvents LayoutControlGroup1 As LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As LayoutControlItem
    Friend WithEvents LayoutControlItem2 As LayoutControlItem
    Friend WithEvents LayoutControlItem3 As LayoutControlItem
    Friend WithEvents WizardPage3 As WizardPage
    Friend WithEvents LayoutControl2 As LayoutControl
    Friend WithEvents CheckEdit2 As CheckEdit
    Friend WithEvents TreeList3 As TreeList
    Friend WithEvents TreeListColumn5 As TreeListColumn
    Friend WithEvents TreeListColumn6 As TreeListColumn
    Friend WithEvents TreeList4 As TreeList
    Friend WithEvents TreeListColumn7 As TreeListColumn
    Friend WithEvents TreeListColumn8 As TreeListColumn
    Friend WithEvents LayoutControlGroup2 As LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As LayoutControlItem
    Friend WithEvents LayoutControlItem5 As LayoutControlItem
    Friend WithEvents LayoutControlItem6 As LayoutControlItem
    Friend WithEvents WizardPage4 As WizardPage
    Friend WithEvents GridControl2 As GridControl
    Friend WithEvents GridView2 As GridView
    Friend WithEvents GridColumn1 As GridColumn
    Friend WithEvents GridColumn2 As GridColumn
End Class
