Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraWizard
Imports DevExpress.XtraLayout

Namespace eBOOK.Forms
Partial Class xEBC870020
    Inherits eBookGeneralRibbonForm

    Public WithEvents LargeImageCollection As ImageCollection

    Friend WithEvents LayoutControl1 As LayoutControl
    Friend WithEvents CheckEdit1 As CheckEdit
    Friend WithEvents TextEdit1 As TextEdit
    Friend WithEvents TextEdit2 As TextEdit
    Friend WithEvents TextEdit3 As TextEdit
    Friend WithEvents CheckEdit2 As CheckEdit
    Friend WithEvents LookUpEdit1 As LookUpEdit
    Friend WithEvents LookUpEdit2 As LookUpEdit
    Friend WithEvents LookUpEdit3 As LookUpEdit
    Friend WithEvents LayoutControlGroup1 As LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As LayoutControlItem
    Friend WithEvents LayoutControlItem2 As LayoutControlItem
    Friend WithEvents LayoutControlItem3 As LayoutControlItem
    Friend WithEvents LayoutControlItem4 As LayoutControlItem
    Friend WithEvents LayoutControlItem5 As LayoutControlItem
    Friend WithEvents LayoutControlItem6 As LayoutControlItem
    Friend WithEvents LayoutControlItem7 As LayoutControlItem
    Friend WithEvents LayoutControlItem8 As LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As SimpleLabelItem
    Friend WithEvents SimpleLabelItem3 As SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As SimpleLabelItem
    Friend WithEvents CheckEdit3 As CheckEdit
    Friend WithEvents LayoutControlItem9 As LayoutControlItem
    Friend WithEvents WizardControl1 As WizardControl
    Friend WithEvents WelcomeWizardPage1 As WelcomeWizardPage
    Friend WithEvents WizardPage1 As WizardPage
    Friend WithEvents CompletionWizardPage1 As CompletionWizardPage
    Friend WithEvents WizardPage2 As WizardPage
    Friend WithEvents WizardPage3 As WizardPage
    Friend WithEvents WizardPage4 As WizardPage
    Friend WithEvents WizardPage5 As WizardPage
    Friend WithEvents LayoutControlGroup2 As LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As LayoutControlGroup
    Friend WithEvents LayoutControl2 As LayoutControl
    Friend WithEvents SimpleButton1 As SimpleButton
End Class
End Namespace
