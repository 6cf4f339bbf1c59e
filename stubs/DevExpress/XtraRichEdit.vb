' Stand-in for DevExpress (DevExpress.XtraRichEdit): a rich edit control on the WinForms RichTextBox; document
' layout, fields and printing are not rebuilt.
Namespace DevExpress.XtraRichEdit

    Public Enum RichEditViewType
        PrintLayout = 0
        Draft = 1
        Simple = 2
    End Enum

    Public Enum RichEditScrollbarVisibility
        Auto = 0
        Visible = 1
        Hidden = 2
    End Enum

    Public Enum DocumentLayoutUnit
        Document = 0
        Twip = 1
        Pixel = 2
        Point = 3
    End Enum

    Public Enum DocumentFormat
        Undefined = 0
        PlainText = 1
        Rtf = 2
        Html = 3
        OpenXml = 4
        Doc = 5
    End Enum

    Public Class RichEditControlOptions
        Public ReadOnly Property HorizontalScrollbar As New ScrollbarOptions
        Public ReadOnly Property VerticalScrollbar As New ScrollbarOptions
    End Class

    Public Class ScrollbarOptions
        Public Property Visibility As RichEditScrollbarVisibility
    End Class

    Public Class RichEditControl
        Inherits RichTextBox
        Public Property ActiveViewType As RichEditViewType
        Public Property LayoutUnit As DocumentLayoutUnit
        Public Property MenuManager As Object
        Public Property Views As Object
        Public ReadOnly Property Options As New RichEditControlOptions
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property HtmlText As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property
        Public Property RtfText As String
            Get
                Return Rtf
            End Get
            Set(value As String)
                Rtf = value
            End Set
        End Property
        Public Sub LoadDocument(fileName As String)
            LoadFile(fileName)
        End Sub
        Public Sub SaveDocument(fileName As String, format As DocumentFormat)
            SaveFile(fileName, If(format = DocumentFormat.PlainText, RichTextBoxStreamType.PlainText, RichTextBoxStreamType.RichText))
        End Sub
        Public Sub ShowPrintPreview()
        End Sub
        Public Sub Print()
        End Sub
        Private fDocument As DevExpress.XtraRichEdit.API.Native.Document
        ''' <summary>The control's text as a document: caret position and text insertion.</summary>
        Public ReadOnly Property Document As DevExpress.XtraRichEdit.API.Native.Document
            Get
                If fDocument Is Nothing Then fDocument = New DevExpress.XtraRichEdit.API.Native.Document(Me)
                Return fDocument
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit.API.Native

    ''' <summary>A character offset in a document.</summary>
    Public Class DocumentPosition
        Friend ReadOnly Document As SubDocument
        Friend ReadOnly Offset As Integer
        Friend Sub New(document As SubDocument, offset As Integer)
            Me.Document = document
            Me.Offset = offset
        End Sub
        Public Function ToInt() As Integer
            Return Offset
        End Function
        Public Function BeginUpdateDocument() As SubDocument
            Return Document
        End Function
        Public Sub EndUpdateDocument(document As SubDocument)
        End Sub
    End Class

    ''' <summary>The text of a rich edit control.</summary>
    Public Class SubDocument
        Protected ReadOnly Box As RichTextBox
        Friend Sub New(box As RichTextBox)
            Me.Box = box
        End Sub
        ''' <summary>Puts text at the position and leaves the caret after it.</summary>
        Public Sub InsertText(pos As DocumentPosition, text As String)
            Box.Select(Math.Min(pos.Offset, Box.TextLength), 0)
            Box.SelectedText = text
        End Sub
    End Class

    Public Class Document
        Inherits SubDocument
        Friend Sub New(box As RichTextBox)
            MyBase.New(box)
        End Sub
        Public ReadOnly Property CaretPosition As DocumentPosition
            Get
                Return New DocumentPosition(Me, Box.SelectionStart)
            End Get
        End Property
    End Class

End Namespace

