Namespace eBook.Forms
    Partial Class xEBR150010
        Inherits Global.DevExpress.XtraBars.Ribbon.RibbonForm

        '''<summary>
        '''FileCommandBarItem control.
        '''</summary>
        Friend WithEvents FileCommandBarItem As Global.DevExpress.XtraReports.UserDesigner.CommandBarItem
        '''<summary>
        '''PageSetupItem control.
        '''</summary>
        Friend WithEvents PageSetupItem As Global.DevExpress.XtraReports.UserDesigner.CommandBarItem
        '''<summary>
        '''PrintPreview control.
        '''</summary>
        Friend WithEvents PrintPreview As Global.DevExpress.XtraReports.UserDesigner.CommandBarItem
        '''<summary>
        '''ShowReportWizardItem control.
        '''</summary>
        Friend WithEvents ShowReportWizardItem As Global.DevExpress.XtraReports.UserDesigner.CommandBarItem
        '''<summary>
        '''ChangeComponentTypeItem1 control.
        '''</summary>
        Friend WithEvents ChangeComponentTypeItem1 As Global.DevExpress.XtraReports.UserDesigner.CommandBarItem
        '''<summary>
        '''GroupFooterItem control.
        '''</summary>
        Friend WithEvents GroupFooterItem As Global.DevExpress.XtraReports.UserDesigner.CommandBarItem
        '''<summary>
        '''GroupHeaderItem control.
        '''</summary>
        Friend WithEvents GroupHeaderItem As Global.DevExpress.XtraReports.UserDesigner.CommandBarItem
        '''<summary>
        '''BarInsertBand control.
        '''</summary>
        Friend WithEvents BarInsertBand As Global.DevExpress.XtraReports.UserDesigner.CommandBarItem
        '''<summary>
        '''CenterHBarSubItem control.
        '''</summary>
        Friend WithEvents CenterHBarSubItem As Global.DevExpress.XtraReports.UserDesigner.CommandBarItem
        '''<summary>
        '''barEditItem1 control.
        '''</summary>
        Friend WithEvents barEditItem1 As Global.DevExpress.XtraBars.BarEditItem
        '''<summary>
        '''RecentlyUsedItemsComboBox1 control.
        '''</summary>
        Friend WithEvents RecentlyUsedItemsComboBox1 As Global.DevExpress.XtraReports.UserDesigner.RecentlyUsedItemsComboBox
        '''<summary>
        '''barEditItem2 control.
        '''</summary>
        Friend WithEvents barEditItem2 As Global.DevExpress.XtraBars.BarEditItem
        '''<summary>
        '''repositoryItemComboBox1 control.
        '''</summary>
        Friend WithEvents repositoryItemComboBox1 As Global.DevExpress.XtraReports.UserDesigner.DesignRepositoryItemComboBox
        '''<summary>
        '''barDockPanelsListItem1 control.
        '''</summary>
        Friend WithEvents barDockPanelsListItem1 As Global.DevExpress.XtraReports.UserDesigner.BarDockPanelsListItem
        '''<summary>
        '''XrDesignScriptButton control.
        '''</summary>
        Friend WithEvents XrDesignScriptButton As Global.DevExpress.XtraReports.UserDesigner.ScriptsCommandBarItem
        '''<summary>
        '''GotoBarItem control.
        '''</summary>
        Friend WithEvents GotoBarItem As Global.DevExpress.XtraReports.UserDesigner.CommandBarItem
        '''<summary>
        '''zOrderBarSubItem1 control.
        '''</summary>
        Friend WithEvents zOrderBarSubItem1 As Global.DevExpress.XtraReports.UserDesigner.CommandBarItem
        '''<summary>
        '''bringToFrontBarItem1 control.
        '''</summary>
        Friend WithEvents bringToFrontBarItem1 As Global.DevExpress.XtraReports.UserDesigner.CommandBarItem
        '''<summary>
        '''GridVisibilityItem control.
        '''</summary>
        Friend WithEvents GridVisibilityItem As Global.DevExpress.XtraReports.UserDesigner.CommandBarItem
        '''<summary>
        '''changeFontSizeDecrease control.
        '''</summary>
        Friend WithEvents changeFontSizeDecrease As Global.DevExpress.XtraReports.UserDesigner.CommandBarItem
        '''<summary>
        '''HorizontalFormattingButtonGroup control.
        '''</summary>
        Friend WithEvents HorizontalFormattingButtonGroup As Global.DevExpress.XtraReports.UserDesigner.XRDesignBarButtonGroup
        '''<summary>
        '''VerticalFormattingButtonGroup control.
        '''</summary>
        Friend WithEvents VerticalFormattingButtonGroup As Global.DevExpress.XtraReports.UserDesigner.XRDesignBarButtonGroup
        '''<summary>
        '''overlapHorizontallyToolStripButton control.
        '''</summary>
        Friend WithEvents overlapHorizontallyToolStripButton As Global.DevExpress.XtraReports.UserDesigner.XRDesignBarButtonGroup
        '''<summary>
        '''alignToGridButtonGroup control.
        '''</summary>
        Friend WithEvents alignToGridButtonGroup As Global.DevExpress.XtraReports.UserDesigner.XRDesignBarButtonGroup
        '''<summary>
        '''selectBarButtonGroup1 control.
        '''</summary>
        Friend WithEvents selectBarButtonGroup1 As Global.DevExpress.XtraReports.UserDesigner.XRDesignBarButtonGroup
        '''<summary>
        '''xrDesignBarButtonGroup1 control.
        '''</summary>
        Friend WithEvents xrDesignBarButtonGroup1 As Global.DevExpress.XtraReports.UserDesigner.XRDesignBarButtonGroup
        '''<summary>
        '''anchorMiddleButtonGroup control.
        '''</summary>
        Friend WithEvents anchorMiddleButtonGroup As Global.DevExpress.XtraReports.UserDesigner.XRDesignBarButtonGroup
        '''<summary>
        '''rightToLeftLayoutDefaultButtonGroup control.
        '''</summary>
        Friend WithEvents rightToLeftLayoutDefaultButtonGroup As Global.DevExpress.XtraReports.UserDesigner.XRDesignBarButtonGroup
        '''<summary>
        '''extractStyleButtonGroup control.
        '''</summary>
        Friend WithEvents extractStyleButtonGroup As Global.DevExpress.XtraReports.UserDesigner.XRDesignBarButtonGroup
        '''<summary>
        '''ShowMarginsItem control.
        '''</summary>
        Friend WithEvents ShowMarginsItem As Global.DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        '''<summary>
        '''XrDesignRibbonController control.
        '''</summary>
        Friend WithEvents XrDesignRibbonController As Global.DevExpress.XtraReports.UserDesigner.XRDesignRibbonController
        '''<summary>
        '''ClosePreviewItem control.
        '''</summary>
        Friend WithEvents ClosePreviewItem As Global.DevExpress.XtraPrinting.Preview.PrintPreviewStaticItem
        '''<summary>
        '''PageLabelBarItem control.
        '''</summary>
        Friend WithEvents PageLabelBarItem As Global.DevExpress.XtraBars.BarStaticItem
        '''<summary>
        '''PrintPreviewProgressBarItem control.
        '''</summary>
        Friend WithEvents PrintPreviewProgressBarItem As Global.DevExpress.XtraPrinting.Preview.ProgressBarEditItem
        '''<summary>
        '''RepositoryItemProgressBar1 control.
        '''</summary>
        Friend WithEvents RepositoryItemProgressBar1 As Global.DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        '''<summary>
        '''ExportDocumentItem control.
        '''</summary>
        Friend WithEvents ExportDocumentItem As Global.DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        '''<summary>
        '''HelpItem control.
        '''</summary>
        Friend WithEvents HelpItem As Global.DevExpress.XtraBars.BarButtonItem
        '''<summary>
        '''FirstPageItem control.
        '''</summary>
        Friend WithEvents FirstPageItem As Global.DevExpress.XtraPrinting.Preview.PrintPreviewStaticItem
        '''<summary>
        '''ZoomTrackBarItem control.
        '''</summary>
        Friend WithEvents ZoomTrackBarItem As Global.DevExpress.XtraPrinting.Preview.ZoomTrackBarEditItem
        '''<summary>
        '''RepositoryItemZoomTrackBar1 control.
        '''</summary>
        Friend WithEvents RepositoryItemZoomTrackBar1 As Global.DevExpress.XtraEditors.Repository.RepositoryItemZoomTrackBar
        '''<summary>
        '''PageSetupItem1 control.
        '''</summary>
        Friend WithEvents PageSetupItem1 As Global.DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        '''<summary>
        '''PrintDocumentItem control.
        '''</summary>
        Friend WithEvents PrintDocumentItem As Global.DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        '''<summary>
        '''PrintItem control.
        '''</summary>
        Friend WithEvents PrintItem As Global.DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
        '''<summary>
        '''SaveDocumentItem control.
        '''</summary>
        Friend WithEvents SaveDocumentItem As Global.DevExpress.XtraPrinting.Preview.PrintPreviewBarItem
    End Class
End Namespace
