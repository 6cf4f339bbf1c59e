' Hosts the DevExpress end-user report designer in a ribbon form and opens either a report
' supplied by the caller or a new blank one for editing. The caller sets XtraReport and
' ReportFileName before the form loads. Load then makes sure a report exists, creates the design
' controller if needed, opens the report in it and gives the active design panel the file name.
' The methods here work only through rpteDesigner.
Namespace eBook.Forms

    Partial Public Class xEBR150010
        Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Controls "
        ''' <summary>
        ''' These ribbon page groups, print preview groups and dock panels belong to the report
        ''' designer's interface. The methods in this class never reference them directly.
        ''' </summary>
        Friend WithEvents XrDesignRibbonPageGroup1 As DevExpress.XtraReports.UserDesigner.XRDesignRibbonPageGroup
        Friend WithEvents XrDesignRibbonPageGroup2 As DevExpress.XtraReports.UserDesigner.XRDesignRibbonPageGroup
        Friend WithEvents XrDesignRibbonPageGroup3 As DevExpress.XtraReports.UserDesigner.XRDesignRibbonPageGroup
        Friend WithEvents XrDesignRibbonPageGroup4 As DevExpress.XtraReports.UserDesigner.XRDesignRibbonPageGroup
        Friend WithEvents XrDesignRibbonPageGroup5 As DevExpress.XtraReports.UserDesigner.XRDesignRibbonPageGroup
        Friend WithEvents XrDesignRibbonPageGroup6 As DevExpress.XtraReports.UserDesigner.XRDesignRibbonPageGroup
        Friend WithEvents XrDesignRibbonPageGroup7 As DevExpress.XtraReports.UserDesigner.XRDesignRibbonPageGroup
        Friend WithEvents XrDesignRibbonPageGroup8 As DevExpress.XtraReports.UserDesigner.XRDesignRibbonPageGroup
        Friend WithEvents PrintPreviewRibbonPage1 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPage
        Friend WithEvents PrintPreviewRibbonPageGroup1 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
        Friend WithEvents PrintPreviewRibbonPageGroup2 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
        Friend WithEvents PrintPreviewRibbonPageGroup3 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
        Friend WithEvents PrintPreviewRibbonPageGroup4 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
        Friend WithEvents PrintPreviewRibbonPageGroup5 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
        Friend WithEvents PrintPreviewRibbonPageGroup6 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
        Friend WithEvents PrintPreviewRibbonPageGroup7 As DevExpress.XtraPrinting.Preview.PrintPreviewRibbonPageGroup
        Friend WithEvents XrHtmlRibbonPage1 As DevExpress.XtraReports.UserDesigner.XRHtmlRibbonPage
        Friend WithEvents XrDesignRibbonPageGroup9 As DevExpress.XtraReports.UserDesigner.XRDesignRibbonPageGroup
        ''' <summary>
        ''' Load opens the report in this controller. It can still be Nothing when Load starts, so
        ''' ConfigurarControles has to run before OpenReport.
        ''' </summary>
        Friend WithEvents rpteDesigner As DevExpress.XtraReports.UserDesigner.XRDesignMdiController
        Friend WithEvents XrTabbedMdiManager1 As DevExpress.XtraReports.UserDesigner.XRTabbedMdiManager
        Friend WithEvents TabbedView1 As DevExpress.XtraBars.Docking2010.Views.Tabbed.TabbedView
        Friend WithEvents XrDesignDockManager1 As DevExpress.XtraReports.UserDesigner.XRDesignDockManager
        Friend WithEvents PanelContainer1 As DevExpress.XtraBars.Docking.DockPanel
        Friend WithEvents GroupAndSortDockPanel1 As DevExpress.XtraReports.UserDesigner.GroupAndSortDockPanel
        Friend WithEvents DesignControlContainer1 As DevExpress.XtraReports.UserDesigner.DesignControlContainer
        Friend WithEvents ErrorListDockPanel1 As DevExpress.XtraReports.UserDesigner.ErrorListDockPanel
        Friend WithEvents DesignControlContainer2 As DevExpress.XtraReports.UserDesigner.DesignControlContainer
        Friend WithEvents ToolBoxDockPanel1 As DevExpress.XtraReports.UserDesigner.ToolBoxDockPanel
        Friend WithEvents DesignControlContainer3 As DevExpress.XtraReports.UserDesigner.DesignControlContainer
        Friend WithEvents PanelContainer2 As DevExpress.XtraBars.Docking.DockPanel
        Friend WithEvents PanelContainer3 As DevExpress.XtraBars.Docking.DockPanel
        Friend WithEvents ReportExplorerDockPanel1 As DevExpress.XtraReports.UserDesigner.ReportExplorerDockPanel
        Friend WithEvents DesignControlContainer4 As DevExpress.XtraReports.UserDesigner.DesignControlContainer
        Friend WithEvents FieldListDockPanel1 As DevExpress.XtraReports.UserDesigner.FieldListDockPanel
        Friend WithEvents DesignControlContainer5 As DevExpress.XtraReports.UserDesigner.DesignControlContainer
        Friend WithEvents PropertyGridDockPanel1 As DevExpress.XtraReports.UserDesigner.PropertyGridDockPanel
        Friend WithEvents DesignControlContainer6 As DevExpress.XtraReports.UserDesigner.DesignControlContainer

#End Region ' Controls

#Region " Properties "
        ''' <summary>
        ''' This is the report to edit. If it is left as Nothing, Load replaces it with a new empty
        ''' XtraReport, so after Load it holds the report that was passed to the designer.
        ''' </summary>
        Public Property XtraReport As DevExpress.XtraReports.UI.XtraReport
        ''' <summary>
        ''' Load reads this once and copies it to the active design panel's FileName. Changing it
        ''' after Load does not update the panel.
        ''' </summary>
        Public Property ReportFileName As String
        Public Property ReportInfo As CoreFoundation.eBook.EntityObjects.CLS_ReportInfo
        Public Property ReportQuestions As List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo)

#End Region ' Properties

        Private Sub xEBR150010_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
            Try
                ' Show runs before any setup. If a later step throws, the error box appears over a
                ' form that is already visible and may be empty.
                Me.Show()

                ' A missing report is replaced with a blank one. The designer then starts with an
                ' empty design surface instead of receiving Nothing.
                If XtraReport Is Nothing Then
                    XtraReport = New DevExpress.XtraReports.UI.XtraReport
                End If

                ' This call must come before OpenReport, because it creates rpteDesigner when the
                ' field is Nothing.
                ConfigurarControles()

                rpteDesigner.OpenReport(XtraReport)
                ' ActiveDesignPanel is the panel of the report that was just opened, so this
                ' assignment only makes sense after OpenReport.
                rpteDesigner.ActiveDesignPanel.FileName = ReportFileName

            Catch ex As Exception
                ' A failure in any step above ends Load here and shows only the exception message.
                ' The form stays open and nothing is rethrown to the caller.
                MessageBox.Show(String.Format("Error: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Its one caller is Load. The form has no InitializeComponent, so the designer
        ''' controller that Load opens the report in is created here, on this form.
        ''' </summary>
        Private Sub ConfigurarControles()
            ' An existing controller is kept. Otherwise a new one is created and bound to this
            ' form through Form = Me.
            If rpteDesigner Is Nothing Then rpteDesigner = New DevExpress.XtraReports.UserDesigner.XRDesignMdiController With {.Form = Me}
        End Sub

    End Class


#Region " Enums "

#End Region ' Enums

End Namespace
