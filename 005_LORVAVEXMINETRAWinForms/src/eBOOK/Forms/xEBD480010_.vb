' Declares the controls and data of a ribbon form that inherits eBookGeneralRibbonForm. The form
' combines two ribbon sets: rich-text editing pages for paragraph alignment, tables and floating
' pictures, and dashboard designer pages for home, data source and view commands. It adds two save
' buttons and a workflow group. Four auto-properties carry dashboard-related values and a list of
' report question entries.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.Forms
Partial Public Class xEBD480010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents ToggleParagraphAlignmentRightItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentRightItem

    ''' <summary>
    ''' tcRT holds the table styles group and tcTH holds the table border-drawing group.
    ''' </summary>
    Friend WithEvents tcRT As DevExpress.XtraRichEdit.UI.TableStylesRibbonPageGroup
    Friend WithEvents tcTH As DevExpress.XtraRichEdit.UI.TableDrawBordersRibbonPageGroup

    ''' <summary>
    ''' The table layout page and the five groups after it cover the table, rows and columns,
    ''' merging, cell size and alignment commands.
    ''' </summary>
    Friend WithEvents TableLayout As DevExpress.XtraRichEdit.UI.TableLayoutRibbonPage
    Friend WithEvents PageGroupTable As DevExpress.XtraRichEdit.UI.TableTableRibbonPageGroup
    Friend WithEvents PageGroupRowsAndColumns As DevExpress.XtraRichEdit.UI.TableRowsAndColumnsRibbonPageGroup
    Friend WithEvents PageGroupMerge As DevExpress.XtraRichEdit.UI.TableMergeRibbonPageGroup
    Friend WithEvents PageGroupCellSize As DevExpress.XtraRichEdit.UI.TableCellSizeRibbonPageGroup
    Friend WithEvents PageGroupAlignment As DevExpress.XtraRichEdit.UI.TableAlignmentRibbonPageGroup

    ''' <summary>
    ''' The floating picture format page with its shape style and arrange groups.
    ''' </summary>
    Friend WithEvents FloatingPictureToolsFormat As DevExpress.XtraRichEdit.UI.FloatingPictureToolsFormatPage
    Friend WithEvents FloatingPictureToolsShapeStyles As DevExpress.XtraRichEdit.UI.FloatingPictureToolsShapeStylesPageGroup
    Friend WithEvents FloatingPictureToolsArrange As DevExpress.XtraRichEdit.UI.FloatingPictureToolsArrangePageGroup

    ''' <summary>
    ''' From here on, the fields use dashboard designer ribbon types.
    ''' </summary>
    Friend WithEvents pageHome As DevExpress.DashboardWin.Bars.HomeRibbonPage
    Friend WithEvents pageGroupFile As DevExpress.DashboardWin.Bars.FileRibbonPageGroup
    Friend WithEvents pageGroupQuickAccessHistory As DevExpress.DashboardWin.Bars.QuickAccessHistoryRibbonPageGroup
    Friend WithEvents pageGroupHistory As DevExpress.DashboardWin.Bars.HistoryRibbonPageGroup
    Friend WithEvents pageGroupInsert As DevExpress.DashboardWin.Bars.InsertRibbonPageGroup
    Friend WithEvents pageGroupItemOperation As DevExpress.DashboardWin.Bars.ItemOperationRibbonPageGroup
    Friend WithEvents pageGroupGroupOperation As DevExpress.DashboardWin.Bars.GroupOperationRibbonPageGroup
    Friend WithEvents pageGroupDashboardDesign As DevExpress.DashboardWin.Bars.DashboardDesignRibbonPageGroup
    Friend WithEvents pageData As DevExpress.DashboardWin.Bars.DataSourceRibbonPage
    Friend WithEvents pageGroupDataSource As DevExpress.DashboardWin.Bars.DataSourceRibbonPageGroup
    Friend WithEvents pageGroupSqlDataSourceQuery As DevExpress.DashboardWin.Bars.SqlDataSourceQueryRibbonPageGroup
    Friend WithEvents pageGroupExtractSource As DevExpress.DashboardWin.Bars.ExtractSourceRibbonPageGroup
    Friend WithEvents pageGroupDataSourceFiltering As DevExpress.DashboardWin.Bars.DataSourceFilteringRibbonPageGroup
    Friend WithEvents PageView As DevExpress.DashboardWin.Bars.ViewRibbonPage
    Friend WithEvents pageGroupSkins As DevExpress.DashboardWin.Bars.SkinsRibbonPageGroup
    Friend WithEvents BarController As DevExpress.DashboardWin.Bars.DashboardBarController
    Friend WithEvents barController1 As DevExpress.DashboardWin.Bars.TextBoxEditorBarController
    ''' <summary>
    ''' Both save buttons are plain bar items declared WithEvents, so their clicks can be bound
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents btnItemSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMasterSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pageGroupWorkFlow As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    ''' <summary>
    ''' These are plain auto-properties with no validation. They default to False and Nothing until
    ''' a caller assigns them.
    ''' </summary>
    Public Property FromDashboard As Boolean
    Public Property DashboardXMLName As String
    Public Property DashboardXMLContent As String
    Public Property AllQuestions As List(Of CLS_ReportQuestionInfo)

End Class
End Namespace
