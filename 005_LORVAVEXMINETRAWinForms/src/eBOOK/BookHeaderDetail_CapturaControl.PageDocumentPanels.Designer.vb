Namespace eBook
Partial Class BookHeaderDetail_CapturaControl
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents PageNodeContainer As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents PageNode As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Modify As System.Windows.Forms.Button
    Friend WithEvents PageInfoGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents DocumentsGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SearchGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PageFilterPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PageIcon As System.Windows.Forms.Label
    Friend WithEvents PageTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PageDescription As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DocumentsButtonsPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents NavigationPagesPanel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NavigationDocumentsPanel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DXGridDocumentos As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CleanFilterDocuments As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DocumentFilterPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ClearSearchDocument As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NavigationDocumentButtonPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents DocumentCountPanel As System.Windows.Forms.Label
    Friend WithEvents CountPagesPanel As System.Windows.Forms.Label
    Friend WithEvents DetailNavigationPanel As System.Windows.Forms.Label
    Friend WithEvents NoItemsFoundPanel As System.Windows.Forms.Button
    Friend WithEvents NewDocumentButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ClearSearchPage As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ScanButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PageAdvancedDetailsPanel As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents GuidedScansPanel As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents PageDetailAdvancedLabel As System.Windows.Forms.Label
    Friend WithEvents ReturnToBasicInfoButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ScanTextEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents WareHouseBookPagesTrackbar As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ModifyNavigationPanel As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents MoveStartPage As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents MoveToEnd As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
