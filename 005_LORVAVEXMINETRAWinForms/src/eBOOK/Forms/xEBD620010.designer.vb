Imports DevExpress.XtraWizard
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Namespace eBOOK.Forms
    Partial Class xEBD620010
        Inherits eBookGeneralRibbonForm

        Friend WithEvents wzAddMajorChar As WizardControl
        Friend WithEvents WizC0 As WelcomeWizardPage
        Friend WithEvents WizC1 As WizardPage
        Friend WithEvents WizC2 As CompletionWizardPage
        Friend WithEvents wpFilterCriteriaCharInfo As WizardPage
        Friend WithEvents wpFilterCriteriaDates As WizardPage
        Friend WithEvents LayoutControl2 As LayoutControl
        Friend WithEvents lcgEBD62C0010 As LayoutControlGroup
        Friend WithEvents txtCODE As TextEdit
        Friend WithEvents txtName As TextEdit
        Friend WithEvents txtDesc As TextEdit
        Friend WithEvents lciCODE As LayoutControlItem
        Friend WithEvents lciDesc As LayoutControlItem
        Friend WithEvents LCI49 As LayoutControlItem
        '===========================================================================================
        Friend WithEvents SpinEdit1 As SpinEdit
        Friend WithEvents CmBoxEdID_Category_ As ComboBoxEdit
        Friend WithEvents LookUpEdit2 As LookUpEdit
        Friend WithEvents LookUpEdit4 As LookUpEdit
        Friend WithEvents txtRevisionNumber_ As DateEdit
        Friend WithEvents CmBoxEdID_Status_ As ComboBoxEdit
        Friend WithEvents xLayoutControlGroup2 As LayoutControlGroup
        Friend WithEvents xLayoutControlItem6 As LayoutControlItem
        Friend WithEvents xLayoutControlItem10 As LayoutControlItem
        '===========================================================================================

        '===========================================================================================
        Friend WithEvents xsheetDOO2 As LayoutControlItem
        Friend WithEvents xXsheetid As LayoutControlItem
        Friend WithEvents xparent As LayoutControlItem
        Friend WithEvents xchild As LayoutControlItem
        '===========================================================================================
        Friend WithEvents SheetLike As CheckEdit
        Friend WithEvents sheetDoo As LayoutControlGroup
        Friend WithEvents LayoutControlItem2 As LayoutControlItem
        '===========================================================================================
        Friend WithEvents ComboBoxEdit1 As ComboBoxEdit
        Friend WithEvents LookUpEdit1 As LookUpEdit
        Friend WithEvents DateEdit1 As DateEdit
        Friend WithEvents ComboBoxEdit2 As ComboBoxEdit
        Friend WithEvents LookUpEdit3 As LookUpEdit
        Friend WithEvents SpinEdit2 As SpinEdit
        Friend WithEvents lcgEBD62C0010tag As LayoutControlGroup
        Friend WithEvents LayoutControlItem3 As LayoutControlItem
        Friend WithEvents LayoutControlItem4 As LayoutControlItem
    End Class
End Namespace
