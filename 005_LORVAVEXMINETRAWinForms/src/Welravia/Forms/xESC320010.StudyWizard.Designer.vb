Namespace Welravia.Forms
Partial Class xESC320010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents WizardLayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WizardEmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents WizardEmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents WizardEmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents WizardEmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents WizardEmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents WizardEmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents WizardLookUpEdit1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents WizardLayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WizardLayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WizardLayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StudyWizardPage1 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents WizardLabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents WizardLookUpEdit2 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents OptionRadioGroup As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents StudyWizardPage2 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents ProxyGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ProxyConfigurationControl As LORVAVEX.MINETRA.WinForms.Common.Controls.ProxyConfigurationXtraUserControl
    Friend WithEvents ToolService As LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1
    Friend WithEvents ConnectionLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ConnectionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ConnectionSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ConnectionCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ConnectionLayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ConnectionLayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ConnectionLayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents WizardLayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WizardLayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WizardLayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WizardEmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ConnectionLayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents WizardComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents WizardLayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WizardLabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents WizardLayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WizardEmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents WizardLookUpEdit3 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents WizardLayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WizardComboBoxEdit2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents WizardLayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StudyWizardPage3 As DevExpress.XtraWizard.WizardPage
End Class
End Namespace
