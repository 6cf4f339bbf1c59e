Namespace eBOOK.Forms
Partial Class xEBD480010
    Inherits eBookGeneralRibbonForm
    Friend WithEvents GaugeStyleLinearHorizontalBarItem1 As DevExpress.DashboardWin.Bars.GaugeStyleLinearHorizontalBarItem
    Friend WithEvents GaugeStyleLinearVerticalBarItem1 As DevExpress.DashboardWin.Bars.GaugeStyleLinearVerticalBarItem
    Friend WithEvents GaugeShowCaptionsBarItem1 As DevExpress.DashboardWin.Bars.GaugeShowCaptionsBarItem
    Friend WithEvents GalleryRangeFilterSeriesTypeItem1 As DevExpress.DashboardWin.Bars.GalleryRangeFilterSeriesTypeItem
    Friend WithEvents MapLockNavigationBarItem1 As DevExpress.DashboardWin.Bars.MapLockNavigationBarItem
    Friend WithEvents ChoroplethMapShapeLabelsAttributeBarItem1 As DevExpress.DashboardWin.Bars.ChoroplethMapShapeLabelsAttributeBarItem
    Friend WithEvents MapShowLegendBarItem1 As DevExpress.DashboardWin.Bars.MapShowLegendBarItem
    Friend WithEvents GalleryMapLegendPositionItem1 As DevExpress.DashboardWin.Bars.GalleryMapLegendPositionItem
    Friend WithEvents GeoPointMapClusterizationBarItem1 As DevExpress.DashboardWin.Bars.GeoPointMapClusterizationBarItem
    Friend WithEvents MapShapeTitleAttributeBarItem1 As DevExpress.DashboardWin.Bars.MapShapeTitleAttributeBarItem
    Friend WithEvents ChangeWeightedLegendTypeBarItem1 As DevExpress.DashboardWin.Bars.ChangeWeightedLegendTypeBarItem
    Friend WithEvents WeightedLegendNoneBarItem1 As DevExpress.DashboardWin.Bars.WeightedLegendNoneBarItem
    Friend WithEvents WeightedLegendLinearBarItem1 As DevExpress.DashboardWin.Bars.WeightedLegendLinearBarItem
    Friend WithEvents WeightedLegendNestedBarItem1 As DevExpress.DashboardWin.Bars.WeightedLegendNestedBarItem
    Friend WithEvents GalleryWeightedLegendPositionItem1 As DevExpress.DashboardWin.Bars.GalleryWeightedLegendPositionItem
    Friend WithEvents PieMapIsWeightedBarItem1 As DevExpress.DashboardWin.Bars.PieMapIsWeightedBarItem
    Friend WithEvents ComboBoxStandardTypeBarItem1 As DevExpress.DashboardWin.Bars.ComboBoxStandardTypeBarItem
    Friend WithEvents ComboBoxCheckedTypeBarItem1 As DevExpress.DashboardWin.Bars.ComboBoxCheckedTypeBarItem
    Friend WithEvents ListBoxCheckedTypeBarItem1 As DevExpress.DashboardWin.Bars.ListBoxCheckedTypeBarItem
    Friend WithEvents ListBoxRadioTypeBarItem1 As DevExpress.DashboardWin.Bars.ListBoxRadioTypeBarItem
    Friend WithEvents FilterElementShowAllValueBarItem1 As DevExpress.DashboardWin.Bars.FilterElementShowAllValueBarItem
    Friend WithEvents FilterElementEnableSearchBarItem1 As DevExpress.DashboardWin.Bars.FilterElementEnableSearchBarItem
    Friend WithEvents TreeViewAutoExpandBarItem1 As DevExpress.DashboardWin.Bars.TreeViewAutoExpandBarItem
    Friend WithEvents ImageSizeModeClipBarItem1 As DevExpress.DashboardWin.Bars.ImageSizeModeClipBarItem
    Friend WithEvents ImageSizeModeStretchBarItem1 As DevExpress.DashboardWin.Bars.ImageSizeModeStretchBarItem
    Friend WithEvents ImageSizeModeSqueezeBarItem1 As DevExpress.DashboardWin.Bars.ImageSizeModeSqueezeBarItem
    Friend WithEvents ImageSizeModeZoomBarItem1 As DevExpress.DashboardWin.Bars.ImageSizeModeZoomBarItem
    Friend WithEvents ImageAlignmentTopLeftBarItem1 As DevExpress.DashboardWin.Bars.ImageAlignmentTopLeftBarItem
    Friend WithEvents ImageAlignmentCenterLeftBarItem1 As DevExpress.DashboardWin.Bars.ImageAlignmentCenterLeftBarItem
    Friend WithEvents ImageAlignmentBottomLeftBarItem1 As DevExpress.DashboardWin.Bars.ImageAlignmentBottomLeftBarItem
    Friend WithEvents ImageAlignmentTopCenterBarItem1 As DevExpress.DashboardWin.Bars.ImageAlignmentTopCenterBarItem
    Friend WithEvents ImageAlignmentCenterCenterBarItem1 As DevExpress.DashboardWin.Bars.ImageAlignmentCenterCenterBarItem
    Friend WithEvents ImageAlignmentBottomCenterBarItem1 As DevExpress.DashboardWin.Bars.ImageAlignmentBottomCenterBarItem
    Friend WithEvents ImageAlignmentTopRightBarItem1 As DevExpress.DashboardWin.Bars.ImageAlignmentTopRightBarItem
    Friend WithEvents ImageAlignmentCenterRightBarItem1 As DevExpress.DashboardWin.Bars.ImageAlignmentCenterRightBarItem
    Friend WithEvents ImageAlignmentBottomRightBarItem1 As DevExpress.DashboardWin.Bars.ImageAlignmentBottomRightBarItem
    Friend WithEvents TreemapSliceAndDiceLayoutAlgorithmBarItem1 As DevExpress.DashboardWin.Bars.TreemapSliceAndDiceLayoutAlgorithmBarItem
    Friend WithEvents TreemapSquarifiedLayoutAlgorithmBarItem1 As DevExpress.DashboardWin.Bars.TreemapSquarifiedLayoutAlgorithmBarItem
    Friend WithEvents TreemapStripedLayoutAlgorithmBarItem1 As DevExpress.DashboardWin.Bars.TreemapStripedLayoutAlgorithmBarItem
    Friend WithEvents TreemapLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapLayoutDirectionBarItem
    Friend WithEvents TreemapBottomLeftToTopRightLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapBottomLeftToTopRightLayoutDirectionBarItem
End Class
End Namespace
