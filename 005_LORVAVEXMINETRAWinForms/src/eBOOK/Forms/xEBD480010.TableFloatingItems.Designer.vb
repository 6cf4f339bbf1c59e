Namespace eBOOK.Forms
Partial Class xEBD480010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents deleteTableRows As DevExpress.XtraRichEdit.UI.DeleteTableRowsItem
    Friend WithEvents deleteTable As DevExpress.XtraRichEdit.UI.DeleteTableItem
    Friend WithEvents insertTableRowAbove As DevExpress.XtraRichEdit.UI.InsertTableRowAboveItem
    Friend WithEvents insertTableRowBelow As DevExpress.XtraRichEdit.UI.InsertTableRowBelowItem
    Friend WithEvents insertTableColumnToLeft As DevExpress.XtraRichEdit.UI.InsertTableColumnToLeftItem
    Friend WithEvents insertTableColumnToRight As DevExpress.XtraRichEdit.UI.InsertTableColumnToRightItem
    Friend WithEvents mergeTableCells As DevExpress.XtraRichEdit.UI.MergeTableCellsItem
    Friend WithEvents splitTableCells As DevExpress.XtraRichEdit.UI.ShowSplitTableCellsForm
    Friend WithEvents splitTable As DevExpress.XtraRichEdit.UI.SplitTableItem
    Friend WithEvents toggleTableAutoFit As DevExpress.XtraRichEdit.UI.ToggleTableAutoFitItem
    Friend WithEvents toggleTableAutoFitContents As DevExpress.XtraRichEdit.UI.ToggleTableAutoFitContentsItem
    Friend WithEvents toggleTableAutoFitWindow As DevExpress.XtraRichEdit.UI.ToggleTableAutoFitWindowItem
    Friend WithEvents toggleTableFixedColumnWidth As DevExpress.XtraRichEdit.UI.ToggleTableFixedColumnWidthItem
    Friend WithEvents toggleTableCellsTopLeftAlignment As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopLeftAlignmentItem
    Friend WithEvents toggleTableCellsMiddleLeftAlignment As DevExpress.XtraRichEdit.UI.ToggleTableCellsMiddleLeftAlignmentItem
    Friend WithEvents toggleTableCellsBottomLeftAlignment As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomLeftAlignmentItem
    Friend WithEvents toggleTableCellsTopCenterAlignment As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopCenterAlignmentItem
    Friend WithEvents toggleTableCellsMiddleCenterAlignment As DevExpress.XtraRichEdit.UI.ToggleTableCellsMiddleCenterAlignmentItem
    Friend WithEvents toggleTableCellsBottomCenterAlignment As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomCenterAlignmentItem
    Friend WithEvents toggleTableCellsTopRightAlignment As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopRightAlignmentItem
    Friend WithEvents toggleTableCellsMiddleRightAlignment As DevExpress.XtraRichEdit.UI.ToggleTableCellsMiddleRightAlignmentItem
    Friend WithEvents toggleTableCellsBottomRightAlignment As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomRightAlignmentItem
    Friend WithEvents showTableProperties As DevExpress.XtraRichEdit.UI.ShowTableOptionsFormItem
    Friend WithEvents changeFloatingObjectFillColor As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectFillColorItem
    Friend WithEvents changeFloatingObjectOutlineColor As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectOutlineColorItem
    Friend WithEvents changeFloatingObjectOutlineWeight As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectOutlineWeightItem
    Friend WithEvents floatingObjectOutlineWeight As DevExpress.XtraRichEdit.Forms.Design.RepositoryItemFloatingObjectOutlineWeight
    Friend WithEvents changeFloatingObjectTextWrapType As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectTextWrapTypeItem
    Friend WithEvents setFloatingObjectSquareTextWrapType As DevExpress.XtraRichEdit.UI.SetFloatingObjectSquareTextWrapTypeItem
    Friend WithEvents setFloatingObjectTightTextWrapType As DevExpress.XtraRichEdit.UI.SetFloatingObjectTightTextWrapTypeItem
    Friend WithEvents setFloatingObjectThroughTextWrapType As DevExpress.XtraRichEdit.UI.SetFloatingObjectThroughTextWrapTypeItem
    Friend WithEvents setFloatingObjectTopAndBottomTextWrapType As DevExpress.XtraRichEdit.UI.SetFloatingObjectTopAndBottomTextWrapTypeItem
    Friend WithEvents setFloatingObjectBehindTextWrapType As DevExpress.XtraRichEdit.UI.SetFloatingObjectBehindTextWrapTypeItem
    Friend WithEvents setFloatingObjectInFrontOfTextWrapType As DevExpress.XtraRichEdit.UI.SetFloatingObjectInFrontOfTextWrapTypeItem
    Friend WithEvents changeFloatingObjectAlignment As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectAlignmentItem
    Friend WithEvents setFloatingObjectTopLeftAlignment As DevExpress.XtraRichEdit.UI.SetFloatingObjectTopLeftAlignmentItem
    Friend WithEvents setFloatingObjectTopCenterAlignment As DevExpress.XtraRichEdit.UI.SetFloatingObjectTopCenterAlignmentItem
    Friend WithEvents setFloatingObjectTopRightAlignment As DevExpress.XtraRichEdit.UI.SetFloatingObjectTopRightAlignmentItem
    Friend WithEvents setFloatingObjectMiddleLeftAlignment As DevExpress.XtraRichEdit.UI.SetFloatingObjectMiddleLeftAlignmentItem
    Friend WithEvents setFloatingObjectMiddleCenterAlignment As DevExpress.XtraRichEdit.UI.SetFloatingObjectMiddleCenterAlignmentItem
End Class
End Namespace
