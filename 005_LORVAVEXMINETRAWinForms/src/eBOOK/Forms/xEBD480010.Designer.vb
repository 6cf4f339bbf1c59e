Namespace eBOOK.Forms
Partial Public Class xEBD480010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents dashboardDesigner1 As DevExpress.DashboardWin.DashboardDesigner
    Friend WithEvents dashboardBackstageViewControl1 As DevExpress.DashboardWin.Bars.DashboardBackstageViewControl
    Friend WithEvents dashboardBackstageViewClientControl1 As DevExpress.XtraBars.Ribbon.BackstageViewClientControl
    Friend WithEvents recentDashboardsControl1 As DevExpress.DashboardWin.Bars.RecentDashboardsControl
    Friend WithEvents dashboardBarAndDockingController1 As DevExpress.DashboardWin.Native.DashboardBarAndDockingController
    Friend WithEvents dashboardPopupMenu1 As DevExpress.DashboardWin.DashboardPopupMenu
    Friend WithEvents showItemCaptionBarItem1 As DevExpress.DashboardWin.Bars.ShowItemCaptionBarItem
    Friend WithEvents duplicateItemBarItem1 As DevExpress.DashboardWin.Bars.DuplicateItemBarItem
    Friend WithEvents deleteItemBarItem1 As DevExpress.DashboardWin.Bars.DeleteItemBarItem
    Friend WithEvents convertDashboardItemTypeBarItem1 As DevExpress.DashboardWin.Bars.ConvertDashboardItemTypeBarItem
    Friend WithEvents convertToPivotBarItem1 As DevExpress.DashboardWin.Bars.ConvertToPivotBarItem
    Friend WithEvents convertToGridBarItem1 As DevExpress.DashboardWin.Bars.ConvertToGridBarItem
    Friend WithEvents convertToChartBarItem1 As DevExpress.DashboardWin.Bars.ConvertToChartBarItem
    Friend WithEvents convertToScatterChartBarItem1 As DevExpress.DashboardWin.Bars.ConvertToScatterChartBarItem
    Friend WithEvents convertToPieBarItem1 As DevExpress.DashboardWin.Bars.ConvertToPieBarItem
    Friend WithEvents convertToGaugeBarItem1 As DevExpress.DashboardWin.Bars.ConvertToGaugeBarItem
    Friend WithEvents convertToCardBarItem1 As DevExpress.DashboardWin.Bars.ConvertToCardBarItem
    Friend WithEvents convertToTreemapBarItem1 As DevExpress.DashboardWin.Bars.ConvertToTreemapBarItem
    Friend WithEvents convertToChoroplethMapBarItem1 As DevExpress.DashboardWin.Bars.ConvertToChoroplethMapBarItem
    Friend WithEvents convertGeoPointMapBaseBarItem1 As DevExpress.DashboardWin.Bars.ConvertGeoPointMapBaseBarItem
    Friend WithEvents convertToGeoPointMapBarItem1 As DevExpress.DashboardWin.Bars.ConvertToGeoPointMapBarItem
    Friend WithEvents convertToBubbleMapBarItem1 As DevExpress.DashboardWin.Bars.ConvertToBubbleMapBarItem
    Friend WithEvents convertToPieMapBarItem1 As DevExpress.DashboardWin.Bars.ConvertToPieMapBarItem
    Friend WithEvents convertToRangeFilterBarItem1 As DevExpress.DashboardWin.Bars.ConvertToRangeFilterBarItem
    Friend WithEvents convertToFilterElementsBaseBarItem1 As DevExpress.DashboardWin.Bars.ConvertToFilterElementsBaseBarItem
    Friend WithEvents convertToComboBoxBarItem1 As DevExpress.DashboardWin.Bars.ConvertToComboBoxBarItem
    Friend WithEvents convertToListBoxBarItem1 As DevExpress.DashboardWin.Bars.ConvertToListBoxBarItem
    Friend WithEvents convertToTreeViewBarItem1 As DevExpress.DashboardWin.Bars.ConvertToTreeViewBarItem
    Friend WithEvents convertToBoundImageBarItem1 As DevExpress.DashboardWin.Bars.ConvertToBoundImageBarItem
    Friend WithEvents convertToTextBoxBarItem1 As DevExpress.DashboardWin.Bars.ConvertToTextBoxBarItem
    Friend WithEvents removeDataItemsBarItem1 As DevExpress.DashboardWin.Bars.RemoveDataItemsBarItem
    Friend WithEvents transposeItemBarItem1 As DevExpress.DashboardWin.Bars.TransposeItemBarItem
    Friend WithEvents editRulesBarItem1 As DevExpress.DashboardWin.Bars.EditRulesBarItem
    Friend WithEvents editItemNamesBarItem1 As DevExpress.DashboardWin.Bars.EditItemNamesBarItem
    Friend WithEvents deleteGroupBarItem1 As DevExpress.DashboardWin.Bars.DeleteGroupBarItem
    Friend WithEvents editFilterBarItem1 As DevExpress.DashboardWin.Bars.EditFilterBarItem
    Friend WithEvents clearFilterBarItem1 As DevExpress.DashboardWin.Bars.ClearFilterBarItem
    Friend WithEvents updateDataBarItem1 As DevExpress.DashboardWin.Bars.UpdateDataBarItem
    Friend WithEvents mapLoadBarItem1 As DevExpress.DashboardWin.Bars.MapLoadBarItem
    Friend WithEvents mapImportBarItem1 As DevExpress.DashboardWin.Bars.MapImportBarItem
    Friend WithEvents mapDefaultShapefileBarItem1 As DevExpress.DashboardWin.Bars.MapDefaultShapefileBarItem
    Friend WithEvents mapWorldCountriesBarItem1 As DevExpress.DashboardWin.Bars.MapWorldCountriesBarItem
End Class
End Namespace
