' Declares part of a partial ribbon form class: DevExpress dashboard ribbon bar items for the
' pivot, grid and chart settings of a dashboard item. Every field is Friend WithEvents, so methods
' of this class can handle its events with a Handles clause, and other code in the same assembly
' can reach the item directly. The fields start as Nothing, so using a member of one before it is
' assigned throws a NullReferenceException.
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Forms
Imports DevExpress.DashboardCommon
Imports DevExpress.DashboardWin
Imports DevExpress.DashboardWin.ViewModel
Imports DevExpress.XtraBars
Imports Evrera.MINETRA.eBOOK.Logic
Imports Evrera.MINETRA.WinForms.eBOOK.UserControls
Imports DevExpress.DashboardWin.Native
Imports DevExpress.Utils.Menu
Imports Evrera.MINETRA.Extension
Imports DevExpress.DashboardCommon.ViewModel
Imports LORVAVEX.MINETRA.BO

Namespace eBOOK.Forms

    Partial Public Class xEBD480010
        Inherits eBookGeneralRibbonForm

#Region "Component Designer generated code"

        ''' <summary>
        ''' The grand totals item is declared with its column-only and row-only companions, so the
        ''' three can be placed and handled together as one group.
        ''' </summary>
        Friend WithEvents PivotShowGrandTotalsBarItem As DevExpress.DashboardWin.Bars.PivotShowGrandTotalsBarItem
        Friend WithEvents PivotShowColumnGrandTotalsBarItem As DevExpress.DashboardWin.Bars.PivotShowColumnGrandTotalsBarItem
        Friend WithEvents PivotShowRowGrandTotalsBarItem As DevExpress.DashboardWin.Bars.PivotShowRowGrandTotalsBarItem
        ''' <summary>
        ''' Compact and tabular are the two choices under the layout type item; a pivot uses one
        ''' layout at a time.
        ''' </summary>
        Friend WithEvents PivotLayoutTypeBarItem As DevExpress.DashboardWin.Bars.PivotLayoutTypeBarItem
        Friend WithEvents PivotLayoutTypeCompactBarItem As DevExpress.DashboardWin.Bars.PivotLayoutTypeCompactBarItem
        Friend WithEvents PivotLayoutTypeTabularBarItem As DevExpress.DashboardWin.Bars.PivotLayoutTypeTabularBarItem
        ''' <summary>
        ''' Each totals-position item is followed by its two choices: top or bottom for row totals,
        ''' near or far for column totals.
        ''' </summary>
        Friend WithEvents PivotRowTotalsPositionBarItem As DevExpress.DashboardWin.Bars.PivotRowTotalsPositionBarItem
        Friend WithEvents PivotRowTotalsPositionTopBarItem As DevExpress.DashboardWin.Bars.PivotRowTotalsPositionTopBarItem
        Friend WithEvents PivotRowTotalsPositionBottomBarItem As DevExpress.DashboardWin.Bars.PivotRowTotalsPositionBottomBarItem
        Friend WithEvents PivotColumnTotalsPositionBarItem As DevExpress.DashboardWin.Bars.PivotColumnTotalsPositionBarItem
        Friend WithEvents PivotColumnTotalsPositionNearBarItem As DevExpress.DashboardWin.Bars.PivotColumnTotalsPositionNearBarItem
        Friend WithEvents PivotColumnTotalsPositionFarBarItem As DevExpress.DashboardWin.Bars.PivotColumnTotalsPositionFarBarItem
        ''' <summary>
        ''' Chooses whether a pivot with several values lays those values out as columns or as rows.
        ''' </summary>
        Friend WithEvents PivotValuesPositionBarItem As DevExpress.DashboardWin.Bars.PivotValuesPositionBarItem
        Friend WithEvents PivotValuesPositionColumnsBarItem As DevExpress.DashboardWin.Bars.PivotValuesPositionColumnsBarItem
        Friend WithEvents PivotValuesPositionRowsBarItem As DevExpress.DashboardWin.Bars.PivotValuesPositionRowsBarItem
        ''' <summary>
        ''' Interactivity items: single and multiple value master filtering, drill-down, and
        ''' filtering across data sources.
        ''' </summary>
        Friend WithEvents MasterFilterBarItem As DevExpress.DashboardWin.Bars.MasterFilterBarItem
        Friend WithEvents MultipleValuesMasterFilterBarItem As DevExpress.DashboardWin.Bars.MultipleValuesMasterFilterBarItem
        Friend WithEvents DrillDownBarItem As DevExpress.DashboardWin.Bars.DrillDownBarItem
        Friend WithEvents CrossDataSourceFilteringBarItem As DevExpress.DashboardWin.Bars.CrossDataSourceFilteringBarItem


        ''' <summary>
        ''' Grid display toggles, each turning one visual option of the grid on or off on its own.
        ''' </summary>
        Friend WithEvents GridHorizontalLinesBarItem As DevExpress.DashboardWin.Bars.GridHorizontalLinesBarItem
        Friend WithEvents GridVerticalLinesBarItem As DevExpress.DashboardWin.Bars.GridVerticalLinesBarItem
        Friend WithEvents GridBandedRowsBarItem As DevExpress.DashboardWin.Bars.GridBandedRowsBarItem
        Friend WithEvents GridMergeCellsBarItem As DevExpress.DashboardWin.Bars.GridMergeCellsBarItem
        Friend WithEvents GridColumnHeadersBarItem As DevExpress.DashboardWin.Bars.GridColumnHeadersBarItem
        Friend WithEvents GridWordWrapBarItem As DevExpress.DashboardWin.Bars.GridWordWrapBarItem
        ''' <summary>
        ''' Three column width modes follow: fit to contents, fit to grid, and manual. A grid
        ''' applies one mode at a time.
        ''' </summary>
        Friend WithEvents GridAutoFitToContentsColumnWidthModeBarItem As DevExpress.DashboardWin.Bars.GridAutoFitToContentsColumnWidthModeBarItem
        Friend WithEvents GridAutoFitToGridColumnWidthModeBarItem As DevExpress.DashboardWin.Bars.GridAutoFitToGridColumnWidthModeBarItem
        Friend WithEvents ManualGridColumnWidthModeBarItem As DevExpress.DashboardWin.Bars.ManualGridColumnWidthModeBarItem


        ''' <summary>
        ''' Chooses which chart dimensions (arguments, series or points) filtering and drill-down
        ''' act on.
        ''' </summary>
        Friend WithEvents ChartTargetDimensionsArgumentsBarItem As DevExpress.DashboardWin.Bars.ChartTargetDimensionsArgumentsBarItem
        Friend WithEvents ChartTargetDimensionsSeriesBarItem As DevExpress.DashboardWin.Bars.ChartTargetDimensionsSeriesBarItem
        Friend WithEvents ChartTargetDimensionsPointsBarItem As DevExpress.DashboardWin.Bars.ChartTargetDimensionsPointsBarItem
        Friend WithEvents ChartRotateBarItem As DevExpress.DashboardWin.Bars.ChartRotateBarItem
        Friend WithEvents ChartXAxisSettingsBarItem As DevExpress.DashboardWin.Bars.ChartXAxisSettingsBarItem
        Friend WithEvents ChartYAxisSettingsBarItem As DevExpress.DashboardWin.Bars.ChartYAxisSettingsBarItem
        Friend WithEvents ChartShowLegendBarItem As DevExpress.DashboardWin.Bars.ChartShowLegendBarItem
        ''' <summary>
        ''' Galleries that list the legend positions and series types a chart can use.
        ''' </summary>
        Friend WithEvents GalleryChartLegendPositionItem As DevExpress.DashboardWin.Bars.GalleryChartLegendPositionItem
        Friend WithEvents GalleryChartSeriesTypeItem As DevExpress.DashboardWin.Bars.GalleryChartSeriesTypeItem
        ''' <summary>
        ''' A chart colors its items with either the dashboard-wide scheme or a local one; the last
        ''' item edits the colors in use.
        ''' </summary>
        Friend WithEvents UseGlobalColorsBarItem As DevExpress.DashboardWin.Bars.UseGlobalColorsBarItem
        Friend WithEvents UseLocalColorsBarItem As DevExpress.DashboardWin.Bars.UseLocalColorsBarItem
        Friend WithEvents EditActualColorsBarItem As DevExpress.DashboardWin.Bars.EditActualColorsBarItem
        ''' <summary>
        ''' Scatter chart copies of the rotate and X-axis items, kept separate from the ordinary
        ''' chart ones.
        ''' </summary>
        Friend WithEvents ScatterChartRotateBarItem As DevExpress.DashboardWin.Bars.ScatterChartRotateBarItem
        Friend WithEvents ScatterChartXAxisSettingsBarItem As DevExpress.DashboardWin.Bars.ScatterChartXAxisSettingsBarItem

#End Region

    End Class

End Namespace
