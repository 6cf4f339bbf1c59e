Namespace eBOOK.Forms
Partial Class xEBD480010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents MapShapeLabelsAttributePageGroup As DevExpress.DashboardWin.Bars.MapShapeLabelsAttributePageGroup
    Friend WithEvents MapLegendPositionPageGroup As DevExpress.DashboardWin.Bars.MapLegendPositionPageGroup
    Friend WithEvents WeightedLegendPageGroup As DevExpress.DashboardWin.Bars.WeightedLegendPageGroup
    Friend WithEvents PieMapToolsRibbonPageCategory As DevExpress.DashboardWin.Bars.PieMapToolsRibbonPageCategory
    Friend WithEvents FilteringPageGroup As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterPageGroup As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivityPageGroup As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents ClusterizationPageGroup As DevExpress.DashboardWin.Bars.GeoPointMapClusterizationRibbonPageGroup
    Friend WithEvents ItemDesignPageGroup As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents ShapefilePageGroup As DevExpress.DashboardWin.Bars.MapShapefileRibbonPageGroup
    Friend WithEvents NavigationPageGroup As DevExpress.DashboardWin.Bars.MapNavigationPageGroup
    Friend WithEvents MapLegendPositionPageGroup1 As DevExpress.DashboardWin.Bars.MapLegendPositionPageGroup
    Friend WithEvents WeightedLegendPageGroup1 As DevExpress.DashboardWin.Bars.WeightedLegendPageGroup
    Friend WithEvents PieMapOptionsPageGroup As DevExpress.DashboardWin.Bars.PieMapOptionsPageGroup
    Friend WithEvents ColoringOptionsRibbonPageGroup1 As DevExpress.DashboardWin.Bars.ColoringOptionsRibbonPageGroup
    Friend WithEvents FilterElementToolsRibbonPageCategory As DevExpress.DashboardWin.Bars.FilterElementToolsRibbonPageCategory
    Friend WithEvents FilteringPageGroup1 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents InteractivityPageGroup2 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents ItemDesignPageGroup1 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents FilterElementTypeRibbonPageGroup As DevExpress.DashboardWin.Bars.FilterElementTypeRibbonPageGroup
    Friend WithEvents FilterElementItemOptionsRibbonPageGroup As DevExpress.DashboardWin.Bars.FilterElementItemOptionsRibbonPageGroup
    Friend WithEvents TreeViewOptionsRibbonPageGroup As DevExpress.DashboardWin.Bars.TreeViewOptionsRibbonPageGroup
    Friend WithEvents TreeViewLayoutRibbonPageGroup As DevExpress.DashboardWin.Bars.TreeViewLayoutRibbonPageGroup
    Friend WithEvents BoundImageToolsRibbonPageCategory As DevExpress.DashboardWin.Bars.BoundImageToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents ImageSizeModeRibbonPageGroup As DevExpress.DashboardWin.Bars.ImageSizeModeRibbonPageGroup
    Friend WithEvents ImageAlignmentRibbonPageGroup As DevExpress.DashboardWin.Bars.ImageAlignmentRibbonPageGroup
    Friend WithEvents TextBoxToolsRibbonPageCategory As DevExpress.DashboardWin.Bars.TextBoxToolsRibbonPageCategory
End Class
End Namespace
