Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports MinetraLogic
Imports LORVAVEX.EVRERA
Imports RalriRa
Imports MinetraCore.MinetraModules
Imports MinetraCore.MinetraFunctions

Namespace eBook.Forms
Partial Public Class xEBR120011
    Inherits eBookGeneralRibbonForm

#Region " Windows Form Designer generated code "

    Friend WithEvents Wizard As DevExpress.XtraWizard.WizardControl
    Friend WithEvents welcomeWizardPage1 As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents wizardPage1 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents completionWizardPage1 As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents groupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents emptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents btnClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents layoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents emptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents emptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents emptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents btnExcluir As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCreate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents layoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents emptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents emptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents TreeGroups As DevExpress.XtraTreeList.TreeList
    Friend WithEvents GroupItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TreeStatus As DevExpress.XtraTreeList.TreeList
    Friend WithEvents ItemStatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TreeorgName As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents treeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents TreeID As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents treeListColumn3 As DevExpress.XtraTreeList.Columns.TreeListColumn
#End Region

#Region " Wizard Pages Declaration "
    Friend WithEvents wizardPage6 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents wizardPage3 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents groupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents groupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents splitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents wizardPage4 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents wizardPage2 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents groupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents splitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GridOEMClassOut As DevExpress.XtraGrid.GridControl
#End Region

End Class
End Namespace
