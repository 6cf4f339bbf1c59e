' Stand-in for DevExpress (DevExpress.XtraBars): bar managers, bars, bar items and popup menus. A BarManager shows
' each Bar as a WinForms ToolStrip in the BarDockControl of its side; clicking an item's button raises the item's
' ItemClick (and the manager's). A PopupMenu opens as a ContextMenuStrip. Looks, categories and options are kept as set.
Namespace DevExpress.XtraBars

    Public Enum BarItemVisibility
        Always = 0
        Never = 1
        OnlyInCustomizing = 2
        OnlyInRuntime = 3
    End Enum

    Public Enum BarItemPaintStyle
        Standard = 0
        Caption = 1
        CaptionInMenu = 2
        CaptionGlyph = 3
    End Enum

    Public Enum BarDockStyle
        None = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
        Standalone = 5
    End Enum

    <Flags>
    Public Enum BarCanDockStyle
        None = 0
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    Public Enum BarButtonStyle
        [Default] = 0
        DropDown = 1
        Check = 2
        CheckDropDown = 3
    End Enum

    Public Enum BarItemLinkAlignment
        [Default] = 0
        Left = 1
        Right = 2
        Near = 3
        Far = 4
    End Enum

    <Flags>
    Public Enum BarLinkUserDefines
        None = 0
        Caption = 1
        Glyph = 2
        PaintStyle = 4
        Width = 8
        KeyTip = 16
        DropDownKeyTip = 32
    End Enum

    Public Enum MenuDrawMode
        [Default] = 0
        SmallImagesText = 1
        LargeImagesText = 2
        LargeImagesTextDescription = 3
    End Enum

    Public Enum CheckBoxVisibility
        None = 0
        BeforeText = 1
        AfterText = 2
    End Enum

    Public Enum BarStaticItemSize
        None = 0
        Content = 1
        Spring = 2
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item
            Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class BarItemImageOptions
        Public Property Image As Image
        Public Property LargeImage As Image
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property DisabledImageIndex As Integer = -1
        Public Property DisabledLargeImageIndex As Integer = -1
        Public Property SvgImage As Object
        Public Property ImageUri As Object
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property AllowGlyphSkinning As DevExpress.Utils.DefaultBoolean
    End Class

    Public Class BarItemAppearance
        Inherits DevExpress.Utils.AppearanceObject
    End Class

    Public Class BarItemAppearances
        Public ReadOnly Property Normal As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Pressed As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Disabled As New DevExpress.Utils.AppearanceObject
        ''' <summary>Gives every state the same font.</summary>
        Public Sub SetFont(font As Font)
            Normal.Font = font
            Pressed.Font = font
            Disabled.Font = font
        End Sub
    End Class

    ''' <summary>A command of a bar, menu or ribbon; PerformClick raises ItemClick.</summary>
    Public Class BarItem
        Inherits Component

        Private fCaption As String = String.Empty
        Private fEnabled As Boolean = True
        Private fVisibility As BarItemVisibility
        Friend ReadOnly Views As New List(Of ToolStripItem)

        Public Event ItemClick As ItemClickEventHandler
        Public Event ItemPress As ItemClickEventHandler

        Public Sub New()
        End Sub

        Public Sub New(manager As BarManager, caption As String)
            Me.Manager = manager
            Me.Caption = caption
            If manager IsNot Nothing Then manager.Items.Add(Me)
        End Sub

        Public Property Caption As String
            Get
                Return fCaption
            End Get
            Set(value As String)
                fCaption = If(value, String.Empty)
                For Each v As ToolStripItem In Views
                    v.Text = fCaption
                Next
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return fEnabled
            End Get
            Set(value As Boolean)
                fEnabled = value
                For Each v As ToolStripItem In Views
                    v.Enabled = value
                Next
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return fVisibility
            End Get
            Set(value As BarItemVisibility)
                fVisibility = value
                For Each v As ToolStripItem In Views
                    v.Visible = IsVisible
                Next
            End Set
        End Property

        Friend ReadOnly Property IsVisible As Boolean
            Get
                Return fVisibility = BarItemVisibility.Always OrElse fVisibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        Public Property Name As String = String.Empty
        Public Property Id As Integer
        Public Property Hint As String = String.Empty
        Public Property Description As String = String.Empty
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property Glyph As Image
        Public Property LargeGlyph As Image
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property ImageIndexDisabled As Integer = -1
        Public Property Width As Integer
        Public Property Tag As Object
        Public Property Manager As BarManager
        Public Property PaintStyle As BarItemPaintStyle
        Public Property RibbonStyle As DevExpress.XtraBars.Ribbon.RibbonItemStyles = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        Public Property Alignment As BarItemLinkAlignment
        Public Property CategoryGuid As Guid
        Public Property Category As BarManagerCategory
        Public Property AllowHtmlText As DevExpress.Utils.DefaultBoolean
        Public Property AllowRightClickInMenu As Boolean = True
        Public Property CausesValidation As Boolean
        Public Property Border As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property AccessibleName As String
        Public Property KeyTip As String
        Public Property DropDownControl As Object
        Public Property UseCommandCaption As Boolean
        Public Property VisibleInSearchMenu As Boolean = True
        Public ReadOnly Property ImageOptions As New BarItemImageOptions
        Public ReadOnly Property Appearance As New BarItemAppearance
        Public ReadOnly Property ItemAppearance As New BarItemAppearances
        Public ReadOnly Property Links As New List(Of BarItemLink)

        ''' <summary>Acts as a click by the user: raises ItemClick here and on the manager or ribbon.</summary>
        Public Sub PerformClick()
            PerformClick(Nothing)
        End Sub

        Public Overridable Sub PerformClick(link As BarItemLink)
            If Not fEnabled Then Return
            Dim e As New ItemClickEventArgs(Me, If(link, Links.FirstOrDefault()))
            OnClick(e)
            ' As in DevExpress, the sender is the bar manager (a ribbon's RibbonBarManager), whose PressedLink is the link.
            Dim mgr As BarManager = If(Ribbon IsNot Nothing, Ribbon.Manager, Manager)
            If mgr IsNot Nothing Then mgr.PressedLink = e.Link
            Dim sender As Object = If(CObj(mgr), Me)
            RaiseEvent ItemPress(sender, e)
            RaiseEvent ItemClick(sender, e)
            If Manager IsNot Nothing Then Manager.RaiseItemClick(e)
            If Ribbon IsNot Nothing Then Ribbon.RaiseItemClick(e)
        End Sub

        Protected Overridable Sub OnClick(e As ItemClickEventArgs)
        End Sub

        ''' <summary>A new link to this item (its kind follows the item's kind).</summary>
        Friend Overridable Function CreateLink() As BarItemLink
            Return New BarItemLink(Me)
        End Function

        Public Property Ribbon As DevExpress.XtraBars.Ribbon.RibbonControl

        Public Sub Refresh()
        End Sub

        ''' <summary>The WinForms item that shows this bar item in a tool strip or menu.</summary>
        Friend Overridable Function CreateView(link As BarItemLink, inMenu As Boolean) As ToolStripItem
            Dim b As ToolStripItem
            If inMenu Then
                b = New ToolStripMenuItem(Caption)
            Else
                b = New ToolStripButton(Caption)
            End If
            b.Image = If(ImageOptions.Image, Glyph)
            AttachView(b, link)
            Return b
        End Function

        Friend Sub AttachView(b As ToolStripItem, link As BarItemLink)
            b.Enabled = fEnabled
            b.Visible = IsVisible AndAlso (link Is Nothing OrElse link.Visible)
            b.ToolTipText = Hint
            Views.Add(b)
            AddHandler b.Click, Sub(s, e) PerformClick(link)
            AddHandler b.Disposed, Sub(s, e) Views.Remove(b)
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
        Public Event DownChanged As ItemClickEventHandler
        Private fDown As Boolean
        Public Sub New()
        End Sub
        Public Sub New(manager As BarManager, caption As String)
            MyBase.New(manager, caption)
        End Sub
        Public Sub New(manager As BarManager, caption As String, imageIndex As Integer)
            MyBase.New(manager, caption)
            Me.ImageIndex = imageIndex
        End Sub
        Public Property ButtonStyle As BarButtonStyle
        Public Property AllowAllUp As Boolean
        Public Property GroupIndex As Integer
        Public Property MenuCaption As String
        Public Property Down As Boolean
            Get
                Return fDown
            End Get
            Set(value As Boolean)
                If fDown = value Then Return
                fDown = value
                For Each v As ToolStripItem In Views
                    If TypeOf v Is ToolStripButton Then DirectCast(v, ToolStripButton).Checked = value
                Next
                RaiseEvent DownChanged(Me, New ItemClickEventArgs(Me, Links.FirstOrDefault()))
            End Set
        End Property
        Friend Overrides Function CreateLink() As BarItemLink
            Return New BarButtonItemLink(Me)
        End Function
        Protected Overrides Sub OnClick(e As ItemClickEventArgs)
            If ButtonStyle = BarButtonStyle.Check OrElse ButtonStyle = BarButtonStyle.CheckDropDown Then Down = Not Down OrElse (GroupIndex <> 0 AndAlso Not AllowAllUp)
        End Sub
        Friend Overrides Function CreateView(link As BarItemLink, inMenu As Boolean) As ToolStripItem
            Dim pm As PopupMenu = TryCast(DropDownControl, PopupMenu)
            If pm Is Nothing OrElse inMenu Then Return MyBase.CreateView(link, inMenu)
            Dim dd As New ToolStripSplitButton(Caption)
            AttachView(dd, link)
            For Each l As BarItemLink In pm.ItemLinks
                dd.DropDownItems.Add(l.CreateView(True))
            Next
            Return dd
        End Function
    End Class

    ''' <summary>A gallery of items in a ribbon; keeps its groups.</summary>
    Public Class RibbonGalleryBarItem
        Inherits BarItem
        Public ReadOnly Property Gallery As New DevExpress.XtraBars.Ribbon.Gallery.GalleryControlGallery
    End Class

    Public Class BarLargeButtonItem
        Inherits BarButtonItem
        Public Property ShowCaptionOnBar As Boolean = True
        Public Property MinSize As Size
    End Class

    ''' <summary>A check item; a click toggles Checked.</summary>
    Public Class BarCheckItem
        Inherits BarItem
        Public Property Checked As Boolean
        Public Property CheckBoxVisibility As CheckBoxVisibility
        Protected Overrides Sub OnClick(e As ItemClickEventArgs)
            Checked = Not Checked
        End Sub
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        Public Property TextAlignment As StringAlignment
        Public Property AutoSize As BarStaticItemSize = BarStaticItemSize.Content
        Public Property LeftIndent As Integer
        Public Property RightIndent As Integer
        Friend Overrides Function CreateView(link As BarItemLink, inMenu As Boolean) As ToolStripItem
            Dim l As New ToolStripLabel(Caption)
            AttachView(l, link)
            Return l
        End Function
    End Class

    ''' <summary>An editor in a bar; EditValue is kept and shown through an editor made from Edit.</summary>
    Public Class BarEditItem
        Inherits BarItem
        Public Event EditValueChanged As EventHandler
        Private fEditValue As Object
        Private fEditor As DevExpress.XtraEditors.BaseEdit
        Public Sub New()
        End Sub
        Public Sub New(manager As BarManager)
            MyBase.New(manager, String.Empty)
        End Sub
        Public Sub New(manager As BarManager, edit As DevExpress.XtraEditors.Repository.RepositoryItem)
            MyBase.New(manager, String.Empty)
            Me.Edit = edit
        End Sub
        Public Property Edit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property EditWidth As Integer = 100
        Public Property EditHeight As Integer
        Public Property EditValue As Object
            Get
                Return fEditValue
            End Get
            Set(value As Object)
                If Object.Equals(fEditValue, value) Then Return
                fEditValue = value
                If fEditor IsNot Nothing AndAlso Not Object.Equals(fEditor.EditValue, value) Then fEditor.EditValue = value
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Friend Overrides Function CreateView(link As BarItemLink, inMenu As Boolean) As ToolStripItem
            If Edit Is Nothing Then Return MyBase.CreateView(link, inMenu)
            fEditor = Edit.CreateEditor()
            fEditor.Width = EditWidth
            Dim src As DevExpress.XtraEditors.Repository.RepositoryItem = Edit
            If TypeOf src Is DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase AndAlso TypeOf fEditor.Properties Is DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase Then
                Dim a As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase = DirectCast(src, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase)
                Dim b As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase = DirectCast(fEditor.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase)
                b.DataSource = a.DataSource
                b.DisplayMember = a.DisplayMember
                b.ValueMember = a.ValueMember
            End If
            fEditor.EditValue = fEditValue
            AddHandler fEditor.EditValueChanged, Sub(s, e) EditValue = fEditor.EditValue
            Dim host As New ToolStripControlHost(fEditor)
            AttachView(host, link)
            Return host
        End Function
    End Class

    ''' <summary>An item holding links to other items (a submenu).</summary>
    Public Class BarCustomContainerItem
        Inherits BarItem
        Public Event Popup As EventHandler
        Public Event CloseUp As EventHandler
        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Me)
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public Property MenuDrawMode As MenuDrawMode
        Public Property MenuCaption As String
        Public Function AddItem(item As BarItem) As BarItemLink
            Return ItemLinks.Add(item)
        End Function
        Public Sub AddItems(items As BarItem())
            For Each it As BarItem In items
                ItemLinks.Add(it)
            Next
        End Sub
        Public Sub ClearLinks()
            ItemLinks.Clear()
        End Sub
        Friend Overrides Function CreateLink() As BarItemLink
            Return New BarSubItemLink(Me)
        End Function
        Friend Overrides Function CreateView(link As BarItemLink, inMenu As Boolean) As ToolStripItem
            Dim d As ToolStripDropDownItem
            If inMenu Then d = New ToolStripMenuItem(Caption) Else d = New ToolStripDropDownButton(Caption)
            d.Image = If(ImageOptions.Image, Glyph)
            d.Enabled = Enabled
            d.Visible = IsVisible AndAlso (link Is Nothing OrElse link.Visible)
            Views.Add(d)
            AddHandler d.DropDownOpening, Sub(s, e)
                                              RaiseEvent Popup(Me, EventArgs.Empty)
                                              d.DropDownItems.Clear()
                                              For Each l As BarItemLink In ItemLinks
                                                  If l.BeginGroup AndAlso d.DropDownItems.Count > 0 Then d.DropDownItems.Add(New ToolStripSeparator)
                                                  d.DropDownItems.Add(l.CreateView(True))
                                              Next
                                          End Sub
            AddHandler d.DropDownClosed, Sub(s, e) RaiseEvent CloseUp(Me, EventArgs.Empty)
            d.DropDownItems.Add(New ToolStripMenuItem(String.Empty))
            Return d
        End Function
    End Class

    Public Class BarSubItem
        Inherits BarCustomContainerItem
        Public Sub New()
        End Sub
        Public Sub New(manager As BarManager, caption As String)
            Me.Manager = manager
            Me.Caption = caption
            If manager IsNot Nothing Then manager.Items.Add(Me)
        End Sub
    End Class

    Public Class BarButtonGroup
        Inherits BarCustomContainerItem
    End Class

    Public Class BarDockPanelsListItem
        Inherits BarCustomContainerItem
    End Class

    ''' <summary>One appearance of an item in a bar, menu or ribbon group.</summary>
    Public Class BarItemLink
        Public Sub New(item As BarItem)
            Me.Item = item
            If item IsNot Nothing Then item.Links.Add(Me)
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property Visible As Boolean = True
        Public Property UserCaption As String
        Public Property UserDefine As BarLinkUserDefines
        Public Property KeyTip As String
        Public Property Width As Integer
        Public ReadOnly Property Caption As String
            Get
                If Not String.IsNullOrEmpty(UserCaption) Then Return UserCaption
                Return Item.Caption
            End Get
        End Property
        Public ReadOnly Property Enabled As Boolean
            Get
                Return Item.Enabled
            End Get
        End Property
        Public Property Data As Object
        Friend Function CreateView(inMenu As Boolean) As ToolStripItem
            Dim v As ToolStripItem = Item.CreateView(Me, inMenu)
            If Not String.IsNullOrEmpty(UserCaption) Then v.Text = UserCaption
            Return v
        End Function
        Public Sub Focus()
        End Sub
    End Class

    Public Class BarButtonItemLink
        Inherits BarItemLink
        Public Sub New(item As BarItem)
            MyBase.New(item)
        End Sub
    End Class

    Public Class BarSubItemLink
        Inherits BarItemLink
        Public Sub New(item As BarItem)
            MyBase.New(item)
        End Sub
    End Class

    Public Class BarItemLinkCollection
        Inherits CollectionBase
        Friend Event Changed As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(owner As Object)
            Me.Owner = owner
        End Sub
        Public ReadOnly Property Owner As Object
        Default Public ReadOnly Property Item(index As Integer) As BarItemLink
            Get
                Return DirectCast(List(index), BarItemLink)
            End Get
        End Property
        Public Function Add(item As BarItem) As BarItemLink
            Dim l As BarItemLink = item.CreateLink()
            List.Add(l)
            Return l
        End Function
        Public Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Dim l As BarItemLink = Add(item)
            l.BeginGroup = beginGroup
            Return l
        End Function
        Public Function Add(item As BarItem, keyTip As String) As BarItemLink
            Dim l As BarItemLink = Add(item)
            l.KeyTip = keyTip
            Return l
        End Function
        Public Function Add(item As BarItem, beginGroup As Boolean, keyTip As String) As BarItemLink
            Dim l As BarItemLink = Add(item, beginGroup)
            l.KeyTip = keyTip
            Return l
        End Function
        Public Function Add(item As BarItem, beginGroup As Boolean, keyTip As String, dropDownKeyTip As String) As BarItemLink
            Return Add(item, beginGroup, keyTip)
        End Function
        Public Function Add(item As BarItem, beginGroup As Boolean, keyTip As String, dropDownKeyTip As String, assignKeyTip As Boolean) As BarItemLink
            Return Add(item, beginGroup, keyTip)
        End Function
        Public Sub AddRange(items As BarItem())
            For Each it As BarItem In items
                Add(it)
            Next
        End Sub
        Public Function Insert(index As Integer, item As BarItem) As BarItemLink
            Dim l As BarItemLink = item.CreateLink()
            List.Insert(index, l)
            Return l
        End Function
        Public Sub Remove(link As BarItemLink)
            List.Remove(link)
        End Sub
        Public Function IndexOf(link As BarItemLink) As Integer
            Return List.IndexOf(link)
        End Function
        Public Sub Remove(item As BarItem)
            For Each l As BarItemLink In List.Cast(Of BarItemLink)().ToList()
                If l.Item Is item Then List.Remove(l)
            Next
        End Sub
        Public Function Contains(item As BarItem) As Boolean
            Return List.Cast(Of BarItemLink)().Any(Function(l) l.Item Is item)
        End Function
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub OnRemoveComplete(index As Integer, value As Object)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub OnClearComplete()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>How the designer writes a link: the item and the link's own settings.</summary>
    Public Class LinkPersistInfo
        Public Sub New()
        End Sub
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.UserDefine = userDefine
            Me.Item = item
            Me.PaintStyle = paintStyle
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, caption As String)
            Me.UserDefine = userDefine
            Me.Item = item
            Me.UserCaption = caption
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, caption As String, beginGroup As Boolean)
            Me.New(userDefine, item, caption)
            Me.BeginGroup = beginGroup
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, beginGroup As Boolean)
            Me.UserDefine = userDefine
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, caption As String, beginGroup As Boolean, mostRecentlyUsed As Boolean, visible As Boolean, width As Integer, glyph As Image, paintStyle As BarItemPaintStyle)
            Me.New(userDefine, item, caption, beginGroup)
            Me.Visible = visible
            Me.Width = width
            Me.PaintStyle = paintStyle
        End Sub
        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, caption As String, beginGroup As Boolean, mostRecentlyUsed As Boolean, visible As Boolean, width As Integer, glyph As Image, paintStyle As BarItemPaintStyle, keyTip As String, dropDownKeyTip As String)
            Me.New(userDefine, item, caption, beginGroup, mostRecentlyUsed, visible, width, glyph, paintStyle)
            Me.KeyTip = keyTip
        End Sub
        Public Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property UserDefine As BarLinkUserDefines
        Public Property UserCaption As String
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Visible As Boolean = True
        Public Property Width As Integer
        Public Property KeyTip As String
    End Class

    ''' <summary>The designer's link list of a bar or submenu: AddRange turns each entry into a link.</summary>
    Public Class LinksInfo
        Inherits CollectionBase
        Private ReadOnly fLinks As BarItemLinkCollection
        Public Sub New(links As BarItemLinkCollection)
            fLinks = links
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As LinkPersistInfo
            Get
                Return DirectCast(List(index), LinkPersistInfo)
            End Get
        End Property
        Public Function Add(info As LinkPersistInfo) As Integer
            Return List.Add(info)
        End Function
        Public Sub AddRange(infos As LinkPersistInfo())
            For Each i As LinkPersistInfo In infos
                List.Add(i)
            Next
        End Sub
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            Dim info As LinkPersistInfo = DirectCast(value, LinkPersistInfo)
            If info.Item Is Nothing Then Return
            Dim l As BarItemLink = fLinks.Add(info.Item, info.BeginGroup)
            l.Visible = info.Visible
            l.UserCaption = info.UserCaption
            l.UserDefine = info.UserDefine
        End Sub
    End Class

    Public Class BarOptions
        Public Property UseWholeRow As Boolean
        Public Property MultiLine As Boolean
        Public Property DrawDragBorder As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DisableClose As Boolean
        Public Property DisableCustomization As Boolean
        Public Property Hidden As Boolean
        Public Property AllowDelete As Boolean
    End Class

    Public Class BarAppearance
        Public ReadOnly Property Normal As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Pressed As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Disabled As New DevExpress.Utils.AppearanceObject
    End Class

    ''' <summary>A tool bar; shown as a ToolStrip in the dock control of its side.</summary>
    Public Class Bar
        Private fVisible As Boolean = True
        Friend Strip As ToolStrip
        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Me)
            LinksPersistInfo = New LinksInfo(ItemLinks)
            AddHandler ItemLinks.Changed, Sub(s, e) If Manager IsNot Nothing Then Manager.Rebuild()
        End Sub
        Public Sub New(manager As BarManager)
            Me.New()
            Me.Manager = manager
        End Sub
        Public Sub New(manager As BarManager, name As String)
            Me.New(manager)
            Me.BarName = name
            Me.Text = name
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public Property BarName As String = String.Empty
        Public Property Text As String = String.Empty
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property Offset As Integer
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public Property Manager As BarManager
        Public Property StandaloneBarDockControl As Control
        Public Property BarItemHorzIndent As Integer
        Public Property Tag As Object
        Public ReadOnly Property OptionsBar As New BarOptions
        Public ReadOnly Property BarAppearance As New BarAppearance
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property Visible As Boolean
            Get
                Return fVisible
            End Get
            Set(value As Boolean)
                fVisible = value
                If Strip IsNot Nothing Then Strip.Visible = value
            End Set
        End Property
        Public Function AddItem(item As BarItem) As BarItemLink
            Return ItemLinks.Add(item)
        End Function
        Public Sub AddItems(items As BarItem())
            For Each it As BarItem In items
                ItemLinks.Add(it)
            Next
        End Sub
        Public Sub ClearLinks()
            ItemLinks.Clear()
        End Sub
        ''' <summary>Adds a link to the item before the given link.</summary>
        Public Function InsertItem(beforeLink As BarItemLink, item As BarItem) As BarItemLink
            Dim i As Integer = If(beforeLink Is Nothing, ItemLinks.Count, ItemLinks.IndexOf(beforeLink))
            If i < 0 Then i = ItemLinks.Count
            Return ItemLinks.Insert(i, item)
        End Function
    End Class

    Public Class BarsCollection
        Inherits CollectionBase
        Private ReadOnly fOwner As BarManager
        Friend Sub New(owner As BarManager)
            fOwner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As Bar
            Get
                Return DirectCast(List(index), Bar)
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As Bar
            Get
                For Each b As Bar In List
                    If b.BarName = name Then Return b
                Next
                Return Nothing
            End Get
        End Property
        Public Function Add(bar As Bar) As Integer
            Return List.Add(bar)
        End Function
        Public Sub AddRange(bars As Bar())
            For Each b As Bar In bars
                List.Add(b)
            Next
        End Sub
        Public Sub Remove(bar As Bar)
            List.Remove(bar)
        End Sub
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            DirectCast(value, Bar).Manager = fOwner
            fOwner.Rebuild()
        End Sub
    End Class

    Public Class BarItems
        Inherits CollectionBase
        Private ReadOnly fOwner As BarManager
        Friend Sub New(owner As BarManager)
            fOwner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As BarItem
            Get
                Return DirectCast(List(index), BarItem)
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As BarItem
            Get
                For Each b As BarItem In List
                    If b.Name = name Then Return b
                Next
                Return Nothing
            End Get
        End Property
        Public Function Add(item As BarItem) As Integer
            If List.Contains(item) Then Return List.IndexOf(item)
            Return List.Add(item)
        End Function
        Public Sub AddRange(items As BarItem())
            For Each it As BarItem In items
                Add(it)
            Next
        End Sub
        Public Sub Remove(item As BarItem)
            List.Remove(item)
        End Sub
        Public Function Contains(item As BarItem) As Boolean
            Return List.Contains(item)
        End Function
        Public Function FindById(id As Integer) As BarItem
            For Each b As BarItem In List
                If b.Id = id Then Return b
            Next
            Return Nothing
        End Function
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            If fOwner IsNot Nothing Then DirectCast(value, BarItem).Manager = fOwner
        End Sub
    End Class

    Public Class BarManagerCategory
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, guid As Guid)
            Me.Name = name
            Me.Guid = guid
        End Sub
        Public Property Name As String
        Public Property Guid As Guid
        Public Property Visible As Boolean = True
        Public Property Caption As String
    End Class

    Public Class BarManagerCategoriesCollection
        Inherits CollectionBase
        Default Public ReadOnly Property Item(index As Integer) As BarManagerCategory
            Get
                Return DirectCast(List(index), BarManagerCategory)
            End Get
        End Property
        Public Function Add(c As BarManagerCategory) As Integer
            Return List.Add(c)
        End Function
        Public Function Add(name As String) As BarManagerCategory
            Dim c As New BarManagerCategory(name)
            List.Add(c)
            Return c
        End Function
        Public Sub AddRange(cs As BarManagerCategory())
            For Each c As BarManagerCategory In cs
                List.Add(c)
            Next
        End Sub
    End Class

    ''' <summary>The area on one side of a form where bars dock.</summary>
    Public Class BarDockControl
        Inherits Panel
        Public Sub New()
            AutoSize = True
            AutoSizeMode = AutoSizeMode.GrowAndShrink
        End Sub
        Public Property Manager As BarManager
    End Class

    Public Class StandaloneBarDockControl
        Inherits BarDockControl
    End Class

    Public Class BarDockControlsCollection
        Inherits CollectionBase
        Private ReadOnly fOwner As BarManager
        Friend Sub New(owner As BarManager)
            fOwner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As BarDockControl
            Get
                Return DirectCast(List(index), BarDockControl)
            End Get
        End Property
        Public Function Add(c As BarDockControl) As Integer
            c.Manager = fOwner
            Return List.Add(c)
        End Function
        Public Sub AddRange(cs As BarDockControl())
            For Each c As BarDockControl In cs
                Add(c)
            Next
        End Sub
    End Class

    Public Class BarAndDockingController
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class

    ''' <summary>Keeps the bars and items of a form and shows the bars as tool strips in their dock controls.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Private fInit As Integer
        Private fForm As Control
        Private ReadOnly fContextMenus As New Dictionary(Of Control, PopupMenu)

        Public Event ItemClick As ItemClickEventHandler
        Public Event ItemPress As ItemClickEventHandler

        Public Sub New()
            Bars = New BarsCollection(Me)
            Items = New BarItems(Me)
            DockControls = New BarDockControlsCollection(Me)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Bars As BarsCollection
        Public ReadOnly Property Items As BarItems
        Public ReadOnly Property DockControls As BarDockControlsCollection
        Public ReadOnly Property Categories As New BarManagerCategoriesCollection
        Public ReadOnly Property RepositoryItems As New DevExpress.XtraEditors.Repository.RepositoryItemCollection
        Public Property MainMenu As Bar
        ''' <summary>The link the user clicked last.</summary>
        Public Property PressedLink As BarItemLink
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property AllowCustomization As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property AllowHtmlText As Boolean
        Public Property Controller As BarAndDockingController
        Public Property DockManager As Object
        Public Property TransparentEditors As Boolean
        Public Property ToolTipController As DevExpress.Utils.ToolTipController
        Public Property UseAltKeyForMenu As Boolean = True
        Public Property UseF10KeyForMenu As Boolean = True
        Public Property ShowCloseButton As Boolean
        Public Property OptionsLayout As Object
        Public Property RightToLeft As DevExpress.Utils.DefaultBoolean

        Public Property Form As Control
            Get
                Return fForm
            End Get
            Set(value As Control)
                fForm = value
                Rebuild()
            End Set
        End Property

        Friend Sub RaiseItemClick(e As ItemClickEventArgs)
            RaiseEvent ItemPress(Me, e)
            RaiseEvent ItemClick(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            fInit += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If fInit > 0 Then fInit -= 1
            Rebuild()
        End Sub

        Public Sub BeginUpdate()
            fInit += 1
        End Sub

        Public Sub EndUpdate()
            EndInit()
        End Sub

        ''' <summary>Shows each bar as a ToolStrip in the dock control of its side.</summary>
        Friend Sub Rebuild()
            If fInit > 0 Then Return
            For Each b As Bar In Bars
                Dim dock As BarDockControl = Nothing
                For Each dc As BarDockControl In DockControls
                    If (b.DockStyle = BarDockStyle.Top AndAlso dc.Dock = DockStyle.Top) OrElse (b.DockStyle = BarDockStyle.Bottom AndAlso dc.Dock = DockStyle.Bottom) OrElse
                       (b.DockStyle = BarDockStyle.Left AndAlso dc.Dock = DockStyle.Left) OrElse (b.DockStyle = BarDockStyle.Right AndAlso dc.Dock = DockStyle.Right) Then
                        dock = dc
                        Exit For
                    End If
                Next
                Dim host As Control = If(b.StandaloneBarDockControl, DirectCast(dock, Control))
                If host Is Nothing Then Continue For
                If b.Strip Is Nothing Then
                    b.Strip = If(b Is MainMenu, New MenuStrip, New ToolStrip)
                    b.Strip.Dock = DockStyle.Top
                    b.Strip.GripStyle = ToolStripGripStyle.Hidden
                End If
                b.Strip.Items.Clear()
                For Each l As BarItemLink In b.ItemLinks
                    If l.BeginGroup AndAlso b.Strip.Items.Count > 0 Then b.Strip.Items.Add(New ToolStripSeparator)
                    Dim v As ToolStripItem = l.CreateView(b Is MainMenu)
                    If l.Item.Alignment = BarItemLinkAlignment.Right Then v.Alignment = ToolStripItemAlignment.Right
                    b.Strip.Items.Add(v)
                Next
                b.Strip.Visible = b.Visible
                If b.Strip.Parent IsNot host Then host.Controls.Add(b.Strip)
            Next
        End Sub

        ''' <summary>Opens the given popup menu on right click of the control.</summary>
        Public Sub SetPopupContextMenu(control As Control, menu As PopupMenu)
            If control Is Nothing Then Return
            If fContextMenus.ContainsKey(control) Then
                fContextMenus(control) = menu
                Return
            End If
            fContextMenus(control) = menu
            AddHandler control.MouseUp, Sub(s, e)
                                            Dim pm As PopupMenu = Nothing
                                            If e.Button = MouseButtons.Right AndAlso fContextMenus.TryGetValue(control, pm) AndAlso pm IsNot Nothing Then pm.ShowPopup(control.PointToScreen(e.Location))
                                        End Sub
        End Sub

        Public Sub SaveLayoutToXml(fileName As String)
        End Sub

        Public Sub RestoreLayoutFromXml(fileName As String)
        End Sub

        Public ReadOnly Property IsCustomizing As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    ''' <summary>A popup menu of links; ShowPopup opens it as a ContextMenuStrip.</summary>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize

        Private fMenu As ContextMenuStrip

        Public Event Popup As EventHandler
        Public Event BeforePopup As CancelEventHandler
        Public Event CloseUp As EventHandler

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Me)
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub New(manager As BarManager)
            Me.New()
            Me.Manager = manager
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public Property Manager As BarManager
        Public Property Ribbon As DevExpress.XtraBars.Ribbon.RibbonControl
        Public Property Name As String
        Public Property MenuCaption As String
        Public Property ShowCaption As Boolean
        Public Property MenuDrawMode As MenuDrawMode
        Public Property MinWidth As Integer

        Public Function AddItem(item As BarItem) As BarItemLink
            Return ItemLinks.Add(item)
        End Function

        Public Sub AddItems(items As BarItem())
            For Each it As BarItem In items
                ItemLinks.Add(it)
            Next
        End Sub

        Public Sub ClearLinks()
            ItemLinks.Clear()
        End Sub

        Public Sub ShowPopup(position As Point)
            Dim e As New CancelEventArgs
            RaiseEvent BeforePopup(Me, e)
            If e.Cancel Then Return
            If fMenu IsNot Nothing Then fMenu.Dispose()
            fMenu = New ContextMenuStrip
            For Each l As BarItemLink In ItemLinks
                If l.BeginGroup AndAlso fMenu.Items.Count > 0 Then fMenu.Items.Add(New ToolStripSeparator)
                fMenu.Items.Add(l.CreateView(True))
            Next
            AddHandler fMenu.Closed, Sub(s, a) RaiseEvent CloseUp(Me, EventArgs.Empty)
            RaiseEvent Popup(Me, EventArgs.Empty)
            fMenu.Show(position)
        End Sub

        Public Sub ShowPopup(manager As BarManager, position As Point)
            ShowPopup(position)
        End Sub

        Public Sub ShowPopup(position As Point, owner As Object)
            ShowPopup(position)
        End Sub

        Public ReadOnly Property Opened As Boolean
            Get
                Return fMenu IsNot Nothing AndAlso fMenu.Visible
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A controller of bar items (rich edit, scheduler, dashboard, print preview): keeps its items and control.</summary>
    Public Class BarItemsController
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property BarItems As New BarItemsControllerItems
        Public Property Control As Object
        Public Property RichEditControl As Object
        Public Property SchedulerControl As Object
        Public Property PrintControl As Object
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class BarItemsControllerItems
        Inherits List(Of BarItem)
        Public Overloads Sub AddRange(items As BarItem())
            MyBase.AddRange(items)
        End Sub
    End Class

End Namespace
