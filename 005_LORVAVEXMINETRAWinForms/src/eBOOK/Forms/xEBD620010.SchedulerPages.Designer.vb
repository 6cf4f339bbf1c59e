Imports LORVAVEX.MINETRA.eBOOK.eBookLogic
Imports LORVAVEX.MINETRA.Common.Forms

Namespace eBOOK.Forms
Partial Class xEBD620010

    Inherits eBookGeneralRibbonForm


    '''<summary>
    '''Control LayoutControlItem1
    '''</summary>
    Friend WithEvents LayoutControlItem1 As Global.DevExpress.XtraLayout.LayoutControlItem

    '''<summary>
    '''Control LayoutControlGroup1
    '''</summary>
    Friend WithEvents LayoutControlGroup1 As Global.DevExpress.XtraLayout.LayoutControlGroup

    '''<summary>
    '''Control RecordsGridControl
    '''</summary>
    Friend WithEvents RecordsGridControl As Global.DevExpress.XtraGrid.GridControl

    '''<summary>
    '''Control RecordsGridView
    '''</summary>
    Friend WithEvents RecordsGridView As Global.DevExpress.XtraGrid.Views.Grid.GridView

    '''<summary>
    '''Control RecordRepositoryItemLookUpEdit
    '''</summary>
    Friend WithEvents RecordRepositoryItemLookUpEdit As Global.DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit

    '''<summary>
    '''Control LayoutControl1
    '''</summary>
    Friend WithEvents LayoutControl1 As Global.DevExpress.XtraLayout.LayoutControl

    '''<summary>
    '''Control SelectionLookUpEdit
    '''</summary>
    Friend WithEvents SelectionLookUpEdit As Global.DevExpress.XtraEditors.LookUpEdit

    '''<summary>
    '''Control LayoutControlGroup2
    '''</summary>
    Friend WithEvents LayoutControlGroup2 As Global.DevExpress.XtraLayout.LayoutControlGroup

    '''<summary>
    '''Control LayoutControlItem5
    '''</summary>
    Friend WithEvents LayoutControlItem5 As Global.DevExpress.XtraLayout.LayoutControlItem

    '''<summary>
    '''Control LayoutControlItem6
    '''</summary>
    Friend WithEvents LayoutControlItem6 As Global.DevExpress.XtraLayout.LayoutControlItem

    '''<summary>
    '''Control LayoutControlGroup3
    '''</summary>
    Friend WithEvents LayoutControlGroup3 As Global.DevExpress.XtraLayout.LayoutControlGroup

    '''<summary>
    '''Control GridColumn1
    '''</summary>
    Friend WithEvents GridColumn1 As Global.DevExpress.XtraGrid.Columns.GridColumn

    '''<summary>
    '''Control GridColumn2
    '''</summary>
    Friend WithEvents GridColumn2 As Global.DevExpress.XtraGrid.Columns.GridColumn

    '''<summary>
    '''Control GridColumn3
    '''</summary>
    Friend WithEvents GridColumn3 As Global.DevExpress.XtraGrid.Columns.GridColumn

    '''<summary>
    '''Control LayoutControlItem7
    '''</summary>
    Friend WithEvents LayoutControlItem7 As Global.DevExpress.XtraLayout.LayoutControlItem

    '''<summary>
    '''Control LayoutControlItem8
    '''</summary>
    Friend WithEvents LayoutControlItem8 As Global.DevExpress.XtraLayout.LayoutControlItem

    '''<summary>
    '''Control LayoutControlGroup4
    '''</summary>
    Friend WithEvents LayoutControlGroup4 As Global.DevExpress.XtraLayout.LayoutControlGroup

    '''<summary>
    '''Control LayoutControlGroup5
    '''</summary>
    Friend WithEvents LayoutControlGroup5 As Global.DevExpress.XtraLayout.LayoutControlGroup

    '''<summary>
    '''Control LayoutControlGroup6
    '''</summary>
    Friend WithEvents LayoutControlGroup6 As Global.DevExpress.XtraLayout.LayoutControlGroup

    '''<summary>
    '''Control LayoutControlGroup7
    '''</summary>
    Friend WithEvents LayoutControlGroup7 As Global.DevExpress.XtraLayout.LayoutControlGroup

    '''<summary>
    '''Control WizardPage1
    '''</summary>
    Friend WithEvents WizardPage1 As Global.DevExpress.XtraWizard.WizardPage

    '''<summary>
    '''Control LayoutControl3
    '''</summary>
    Friend WithEvents LayoutControl3 As Global.DevExpress.XtraLayout.LayoutControl

    '''<summary>
    '''Control SchedulerControl1
    '''</summary>
    Friend WithEvents SchedulerControl1 As Global.DevExpress.XtraScheduler.SchedulerControl

    '''<summary>
    '''Control SchedulerDataStorage1
    '''</summary>
    Friend WithEvents SchedulerDataStorage1 As Global.DevExpress.XtraScheduler.SchedulerDataStorage

    '''<summary>
    '''Control PropertyGridControl1
    '''</summary>
    Friend WithEvents PropertyGridControl1 As Global.DevExpress.XtraVerticalGrid.PropertyGridControl

    '''<summary>
    '''Control LayoutControlGroup8
    '''</summary>
    Friend WithEvents LayoutControlGroup8 As Global.DevExpress.XtraLayout.LayoutControlGroup

    '''<summary>
    '''Control LayoutControlItem9
    '''</summary>
    Friend WithEvents LayoutControlItem9 As Global.DevExpress.XtraLayout.LayoutControlItem

    '''<summary>
    '''Control LayoutControlItem10
    '''</summary>
    Friend WithEvents LayoutControlItem10 As Global.DevExpress.XtraLayout.LayoutControlItem

    '''<summary>
    '''Control SplitterItem1
    '''</summary>
    Friend WithEvents SplitterItem1 As Global.DevExpress.XtraLayout.SplitterItem

    '''<summary>
    '''Control CheckEdit1
    '''</summary>
    Friend WithEvents CheckEdit1 As Global.DevExpress.XtraEditors.CheckEdit

    '''<summary>
    '''Control CheckEdit2
    '''</summary>
    Friend WithEvents CheckEdit2 As Global.DevExpress.XtraEditors.CheckEdit

    '''<summary>
    '''Control LayoutControlItem11
    '''</summary>
    Friend WithEvents LayoutControlItem11 As Global.DevExpress.XtraLayout.LayoutControlItem

    '''<summary>
    '''Control LayoutControlItem12
    '''</summary>
    Friend WithEvents LayoutControlItem12 As Global.DevExpress.XtraLayout.LayoutControlItem

    '''<summary>
    '''Control WizardPage2
    '''</summary>
    Friend WithEvents WizardPage2 As Global.DevExpress.XtraWizard.WizardPage

    '''<summary>
    '''Control LayoutControl4
    '''</summary>
    Friend WithEvents LayoutControl4 As Global.DevExpress.XtraLayout.LayoutControl

    '''<summary>
    '''Control SimpleButton1
    '''</summary>
    Friend WithEvents SimpleButton1 As Global.DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
