Namespace eBOOK.Forms
Partial Class xEBD480010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents InsertListBoxBarItem1 As DevExpress.DashboardWin.Bars.InsertListBoxBarItem
    Friend WithEvents InsertTreeViewBarItem1 As DevExpress.DashboardWin.Bars.InsertTreeViewBarItem
    Friend WithEvents InsertImagesBarSubItem1 As DevExpress.DashboardWin.Bars.InsertImagesBarSubItem
    Friend WithEvents InsertImageBarItem1 As DevExpress.DashboardWin.Bars.InsertImageBarItem
    Friend WithEvents InsertBoundImageBarItem1 As DevExpress.DashboardWin.Bars.InsertBoundImageBarItem
    Friend WithEvents InsertTextBoxBarItem1 As DevExpress.DashboardWin.Bars.InsertTextBoxBarItem
    Friend WithEvents InsertGroupBarItem1 As DevExpress.DashboardWin.Bars.InsertGroupBarItem
    Friend WithEvents DashboardTitleBarItem1 As DevExpress.DashboardWin.Bars.DashboardTitleBarItem
    Friend WithEvents SetCurrencyCultureBarItem1 As DevExpress.DashboardWin.Bars.SetCurrencyCultureBarItem
    Friend WithEvents DashboardColorSchemeBarItem1 As DevExpress.DashboardWin.Bars.DashboardColorSchemeBarItem
    Friend WithEvents DashboardParametersBarItem1 As DevExpress.DashboardWin.Bars.DashboardParametersBarItem
    Friend WithEvents DashboardAutomaticUpdatesBarItem1 As DevExpress.DashboardWin.Bars.DashboardAutomaticUpdatesBarItem
    Friend WithEvents NewDataSourceBarItem1 As DevExpress.DashboardWin.Bars.NewDataSourceBarItem
    Friend WithEvents EditSqlConnectionBarItem1 As DevExpress.DashboardWin.Bars.EditSqlConnectionBarItem
    Friend WithEvents EditOlapConnectionBarItem1 As DevExpress.DashboardWin.Bars.EditOlapConnectionBarItem
    Friend WithEvents EditObjectDataSourceBarItem1 As DevExpress.DashboardWin.Bars.EditObjectDataSourceBarItem
    Friend WithEvents EditExcelDataSourceBarItem1 As DevExpress.DashboardWin.Bars.EditExcelDataSourceBarItem
    Friend WithEvents EditEFDataSourceBarItem1 As DevExpress.DashboardWin.Bars.EditEFDataSourceBarItem
    Friend WithEvents EditExtractOptionsBarItem1 As DevExpress.DashboardWin.Bars.EditExtractOptionsBarItem
    Friend WithEvents RenameDataSourceBarItem1 As DevExpress.DashboardWin.Bars.RenameDataSourceBarItem
    Friend WithEvents DeleteDataSourceBarItem1 As DevExpress.DashboardWin.Bars.DeleteDataSourceBarItem
    Friend WithEvents ServerModeBarItem1 As DevExpress.DashboardWin.Bars.ServerModeBarItem
    Friend WithEvents UpateDataExtractBarItem1 As DevExpress.DashboardWin.Bars.UpateDataExtractBarItem
    Friend WithEvents AddCalculatedFieldBarItem1 As DevExpress.DashboardWin.Bars.AddCalculatedFieldBarItem
    Friend WithEvents AddQueryBarItem1 As DevExpress.DashboardWin.Bars.AddQueryBarItem
    Friend WithEvents EditQueryBarItem1 As DevExpress.DashboardWin.Bars.EditQueryBarItem
    Friend WithEvents RenameQueryBarItem1 As DevExpress.DashboardWin.Bars.RenameQueryBarItem
    Friend WithEvents EditQueryFilterBarItem1 As DevExpress.DashboardWin.Bars.EditQueryFilterBarItem
    Friend WithEvents DeleteQueryBarItem1 As DevExpress.DashboardWin.Bars.DeleteQueryBarItem
    Friend WithEvents EditExtractSourceConnectionBarItem1 As DevExpress.DashboardWin.Bars.EditExtractSourceConnectionBarItem
    Friend WithEvents EditExtractSourceBarItem1 As DevExpress.DashboardWin.Bars.EditExtractSourceBarItem
    Friend WithEvents EditExtractSourceQueryBarItem1 As DevExpress.DashboardWin.Bars.EditExtractSourceQueryBarItem
    Friend WithEvents EditDataSourceFilterBarItem1 As DevExpress.DashboardWin.Bars.EditDataSourceFilterBarItem
    Friend WithEvents ClearDataSourceFilterBarItem1 As DevExpress.DashboardWin.Bars.ClearDataSourceFilterBarItem
    Friend WithEvents DashboardSkinsBarItem1 As DevExpress.DashboardWin.Bars.DashboardSkinsBarItem
    Friend WithEvents IgnoreMasterFiltersBarItem1 As DevExpress.DashboardWin.Bars.IgnoreMasterFiltersBarItem
    Friend WithEvents PivotInitialStateBarItem1 As DevExpress.DashboardWin.Bars.PivotInitialStateBarItem
    Friend WithEvents PivotAutoExpandColumnBarItem1 As DevExpress.DashboardWin.Bars.PivotAutoExpandColumnBarItem
    Friend WithEvents PivotAutoExpandRowBarItem1 As DevExpress.DashboardWin.Bars.PivotAutoExpandRowBarItem
    Friend WithEvents PivotShowTotalsBarItem1 As DevExpress.DashboardWin.Bars.PivotShowTotalsBarItem
    Friend WithEvents PivotShowColumnTotalsBarItem1 As DevExpress.DashboardWin.Bars.PivotShowColumnTotalsBarItem
    Friend WithEvents PivotShowRowTotalsBarItem1 As DevExpress.DashboardWin.Bars.PivotShowRowTotalsBarItem
    Friend WithEvents PivotShowGrandTotalsBarItem1 As DevExpress.DashboardWin.Bars.PivotShowGrandTotalsBarItem
End Class
End Namespace
