Partial Class xEBD640010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents tsiTableDeleteTable As DevExpress.XtraRichEdit.UI.DeleteTableItem
    Friend WithEvents tsiTableInsertTableRowAbove As DevExpress.XtraRichEdit.UI.InsertTableRowAboveItem
    Friend WithEvents tsiTableInsertTableRowBelow As DevExpress.XtraRichEdit.UI.InsertTableRowBelowItem
    Friend WithEvents tsiTableInsertTableColumnToLeft As DevExpress.XtraRichEdit.UI.InsertTableColumnToLeftItem
    Friend WithEvents tsiTableInsertTableColumnToRight As DevExpress.XtraRichEdit.UI.InsertTableColumnToRightItem
    Friend WithEvents tsiTableMergeTableCells As DevExpress.XtraRichEdit.UI.MergeTableCellsItem
    Friend WithEvents tsiTableShowSplitTableCellsForm As DevExpress.XtraRichEdit.UI.ShowSplitTableCellsForm
    Friend WithEvents tsiTableSplitTable As DevExpress.XtraRichEdit.UI.SplitTableItem
    Friend WithEvents tsiTableToggleTableAutoFit As DevExpress.XtraRichEdit.UI.ToggleTableAutoFitItem
    Friend WithEvents tsiTableToggleTableAutoFitContents As DevExpress.XtraRichEdit.UI.ToggleTableAutoFitContentsItem
    Friend WithEvents tsiTableToggleTableAutoFitWindow As DevExpress.XtraRichEdit.UI.ToggleTableAutoFitWindowItem
    Friend WithEvents tsiTableToggleTableFixedColumnWidth As DevExpress.XtraRichEdit.UI.ToggleTableFixedColumnWidthItem
    Friend WithEvents tsiTableAlignNewTopLeft As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopLeftAlignmentItem
    Friend WithEvents tsiTableAlignNewMiddleLeft As DevExpress.XtraRichEdit.UI.ToggleTableCellsMiddleLeftAlignmentItem
    Friend WithEvents tsiTableAlignNewBottomLeft As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomLeftAlignmentItem
    Friend WithEvents tsiTableAlignNewTopCenter As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopCenterAlignmentItem
    Friend WithEvents tsiTableAlignNewMiddleCenter As DevExpress.XtraRichEdit.UI.ToggleTableCellsMiddleCenterAlignmentItem
    Friend WithEvents tsiTableAlignNewBottomCenter As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomCenterAlignmentItem
    Friend WithEvents tsiTableAlignNewTopRight As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopRightAlignmentItem
    Friend WithEvents tsiTableAlignNewMiddleRight As DevExpress.XtraRichEdit.UI.ToggleTableCellsMiddleRightAlignmentItem
    Friend WithEvents tsiTableAlignNewBottomRight As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomRightAlignmentItem
    Friend WithEvents tsiTableShowTableOptionsForm As DevExpress.XtraRichEdit.UI.ShowTableOptionsFormItem
    Friend WithEvents rpcTableTools As DevExpress.XtraRichEdit.UI.TableToolsRibbonPageCategory
    Friend WithEvents rpDesign As DevExpress.XtraRichEdit.UI.TableDesignRibbonPage
    Friend WithEvents rpgStyleOptions As DevExpress.XtraRichEdit.UI.TableStyleOptionsRibbonPageGroup
    Friend WithEvents rpgTableStyles As DevExpress.XtraRichEdit.UI.TableStylesRibbonPageGroup
    Friend WithEvents rpgDrawBorders As DevExpress.XtraRichEdit.UI.TableDrawBordersRibbonPageGroup
    Friend WithEvents rpLayout As DevExpress.XtraRichEdit.UI.TableLayoutRibbonPage
    Friend WithEvents rpgTable As DevExpress.XtraRichEdit.UI.TableTableRibbonPageGroup
    Friend WithEvents rpgRowsAndColumns As DevExpress.XtraRichEdit.UI.TableRowsAndColumnsRibbonPageGroup
    Friend WithEvents rpgMerge As DevExpress.XtraRichEdit.UI.TableMergeRibbonPageGroup
    Friend WithEvents rpgCellSize As DevExpress.XtraRichEdit.UI.TableCellSizeRibbonPageGroup
    Friend WithEvents rpgAlignment As DevExpress.XtraRichEdit.UI.TableAlignmentRibbonPageGroup
    Friend WithEvents rpHome As DevExpress.XtraRichEdit.UI.HomeRibbonPage
    Friend WithEvents rpgClipboard As DevExpress.XtraRichEdit.UI.ClipboardRibbonPageGroup
    Friend WithEvents rpgFont As DevExpress.XtraRichEdit.UI.FontRibbonPageGroup
    Friend WithEvents rpgParagraph As DevExpress.XtraRichEdit.UI.ParagraphRibbonPageGroup
    Friend WithEvents rpgStyles As DevExpress.XtraRichEdit.UI.StylesRibbonPageGroup
    Friend WithEvents rpgEditing As DevExpress.XtraRichEdit.UI.EditingRibbonPageGroup
End Class
