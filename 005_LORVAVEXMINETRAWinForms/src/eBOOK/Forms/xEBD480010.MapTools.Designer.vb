Namespace eBOOK.Forms
Partial Class xEBD480010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents ContentArrangementRibbonPageGroup1 As DevExpress.DashboardWin.Bars.ContentArrangementRibbonPageGroup
    Friend WithEvents RangeFilterToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.RangeFilterToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage9 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup23 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup17 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage6 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup6 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents RangeFilterSeriesTypeRibbonPageGroup1 As DevExpress.DashboardWin.Bars.RangeFilterSeriesTypeRibbonPageGroup
    Friend WithEvents RangeFilterInteractivityRibbonPageGroup1 As DevExpress.DashboardWin.Bars.RangeFilterInteractivityRibbonPageGroup
    Friend WithEvents ColoringOptionsRibbonPageGroup5 As DevExpress.DashboardWin.Bars.ColoringOptionsRibbonPageGroup
    Friend WithEvents ChoroplethMapToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.ChoroplethMapToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage10 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup26 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup7 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup18 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage7 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup7 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents MapShapefileRibbonPageGroup17 As DevExpress.DashboardWin.Bars.MapShapefileRibbonPageGroup
    Friend WithEvents MapNavigationPageGroup5 As DevExpress.DashboardWin.Bars.MapNavigationPageGroup
    Friend WithEvents MapShapeLabelsAttributePageGroup1 As DevExpress.DashboardWin.Bars.MapShapeLabelsAttributePageGroup
    Friend WithEvents MapLegendPositionPageGroup4 As DevExpress.DashboardWin.Bars.MapLegendPositionPageGroup
    Friend WithEvents GeoPointMapToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.GeoPointMapToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage11 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup27 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup8 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup19 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents GeoPointMapClusterizationRibbonPageGroup4 As DevExpress.DashboardWin.Bars.GeoPointMapClusterizationRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage8 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup8 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents MapShapefileRibbonPageGroup18 As DevExpress.DashboardWin.Bars.MapShapefileRibbonPageGroup
    Friend WithEvents MapNavigationPageGroup6 As DevExpress.DashboardWin.Bars.MapNavigationPageGroup
    Friend WithEvents MapShapeLabelsAttributePageGroup2 As DevExpress.DashboardWin.Bars.MapShapeLabelsAttributePageGroup
    Friend WithEvents BubbleMapToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.BubbleMapToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage20 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup28 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup9 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup20 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents GeoPointMapClusterizationRibbonPageGroup5 As DevExpress.DashboardWin.Bars.GeoPointMapClusterizationRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage9 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup9 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents MapShapefileRibbonPageGroup19 As DevExpress.DashboardWin.Bars.MapShapefileRibbonPageGroup
    Friend WithEvents MapNavigationPageGroup7 As DevExpress.DashboardWin.Bars.MapNavigationPageGroup
End Class
End Namespace
