Namespace eBOOK.Forms
Partial Class xEBD480010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents MapEuropeBarItem1 As DevExpress.DashboardWin.Bars.MapEuropeBarItem


    Friend WithEvents MapAsiaBarItem1 As DevExpress.DashboardWin.Bars.MapAsiaBarItem


    Friend WithEvents MapNorthAmericaBarItem1 As DevExpress.DashboardWin.Bars.MapNorthAmericaBarItem


    Friend WithEvents MapSouthAmericaBarItem1 As DevExpress.DashboardWin.Bars.MapSouthAmericaBarItem


    Friend WithEvents MapAfricaBarItem1 As DevExpress.DashboardWin.Bars.MapAfricaBarItem


    Friend WithEvents MapUSABarItem1 As DevExpress.DashboardWin.Bars.MapUSABarItem


    Friend WithEvents MapCanadaBarItem1 As DevExpress.DashboardWin.Bars.MapCanadaBarItem


    Friend WithEvents MapFullExtentBarItem1 As DevExpress.DashboardWin.Bars.MapFullExtentBarItem


    Friend WithEvents ImageLoadBarItem1 As DevExpress.DashboardWin.Bars.ImageLoadBarItem


    Friend WithEvents ImageImportBarItem1 As DevExpress.DashboardWin.Bars.ImageImportBarItem


    Friend WithEvents TextBoxEditTextBarItem1 As DevExpress.DashboardWin.Bars.TextBoxEditTextBarItem


    Friend WithEvents TextBoxInsertFieldBarItem1 As DevExpress.DashboardWin.Bars.TextBoxInsertFieldBarItem


    Friend WithEvents RangeFilterEditDateTimePeriodsBarItem1 As DevExpress.DashboardWin.Bars.RangeFilterEditDateTimePeriodsBarItem


    Friend WithEvents PivotResetLayoutOptionsBarItem1 As DevExpress.DashboardWin.Bars.PivotResetLayoutOptionsBarItem


    Friend WithEvents DashboardBackstageRecentTab1 As DevExpress.DashboardWin.Bars.DashboardBackstageRecentTab


    Friend WithEvents DashboardBackstageNewButton1 As DevExpress.DashboardWin.Bars.DashboardBackstageNewButton


    Friend WithEvents DashboardBackstageOpenButton1 As DevExpress.DashboardWin.Bars.DashboardBackstageOpenButton


    Friend WithEvents DashboardBackstageSaveButton1 As DevExpress.DashboardWin.Bars.DashboardBackstageSaveButton


    Friend WithEvents DashboardBackstageSaveAsButton1 As DevExpress.DashboardWin.Bars.DashboardBackstageSaveAsButton


    Friend WithEvents FileNewBarItem1 As DevExpress.DashboardWin.Bars.FileNewBarItem


    Friend WithEvents FileOpenBarItem1 As DevExpress.DashboardWin.Bars.FileOpenBarItem


    Friend WithEvents FileSaveBarItem1 As DevExpress.DashboardWin.Bars.FileSaveBarItem


    Friend WithEvents FileSaveAsBarItem1 As DevExpress.DashboardWin.Bars.FileSaveAsBarItem


    Friend WithEvents QuickAccessUndoBarItem1 As DevExpress.DashboardWin.Bars.QuickAccessUndoBarItem


    Friend WithEvents QuickAccessRedoBarItem1 As DevExpress.DashboardWin.Bars.QuickAccessRedoBarItem


    Friend WithEvents UndoBarItem1 As DevExpress.DashboardWin.Bars.UndoBarItem


    Friend WithEvents RedoBarItem1 As DevExpress.DashboardWin.Bars.RedoBarItem


    Friend WithEvents InsertPivotBarItem1 As DevExpress.DashboardWin.Bars.InsertPivotBarItem


    Friend WithEvents InsertGridBarItem1 As DevExpress.DashboardWin.Bars.InsertGridBarItem


    Friend WithEvents InsertChartBarItem1 As DevExpress.DashboardWin.Bars.InsertChartBarItem


    Friend WithEvents InsertScatterChartBarItem1 As DevExpress.DashboardWin.Bars.InsertScatterChartBarItem


    Friend WithEvents InsertPiesBarItem1 As DevExpress.DashboardWin.Bars.InsertPiesBarItem


    Friend WithEvents InsertGaugesBarItem1 As DevExpress.DashboardWin.Bars.InsertGaugesBarItem


    Friend WithEvents InsertCardsBarItem1 As DevExpress.DashboardWin.Bars.InsertCardsBarItem


    Friend WithEvents InsertTreemapBarItem1 As DevExpress.DashboardWin.Bars.InsertTreemapBarItem


    Friend WithEvents InsertChoroplethMapBarItem1 As DevExpress.DashboardWin.Bars.InsertChoroplethMapBarItem


    Friend WithEvents InsertGeoPointMapBarSubItem1 As DevExpress.DashboardWin.Bars.InsertGeoPointMapBarSubItem


    Friend WithEvents InsertGeoPointMapBarItem1 As DevExpress.DashboardWin.Bars.InsertGeoPointMapBarItem


    Friend WithEvents InsertBubbleMapBarItem1 As DevExpress.DashboardWin.Bars.InsertBubbleMapBarItem


    Friend WithEvents InsertPieMapBarItem1 As DevExpress.DashboardWin.Bars.InsertPieMapBarItem


    Friend WithEvents InsertRangeFilterBarItem1 As DevExpress.DashboardWin.Bars.InsertRangeFilterBarItem


    Friend WithEvents InsertFilterElementSubItem1 As DevExpress.DashboardWin.Bars.InsertFilterElementSubItem


    Friend WithEvents InsertComboBoxBarItem1 As DevExpress.DashboardWin.Bars.InsertComboBoxBarItem


End Class
End Namespace
