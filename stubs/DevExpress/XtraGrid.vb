' Stand-in for DevExpress (DevExpress.XtraGrid and its Views, Columns and ViewInfo): a GridControl shows its
' main view's columns over its DataSource in a WinForms DataGridView. The view's rows are the rows of that source
' (a DataTable or DataView gives DataRowViews, a list its items); row handles are their indexes. Focused and
' selected rows, cell values and the events the code handles follow the user's clicks, keys and edits.
' Appearance and options objects keep what is set. The main view's find panel is a text box above the rows (see the
' views). Export to Excel writes the visible columns and rows (through ClosedXML) as Office Open XML whatever the name,
' also under a .xls name (Excel opens it after a warning); printing draws nothing.
Namespace DevExpress.XtraGrid

    Public Enum GridMenuType
        Column = 0
        Group = 1
        Summary = 2
        Row = 3
        User = 4
    End Enum

    ''' <summary>A grid: hosts a DataGridView showing MainView's visible columns over DataSource.</summary>
    Public Class GridControl
        Inherits Control
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Public Const NewItemRowHandle As Integer = Integer.MinValue + 1
        Public Const AutoFilterRowHandle As Integer = Integer.MinValue + 2

        Private fDataSource As Object
        Private fDataMember As String = String.Empty
        Private fMainView As DevExpress.XtraGrid.Views.Base.BaseView
        Private fInit As Integer
        Friend ReadOnly Grid As DataGridView
        ''' <summary>The main view's find panel, shown above the rows while the view's IsFindPanelVisible.</summary>
        Friend ReadOnly FindBox As New TextBox With {.Dock = DockStyle.Top, .Visible = False}

        Public Event DataSourceChanged As EventHandler

        Public Sub New()
            Grid = New DataGridView With {.Dock = DockStyle.Fill, .AutoGenerateColumns = False, .AllowUserToAddRows = False,
                .AllowUserToDeleteRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .RowHeadersWidth = 24, .ReadOnly = True}
            Controls.Add(Grid)
            Controls.Add(FindBox)
            AddHandler FindBox.TextChanged, Sub(s, e) RefreshView()
            AddHandler Grid.CurrentCellChanged, Sub(s, e) If fMainView IsNot Nothing Then fMainView.OnGridCurrentChanged()
            AddHandler Grid.SelectionChanged, Sub(s, e) If fMainView IsNot Nothing Then fMainView.OnGridSelectionChanged()
            AddHandler Grid.CellValueChanged, Sub(s, e) If fMainView IsNot Nothing AndAlso e.RowIndex >= 0 Then fMainView.OnGridCellValueChanged(e.RowIndex, e.ColumnIndex)
            AddHandler Grid.CellMouseClick, Sub(s, e) If fMainView IsNot Nothing Then fMainView.OnGridCellClick(e)
            AddHandler Grid.DoubleClick, Sub(s, e)
                                             OnDoubleClick(e)
                                             If fMainView IsNot Nothing Then fMainView.RaiseDoubleClick(e)
                                         End Sub
            AddHandler Grid.Click, Sub(s, e)
                                       OnClick(e)
                                       If fMainView IsNot Nothing Then fMainView.RaiseClick(e)
                                   End Sub
            AddHandler Grid.KeyDown, Sub(s, e)
                                         OnKeyDown(e)
                                         If fMainView IsNot Nothing Then fMainView.RaiseKeyDown(e)
                                     End Sub
            AddHandler Grid.KeyUp, Sub(s, e)
                                       OnKeyUp(e)
                                       If fMainView IsNot Nothing Then fMainView.RaiseKeyUp(e)
                                   End Sub
            AddHandler Grid.KeyPress, Sub(s, e)
                                          OnKeyPress(e)
                                          If fMainView IsNot Nothing Then fMainView.RaiseKeyPress(e)
                                      End Sub
            AddHandler Grid.MouseDown, Sub(s, e)
                                           OnMouseDown(e)
                                           If fMainView IsNot Nothing Then fMainView.RaiseMouseDown(e)
                                       End Sub
            AddHandler Grid.MouseUp, Sub(s, e)
                                         OnMouseUp(e)
                                         If fMainView IsNot Nothing Then fMainView.RaiseMouseUp(e)
                                     End Sub
            AddHandler Grid.DataError, Sub(s, e) e.ThrowException = False
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
        End Sub

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(400, 200)
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return fDataSource
            End Get
            Set(value As Object)
                fDataSource = value
                OnDataChanged()
                RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return fDataMember
            End Get
            Set(value As String)
                fDataMember = If(value, String.Empty)
                OnDataChanged()
            End Set
        End Property

        Public Property MainView As DevExpress.XtraGrid.Views.Base.BaseView
            Get
                If fMainView Is Nothing Then
                    fMainView = New DevExpress.XtraGrid.Views.Grid.GridView(Me)
                    ViewCollection.Add(fMainView)
                End If
                Return fMainView
            End Get
            Set(value As DevExpress.XtraGrid.Views.Base.BaseView)
                fMainView = value
                If value IsNot Nothing Then
                    value.GridControl = Me
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                End If
                RefreshView()
            End Set
        End Property

        Public ReadOnly Property DefaultView As DevExpress.XtraGrid.Views.Base.BaseView
            Get
                Return MainView
            End Get
        End Property

        Public ReadOnly Property FocusedView As DevExpress.XtraGrid.Views.Base.BaseView
            Get
                Return MainView
            End Get
        End Property

        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection(Me)
        Public ReadOnly Property Views As ViewRepositoryCollection
            Get
                Return ViewCollection
            End Get
        End Property
        Public ReadOnly Property RepositoryItems As New DevExpress.XtraEditors.Repository.RepositoryItemCollection
        Public ReadOnly Property LevelTree As New GridLevelNode
        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property MenuManager As Object
        Public Property ToolTipController As DevExpress.Utils.ToolTipController

        Public ReadOnly Property IsPrintingAvailable As Boolean
            Get
                Return False
            End Get
        End Property

        Private Sub OnDataChanged()
            If fInit > 0 Then Return
            If fMainView IsNot Nothing Then fMainView.OnDataSourceChanged()
            RefreshView()
        End Sub

        ''' <summary>Binds the hosted DataGridView to the rows and the main view's visible columns.</summary>
        Friend Sub RefreshView()
            If fInit > 0 Then Return
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = TryCast(fMainView, DevExpress.XtraGrid.Views.Base.ColumnView)
            Grid.DataSource = Nothing
            Grid.Columns.Clear()
            If view Is Nothing Then Return
            FindBox.Visible = view.IsFindPanelVisible
            view.ApplyFind()
            Dim rows As IList = view.Rows
            For Each c As DevExpress.XtraGrid.Columns.GridColumn In view.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Where(Function(x) x.Visible).OrderBy(Function(x) x.VisibleIndex)
                Dim gc As New DataGridViewTextBoxColumn With {.DataPropertyName = c.FieldName, .HeaderText = c.Caption, .Name = If(String.IsNullOrEmpty(c.Name), c.FieldName, c.Name), .Tag = c,
                    .ReadOnly = Not c.OptionsColumn.AllowEdit OrElse c.OptionsColumn.ReadOnly}
                If c.Width > 0 Then gc.Width = c.Width
                If Not String.IsNullOrEmpty(c.DisplayFormat.FormatString) AndAlso Not c.DisplayFormat.FormatString.Contains("{") Then gc.DefaultCellStyle.Format = c.DisplayFormat.FormatString
                Grid.Columns.Add(gc)
            Next
            Grid.ReadOnly = Not view.OptionsBehavior.Editable OrElse view.OptionsBehavior.ReadOnly
            Grid.MultiSelect = view.OptionsSelection.MultiSelect
            Grid.DataSource = rows
            view.SyncGridFocus()
        End Sub

        Public Sub RefreshDataSource()
            If fMainView IsNot Nothing Then fMainView.OnDataSourceChanged()
            RefreshView()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            fInit += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If fInit > 0 Then fInit -= 1
            OnDataChanged()
        End Sub

        Public Sub BeginUpdate()
            fInit += 1
        End Sub

        Public Sub EndUpdate()
            EndInit()
        End Sub

        Public Sub ShowPrintPreview()
        End Sub
        Public Sub Print()
        End Sub
        Public Sub PrintDialog()
        End Sub
        Public Sub ExportToXlsx(filePath As String)
            MainView.ExportToXlsx(filePath)
        End Sub
        Public Sub ExportToXlsx(filePath As String, options As Object)
            MainView.ExportToXlsx(filePath)
        End Sub
        Public Sub ExportToXls(filePath As String)
            MainView.ExportToXls(filePath)
        End Sub
        Public Sub ExportToXls(filePath As String, options As Object)
            MainView.ExportToXls(filePath)
        End Sub
        Public Sub ExportToPdf(filePath As String)
        End Sub
    End Class

    Public Class ControlNavigator
        Public ReadOnly Property Buttons As New NavigatorButtons
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property TextLocation As Integer
        Public Property ShowToolTips As Boolean
    End Class

    Public Class NavigatorButton
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property Hint As String
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class NavigatorButtons
        Public ReadOnly Property Append As New NavigatorButton
        Public ReadOnly Property Remove As New NavigatorButton
        Public ReadOnly Property Edit As New NavigatorButton
        Public ReadOnly Property EndEdit As New NavigatorButton
        Public ReadOnly Property CancelEdit As New NavigatorButton
        Public ReadOnly Property First As New NavigatorButton
        Public ReadOnly Property Last As New NavigatorButton
        Public ReadOnly Property [Next] As New NavigatorButton
        Public ReadOnly Property Prev As New NavigatorButton
        Public ReadOnly Property PrevPage As New NavigatorButton
        Public Property ImageList As Object
    End Class

    Public Class ViewRepositoryCollection
        Inherits CollectionBase
        Private ReadOnly fOwner As GridControl
        Friend Sub New(owner As GridControl)
            fOwner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As DevExpress.XtraGrid.Views.Base.BaseView
            Get
                Return DirectCast(List(index), DevExpress.XtraGrid.Views.Base.BaseView)
            End Get
        End Property
        Public Function Add(view As DevExpress.XtraGrid.Views.Base.BaseView) As Integer
            If List.Contains(view) Then Return List.IndexOf(view)
            Return List.Add(view)
        End Function
        Public Sub AddRange(views As DevExpress.XtraGrid.Views.Base.BaseView())
            For Each v As DevExpress.XtraGrid.Views.Base.BaseView In views
                Add(v)
            Next
        End Sub
        Public Function Contains(view As DevExpress.XtraGrid.Views.Base.BaseView) As Boolean
            Return List.Contains(view)
        End Function
        Public Sub Remove(view As DevExpress.XtraGrid.Views.Base.BaseView)
            List.Remove(view)
        End Sub
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            DirectCast(value, DevExpress.XtraGrid.Views.Base.BaseView).GridControl = fOwner
        End Sub
    End Class

    Public Class GridLevelNode
        Public Property RelationName As String
        Public Property LevelTemplate As DevExpress.XtraGrid.Views.Base.BaseView
        Public ReadOnly Property Nodes As New GridLevelNodeCollection
    End Class

    Public Class GridLevelNodeCollection
        Inherits CollectionBase
        Default Public ReadOnly Property Item(index As Integer) As GridLevelNode
            Get
                Return DirectCast(List(index), GridLevelNode)
            End Get
        End Property
        Public Function Add(node As GridLevelNode) As Integer
            Return List.Add(node)
        End Function
        Public Function Add(relationName As String, template As DevExpress.XtraGrid.Views.Base.BaseView) As GridLevelNode
            Dim n As New GridLevelNode With {.RelationName = relationName, .LevelTemplate = template}
            List.Add(n)
            Return n
        End Function
        Public Sub AddRange(nodes As GridLevelNode())
            For Each n As GridLevelNode In nodes
                List.Add(n)
            Next
        End Sub
    End Class

    Public Class GridFormatRule
        Public Property Name As String
        Public Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public Property Rule As Object
        Public Property Enabled As Boolean = True
        Public Property Tag As Object
    End Class

    Public Class GridFormatRuleCollection
        Inherits CollectionBase
        Default Public ReadOnly Property Item(index As Integer) As GridFormatRule
            Get
                Return DirectCast(List(index), GridFormatRule)
            End Get
        End Property
        Public Function Add(r As GridFormatRule) As Integer
            Return List.Add(r)
        End Function
        Public Sub AddRange(rs As GridFormatRule())
            For Each r As GridFormatRule In rs
                List.Add(r)
            Next
        End Sub
    End Class

    Public Class GridSummaryItem
        Public Sub New()
        End Sub
        Public Sub New(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub
        Public Sub New(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, displayFormat As String, tag As Object)
            Me.New(summaryType, fieldName, displayFormat)
            Me.Tag = tag
        End Sub
        Public Property SummaryType As DevExpress.Data.SummaryItemType
        Public Property FieldName As String
        Public Property DisplayFormat As String
        Public Property Tag As Object
        Public Property Mode As DevExpress.Data.SummaryMode
    End Class

    Public Class GridColumnSummaryItem
        Inherits DevExpress.XtraGrid.GridSummaryItem
        Public Sub New()
        End Sub
        Public Sub New(summaryType As DevExpress.Data.SummaryItemType)
            Me.SummaryType = summaryType
        End Sub
        Public Sub New(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub
        Public Sub New(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, displayFormat As String, tag As Object)
            MyBase.New(summaryType, fieldName, displayFormat, tag)
        End Sub
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits CollectionBase
        Default Public ReadOnly Property Item(index As Integer) As GridSummaryItem
            Get
                Return DirectCast(List(index), GridSummaryItem)
            End Get
        End Property
        Public Function Add(i As GridColumnSummaryItem) As Integer
            Return List.Add(i)
        End Function
        Public Function Add(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, displayFormat As String) As GridColumnSummaryItem
            Dim i As New GridColumnSummaryItem(summaryType, fieldName, displayFormat)
            List.Add(i)
            Return i
        End Function
        Public Sub AddRange(items As GridSummaryItem())
            For Each i As GridSummaryItem In items
                List.Add(i)
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Enum FixedStyle
        None = 0
        Left = 1
        Right = 2
    End Enum

    Public Enum AutoFilterCondition
        [Default] = 0
        [Like] = 1
        Equals = 2
        Contains = 3
        BeginsWith = 4
    End Enum

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowFocus As Boolean = True
        Public Property AllowSort As DevExpress.Utils.DefaultBoolean
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowGroup As DevExpress.Utils.DefaultBoolean
        Public Property AllowMerge As DevExpress.Utils.DefaultBoolean
        Public Property AllowShowHide As Boolean = True
        Public Property AllowIncrementalSearch As Boolean = True
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property TabStop As Boolean = True
        Public Property Printable As DevExpress.Utils.DefaultBoolean
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowFilter As Boolean = True
        Public Property AllowAutoFilter As Boolean = True
        Public Property AutoFilterCondition As AutoFilterCondition
    End Class

    Public Class ColumnFilterInfo
        Public Sub New()
        End Sub
        Public Sub New(filterString As String)
            Me.FilterString = filterString
        End Sub
        Public Property FilterString As String = String.Empty
        Public Property Value As Object
    End Class

    ''' <summary>A column: the field it shows, its caption, place and cell editor.</summary>
    Public Class GridColumn
        Inherits Component
        Private fVisible As Boolean
        Private fVisibleIndex As Integer = -1
        Public Sub New()
        End Sub
        Public Property View As DevExpress.XtraGrid.Views.Base.ColumnView
        Public Property Name As String = String.Empty
        Public Property FieldName As String = String.Empty
        Public Property Caption As String = String.Empty
        Public Property Width As Integer = 75
        Public Property MinWidth As Integer
        Public Property MaxWidth As Integer
        Public Property Tag As Object
        Public Property ToolTip As String
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property SortOrder As DevExpress.Data.ColumnSortOrder
        Public Property GroupIndex As Integer = -1
        Public Property Fixed As FixedStyle
        Public Property UnboundType As DevExpress.Data.UnboundColumnType
        Public Property UnboundExpression As String
        Public Property ImageIndex As Integer = -1
        Public Property ToolTipController As Object
        Public ReadOnly Property Summary As New DevExpress.XtraGrid.GridColumnSummaryItemCollection
        Public ReadOnly Property DisplayFormat As New DevExpress.Utils.FormatInfo
        Public ReadOnly Property AppearanceCell As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public ReadOnly Property ImageOptions As New DevExpress.XtraEditors.BaseButtonImageOptions
        Public Property FilterInfo As New ColumnFilterInfo

        Public Property Visible As Boolean
            Get
                Return fVisible
            End Get
            Set(value As Boolean)
                If fVisible = value Then Return
                fVisible = value
                If value AndAlso fVisibleIndex < 0 Then fVisibleIndex = If(View Is Nothing, 0, View.Columns.Cast(Of GridColumn)().Count(Function(c) c.fVisible) - 1)
                If Not value Then fVisibleIndex = -1
                Changed()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return fVisibleIndex
            End Get
            Set(value As Integer)
                fVisibleIndex = value
                fVisible = value >= 0
                Changed()
            End Set
        End Property

        Public ReadOnly Property AbsoluteIndex As Integer
            Get
                If View Is Nothing Then Return -1
                Return View.Columns.IndexOf(Me)
            End Get
        End Property

        Public ReadOnly Property ColumnHandle As Integer
            Get
                Return AbsoluteIndex
            End Get
        End Property

        Public ReadOnly Property RealColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                Return If(ColumnEdit, New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit)
            End Get
        End Property

        Public ReadOnly Property ColumnType As Type
            Get
                If View Is Nothing Then Return GetType(Object)
                Dim list As IList = View.SourceRows
                If TypeOf list Is DataView Then
                    Dim t As DataTable = DirectCast(list, DataView).Table
                    If t.Columns.Contains(FieldName) Then Return t.Columns(FieldName).DataType
                End If
                Return GetType(Object)
            End Get
        End Property

        Public ReadOnly Property IsDataColumn As Boolean
            Get
                Return UnboundType = DevExpress.Data.UnboundColumnType.Bound
            End Get
        End Property

        Private Sub Changed()
            If View IsNot Nothing Then View.OnColumnsChanged()
        End Sub

        Public Sub BestFit()
        End Sub

        ''' <summary>The width that shows the caption and every row's text of this column whole.</summary>
        Public Function GetBestWidth() As Integer
            Dim font As Font = AppearanceCell.Font
            Dim best As Integer = TextRenderer.MeasureText(If(Caption <> "", Caption, FieldName), font).Width
            If View IsNot Nothing Then
                For r As Integer = 0 To View.RowCount - 1
                    best = Math.Max(best, TextRenderer.MeasureText(View.GetRowCellDisplayText(r, Me), font).Width)
                Next
            End If
            Return best + 8
        End Function

    End Class

    Public Class GridColumnCollection
        Inherits CollectionBase
        Private ReadOnly fView As DevExpress.XtraGrid.Views.Base.ColumnView
        Public Sub New(view As DevExpress.XtraGrid.Views.Base.ColumnView)
            fView = view
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As GridColumn
            Get
                Return DirectCast(List(index), GridColumn)
            End Get
        End Property
        Default Public ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property
        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            For Each c As GridColumn In List
                If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function
        Public Function Add(column As GridColumn) As Integer
            Return List.Add(column)
        End Function
        Public Function Add() As GridColumn
            Dim c As New GridColumn
            List.Add(c)
            Return c
        End Function
        Public Sub AddRange(columns As GridColumn())
            For Each c As GridColumn In columns
                List.Add(c)
            Next
        End Sub
        Public Function AddField(fieldName As String) As GridColumn
            Dim c As New GridColumn With {.FieldName = fieldName, .Caption = fieldName, .Name = "col" & fieldName}
            List.Add(c)
            Return c
        End Function
        Public Function AddVisible(fieldName As String) As GridColumn
            Dim c As GridColumn = AddField(fieldName)
            c.Visible = True
            Return c
        End Function
        Public Function AddVisible(fieldName As String, caption As String) As GridColumn
            Dim c As GridColumn = AddVisible(fieldName)
            c.Caption = caption
            Return c
        End Function
        Public Function IndexOf(column As GridColumn) As Integer
            Return List.IndexOf(column)
        End Function
        Public Function Contains(column As GridColumn) As Boolean
            Return List.Contains(column)
        End Function
        Public Sub Remove(column As GridColumn)
            List.Remove(column)
        End Sub
        Public Sub Insert(index As Integer, column As GridColumn)
            List.Insert(index, column)
        End Sub
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            DirectCast(value, GridColumn).View = fView
            If fView IsNot Nothing Then fView.OnColumnsChanged()
        End Sub
        Protected Overrides Sub OnRemoveComplete(index As Integer, value As Object)
            If fView IsNot Nothing Then fView.OnColumnsChanged()
        End Sub
        Protected Overrides Sub OnClearComplete()
            If fView IsNot Nothing Then fView.OnColumnsChanged()
        End Sub
    End Class

    Public Class GridColumnSortInfo
        Public Sub New(column As GridColumn, sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
        Public Property Column As GridColumn
        Public Property SortOrder As DevExpress.Data.ColumnSortOrder
    End Class

    Public Class GridColumnSortInfoCollection
        Inherits CollectionBase
        Default Public ReadOnly Property Item(index As Integer) As GridColumnSortInfo
            Get
                Return DirectCast(List(index), GridColumnSortInfo)
            End Get
        End Property
        Public Function Add(info As GridColumnSortInfo) As Integer
            Return List.Add(info)
        End Function
        Public Function Add(column As GridColumn, order As DevExpress.Data.ColumnSortOrder) As GridColumnSortInfo
            Dim i As New GridColumnSortInfo(column, order)
            List.Add(i)
            Return i
        End Function
        Public Sub AddRange(infos As GridColumnSortInfo())
            For Each i As GridColumnSortInfo In infos
                List.Add(i)
            Next
        End Sub
        Public ReadOnly Property GroupCount As Integer
            Get
                Return 0
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class GridColumnVisibleCollection
        Inherits List(Of GridColumn)
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>A lookup whose drop-down is a grid view; the stand-in lists DisplayMember values.</summary>
    Public Class RepositoryItemGridLookUpEditBase
        Inherits RepositoryItemLookUpEditBase
        Public Property View As DevExpress.XtraGrid.Views.Grid.GridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Public ReadOnly Property PopupView As DevExpress.XtraGrid.Views.Grid.GridView
            Get
                Return View
            End Get
        End Property
        Public Property ViewType As Integer
        Public Property BestFitMode As DevExpress.XtraEditors.Controls.BestFitMode
        Public Property AllowNullInput As DevExpress.Utils.DefaultBoolean
    End Class

    Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemGridLookUpEditBase
        Public Overrides Function CreateEditor() As DevExpress.XtraEditors.BaseEdit
            Return New DevExpress.XtraEditors.GridLookUpEdit
        End Function
    End Class

    Public Class RepositoryItemSearchLookUpEdit
        Inherits RepositoryItemGridLookUpEditBase
        Public Overrides Function CreateEditor() As DevExpress.XtraEditors.BaseEdit
            Return New DevExpress.XtraEditors.SearchLookUpEdit
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Public Class GridLookUpEditBase
        Inherits LookUpEditBase
        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEditBase
        End Function
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEditBase
            Get
                Return DirectCast(MyBase.Properties, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEditBase)
            End Get
        End Property
    End Class

    Public Class GridLookUpEdit
        Inherits GridLookUpEditBase
        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        End Function
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
            Get
                Return DirectCast(MyBase.Properties, DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
            End Get
        End Property
    End Class

    Public Class SearchLookUpEdit
        Inherits GridLookUpEditBase
        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit
        End Function
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit
            Get
                Return DirectCast(MyBase.Properties, DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit)
            End Get
        End Property
    End Class

End Namespace
