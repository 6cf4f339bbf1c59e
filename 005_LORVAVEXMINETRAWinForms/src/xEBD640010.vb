' Hosts a ribbon form that shows a block of HTML in a rich text editor with a browser preview
' beside it, and lists template fields in a grid. Callers set FlyoutHtmlText and Fields before the
' form loads. The Load handler then copies them into the editor and the grid, records the editor's
' HTML as loaded, binds the browser to the editor and starts a timer. The WithEvents fields hold
' the designer-created ribbon groups, layout items, grid columns and timer.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports DevExpress.XtraBars

Partial Public Class xEBD640010
    Inherits eBookGeneralRibbonForm

#Region "Storage"
    Friend WithEvents EditingRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.EditingRibbonPageGroup
    Friend WithEvents InsertRibbonPage1 As DevExpress.XtraRichEdit.UI.InsertRibbonPage
    Friend WithEvents TablesRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TablesRibbonPageGroup
    Friend WithEvents IllustrationsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.IllustrationsRibbonPageGroup
    Friend WithEvents LinksRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.LinksRibbonPageGroup
    Friend WithEvents TextRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TextRibbonPageGroup
    Friend WithEvents SymbolsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.SymbolsRibbonPageGroup
    Friend WithEvents SidePanel As System.Windows.Forms.Panel
    Friend WithEvents SideLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents BrowserWebControl As System.Windows.Forms.WebBrowser
    Friend WithEvents RootLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents FieldsLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FormDefaultPageLayoutControlItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents FormDefaultPageLayoutControlItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents FormDefaultPageLayoutControlItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents FormDefaultPageLayoutControlItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents CommentsLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents FormCommentLayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DataLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents FormCommentLayoutControlItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents FormCommentLayoutControlItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents RichEditBarController1 As DevExpress.XtraRichEdit.UI.RichEditBarController
    Friend WithEvents CommentsDeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CommentsParentGroupRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents FieldsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents FieldView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents FieldNaturalFieldGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FormDefaultPageLayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SynchronizationTimer As System.Windows.Forms.Timer
    Friend WithEvents FieldValueGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FieldsParentGroupRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PageColorChangePageColorItem As DevExpress.XtraRichEdit.UI.ChangePageColorItem

    ''' <summary>
    ''' Holds the HTML read back from the editor right after loading, not the raw FlyoutHtmlText, so
    ''' it is in the editor's own output format.
    ''' </summary>
    Dim LoadedHtmlText As String
#End Region

#Region "Properies"

    ''' <summary>
    ''' Backing store for Fields; it stays Nothing until a caller assigns it.
    ''' </summary>
    Dim CarrierFieldsField As CLS_Template_Field_Collection
    Public Property Fields() As CLS_Template_Field_Collection
        Get
            Return CarrierFieldsField
        End Get
        Set(ByVal Value As CLS_Template_Field_Collection)
            CarrierFieldsField = Value
        End Set
    End Property

    ''' <summary>
    ''' Backing store for FlyoutHtmlText; it is only read once, when the form loads.
    ''' </summary>
    Dim FlyoutHtmlTextField As String
    Public Property FlyoutHtmlText() As String
        Get
            Return FlyoutHtmlTextField
        End Get
        Set(ByVal Value As String)
            FlyoutHtmlTextField = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' InitializeComponent must run here so the controls used in the Load handler exist before Load
    ''' fires.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs when the form is first loaded, so Fields and FlyoutHtmlText must be assigned before
    ''' Show or ShowDialog; values assigned later are not copied in by this handler.
    ''' </summary>
    Private Sub HandleBaseLoad(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' One handler covers the whole setup, so a failure at any step skips every step after it.
        Try
            FormNameBarStaticItem.Caption = Me.Name
            RichEditControl1.HtmlText = FlyoutHtmlText

            ' Read after the assignment so the stored text is what the editor produced from
            ' FlyoutHtmlText, which can differ from the input string.
            Me.LoadedHtmlText = RichEditControl1.HtmlText
            ' The binding copies the editor's HtmlText into the browser's DocumentText, so the
            ' preview starts with the same HTML as the editor.
            WebBrowser1.DataBindings.Add("DocumentText", RichEditControl1, "HtmlText")

            ' The grid uses the Fields collection itself as its data source; if Fields is Nothing,
            ' the grid has no rows.
            GridControl2.DataSource = Fields
            ' Started last, after the content and binding are in place, so the timer's first tick
            ' runs against a fully loaded form.
            Timer1.Start()

        Catch ex As Exception
            ' Setup errors are shown as a warning with the exception message, and the form stays
            ' open with whatever was set before the failure.
            MessageBox.Show(String.Format("Error initializing the form. {0}.", ex.Message), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub


End Class
