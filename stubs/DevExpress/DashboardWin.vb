' Stand-in for DevExpress (DevExpress.DashboardWin, .DashboardCommon, .DataAccess.ConnectionParameters): the dashboard
' designer and viewer keep the dashboard loaded into them and draw an empty panel; nothing is computed or rendered.
Namespace DevExpress.DashboardCommon


    Public Enum DashboardExportFormat
        PDF = 0
        Image = 1
        Excel = 2
    End Enum

    Public Class DashboardItem
        Public Property ComponentName As String
        Public Property Name As String
    End Class

    Public Class DashboardItemCollection
        Inherits List(Of DashboardItem)
    End Class

    Public Class Dashboard
        Implements IDisposable
        Public ReadOnly Property Items As New DashboardItemCollection
        Public ReadOnly Property Parameters As New ArrayList
        Public Property Title As New DashboardTitle
        Public Sub LoadFromXml(fileName As String)
        End Sub
        Public Sub LoadFromXml(stream As IO.Stream)
        End Sub
        Public Sub SaveToXml(fileName As String)
        End Sub
        Public Sub SaveToXml(stream As IO.Stream)
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>The rows behind a dashboard item; the stand-in computes none.</summary>
    Public Class DashboardUnderlyingDataSet
        Private ReadOnly fRows As New List(Of Dictionary(Of String, Object))
        Public ReadOnly Property RowCount As Integer
            Get
                Return fRows.Count
            End Get
        End Property
        Public Function GetValue(rowIndex As Integer, columnName As String) As Object
            If rowIndex < 0 OrElse rowIndex >= fRows.Count Then Return Nothing
            Dim v As Object = Nothing
            fRows(rowIndex).TryGetValue(columnName, v)
            Return v
        End Function
    End Class

    Public Class DashboardConnectionErrorEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
        Public Property Cancel As Boolean
        Public Property Exception As Exception
    End Class

    Public Delegate Sub DashboardConnectionErrorEventHandler(sender As Object, e As DashboardConnectionErrorEventArgs)

    Public Class DashboardConfigureDataConnectionEventArgs
        Inherits EventArgs
        Public Property ConnectionParameters As DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase
    End Class

    Public Delegate Sub DashboardConfigureDataConnectionEventHandler(sender As Object, e As DashboardConfigureDataConnectionEventArgs)

    Public Class DashboardTitle
        Public Property Text As String
        Public Property Visible As Boolean = True
    End Class

End Namespace

