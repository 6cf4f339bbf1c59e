' Stand-in for DevExpress (DevExpress.XtraNavBar): a navigation bar of groups and item links, shown as group
' captions with link labels under them; clicking a link raises the item's and the bar's LinkClicked.
Namespace DevExpress.XtraNavBar

    Public Enum NavBarGroupStyle
        [Default] = 0
        SmallIconsText = 1
        LargeIconsText = 2
        SmallIconsList = 3
        LargeIconsList = 4
        ControlContainer = 5
    End Enum

    Public Enum NavBarViewKind
        [Default] = 0
        ExplorerBar = 1
        SideBar = 2
        NavigationPane = 3
    End Enum

    Public Class NavBarLinkEventArgs
        Inherits EventArgs
        Public Sub New(link As NavBarItemLink)
            Me.Link = link
        End Sub
        Public ReadOnly Property Link As NavBarItemLink
    End Class

    Public Delegate Sub NavBarLinkEventHandler(sender As Object, e As NavBarLinkEventArgs)

    Public Class NavElementImageOptions
        Public Property SmallImage As Image
        Public Property LargeImage As Image
        Public Property SmallImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property SvgImage As Object
    End Class

    Public MustInherit Class NavElement
        Inherits Component
        Public Property Caption As String = String.Empty
        Public Property Name As String = String.Empty
        Public Property Hint As String
        Public Property Visible As Boolean = True
        Public Property Tag As Object
        Public Property SmallImage As Image
        Public Property LargeImage As Image
        Public Property SmallImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property NavBar As NavBarControl
        Public ReadOnly Property ImageOptions As New NavElementImageOptions
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class NavBarItem
        Inherits NavElement
        Public Event LinkClicked As NavBarLinkEventHandler
        Public Event LinkPressed As NavBarLinkEventHandler
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            Me.Caption = caption
        End Sub
        Public Property Enabled As Boolean = True
        Public ReadOnly Property Links As New List(Of NavBarItemLink)
        Friend Sub RaiseLinkClicked(e As NavBarLinkEventArgs)
            RaiseEvent LinkPressed(Me, e)
            RaiseEvent LinkClicked(Me, e)
        End Sub
    End Class

    Public Class NavBarItemLink
        Public Sub New(item As NavBarItem)
            Me.Item = item
            If item IsNot Nothing Then item.Links.Add(Me)
        End Sub
        Public ReadOnly Property Item As NavBarItem
        Public Property Group As NavBarGroup
        Public Property Visible As Boolean = True
        Public Property Data As Object
        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property
        Public ReadOnly Property NavBar As NavBarControl
            Get
                Return Item.NavBar
            End Get
        End Property
        ''' <summary>Acts as a click on the link.</summary>
        Public Sub PerformClick()
            Dim e As New NavBarLinkEventArgs(Me)
            Item.RaiseLinkClicked(e)
            If Group IsNot Nothing AndAlso Group.NavBar IsNot Nothing Then Group.NavBar.RaiseLinkClicked(e)
        End Sub
    End Class

    Public Class NavLinkCollection
        Inherits CollectionBase
        Private ReadOnly fGroup As NavBarGroup
        Friend Sub New(group As NavBarGroup)
            fGroup = group
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As NavBarItemLink
            Get
                Return DirectCast(List(index), NavBarItemLink)
            End Get
        End Property
        Public Function Add(item As NavBarItem) As NavBarItemLink
            Dim l As New NavBarItemLink(item)
            List.Add(l)
            Return l
        End Function
        Public Function Add(link As NavBarItemLink) As NavBarItemLink
            List.Add(link)
            Return link
        End Function
        Public Sub AddRange(links As NavBarItemLink())
            For Each l As NavBarItemLink In links
                List.Add(l)
            Next
        End Sub
        Public Sub Remove(link As NavBarItemLink)
            List.Remove(link)
        End Sub
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            DirectCast(value, NavBarItemLink).Group = fGroup
            If fGroup.NavBar IsNot Nothing Then fGroup.NavBar.Rebuild()
        End Sub
        Protected Overrides Sub OnRemoveComplete(index As Integer, value As Object)
            If fGroup.NavBar IsNot Nothing Then fGroup.NavBar.Rebuild()
        End Sub
        Protected Overrides Sub OnClearComplete()
            If fGroup.NavBar IsNot Nothing Then fGroup.NavBar.Rebuild()
        End Sub
    End Class

    Public Class NavBarGroupControlContainer
        Inherits Panel
    End Class

    Public Class NavBarGroup
        Inherits NavElement
        Public Sub New()
            ItemLinks = New NavLinkCollection(Me)
        End Sub
        Public Sub New(caption As String)
            Me.New()
            Me.Caption = caption
        End Sub
        Public ReadOnly Property ItemLinks As NavLinkCollection
        Public Property Expanded As Boolean
        Public Property GroupStyle As NavBarGroupStyle
        Public Property ControlContainer As NavBarGroupControlContainer
        Public Function AddItem() As NavBarItemLink
            Dim it As New NavBarItem
            If NavBar IsNot Nothing Then NavBar.Items.Add(it)
            Return ItemLinks.Add(it)
        End Function
    End Class

    Public Class NavGroupCollection
        Inherits CollectionBase
        Private ReadOnly fOwner As NavBarControl
        Friend Sub New(owner As NavBarControl)
            fOwner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As NavBarGroup
            Get
                Return DirectCast(List(index), NavBarGroup)
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As NavBarGroup
            Get
                For Each g As NavBarGroup In List
                    If g.Name = name OrElse g.Caption = name Then Return g
                Next
                Return Nothing
            End Get
        End Property
        Public Function Add(group As NavBarGroup) As NavBarGroup
            List.Add(group)
            Return group
        End Function
        Public Function Add() As NavBarGroup
            Return Add(New NavBarGroup)
        End Function
        Public Sub AddRange(groups As NavBarGroup())
            For Each g As NavBarGroup In groups
                List.Add(g)
            Next
        End Sub
        Public Sub Remove(group As NavBarGroup)
            List.Remove(group)
        End Sub
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            DirectCast(value, NavBarGroup).NavBar = fOwner
            fOwner.Rebuild()
        End Sub
        Protected Overrides Sub OnRemoveComplete(index As Integer, value As Object)
            fOwner.Rebuild()
        End Sub
        Protected Overrides Sub OnClearComplete()
            fOwner.Rebuild()
        End Sub
    End Class

    Public Class NavItemCollection
        Inherits CollectionBase
        Private ReadOnly fOwner As NavBarControl
        Friend Sub New(owner As NavBarControl)
            fOwner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As NavBarItem
            Get
                Return DirectCast(List(index), NavBarItem)
            End Get
        End Property
        Public Function Add(item As NavBarItem) As NavBarItem
            List.Add(item)
            Return item
        End Function
        Public Function Add() As NavBarItem
            Return Add(New NavBarItem)
        End Function
        Public Sub AddRange(items As NavBarItem())
            For Each it As NavBarItem In items
                List.Add(it)
            Next
        End Sub
        Public Sub Remove(item As NavBarItem)
            List.Remove(item)
        End Sub
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            DirectCast(value, NavBarItem).NavBar = fOwner
        End Sub
    End Class

    Public Enum NavPaneState
        Expanded = 0
        Collapsed = 1
    End Enum

    Public Class NavBarHitInfo
        Public Property Link As NavBarItemLink
        Public Property Group As NavBarGroup
        Public ReadOnly Property InLink As Boolean
            Get
                Return Link IsNot Nothing
            End Get
        End Property
        Public ReadOnly Property InGroup As Boolean
            Get
                Return Group IsNot Nothing
            End Get
        End Property
    End Class

    Public Class OptionsNavPane
        Public Property ExpandedWidth As Integer
        Public Property ExpandButtonMode As DevExpress.Utils.Controls.ExpandButtonMode
        Public Property NavPaneState As NavPaneState
    End Class

    ''' <summary>The bar: group captions and link labels in a scrolling panel.</summary>
    Public Class NavBarControl
        Inherits Control
        Implements ISupportInitialize
        Private fInit As Integer
        Private ReadOnly fPanel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
        Public Event LinkClicked As NavBarLinkEventHandler
        Public Event LinkPressed As NavBarLinkEventHandler
        Public Sub New()
            Groups = New NavGroupCollection(Me)
            Items = New NavItemCollection(Me)
            Controls.Add(fPanel)
        End Sub
        Public ReadOnly Property Groups As NavGroupCollection
        Public ReadOnly Property Items As NavItemCollection
        Public ReadOnly Property OptionsNavPane As New OptionsNavPane
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New NavBarAppearances
        Public Property SmallImages As Object
        Public Property LargeImages As Object
        Public Property View As Object
        Public Property PaintStyleKind As NavBarViewKind
        Public Property ContentButtonHint As String
        Public Property StoreDefaultPaintStyleName As Boolean
        Public Property MenuManager As Object
        Public Property ActiveGroup As NavBarGroup
        Public Property SelectedLink As NavBarItemLink
        Friend Sub RaiseLinkClicked(e As NavBarLinkEventArgs)
            SelectedLink = e.Link
            RaiseEvent LinkPressed(Me, e)
            RaiseEvent LinkClicked(Me, e)
        End Sub
        ''' <summary>The link or group caption under a point of the bar.</summary>
        Public Function CalcHitInfo(pt As Point) As NavBarHitInfo
            Dim info As New NavBarHitInfo
            For Each c As Control In fPanel.Controls
                If Not c.Visible OrElse Not RectangleToClient(c.RectangleToScreen(c.ClientRectangle)).Contains(pt) Then Continue For
                If TypeOf c.Tag Is NavBarItemLink Then
                    info.Link = DirectCast(c.Tag, NavBarItemLink)
                    info.Group = info.Link.Group
                ElseIf TypeOf c.Tag Is NavBarGroup Then
                    info.Group = DirectCast(c.Tag, NavBarGroup)
                End If
            Next
            Return info
        End Function

        ''' <summary>Lays out a caption per visible group and a link label per visible link.</summary>
        Friend Sub Rebuild()
            If fInit > 0 Then Return
            fPanel.Controls.Clear()
            For Each g As NavBarGroup In Groups
                If Not g.Visible Then Continue For
                fPanel.Controls.Add(New Label With {.Text = g.Caption, .AutoSize = True, .Font = New Font(Control.DefaultFont, FontStyle.Bold), .Tag = g})
                If g.ControlContainer IsNot Nothing Then
                    fPanel.Controls.Add(g.ControlContainer)
                    Continue For
                End If
                For Each l As NavBarItemLink In g.ItemLinks
                    If Not l.Visible OrElse Not l.Item.Visible Then Continue For
                    Dim ll As New LinkLabel With {.Text = l.Caption, .AutoSize = True, .Tag = l, .Enabled = l.Item.Enabled}
                    AddHandler ll.LinkClicked, Sub(s, e) DirectCast(DirectCast(s, LinkLabel).Tag, NavBarItemLink).PerformClick()
                    fPanel.Controls.Add(ll)
                Next
            Next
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
    End Class

    Public Class NavBarAppearances
        Public ReadOnly Property GroupHeader As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Item As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Background As New DevExpress.Utils.AppearanceObject
    End Class

End Namespace

Namespace DevExpress.Utils.Controls

    Public Enum ExpandButtonMode
        Normal = 0
        Inverted = 1
    End Enum

End Namespace
