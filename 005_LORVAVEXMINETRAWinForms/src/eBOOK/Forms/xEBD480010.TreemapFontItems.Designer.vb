Namespace eBOOK.Forms
Partial Class xEBD480010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents TreemapBottomRightToTopLeftLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapBottomRightToTopLeftLayoutDirectionBarItem
    Friend WithEvents TreemapTopLeftToBottomRightLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapTopLeftToBottomRightLayoutDirectionBarItem
    Friend WithEvents TreemapTopRightToBottomLeftLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapTopRightToBottomLeftLayoutDirectionBarItem
    Friend WithEvents TreemapTileLabelsBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsBarItem
    Friend WithEvents TreemapTileLabelsNoneBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsNoneBarItem
    Friend WithEvents TreemapTileLabelsArgumentBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsArgumentBarItem
    Friend WithEvents TreemapTileLabelsValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsValueBarItem
    Friend WithEvents TreemapTileLabelsArgumentAndValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsArgumentAndValueBarItem
    Friend WithEvents TreemapTileTooltipsBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsBarItem
    Friend WithEvents TreemapTileTooltipsNoneBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsNoneBarItem
    Friend WithEvents TreemapTileTooltipsArgumentBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsArgumentBarItem
    Friend WithEvents TreemapTileTooltipsValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsValueBarItem
    Friend WithEvents TreemapTileTooltipsArgumentAndValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsArgumentAndValueBarItem
    Friend WithEvents TreemapGroupLabelsBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsBarItem
    Friend WithEvents TreemapGroupLabelsNoneBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsNoneBarItem
    Friend WithEvents TreemapGroupLabelsArgumentBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsArgumentBarItem
    Friend WithEvents TreemapGroupLabelsValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsValueBarItem
    Friend WithEvents TreemapGroupLabelsArgumentAndValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsArgumentAndValueBarItem
    Friend WithEvents TreemapGroupTooltipsBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsBarItem
    Friend WithEvents TreemapGroupTooltipsNoneBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsNoneBarItem
    Friend WithEvents TreemapGroupTooltipsArgumentBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsArgumentBarItem
    Friend WithEvents TreemapGroupTooltipsValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsValueBarItem
    Friend WithEvents TreemapGroupTooltipsArgumentAndValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsArgumentAndValueBarItem
    Friend WithEvents GroupMasterFilterBarItem1 As DevExpress.DashboardWin.Bars.GroupMasterFilterBarItem
    Friend WithEvents GroupIgnoreMasterFilterBarItem1 As DevExpress.DashboardWin.Bars.GroupIgnoreMasterFilterBarItem
    Friend WithEvents barUndo As DevExpress.XtraRichEdit.UI.UndoItem
    Friend WithEvents barRedo As DevExpress.XtraRichEdit.UI.RedoItem
    Friend WithEvents barOpen As DevExpress.XtraRichEdit.UI.FileOpenItem
    Friend WithEvents barPaste As DevExpress.XtraRichEdit.UI.PasteItem
    Friend WithEvents barCut As DevExpress.XtraRichEdit.UI.CutItem
    Friend WithEvents barCopy As DevExpress.XtraRichEdit.UI.CopyItem
    Friend WithEvents barPasteSpecial As DevExpress.XtraRichEdit.UI.PasteSpecialItem
    Friend WithEvents barFontGroup As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents barFontName As DevExpress.XtraRichEdit.UI.ChangeFontNameItem
    Friend WithEvents repositoryItemFontEdit As DevExpress.XtraEditors.Repository.RepositoryItemFontEdit
    Friend WithEvents barFontSize As DevExpress.XtraRichEdit.UI.ChangeFontSizeItem
    Friend WithEvents repositoryItemFontSizeEdit As DevExpress.XtraRichEdit.Design.RepositoryItemRichEditFontSizeEdit
    Friend WithEvents barFontSizeIncrease As DevExpress.XtraRichEdit.UI.FontSizeIncreaseItem
    Friend WithEvents barFontSizeDecrease As DevExpress.XtraRichEdit.UI.FontSizeDecreaseItem
    Friend WithEvents barButtonGroup10 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents barToggleFontBold As DevExpress.XtraRichEdit.UI.ToggleFontBoldItem
End Class
End Namespace