Namespace DevExpress.DashboardWin

    Public Class DashboardLoadedEventArgs
        Inherits EventArgs
        Public Sub New(dashboard As DevExpress.DashboardCommon.Dashboard)
            Me.Dashboard = dashboard
        End Sub
        Public ReadOnly Property Dashboard As DevExpress.DashboardCommon.Dashboard
    End Class

    Public Delegate Sub DashboardLoadedEventHandler(sender As Object, e As DashboardLoadedEventArgs)

    Public Class DashboardItemMouseActionEventArgs
        Inherits EventArgs
        Public Property Data As Object
        Public Function GetUnderlyingData() As DevExpress.DashboardCommon.DashboardUnderlyingDataSet
            Return New DevExpress.DashboardCommon.DashboardUnderlyingDataSet
        End Function
    End Class

    Public Delegate Sub DashboardItemMouseActionEventHandler(sender As Object, e As DashboardItemMouseActionEventArgs)


    Public Class DashboardPopupMenu
        Inherits DevExpress.XtraBars.PopupMenu
    End Class

    ''' <summary>Holds a dashboard; draws an empty panel.</summary>
    Public Class DashboardViewer
        Inherits Control
        Implements ISupportInitialize
        Public Event DashboardLoaded As DashboardLoadedEventHandler
        Public Event DashboardItemClick As DashboardItemMouseActionEventHandler
        Public Event ConnectionError As DevExpress.DashboardCommon.DashboardConnectionErrorEventHandler
        Public Event ConfigureDataConnection As DevExpress.DashboardCommon.DashboardConfigureDataConnectionEventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property Dashboard As DevExpress.DashboardCommon.Dashboard
        Public Property AsyncMode As Boolean
        Public Property UseNeutralFilterMode As Boolean
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Sub LoadDashboard(fileName As String)
            Dashboard = New DevExpress.DashboardCommon.Dashboard
            Dashboard.LoadFromXml(fileName)
            RaiseEvent DashboardLoaded(Me, New DashboardLoadedEventArgs(Dashboard))
        End Sub
        Public Sub LoadDashboard(stream As IO.Stream)
            Dashboard = New DevExpress.DashboardCommon.Dashboard
            RaiseEvent DashboardLoaded(Me, New DashboardLoadedEventArgs(Dashboard))
        End Sub
        Public Sub ShowPrintPreview()
        End Sub
        Public Sub ShowExportDashboardDialog(format As DevExpress.DashboardCommon.DashboardExportFormat)
        End Sub
        Public Sub ExportToPdf(path As String)
        End Sub
        Public Sub ExportToPdf(stream As IO.Stream)
        End Sub
        Public Function GetUnderlyingControl(componentName As String) As Control
            Return Nothing
        End Function
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DashboardDesigner
        Inherits DashboardViewer
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
        Public Property MenuManager As Object
        Public Property Ribbon As DevExpress.XtraBars.Ribbon.RibbonControl
        Public Sub SaveDashboard(fileName As String)
            If Dashboard IsNot Nothing Then Dashboard.SaveToXml(fileName)
        End Sub
    End Class

End Namespace

Namespace DevExpress.DashboardWin.Native

    Public Class DashboardBarAndDockingController
        Inherits DevExpress.XtraBars.BarAndDockingController
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

End Namespace

' ---- DevExpress.DashboardWin.Bars: item, page and group classes the callers name (plain bar items, ribbon pages and groups) ----
Namespace DevExpress.DashboardWin.Bars

    Public Class AddCalculatedFieldBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class AddQueryBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class BoundImageToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class BubbleMapToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class CardsToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class ChangeWeightedLegendTypeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChartLayoutPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ChartLegendPositionPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ChartRotateBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChartShowLegendBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChartStylePageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ChartTargetDimensionsArgumentsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChartTargetDimensionsPointsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChartTargetDimensionsSeriesBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChartToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class ChartXAxisSettingsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChartYAxisSettingsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChoroplethMapShapeLabelsAttributeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChoroplethMapToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class ClearDataSourceFilterBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ClearFilterBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ColoringOptionsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ComboBoxCheckedTypeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ComboBoxStandardTypeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class CommonItemDesignRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ContentArrangeInColumnsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ContentArrangeInRowsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ContentArrangementCountBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ContentArrangementRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ContentAutoArrangeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertDashboardItemTypeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertGeoPointMapBaseBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToBoundImageBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToBubbleMapBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToCardBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToChartBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToChoroplethMapBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToComboBoxBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToFilterElementsBaseBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToGaugeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToGeoPointMapBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToGridBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToListBoxBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToPieBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToPieMapBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToPivotBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToRangeFilterBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToScatterChartBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToTextBoxBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToTreeViewBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ConvertToTreemapBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class CrossDataSourceFilteringBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DashboardAutomaticUpdatesBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DashboardBackstageNewButton
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DashboardBackstageOpenButton
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DashboardBackstageSaveAsButton
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DashboardBackstageSaveButton
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DashboardBarController
        Inherits DevExpress.XtraBars.BarItemsController
    End Class

    Public Class DashboardColorSchemeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DashboardDesignRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class DashboardItemDesignRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class DashboardParametersBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DashboardSkinsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DashboardTitleBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DataRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class DataSourceFilteringRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class DataSourceRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class DataSourceRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class DeleteDataSourceBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DeleteGroupBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DeleteItemBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DeleteQueryBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DrillDownBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DuplicateItemBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditActualColorsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditDataSourceFilterBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditEFDataSourceBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditExcelDataSourceBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditExtractOptionsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditExtractSourceBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditExtractSourceConnectionBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditExtractSourceQueryBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditFilterBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditItemNamesBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditObjectDataSourceBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditOlapConnectionBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditQueryBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditQueryFilterBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditRulesBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditSqlConnectionBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ExtractSourceRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class FileNewBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FileOpenBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FileRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class FileSaveAsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FileSaveBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FilterElementEnableSearchBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FilterElementItemOptionsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class FilterElementShowAllValueBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FilterElementToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class FilterElementTypeRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class FilteringRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class GalleryChartLegendPositionItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GalleryChartSeriesTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GalleryMapLegendPositionItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GalleryRangeFilterSeriesTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GalleryScatterChartLegendPositionItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GalleryWeightedLegendPositionItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GaugeShowCaptionsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GaugeStyleFullCircularBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GaugeStyleHalfCircularBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GaugeStyleLeftQuarterCircularBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GaugeStyleLinearHorizontalBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GaugeStyleLinearVerticalBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GaugeStyleRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class GaugeStyleRightQuarterCircularBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GaugeStyleThreeForthCircularBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GaugesLabelsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class GaugesToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class GeoPointMapClusterizationBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GeoPointMapClusterizationRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class GeoPointMapToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class GridAutoFitToContentsColumnWidthModeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GridAutoFitToGridColumnWidthModeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GridBandedRowsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GridColumnHeadersBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GridColumnWidthModeRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class GridHorizontalLinesBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GridLayoutRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class GridMergeCellsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GridStyleRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class GridToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class GridVerticalLinesBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GridWordWrapBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GroupIgnoreMasterFilterBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GroupMasterFilterBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GroupOperationRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class GroupToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class HistoryRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class HomeRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class IgnoreMasterFiltersBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageAlignmentBottomCenterBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageAlignmentBottomLeftBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageAlignmentBottomRightBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageAlignmentCenterCenterBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageAlignmentCenterLeftBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageAlignmentCenterRightBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageAlignmentRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ImageAlignmentTopCenterBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageAlignmentTopLeftBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageAlignmentTopRightBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageImportBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageLoadBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageOpenRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ImageSizeModeClipBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageSizeModeRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ImageSizeModeSqueezeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageSizeModeStretchBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageSizeModeZoomBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ImageToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class InsertBoundImageBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertBubbleMapBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertCardsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertChartBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertChoroplethMapBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertComboBoxBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertFilterElementSubItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class InsertGaugesBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertGeoPointMapBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertGeoPointMapBarSubItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class InsertGridBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertGroupBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertImageBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertImagesBarSubItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class InsertListBoxBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertPieMapBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertPiesBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertPivotBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertRangeFilterBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class InsertScatterChartBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTextBoxBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTreeViewBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTreemapBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InteractivitySettingsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ItemOperationRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ListBoxCheckedTypeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ListBoxRadioTypeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ManualGridColumnWidthModeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapAfricaBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapAsiaBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapCanadaBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapDefaultShapefileBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapEuropeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapFullExtentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapImportBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapLegendPositionPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class MapLoadBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapLockNavigationBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapNavigationPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class MapNorthAmericaBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapShapeLabelsAttributePageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class MapShapeTitleAttributeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapShapefileRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class MapShowLegendBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapSouthAmericaBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapUSABarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MapWorldCountriesBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MasterFilterBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MasterFilterRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class MultipleValuesMasterFilterBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class NewDataSourceBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelPositionBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelPositionInsideBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelPositionOutsideBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsDataLabelArgumentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsArgumentAndPercentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsArgumentAndValueBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsArgumentValueAndPercentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsNoneBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsPercentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsValueAndPercentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsDataLabelsValueBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class PieLabelsTooltipsArgumentAndPercentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsTooltipsArgumentAndValueBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsTooltipsArgumentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsTooltipsArgumentValueAndPercentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsTooltipsNoneBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsTooltipsPercentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsTooltipsValueAndPercentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieLabelsTooltipsValueBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieMapIsWeightedBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieMapOptionsPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class PieMapToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class PieShowCaptionsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieStyleDonutBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieStylePieBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieStyleRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class PieTargetDimensionsArgumentsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieTargetDimensionsPointsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieTargetDimensionsSeriesBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PieTooltipsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PiesToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class PivotAutoExpandColumnBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotAutoExpandRowBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotColumnTotalsPositionBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotColumnTotalsPositionFarBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotColumnTotalsPositionNearBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotInitialStateBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotInitialStateRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class PivotLayoutRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class PivotLayoutTypeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotLayoutTypeCompactBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotLayoutTypeTabularBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotResetLayoutOptionsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotRowTotalsPositionBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotRowTotalsPositionBottomBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotRowTotalsPositionTopBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotShowColumnGrandTotalsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotShowColumnTotalsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotShowGrandTotalsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotShowRowGrandTotalsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotShowRowTotalsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotShowTotalsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class PivotValuesPositionBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotValuesPositionColumnsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PivotValuesPositionRowsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class QuickAccessHistoryRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class QuickAccessRedoBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class QuickAccessUndoBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class RangeFilterEditDateTimePeriodsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class RangeFilterInteractivityRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class RangeFilterSeriesTypeRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class RangeFilterToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class RedoBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class RemoveDataItemsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class RenameDataSourceBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class RenameQueryBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ScatterChartLayoutPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ScatterChartLegendPositionPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ScatterChartPointLabelOptionsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ScatterChartPointLabelPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ScatterChartRotateBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ScatterChartShowLegendBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ScatterChartToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class ScatterChartXAxisSettingsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ScatterChartYAxisSettingsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ServerModeBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetCurrencyCultureBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowItemCaptionBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SkinsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class SqlDataSourceQueryRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TargetDimensionsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TextBoxEditTextBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TextBoxEditingRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TextBoxEditorBarController
        Inherits DevExpress.XtraBars.BarItemsController
    End Class

    Public Class TextBoxEditorRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class TextBoxInsertFieldBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TextBoxToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class TransposeItemBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreeViewAutoExpandBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreeViewLayoutRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TreeViewOptionsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TreemapBottomLeftToTopRightLayoutDirectionBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapBottomRightToTopLeftLayoutDirectionBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapGroupLabelsArgumentAndValueBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapGroupLabelsArgumentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapGroupLabelsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapGroupLabelsNoneBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapGroupLabelsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TreemapGroupLabelsValueBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapGroupTooltipsArgumentAndValueBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapGroupTooltipsArgumentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapGroupTooltipsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapGroupTooltipsNoneBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapGroupTooltipsValueBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapLayoutDirectionBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapLayoutRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TreemapSliceAndDiceLayoutAlgorithmBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapSquarifiedLayoutAlgorithmBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapStripedLayoutAlgorithmBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapTileLabelsArgumentAndValueBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapTileLabelsArgumentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapTileLabelsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapTileLabelsNoneBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapTileLabelsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TreemapTileLabelsValueBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapTileTooltipsArgumentAndValueBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapTileTooltipsArgumentBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapTileTooltipsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapTileTooltipsNoneBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapTileTooltipsValueBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class TreemapTopLeftToBottomRightLayoutDirectionBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class TreemapTopRightToBottomLeftLayoutDirectionBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class UndoBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class UpateDataExtractBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class UpdateDataBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class UseGlobalColorsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class UseLocalColorsBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ViewRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class WeightedLegendLinearBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class WeightedLegendNestedBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class WeightedLegendNoneBarItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class WeightedLegendPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

End Namespace
' ---- end DevExpress.DashboardWin.Bars ----

Namespace DevExpress.DashboardWin.Bars

    Public Class DashboardBackstageViewControl
        Inherits DevExpress.XtraBars.Ribbon.BackstageViewControl
    End Class

    Public Class DashboardBackstageRecentTab
        Inherits Component
        Public Property Caption As String
        Public Property Name As String
    End Class

    Public Class RecentDashboardsControl
        Inherits Control
    End Class

End Namespace

Namespace DevExpress.DataAccess.ConnectionParameters

    Public Enum MsSqlAuthorizationType
        Windows = 0
        SqlServer = 1
    End Enum

    Public Class DataConnectionParametersBase
    End Class

    ''' <summary>The SQL Server connection a dashboard data source uses; kept as set.</summary>
    Public Class MsSqlConnectionParameters
        Inherits DataConnectionParametersBase
        Public Property ServerName As String
        Public Property DatabaseName As String
        Public Property UserName As String
        Public Property Password As String
        Public Property AuthorizationType As MsSqlAuthorizationType
    End Class

End Namespace
