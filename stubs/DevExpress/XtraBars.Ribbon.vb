' Stand-in for DevExpress (DevExpress.XtraBars.Ribbon): a RibbonControl shows its pages as tabs, each page's
' groups as one ToolStrip; clicking an item's button raises its ItemClick (and the ribbon's). Styles and options
' are kept as set.
Namespace DevExpress.XtraBars.Ribbon

    <Flags>
    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        SmallWithoutText = 4
        All = 7
    End Enum

    Public Enum RibbonControlStyle
        [Default] = 0
        Office2007 = 1
        Office2010 = 2
        Office2013 = 3
        MacOffice = 4
        TabletOffice = 5
        OfficeUniversal = 6
        Office2019 = 7
    End Enum

    Public Enum ShowPageHeadersMode
        [Default] = 0
        Show = 1
        Hide = 2
        ShowOnMultiplePages = 3
    End Enum

    Public Enum ShowItemCaptionsInPageHeader
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Class RibbonPageGroup
        Inherits Component
        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Me)
        End Sub
        Public Sub New(text As String)
            Me.New()
            Me.Text = text
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Text As String = String.Empty
        Public Property Name As String = String.Empty
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property ShowCaptionButton As Boolean = True
        Public Property CaptionButtonVisible As DevExpress.Utils.DefaultBoolean
        Public Property AllowTextClipping As Boolean = True
        Public Property ImageIndex As Integer = -1
        Public Property Glyph As Image
        Public Property KeyTip As String
        Public Property Tag As Object
        Public Property State As Integer
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property Page As RibbonPage
        Public ReadOnly Property ImageOptions As New BarItemImageOptions
    End Class

    Public Class RibbonPageGroupCollection
        Inherits CollectionBase
        Private ReadOnly fOwner As RibbonPage
        Friend Sub New(owner As RibbonPage)
            fOwner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As RibbonPageGroup
            Get
                Return DirectCast(List(index), RibbonPageGroup)
            End Get
        End Property
        Default Public ReadOnly Property Item(text As String) As RibbonPageGroup
            Get
                For Each g As RibbonPageGroup In List
                    If g.Text = text OrElse g.Name = text Then Return g
                Next
                Return Nothing
            End Get
        End Property
        Public Function Add(g As RibbonPageGroup) As Integer
            Return List.Add(g)
        End Function
        Public Function Add() As RibbonPageGroup
            Dim g As New RibbonPageGroup
            List.Add(g)
            Return g
        End Function
        Public Sub AddRange(gs As RibbonPageGroup())
            For Each g As RibbonPageGroup In gs
                List.Add(g)
            Next
        End Sub
        Public Sub Remove(g As RibbonPageGroup)
            List.Remove(g)
        End Sub
        Public Function Contains(g As RibbonPageGroup) As Boolean
            Return List.Contains(g)
        End Function
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            DirectCast(value, RibbonPageGroup).Page = fOwner
        End Sub
    End Class

    Public Class RibbonPage
        Inherits Component
        Public Sub New()
            Groups = New RibbonPageGroupCollection(Me)
        End Sub
        Public Sub New(text As String)
            Me.New()
            Me.Text = text
        End Sub
        Public ReadOnly Property Groups As RibbonPageGroupCollection
        Public Property Text As String = String.Empty
        Public Property Name As String = String.Empty
        Public Property Visible As Boolean = True
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property KeyTip As String
        Public Property Tag As Object
        Public Property Ribbon As RibbonControl
        Public Property Category As RibbonPageCategory
        Public Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property ImageOptions As New BarItemImageOptions
        Public ReadOnly Property ReduceOperations As New List(Of ReduceOperation)
    End Class

    Public Class RibbonPageCategory
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(text As String, color As Color)
            Me.Text = text
            Me.Color = color
        End Sub
        Public Sub New(text As String, color As Color, visible As Boolean)
            Me.New(text, color)
            Me.Visible = visible
        End Sub
        Public ReadOnly Property Pages As New RibbonPageCollection(Nothing)
        Public Property Text As String = String.Empty
        Public Property Name As String = String.Empty
        Public Property Color As Color
        Public Property Visible As Boolean = True
        Public Property Control As Object
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class RibbonPageCategoryCollection
        Inherits CollectionBase
        Default Public ReadOnly Property Item(index As Integer) As RibbonPageCategory
            Get
                Return DirectCast(List(index), RibbonPageCategory)
            End Get
        End Property
        Public Function Add(c As RibbonPageCategory) As Integer
            Return List.Add(c)
        End Function
        Public Sub AddRange(cs As RibbonPageCategory())
            For Each c As RibbonPageCategory In cs
                List.Add(c)
            Next
        End Sub
    End Class

    Public Class RibbonPageCollection
        Inherits CollectionBase
        Private ReadOnly fOwner As RibbonControl
        Public Sub New(owner As RibbonControl)
            fOwner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As RibbonPage
            Get
                Return DirectCast(List(index), RibbonPage)
            End Get
        End Property
        Default Public ReadOnly Property Item(text As String) As RibbonPage
            Get
                For Each p As RibbonPage In List
                    If p.Text = text OrElse p.Name = text Then Return p
                Next
                Return Nothing
            End Get
        End Property
        Public Function Add(p As RibbonPage) As Integer
            Return List.Add(p)
        End Function
        Public Function Add(text As String) As RibbonPage
            Dim p As New RibbonPage(text)
            List.Add(p)
            Return p
        End Function
        Public Sub AddRange(ps As RibbonPage())
            For Each p As RibbonPage In ps
                List.Add(p)
            Next
        End Sub
        Public Sub Insert(index As Integer, p As RibbonPage)
            List.Insert(index, p)
        End Sub
        Public Sub Remove(p As RibbonPage)
            List.Remove(p)
        End Sub
        Public Function Contains(p As RibbonPage) As Boolean
            Return List.Contains(p)
        End Function
        Public Function IndexOf(p As RibbonPage) As Integer
            Return List.IndexOf(p)
        End Function
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            DirectCast(value, RibbonPage).Ribbon = fOwner
            If fOwner IsNot Nothing Then fOwner.Rebuild()
        End Sub
        Protected Overrides Sub OnRemoveComplete(index As Integer, value As Object)
            If fOwner IsNot Nothing Then fOwner.Rebuild()
        End Sub
    End Class

    Public Class RibbonQuickAccessToolbar
        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Me)
        End Sub
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property ShowCustomizeItem As Boolean = True
    End Class

    Public Class RibbonSearchEditItem
        Inherits BarEditItem
    End Class

    Public Class RibbonExpandCollapseItem
        Inherits BarButtonItem
    End Class

    Public Class RibbonBarItems
        Inherits BarItems
        Friend Sub New(owner As RibbonControl)
            MyBase.New(Nothing)
            fOwner = owner
        End Sub
        Private ReadOnly fOwner As RibbonControl
        Public Overloads Function Add(item As BarItem) As Integer
            item.Ribbon = fOwner
            Return MyBase.Add(item)
        End Function
        Public Overloads Sub AddRange(items As BarItem())
            For Each it As BarItem In items
                Add(it)
            Next
        End Sub
    End Class

    ''' <summary>A ribbon: its pages shown as tabs, each page's groups as one tool strip.</summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize

        Private fInit As Integer
        Private ReadOnly fTabs As TabControl
        Public Event ItemClick As ItemClickEventHandler
        Public Event ItemPress As ItemClickEventHandler
        Public Event SelectedPageChanged As EventHandler
        Public Event SelectedPageChanging As RibbonPageChangingEventHandler
        Public Event BeforeUnMerge As RibbonMergeEventHandler
        Private fCurrent As RibbonPage
        Private fMerged As RibbonControl

        Public Sub New()
            Pages = New RibbonPageCollection(Me)
            Items = New RibbonBarItems(Me)
            ExpandCollapseItem = New RibbonExpandCollapseItem
            SearchEditItem = New RibbonSearchEditItem
            fTabs = New TabControl With {.Dock = DockStyle.Fill}
            Manager = New RibbonBarManager(Me)
            AddHandler fTabs.Selecting, Sub(s, e)
                                            ' Raised while SelectedPage is still the page being left.
                                            Dim ce As New RibbonPageChangingEventArgs(If(e.TabPage Is Nothing, Nothing, TryCast(e.TabPage.Tag, RibbonPage)))
                                            RaiseEvent SelectedPageChanging(Me, ce)
                                            e.Cancel = ce.Cancel
                                        End Sub
            AddHandler fTabs.SelectedIndexChanged, Sub(s, e)
                                                       fCurrent = CurrentTabPage()
                                                       RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
                                                   End Sub
            Controls.Add(fTabs)
            Dock = DockStyle.Top
        End Sub

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(600, 90)
            End Get
        End Property

        Public ReadOnly Property Pages As RibbonPageCollection
        Public ReadOnly Property Items As RibbonBarItems
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar
        Public ReadOnly Property PageHeaderItemLinks As New BarItemLinkCollection(Me)
        Public ReadOnly Property PageCategories As New RibbonPageCategoryCollection
        Public ReadOnly Property RepositoryItems As New DevExpress.XtraEditors.Repository.RepositoryItemCollection
        Public ReadOnly Property Categories As New BarManagerCategoriesCollection
        Public ReadOnly Property ApplicationButtonImageOptions As New BarItemImageOptions
        Public ReadOnly Property ExpandCollapseItem As RibbonExpandCollapseItem
        Public ReadOnly Property SearchEditItem As RibbonSearchEditItem
        Public Property MaxItemId As Integer
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property ApplicationIcon As Bitmap
        Public Property ApplicationButtonDropDownControl As Object
        Public Property ShowApplicationButton As DevExpress.Utils.DefaultBoolean
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ShowExpandCollapseButton As DevExpress.Utils.DefaultBoolean
        Public Property ShowToolbarCustomizeItem As Boolean = True
        Public Property ShowItemCaptionsInPageHeader As Boolean
        Public Property RibbonStyle As RibbonControlStyle
        Public Property AutoHideEmptyItems As Boolean
        Public Property AutoSizeItems As Boolean
        Public Property ButtonGroupsVertAlign As DevExpress.Utils.VertAlignment
        Public Property AllowCustomization As Boolean
        Public Property AllowHtmlText As Boolean
        Public Property TransparentEditors As Boolean
        Public Property ItemsVertAlign As Integer
        Public Property StatusBar As RibbonStatusBar
        Public Property Manager As BarManager
        Public Property ToolTipController As DevExpress.Utils.ToolTipController
        Public Property Minimized As Boolean
        Public Property Controller As BarAndDockingController

        Private Function CurrentTabPage() As RibbonPage
            Dim i As Integer = fTabs.SelectedIndex
            If i < 0 OrElse i >= fTabs.TabPages.Count Then Return Nothing
            Return DirectCast(fTabs.TabPages(i).Tag, RibbonPage)
        End Function

        Public Property SelectedPage As RibbonPage
            Get
                If fCurrent Is Nothing Then fCurrent = CurrentTabPage()
                Return fCurrent
            End Get
            Set(value As RibbonPage)
                For Each tp As TabPage In fTabs.TabPages
                    If tp.Tag Is value Then fTabs.SelectedTab = tp
                Next
            End Set
        End Property

        ''' <summary>Takes in an MDI child's ribbon (its pages stay on the child in the stand-in).</summary>
        Public Sub MergeRibbon(child As RibbonControl)
            fMerged = child
        End Sub

        ''' <summary>Gives back a merged MDI child's ribbon; BeforeUnMerge is raised first.</summary>
        Public Sub UnMergeRibbon()
            If fMerged Is Nothing Then Return
            RaiseEvent BeforeUnMerge(Me, New RibbonMergeEventArgs(Me, fMerged))
            fMerged = Nothing
        End Sub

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

        ''' <summary>One tab per visible page; its groups' links as buttons on a tool strip.</summary>
        Friend Sub Rebuild()
            If fInit > 0 Then Return
            For Each it As BarItem In Items
                it.Ribbon = Me
            Next
            fTabs.TabPages.Clear()
            For Each p As RibbonPage In Pages
                If Not p.Visible Then Continue For
                Dim tp As New TabPage(p.Text) With {.Tag = p}
                Dim strip As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}
                For Each g As RibbonPageGroup In p.Groups
                    If Not g.Visible Then Continue For
                    If strip.Items.Count > 0 Then strip.Items.Add(New ToolStripSeparator)
                    For Each l As BarItemLink In g.ItemLinks
                        l.Item.Ribbon = Me
                        If l.BeginGroup AndAlso strip.Items.Count > 0 Then strip.Items.Add(New ToolStripSeparator)
                        strip.Items.Add(l.CreateView(False))
                    Next
                Next
                tp.Controls.Add(strip)
                fTabs.TabPages.Add(tp)
            Next
        End Sub

        Public Sub SetPopupContextMenu(control As Control, menu As PopupMenu)
            If control Is Nothing OrElse menu Is Nothing Then Return
            AddHandler control.MouseUp, Sub(s, e) If e.Button = MouseButtons.Right Then menu.ShowPopup(control.PointToScreen(e.Location))
        End Sub

    End Class

    ''' <summary>A status bar under a ribbon form: its item links on a tool strip.</summary>
    Public Class RibbonStatusBar
        Inherits Control
        Private ReadOnly fStrip As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}
        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Me)
            AddHandler ItemLinks.Changed, Sub(s, e) Rebuild()
            Controls.Add(fStrip)
            Dock = DockStyle.Bottom
        End Sub
        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(600, 24)
            End Get
        End Property
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Ribbon As RibbonControl
        Private Sub Rebuild()
            fStrip.Items.Clear()
            For Each l As BarItemLink In ItemLinks
                l.Item.Ribbon = Ribbon
                fStrip.Items.Add(l.CreateView(False))
            Next
        End Sub
    End Class

    ''' <summary>A form with a ribbon.</summary>
    Public Class RibbonForm
        Inherits DevExpress.XtraEditors.XtraForm
        Public Property Ribbon As RibbonControl
        ''' <summary>As the active MDI child changes, its ribbon is merged into this form's ribbon and the previous one given back.</summary>
        Protected Overrides Sub OnMdiChildActivate(e As EventArgs)
            MyBase.OnMdiChildActivate(e)
            If Ribbon Is Nothing Then Return
            Ribbon.UnMergeRibbon()
            Dim child As RibbonForm = TryCast(ActiveMdiChild, RibbonForm)
            If child IsNot Nothing AndAlso child.Ribbon IsNot Nothing Then Ribbon.MergeRibbon(child.Ribbon)
        End Sub
        Public Property StatusBar As RibbonStatusBar
        Public Property AllowDisplayRibbon As Boolean = True
    End Class

    ''' <summary>The ribbon's application menu: a popup menu.</summary>
    Public Class ApplicationMenu
        Inherits PopupMenu
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class BackstageViewControl
        Inherits Control
        Implements ISupportInitialize
        Public ReadOnly Property Items As New ArrayList
        Public Property Ribbon As RibbonControl
        Public Property SelectedTab As Object
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon

    Public Class RibbonPageChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(page As RibbonPage)
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As RibbonPage
    End Class

    Public Delegate Sub RibbonPageChangingEventHandler(sender As Object, e As RibbonPageChangingEventArgs)

    Public Class RibbonMergeEventArgs
        Inherits EventArgs
        Public Sub New(mergeOwner As RibbonControl, mergedChild As RibbonControl)
            Me.MergeOwner = mergeOwner
            Me.MergedChild = mergedChild
        End Sub
        Public ReadOnly Property MergeOwner As RibbonControl
        Public ReadOnly Property MergedChild As RibbonControl
    End Class

    Public Delegate Sub RibbonMergeEventHandler(sender As Object, e As RibbonMergeEventArgs)

    ''' <summary>The bar manager of a ribbon: the sender of its items' ItemClick.</summary>
    Public Class RibbonBarManager
        Inherits BarManager
        Public Sub New(ribbon As RibbonControl)
            Me.Ribbon = ribbon
        End Sub
        Public ReadOnly Property Ribbon As RibbonControl
    End Class

End Namespace

Namespace DevExpress.XtraBars.Alerter

    Public Class AlertInfo
        Public Sub New(caption As String, text As String)
            Me.Caption = caption
            Me.Text = text
        End Sub
        Public Sub New(caption As String, text As String, image As Image)
            Me.New(caption, text)
            Me.Image = image
        End Sub
        Public Sub New(caption As String, text As String, hotTrackedText As String)
            Me.New(caption, text)
            Me.HotTrackedText = hotTrackedText
        End Sub
        Public Property Caption As String
        Public Property Text As String
        Public Property HotTrackedText As String
        Public Property Image As Image
        Public Property Tag As Object
    End Class

    ''' <summary>A small notice window.</summary>
    Public Class AlertForm
        Inherits Form
        Public Property Info As AlertInfo
        Public Property AlertControl As AlertControl
        Public ReadOnly Property Buttons As New List(Of AlertButton)
    End Class

    Public Class AlertButton
        Public Property Name As String
        Public Property Hint As String
        Public Property Image As Image
        Public Property Style As Integer
        Public Property Down As Boolean
        Public Property Visible As Boolean = True
        Public Sub SetDown(down As Boolean)
            Me.Down = down
        End Sub
    End Class

    ''' <summary>An alert window's buttons; PinButton keeps the window open while it is down.</summary>
    Public Class AlertButtonCollection
        Inherits List(Of AlertButton)
        Public ReadOnly Property PinButton As New AlertButton With {.Name = "Pin"}
    End Class

    Public Class AlertClickEventArgs
        Inherits EventArgs
        Public Sub New(info As AlertInfo, form As AlertForm)
            Me.Info = info
            Me.AlertForm = form
        End Sub
        Public ReadOnly Property Info As AlertInfo
        Public ReadOnly Property AlertForm As AlertForm
    End Class

    Public Delegate Sub AlertClickEventHandler(sender As Object, e As AlertClickEventArgs)

    Public Class AlertFormLoadEventArgs
        Inherits EventArgs
        Public Sub New(form As AlertForm)
            Me.AlertForm = form
        End Sub
        Public ReadOnly Property AlertForm As AlertForm
        Public Property Buttons As AlertButtonCollection
    End Class

    Public Delegate Sub AlertFormLoadEventHandler(sender As Object, e As AlertFormLoadEventArgs)


    ''' <summary>Shows alerts as small forms with the caption and text; a click on the text raises AlertClick.</summary>
    Public Class AlertControl
        Inherits Component
        Public Event AlertClick As AlertClickEventHandler
        Public Event FormLoad As AlertFormLoadEventHandler
        Public Event FormClosing As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property Buttons As New AlertButtonCollection
        Public ReadOnly Property AppearanceCaption As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property AutoFormDelay As Integer = 7000
        Public Property AutoHeight As Boolean
        Public Property AllowHotTrack As Boolean = True
        Public Property AllowHtmlText As Boolean
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowToolTips As Boolean = True
        Public Property Images As Object
        Public Sub Show(owner As Form, info As AlertInfo)
            Dim f As New AlertForm With {.Info = info, .AlertControl = Me, .Text = info.Caption, .Width = 300, .Height = 120, .StartPosition = FormStartPosition.Manual, .ShowInTaskbar = False, .FormBorderStyle = FormBorderStyle.FixedToolWindow}
            Dim ll As New LinkLabel With {.Text = info.Text, .Dock = DockStyle.Fill}
            AddHandler ll.Click, Sub(s, e) RaiseEvent AlertClick(Me, New AlertClickEventArgs(info, f))
            f.Controls.Add(ll)
            RaiseEvent FormLoad(Me, New AlertFormLoadEventArgs(f) With {.Buttons = Buttons})
            Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
            f.Location = New Point(area.Right - f.Width, area.Bottom - f.Height)
            f.Show()
            If AutoFormDelay > 0 Then
                Dim t As New Timer With {.Interval = AutoFormDelay}
                AddHandler t.Tick, Sub(s, e)
                                       t.Stop()
                                       t.Dispose()
                                       If Not f.IsDisposed Then f.Close()
                                   End Sub
                t.Start()
            End If
        End Sub
        Public Sub Show(owner As Form, caption As String, text As String)
            Show(owner, New AlertInfo(caption, text))
        End Sub
        Public Sub Show(owner As Form, caption As String, text As String, image As Image)
            Show(owner, New AlertInfo(caption, text, image))
        End Sub
        Public Sub Show(owner As Form, caption As String, text As String, hotTrackedText As String)
            Show(owner, New AlertInfo(caption, text, hotTrackedText))
        End Sub
        Public Sub Show(owner As Form, caption As String, text As String, hotTrackedText As String, image As Image)
            Show(owner, New AlertInfo(caption, text, hotTrackedText) With {.Image = image})
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon

    Public Class BackstageViewClientControl
        Inherits Panel
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon.Gallery

    Public Class GalleryItem
        Public Property Caption As String
        Public Property Description As String
        Public Property Image As Image
        Public Property Tag As Object
        Public Property Checked As Boolean
    End Class

    Public Class GalleryItemGroup
        Public Property Caption As String
        Public ReadOnly Property Items As New List(Of GalleryItem)
    End Class

    Public Class GalleryControlGallery
        Public ReadOnly Property Groups As New List(Of GalleryItemGroup)
        Public Property ImageSize As Size
        Public Property ColumnCount As Integer
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon

    Public Enum ReduceOperationBehavior
        [Single] = 0
        UntilAvailable = 1
    End Enum

    Public Enum ReduceOperationType
        LargeButtons = 0
        SmallButtonsWithText = 1
        ButtonGroups = 2
        Gallery = 3
        CollapseGroup = 4
    End Enum

    Public Class ReduceOperation
        Public Property Behavior As ReduceOperationBehavior
        Public Property Operation As ReduceOperationType
        Public Property Group As RibbonPageGroup
        Public Property GroupName As String
        Public Property ItemLinkIndex As Integer
        Public Property ItemLinksCount As Integer
    End Class

    Public Class GalleryItemGroup
        Inherits DevExpress.XtraBars.Ribbon.Gallery.GalleryItemGroup
    End Class

End Namespace