' ---- DevExpress.XtraRichEdit.UI: item, page and group classes the callers name (plain bar items, ribbon pages and groups) ----
Namespace DevExpress.XtraRichEdit.UI

    Public Class AddSpacingAfterParagraphItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class AddSpacingBeforeParagraphItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class CapitalizeEachWordCaseItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeFloatingObjectAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeFloatingObjectFillColorItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeFloatingObjectOutlineColorItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeFloatingObjectOutlineWeightItem
        Inherits DevExpress.XtraBars.BarEditItem
    End Class

    Public Class ChangeFloatingObjectTextWrapTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeFontColorItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeFontHighlightColorItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeFontNameItem
        Inherits DevExpress.XtraBars.BarEditItem
    End Class

    Public Class ChangeFontSizeItem
        Inherits DevExpress.XtraBars.BarEditItem
    End Class

    Public Class ChangePageColorItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeParagraphBackColorItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeParagraphLineSpacingItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ChangeTableBorderColorItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeTableBorderLineStyleItem
        Inherits DevExpress.XtraBars.BarEditItem
    End Class

    Public Class ChangeTableBorderLineWeightItem
        Inherits DevExpress.XtraBars.BarEditItem
    End Class

    Public Class ChangeTableBordersItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ChangeTableCellsShadingItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ChangeTextCaseItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ClearFormattingItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ClipboardRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class CommonRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class CopyItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class CutItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DecreaseIndentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DeleteTableColumnsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DeleteTableElementsItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class DeleteTableItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class DeleteTableRowsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditPageFooterItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditPageHeaderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class EditingRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class FileOpenItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FileRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class FindItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FloatingObjectBringForwardItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FloatingObjectBringForwardSubItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class FloatingObjectBringInFrontOfTextItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FloatingObjectBringToFrontItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FloatingObjectSendBackwardItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FloatingObjectSendBackwardSubItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class FloatingObjectSendBehindTextItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FloatingObjectSendToBackItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FloatingPictureToolsArrangePageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class FloatingPictureToolsFormatPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class FloatingPictureToolsShapeStylesPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class FontRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class FontSizeDecreaseItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class FontSizeIncreaseItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class GalleryChangeStyleItem
        Inherits DevExpress.XtraBars.RibbonGalleryBarItem
    End Class

    Public Class HomeRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class IllustrationsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class IncreaseIndentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertBookmarkItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertFloatingPictureItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertHyperlinkItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertPageBreakItem2
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertPageCountItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertPageNumberItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertPictureItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class InsertSymbolItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTableColumnToLeftItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTableColumnToRightItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTableItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTableRowAboveItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTableRowBelowItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class InsertTextBoxItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class LinksRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class MakeTextLowerCaseItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MakeTextUpperCaseItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class MergeTableCellsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PageBackgroundRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class PageLayoutRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class ParagraphRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class PasteItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class PasteSpecialItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class RedoItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class RemoveSpacingAfterParagraphItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class RemoveSpacingBeforeParagraphItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ReplaceItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ResetTableCellsAllBordersItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class RichEditBarController
        Inherits DevExpress.XtraBars.BarItemsController
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class RtlDecreaseIndentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class RtlIncreaseIndentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class RtlToggleBulletedListItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class RtlToggleMultiLevelListItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class RtlToggleNumberingListItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class SelectTableCellItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SelectTableColumnItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SelectTableElementsItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class SelectTableItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SelectTableRowItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetDoubleParagraphSpacingItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectBehindTextWrapTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectBottomCenterAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectBottomLeftAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectBottomRightAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectInFrontOfTextWrapTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectMiddleCenterAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectMiddleLeftAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectMiddleRightAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectSquareTextWrapTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectThroughTextWrapTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectTightTextWrapTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectTopAndBottomTextWrapTypeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectTopCenterAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectTopLeftAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetFloatingObjectTopRightAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetSesquialteralParagraphSpacingItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SetSingleParagraphSpacingItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowDeleteTableCellsFormItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowLineSpacingFormItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowSplitTableCellsForm
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowTableOptionsFormItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ShowTablePropertiesFormItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class SplitTableItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class StylesRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class SymbolsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableAlignmentRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableCellSizeRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableDesignRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class TableDrawBordersRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableLayoutRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Public Class TableMergeRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableRowsAndColumnsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableStyleOptionsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableStylesRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableTableRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TableToolsRibbonPageCategory
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageCategory
    End Class

    Public Class TablesRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class TextRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ToggleBandedColumnsItem
        Inherits DevExpress.XtraBars.BarCheckItem
    End Class

    Public Class ToggleBandedRowsItem
        Inherits DevExpress.XtraBars.BarCheckItem
    End Class

    Public Class ToggleBulletedListItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ToggleFirstColumnItem
        Inherits DevExpress.XtraBars.BarCheckItem
    End Class

    Public Class ToggleFirstRowItem
        Inherits DevExpress.XtraBars.BarCheckItem
    End Class

    Public Class ToggleFontBoldItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontDoubleStrikeoutItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontDoubleUnderlineItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontItalicItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontStrikeoutItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontSubscriptItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontSuperscriptItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleFontUnderlineItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleLastColumnItem
        Inherits DevExpress.XtraBars.BarCheckItem
    End Class

    Public Class ToggleLastRowItem
        Inherits DevExpress.XtraBars.BarCheckItem
    End Class

    Public Class ToggleMultiLevelListItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ToggleNumberingListItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ToggleParagraphAlignmentArabicJustifyGroupItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ToggleParagraphAlignmentArabicJustifyItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphAlignmentCenterItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphAlignmentDistributeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphAlignmentJustifyHighItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphAlignmentJustifyItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphAlignmentJustifyLowItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphAlignmentJustifyMediumItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphAlignmentLeftItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphAlignmentRightItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphAlignmentThaiDistributeItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphLeftToRightItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleParagraphRightToLeftItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleShowTableGridLinesItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleShowWhitespaceItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableAutoFitContentsItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableAutoFitItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class ToggleTableAutoFitWindowItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsAllBordersItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsBottomBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsBottomCenterAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsBottomLeftAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsBottomRightAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsInsideBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsInsideHorizontalBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsInsideVerticalBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsLeftBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsMiddleCenterAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsMiddleLeftAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsMiddleRightAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsOutsideBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsRightBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsTopBorderItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsTopCenterAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsTopLeftAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableCellsTopRightAlignmentItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTableFixedColumnWidthItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class ToggleTextCaseItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class UndoItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

End Namespace
' ---- end DevExpress.XtraRichEdit.UI ----

Namespace DevExpress.XtraRichEdit.Design

    Public Class RepositoryItemRichEditFontSizeEdit
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Public Property Control As Object
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit.Forms.Design

    Public Class RepositoryItemBorderLineStyle
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Public Property Control As Object
    End Class

    Public Class RepositoryItemBorderLineWeight
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Public Property Control As Object
    End Class

    Public Class RepositoryItemFloatingObjectOutlineWeight
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Public Property Control As Object
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit.UI

    Public Class GalleryChangeTableStyleItem
        Inherits DevExpress.XtraBars.RibbonGalleryBarItem
        Public Property CurrentItem As Object
        Public Property DeleteItemLink As Object
        Public Property ModifyItemLink As Object
        Public Property NewItemLink As Object
        Public Property PopupGallery As Object
    End Class

End Namespace
