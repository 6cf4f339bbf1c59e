' Declares the rich-edit ribbon command items that this form uses for find and replace, inserting
' tables, pictures, bookmarks, hyperlinks and symbols, page colour, and the table style, border,
' shading, selection and deletion commands. Every field is Friend WithEvents, so any method of the
' class with a Handles clause naming one is attached to that item's events. Assigning a new
' instance to such a field moves those handlers to the new object. Each field is Nothing until
' assigned, so it must hold an instance before its members are read.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit.Forms
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Dialogs
Imports DevExpress.XtraRichEdit.Forms.Design
Imports DevExpress.XtraRichEdit.UI
Imports DevExpress.XtraRichEdit

Imports System.Drawing.Printing
Imports System.Windows.Forms



Namespace eBOOK.Forms
Partial Public Class xEBD480010
    Inherits eBookGeneralRibbonForm

	Friend WithEvents miReplace As DevExpress.XtraRichEdit.UI.ReplaceItem
	Friend WithEvents miInsertTable As DevExpress.XtraRichEdit.UI.InsertTableItem
	Friend WithEvents miInsertPicture As DevExpress.XtraRichEdit.UI.InsertPictureItem
	Friend WithEvents miFloatingImage As DevExpress.XtraRichEdit.UI.InsertFloatingPictureItem
	Friend WithEvents miInsertBookmark As DevExpress.XtraRichEdit.UI.InsertBookmarkItem
	Friend WithEvents miInsertHyperlink As DevExpress.XtraRichEdit.UI.InsertHyperlinkItem
	Friend WithEvents miInsertSymbol As DevExpress.XtraRichEdit.UI.InsertSymbolItem
	Friend WithEvents miChangePageColor As DevExpress.XtraRichEdit.UI.ChangePageColorItem
	''' <summary>
	''' These six toggles switch the special formatting of the first row, last row, banded rows,
	''' first column, last column and banded columns of the table style applied to the current
	''' table.
	''' </summary>
	Friend WithEvents miToggleFirstRow As DevExpress.XtraRichEdit.UI.ToggleFirstRowItem

	Friend WithEvents miToggleLastRow As DevExpress.XtraRichEdit.UI.ToggleLastRowItem
	Friend WithEvents miToggleBandedRows As DevExpress.XtraRichEdit.UI.ToggleBandedRowsItem
	Friend WithEvents miToggleFirstColumn As DevExpress.XtraRichEdit.UI.ToggleFirstColumnItem
	Friend WithEvents miToggleLastColumn As DevExpress.XtraRichEdit.UI.ToggleLastColumnItem
	Friend WithEvents miToggleBandedColumns As DevExpress.XtraRichEdit.UI.ToggleBandedColumnsItem
	Friend WithEvents miGalleryChangeTableStyle As DevExpress.XtraRichEdit.UI.GalleryChangeTableStyleItem
	Friend WithEvents miChangeTableBorderLineStyle As DevExpress.XtraRichEdit.UI.ChangeTableBorderLineStyleItem
	''' <summary>
	''' A repository item holds editor settings rather than being a bar item itself. A bar edit item
	''' shows its editor through the Edit property.
	''' </summary>
	Friend WithEvents miBorderLineStyle As DevExpress.XtraRichEdit.Forms.Design.RepositoryItemBorderLineStyle
	Friend WithEvents miChangeTableBorderLineWeight As DevExpress.XtraRichEdit.UI.ChangeTableBorderLineWeightItem

	''' <summary>
	''' Like the line-style repository item, this is an editor definition, kept as its own field
	''' beside the weight item.
	''' </summary>
	Friend WithEvents miBorderLineWeight As DevExpress.XtraRichEdit.Forms.Design.RepositoryItemBorderLineWeight
	Friend WithEvents miChangeTableBorderColor As DevExpress.XtraRichEdit.UI.ChangeTableBorderColorItem
	Friend WithEvents miChangeTableBorders As DevExpress.XtraRichEdit.UI.ChangeTableBordersItem
	''' <summary>
	''' Each side toggle acts on the borders of the currently selected cells, not on the whole
	''' table.
	''' </summary>
	Friend WithEvents miToggleTableCellsBottomBorder As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomBorderItem
	Friend WithEvents miToggleTableCellsTopBorder As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopBorderItem
	Friend WithEvents miToggleTableCellsLeftBorder As DevExpress.XtraRichEdit.UI.ToggleTableCellsLeftBorderItem
	Friend WithEvents miToggleTableCellsRightBorder As DevExpress.XtraRichEdit.UI.ToggleTableCellsRightBorderItem
	''' <summary>
	''' The reset item is separate from the all-borders toggle because it clears borders instead of
	''' switching them on or off.
	''' </summary>
	Friend WithEvents miResetTableCellsAllBorders As DevExpress.XtraRichEdit.UI.ResetTableCellsAllBordersItem
	Friend WithEvents miToggleTableCellsAllBorders As DevExpress.XtraRichEdit.UI.ToggleTableCellsAllBordersItem
	Friend WithEvents miToggleTableCellsOutsideBorder As DevExpress.XtraRichEdit.UI.ToggleTableCellsOutsideBorderItem
	Friend WithEvents miToggleTableCellsInsideBorder As DevExpress.XtraRichEdit.UI.ToggleTableCellsInsideBorderItem

	Friend WithEvents miToggleTableCellsInsideHorizontalBorder As DevExpress.XtraRichEdit.UI.ToggleTableCellsInsideHorizontalBorderItem
	Friend WithEvents miToggleTableCellsInsideVerticalBorder As DevExpress.XtraRichEdit.UI.ToggleTableCellsInsideVerticalBorderItem
	''' <summary>
	''' Grid lines are a display aid for tables without borders and do not change any border in the
	''' document.
	''' </summary>
	Friend WithEvents miToggleShowTableGridLines As DevExpress.XtraRichEdit.UI.ToggleShowTableGridLinesItem
	Friend WithEvents miChangeTableCellsShading As DevExpress.XtraRichEdit.UI.ChangeTableCellsShadingItem
	Friend WithEvents miSelectTableElements As DevExpress.XtraRichEdit.UI.SelectTableElementsItem
	Friend WithEvents miSelectTableCell As DevExpress.XtraRichEdit.UI.SelectTableCellItem
	Friend WithEvents miSelectTableColumn As DevExpress.XtraRichEdit.UI.SelectTableColumnItem

	Friend WithEvents miSelectTableRow As DevExpress.XtraRichEdit.UI.SelectTableRowItem
	Friend WithEvents miSelectTable As DevExpress.XtraRichEdit.UI.SelectTableItem
	''' <summary>
	''' This item opens the table properties dialog instead of changing the table directly.
	''' </summary>
	Friend WithEvents miTableProperties As DevExpress.XtraRichEdit.UI.ShowTablePropertiesFormItem
	Friend WithEvents miDeleteTableElements As DevExpress.XtraRichEdit.UI.DeleteTableElementsItem
	''' <summary>
	''' Cell deletion goes through a dialog, by its type, while column deletion acts at once.
	''' </summary>
	Friend WithEvents miDeleteTableCells As DevExpress.XtraRichEdit.UI.ShowDeleteTableCellsFormItem
	Friend WithEvents miDeleteTableColumns As DevExpress.XtraRichEdit.UI.DeleteTableColumnsItem
End Class
End Namespace
