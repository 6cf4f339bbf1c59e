Namespace eBook.Forms
Partial Class xEBR150010
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ApplicationMenu1 As DevExpress.XtraBars.Ribbon.ApplicationMenu
    Friend WithEvents BarButtonItem1 As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents saveAsButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents queryDesignButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents savePreviewButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents printDesignButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents closePreviewButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents newReportButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents newQueryButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents openReportButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents closeReportButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents saveReportButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents previewPrintButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents pageSetupButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents printPreviewToolBarButtonItem As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents zoomOutButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents zoomInButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents firstPageButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents prevPageButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents nextPageButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents lastPageButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents printButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents multiplePagesButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents wholePageButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents navigateBackwardButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents navigateForwardButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents cascadeWindowsButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents bringToFrontButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents showFieldListButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents beforeDateSortAscendingButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents beforeDateSortDescendingButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents formattingToolBarButtonItem As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents reportExplorerButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents colorBarButtonItem1 As DevExpress.XtraReports.UserDesigner.CommandColorBarItem
    Friend WithEvents colorBarButtonItem2 As DevExpress.XtraReports.UserDesigner.CommandColorBarItem
    Friend WithEvents encryptDocumentButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents setDocumentPasswordButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents digitallySignDocumentButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents setDocumentPermissionsButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents zoomMinusButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents zoomPlusButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents cutButton As DevExpress.XtraReports.UserDesigner.CommandBarItem
    Friend WithEvents copyButton As DevExpress.XtraReports.UserDesigner.CommandBarItem

End Class
End Namespace
