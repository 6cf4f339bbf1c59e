' Stand-in for DevExpress (DevExpress.XtraBars.Docking, .Docking2010, .Navigation): dock panels are plain panels
' docked on their side of the form; tab panes and navigation frames show one page at a time. Options are kept.
Namespace DevExpress.XtraBars.Docking

    Public Enum DockingStyle
        Float = 0
        Top = 1
        Bottom = 2
        Left = 3
        Right = 4
        Fill = 5
    End Enum

    Public Enum DockVisibility
        Visible = 0
        Hidden = 1
        AutoHide = 2
    End Enum

    Public Enum TabsPosition
        Bottom = 0
        Top = 1
        Left = 2
        Right = 3
    End Enum

    Public Class ControlContainer
        Inherits Panel
    End Class

    Public Class DockPanelEventArgs
        Inherits EventArgs
        Public Sub New(panel As DockPanel)
            Me.Panel = panel
        End Sub
        Public ReadOnly Property Panel As DockPanel
    End Class

    Public Delegate Sub DockPanelEventHandler(sender As Object, e As DockPanelEventArgs)

    Public Class EndDockingEventArgs
        Inherits DockPanelEventArgs
        Public Sub New(panel As DockPanel, canceled As Boolean, target As Control)
            MyBase.New(panel)
            Me.Canceled = canceled
            Me.Target = target
        End Sub
        Public ReadOnly Property Canceled As Boolean
        Public ReadOnly Property Target As Control
        ''' <summary>The docked panel and the panels inside it.</summary>
        Public ReadOnly Property DockedPanels As List(Of DockPanel)
            Get
                Dim l As New List(Of DockPanel) From {Panel}
                l.AddRange(Panel.Controls.OfType(Of DockPanel)())
                Return l
            End Get
        End Property
    End Class

    Public Delegate Sub EndDockingEventHandler(sender As Object, e As EndDockingEventArgs)

    Public Class DockPanelOptions
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowMaximizeButton As Boolean
        Public Property AllowFloating As Boolean = True
        Public Property HideImmediatelyOnAutoHide As Boolean
        Public Property HidePanelsImmediately As DevExpress.XtraBars.Docking.Helpers.HidePanelsImmediatelyMode
        Public Property AllowDockFill As Boolean = True
        Public Property AllowDockAsTabbedDocument As Boolean
    End Class

    ''' <summary>A panel docked on one side; its content goes into ControlContainer.</summary>
    Public Class DockPanel
        Inherits Panel
        Private fDock As DockingStyle
        Private fVisibility As DockVisibility
        Public Event ClosingPanel As EventHandler
        Public Event ClosedPanel As EventHandler
        ''' <summary>The panel's content container (the first ControlContainer added to it).</summary>
        Public ReadOnly Property ControlContainer As ControlContainer
            Get
                Return Controls.OfType(Of ControlContainer)().FirstOrDefault()
            End Get
        End Property
        Public ReadOnly Property ParentPanel As DockPanel
            Get
                Return TryCast(Parent, DockPanel)
            End Get
        End Property
        Public Property TabsPosition As TabsPosition
        Public Property SavedSizeFactor As Double
        Public Property ID As Guid
        Public Property OriginalSize As Size
        Public Property SavedDock As DockingStyle
        Public Property SavedIndex As Integer
        Public Property Tabbed As Boolean
        Public Property Hint As String
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property DockManager As DockManager
        Public ReadOnly Property Options As New DockPanelOptions
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property ImageOptions As New DevExpress.XtraEditors.BaseButtonImageOptions
        Public Shadows Property Dock As DockingStyle
            Get
                Return fDock
            End Get
            Set(value As DockingStyle)
                fDock = value
                Select Case value
                    Case DockingStyle.Top : MyBase.Dock = DockStyle.Top
                    Case DockingStyle.Bottom : MyBase.Dock = DockStyle.Bottom
                    Case DockingStyle.Left : MyBase.Dock = DockStyle.Left
                    Case DockingStyle.Right : MyBase.Dock = DockStyle.Right
                    Case DockingStyle.Fill : MyBase.Dock = DockStyle.Fill
                    Case Else : MyBase.Dock = DockStyle.None
                End Select
            End Set
        End Property
        Public Property Visibility As DockVisibility
            Get
                Return fVisibility
            End Get
            Set(value As DockVisibility)
                fVisibility = value
                Visible = value <> DockVisibility.Hidden
            End Set
        End Property
        Public Sub Close()
            RaiseEvent ClosingPanel(Me, EventArgs.Empty)
            Visibility = DockVisibility.Hidden
            RaiseEvent ClosedPanel(Me, EventArgs.Empty)
        End Sub
        Public Sub Show()
            Visibility = DockVisibility.Visible
        End Sub
        Public Function AddPanel() As DockPanel
            Dim p As New DockPanel With {.DockManager = DockManager}
            p.Controls.Add(New ControlContainer With {.Dock = DockStyle.Fill})
            Controls.Add(p)
            Return p
        End Function
    End Class

    Public Class DockPanelCollection
        Inherits CollectionBase
        Default Public ReadOnly Property Item(index As Integer) As DockPanel
            Get
                Return DirectCast(List(index), DockPanel)
            End Get
        End Property
        Public Function Add(p As DockPanel) As Integer
            Return List.Add(p)
        End Function
        Public Function Contains(p As DockPanel) As Boolean
            Return List.Contains(p)
        End Function
        Public Sub Remove(p As DockPanel)
            List.Remove(p)
        End Sub
        Public Sub AddRange(ps As DockPanel())
            For Each p As DockPanel In ps
                List.Add(p)
            Next
        End Sub
    End Class

    ''' <summary>Keeps the dock panels of a form; AddPanel docks a new panel on the form.</summary>
    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property Form As Control
        Public Property MenuManager As Object
        Public Property Controller As Object
        Public Property Images As Object
        Public Property DockingOptions As New DockPanelOptions
        Public ReadOnly Property RootPanels As New DockPanelCollection
        Public ReadOnly Property AutoHideContainers As New List(Of AutoHideContainer)
        Public ReadOnly Property Panels As New DockPanelCollection
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property TopZIndexControls As New List(Of String)
        Public Property DockModeVS2005FadeFramesCount As Integer
        Public Property DockModeVS2005FadeSpeed As Integer
        Public Event EndDocking As EndDockingEventHandler
        Public Event RegisterDockPanel As DockPanelEventHandler
        Public Event ClosedPanel As DockPanelEventHandler
        Private fUpdate As Integer
        Public Sub BeginUpdate()
            fUpdate += 1
        End Sub
        Public Sub EndUpdate()
            If fUpdate > 0 Then fUpdate -= 1
        End Sub
        Public Sub RemovePanel(panel As DockPanel)
            If panel Is Nothing Then Return
            Panels.Remove(panel)
            RootPanels.Remove(panel)
            If panel.Parent IsNot Nothing Then panel.Parent.Controls.Remove(panel)
        End Sub
        ''' <summary>Adds a panel docked on a side of the form, with its content container.</summary>
        Public Function AddPanel(dock As DockingStyle) As DockPanel
            Dim p As New DockPanel With {.DockManager = Me}
            p.Controls.Add(New ControlContainer With {.Dock = DockStyle.Fill})
            p.Dock = dock
            RaiseEvent RegisterDockPanel(Me, New DockPanelEventArgs(p))
            Panels.Add(p)
            RootPanels.Add(p)
            If Form IsNot Nothing Then Form.Controls.Add(p)
            Return p
        End Function
        ''' <summary>Docks a panel made elsewhere on a side of the form and registers it with the manager.</summary>
        Public Sub AddPanel(dock As DockingStyle, panel As DockPanel)
            panel.DockManager = Me
            panel.Dock = dock
            If Not Panels.Contains(panel) Then
                RaiseEvent RegisterDockPanel(Me, New DockPanelEventArgs(panel))
                Panels.Add(panel)
            End If
            If Not RootPanels.Contains(panel) Then RootPanels.Add(panel)
            If Form IsNot Nothing AndAlso panel.Parent IsNot Form Then Form.Controls.Add(panel)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Sub SaveLayoutToXml(fileName As String)
        End Sub
        Public Sub RestoreLayoutFromXml(fileName As String)
        End Sub
        Public Sub RestoreLayoutFromStream(stream As System.IO.Stream)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking.Helpers

    Public Enum HidePanelsImmediatelyMode
        [Default] = 0
        Always = 1
        Never = 2
        System = 3
    End Enum

