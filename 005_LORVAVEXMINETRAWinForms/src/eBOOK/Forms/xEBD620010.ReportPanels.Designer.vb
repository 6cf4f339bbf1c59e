Namespace eBOOK.Forms
Partial Class xEBD620010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents LC_Button_29531 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LC_Button_29532 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LC_Button_29533 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LC_ViewReportGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LC_CreatePDF_Item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LC_XtraReport_Item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LC_Views_Item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LC_EmptySpaceItem_9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents CTRL_WF_Processes_ As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_Processes

    Friend WithEvents LC_CrystalReport_Item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LC_Sample_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LC_Vouchers_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LC_StartTime_TimeEdit As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LC_EndTime_TimeEdit As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LC_EndTime_Item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LC_Designer_Item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LC_ViewReport_Item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LC_TabbedReport_Item As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LC_TabbedReportMaster_Item As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LC_ReportExport_Group As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LC_EmptySpaceItem_48 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LC_WFProcesses_Group As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LC_GridLookUp_Property As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LC_GridView_Property As DevExpress.XtraGrid.GridControl
    Friend WithEvents LCV_ProductSpecs As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LC_Qty_Column_Property As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LC_Weight_Column_Property As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LC_Records_Column_Property As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LC_Qty_Property As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents LC_DataProduct_EmptySpaceItem_17 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LC_ReportParameters_Group As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LC_ProductGridView_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LC_GridLookUp_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LC_EmptySpaceItem_12 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LC_DataProcessing_GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents LCV_DataProcessing As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LC_DataProcessing_Column1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LC_DataProcessing_Column2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LC_DataProcessing_Column3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LC_DataProcessing_LookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
End Class
End Namespace
