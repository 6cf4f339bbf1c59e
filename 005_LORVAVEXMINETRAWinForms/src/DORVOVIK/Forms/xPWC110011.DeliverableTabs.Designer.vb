Namespace DORVOVIK.Forms
    Partial Class xPWC110011
        Inherits eBookGeneralRibbonForm

        Friend WithEvents tabGeneralInfos As System.Windows.Forms.TabPage
        Friend WithEvents cbReportHold As System.Windows.Forms.CheckBox
        Friend WithEvents cbSampleRetainer As System.Windows.Forms.CheckBox
        Friend WithEvents cbRevised As System.Windows.Forms.CheckBox
        Friend WithEvents cbFinalWork As System.Windows.Forms.CheckBox
        Friend WithEvents cbPreFinalWork As System.Windows.Forms.CheckBox
        Friend WithEvents cbStructuralVerification As System.Windows.Forms.CheckBox
        Friend WithEvents cbFundationDrawing As System.Windows.Forms.CheckBox
        Friend WithEvents cbThermalCalculation As System.Windows.Forms.CheckBox
        Friend WithEvents cbElectricPlanDrawing As System.Windows.Forms.CheckBox
        Friend WithEvents cbMecanicDesign As System.Windows.Forms.CheckBox
        Friend WithEvents cbMecanicStructDrawing As System.Windows.Forms.CheckBox
        Friend WithEvents cbElectricalMasterCircuit As System.Windows.Forms.CheckBox
        Friend WithEvents cbEnclosureDrawing As System.Windows.Forms.CheckBox
        Friend WithEvents cbAssemblyDrawing As System.Windows.Forms.CheckBox
        Friend WithEvents cbWiringDiagram As System.Windows.Forms.CheckBox
        Friend WithEvents cbTestReport As System.Windows.Forms.CheckBox
        Friend WithEvents cbCommissioning As System.Windows.Forms.CheckBox
        Friend WithEvents cbOperatingManual As System.Windows.Forms.CheckBox
        Friend WithEvents cbSpareParts As System.Windows.Forms.CheckBox
        Friend WithEvents cbCareRequest As System.Windows.Forms.CheckBox
        Friend WithEvents gbPackagingDelivery As System.Windows.Forms.GroupBox
        Friend WithEvents btnPackagingAdd As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents btnPackagingNew As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents btnPackagingCopyInfos As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents btnPackagingDelete As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents tabPackagings As System.Windows.Forms.TabPage
        Friend WithEvents cbHandlingOutOfSpecies As System.Windows.Forms.CheckBox
        Friend WithEvents cbPackagingTest3Crest As System.Windows.Forms.CheckBox
        Friend WithEvents cbPackagingStockageOver4 As System.Windows.Forms.CheckBox
        Friend WithEvents cbPackagingStockage3_4 As System.Windows.Forms.CheckBox
        Friend WithEvents cbPackagingStockage2_3 As System.Windows.Forms.CheckBox
        Friend WithEvents cbPackagingStockage1_2 As System.Windows.Forms.CheckBox
    End Class
End Namespace
