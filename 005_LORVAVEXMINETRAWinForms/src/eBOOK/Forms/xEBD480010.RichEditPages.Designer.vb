Namespace eBOOK.Forms
Partial Class xEBD480010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents TextBoxCommonItemDesignRibbonPageGroup As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup

    Friend WithEvents TextBoxEditingRibbonPageGroup As DevExpress.DashboardWin.Bars.TextBoxEditingRibbonPageGroup

    Friend WithEvents TreemapToolsRibbonPageCategory As DevExpress.DashboardWin.Bars.TreemapToolsRibbonPageCategory
    Friend WithEvents TreemapDataRibbonPage As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents TreemapFilteringRibbonPageGroup As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents TreemapMasterFilterRibbonPageGroup As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents TreemapInteractivitySettingsRibbonPageGroup As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents TreemapDesignRibbonPage As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents TreemapCommonItemDesignRibbonPageGroup As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents TreemapLayoutRibbonPageGroup As DevExpress.DashboardWin.Bars.TreemapLayoutRibbonPageGroup
    Friend WithEvents TreemapTileLabelsRibbonPageGroup As DevExpress.DashboardWin.Bars.TreemapTileLabelsRibbonPageGroup
    Friend WithEvents TreemapGroupLabelsRibbonPageGroup As DevExpress.DashboardWin.Bars.TreemapGroupLabelsRibbonPageGroup
    Friend WithEvents TreemapColoringOptionsRibbonPageGroup As DevExpress.DashboardWin.Bars.ColoringOptionsRibbonPageGroup
    Friend WithEvents ImageToolsRibbonPageCategory As DevExpress.DashboardWin.Bars.ImageToolsRibbonPageCategory
    Friend WithEvents ImageDesignRibbonPage As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents ImageCommonItemDesignRibbonPageGroup As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents ImageOpenRibbonPageGroup As DevExpress.DashboardWin.Bars.ImageOpenRibbonPageGroup
    Friend WithEvents GroupToolsRibbonPageCategory As DevExpress.DashboardWin.Bars.GroupToolsRibbonPageCategory
    Friend WithEvents GroupDataRibbonPage As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents GroupMasterFilterRibbonPageGroup As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents GroupDesignRibbonPage As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents GroupCommonItemDesignRibbonPageGroup As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents TextBoxEditorRibbonPageCategory As DevExpress.DashboardWin.Bars.TextBoxEditorRibbonPageCategory
    Friend WithEvents RichEditFileRibbonPage As DevExpress.XtraRichEdit.UI.FileRibbonPage
    Friend WithEvents RichEditCommonRibbonPageGroup As DevExpress.XtraRichEdit.UI.CommonRibbonPageGroup
    Friend WithEvents RichEditHomeRibbonPage As DevExpress.XtraRichEdit.UI.HomeRibbonPage
    Friend WithEvents RichEditClipboardRibbonPageGroup As DevExpress.XtraRichEdit.UI.ClipboardRibbonPageGroup
    Friend WithEvents RichEditFontRibbonPageGroup As DevExpress.XtraRichEdit.UI.FontRibbonPageGroup
    Friend WithEvents RichEditParagraphRibbonPageGroup As DevExpress.XtraRichEdit.UI.ParagraphRibbonPageGroup
    Friend WithEvents RichEditStylesRibbonPageGroup As DevExpress.XtraRichEdit.UI.StylesRibbonPageGroup
    Friend WithEvents RichEditEditingRibbonPageGroup As DevExpress.XtraRichEdit.UI.EditingRibbonPageGroup
    Friend WithEvents RichEditInsertRibbonPage As DevExpress.XtraRichEdit.UI.InsertRibbonPage
    Friend WithEvents RichEditTablesRibbonPageGroup As DevExpress.XtraRichEdit.UI.TablesRibbonPageGroup
    Friend WithEvents RichEditIllustrationsRibbonPageGroup As DevExpress.XtraRichEdit.UI.IllustrationsRibbonPageGroup
    Friend WithEvents RichEditLinksRibbonPageGroup As DevExpress.XtraRichEdit.UI.LinksRibbonPageGroup
    Friend WithEvents RichEditSymbolsRibbonPageGroup As DevExpress.XtraRichEdit.UI.SymbolsRibbonPageGroup
    Friend WithEvents RichEditPageLayoutRibbonPage As DevExpress.XtraRichEdit.UI.PageLayoutRibbonPage
    Friend WithEvents RichEditPageBackgroundRibbonPageGroup As DevExpress.XtraRichEdit.UI.PageBackgroundRibbonPageGroup
    Friend WithEvents RichEditTableDesignRibbonPage As DevExpress.XtraRichEdit.UI.TableDesignRibbonPage
    Friend WithEvents RichEditTableStyleOptionsRibbonPageGroup As DevExpress.XtraRichEdit.UI.TableStyleOptionsRibbonPageGroup
End Class
End Namespace