End Namespace

Namespace DevExpress.XtraBars.Docking2010

End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views.Tabbed

    Public Class TabbedView
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property Documents As New ArrayList
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Navigation

    Public Class SelectedPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(oldPage As Object, page As Object)
            Me.OldPage = oldPage
            Me.Page = page
        End Sub
        Public ReadOnly Property OldPage As Object
        Public ReadOnly Property Page As Object
    End Class

    Public Delegate Sub SelectedPageChangedEventHandler(sender As Object, e As SelectedPageChangedEventArgs)

    Public Class NavigationPageBase
        Inherits Panel
        Public Property Caption As String
        Public Property Image As Image
        Public Property ToolTip As String
        Public Property PageVisible As Boolean = True
        Public ReadOnly Property ImageOptions As New DevExpress.XtraEditors.BaseButtonImageOptions
        Public ReadOnly Property Properties As New NavigationPageProperties
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class NavigationPageProperties
    End Class

    Public Class TabNavigationPage
        Inherits NavigationPageBase
    End Class

    Public Class NavigationPageCollection
        Inherits CollectionBase
        Private ReadOnly fOwner As Control
        Friend Sub New(owner As Control)
            fOwner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As NavigationPageBase
            Get
                Return DirectCast(List(index), NavigationPageBase)
            End Get
        End Property
        Public Function Add(p As NavigationPageBase) As Integer
            Return List.Add(p)
        End Function
        Public Sub AddRange(ps As NavigationPageBase())
            For Each p As NavigationPageBase In ps
                List.Add(p)
            Next
        End Sub
        Public Function IndexOf(p As NavigationPageBase) As Integer
            Return List.IndexOf(p)
        End Function
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            Dim p As NavigationPageBase = DirectCast(value, NavigationPageBase)
            p.Dock = DockStyle.Fill
            If Not fOwner.Controls.Contains(p) Then fOwner.Controls.Add(p)
        End Sub
    End Class

    ''' <summary>Shows one of its pages at a time.</summary>
    Public Class NavigationFrame
        Inherits Control
        Implements ISupportInitialize
        Private fSelected As NavigationPageBase
        Public Event SelectedPageChanged As SelectedPageChangedEventHandler
        Public Event SelectedPageChanging As EventHandler
        Public Sub New()
            Pages = New NavigationPageCollection(Me)
        End Sub
        Public ReadOnly Property Pages As NavigationPageCollection
        Public Property RegularSize As Size
        Public Property SelectedPage As NavigationPageBase
            Get
                Return fSelected
            End Get
            Set(value As NavigationPageBase)
                Dim old As NavigationPageBase = fSelected
                fSelected = value
                For Each p As NavigationPageBase In Pages
                    p.Visible = p Is value
                Next
                If value IsNot Nothing Then value.BringToFront()
                If old IsNot value Then RaiseEvent SelectedPageChanged(Me, New SelectedPageChangedEventArgs(old, value))
            End Set
        End Property
        Public Property SelectedPageIndex As Integer
            Get
                If fSelected Is Nothing Then Return -1
                Return Pages.IndexOf(fSelected)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < Pages.Count Then SelectedPage = Pages(value)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If fSelected Is Nothing AndAlso Pages.Count > 0 Then SelectedPage = Pages(0) Else SelectedPage = fSelected
        End Sub
    End Class

    Public Class TabPane
        Inherits NavigationFrame
    End Class

    Public Class NavigationPane
        Inherits NavigationFrame
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking

    Public Class AutoHideContainer
        Inherits Panel
    End Class

End Namespace
