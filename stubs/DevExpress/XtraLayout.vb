' Stand-in for DevExpress (DevExpress.XtraLayout): a LayoutControl is a plain container that keeps its items'
' controls where the designer put them; an item's Visibility shows or hides its control and caption. Sizes,
' constraints and options are kept as set.
Namespace DevExpress.XtraLayout.Utils

    Public Enum LayoutVisibility
        Always = 0
        Never = 1
        OnlyInCustomization = 2
        OnlyInRuntime = 3
    End Enum

    Public Enum LayoutMode
        Regular = 0
        Flow = 1
        Table = 2
    End Enum

    ''' <summary>Spacing of a layout item (left, right, top, bottom).</summary>
    Public Structure Padding
        Public Sub New(all As Integer)
            Left = all
            Right = all
            Top = all
            Bottom = all
        End Sub
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
        End Sub
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
        Public Property All As Integer
            Get
                If Left = Right AndAlso Left = Top AndAlso Left = Bottom Then Return Left
                Return -1
            End Get
            Set(value As Integer)
                Left = value
                Right = value
                Top = value
                Bottom = value
            End Set
        End Property
        Public Shared ReadOnly Empty As New Padding(0)
    End Structure

End Namespace

Namespace DevExpress.XtraLayout

    Public Enum SizeConstraintsType
        [Default] = 0
        SupportHorzAlignment = 1
        Custom = 2
    End Enum

    Public Enum TextAlignModeItem
        UseParentOptions = 0
        AutoSize = 1
        CustomSize = 2
        AutoSizeInGroup = 3
    End Enum

    Public Enum TextAlignModeGroup
        UseParentOptions = 0
        AlignLocal = 1
        AlignWithChildren = 2
        AutoSize = 3
        CustomSize = 4
    End Enum

    Public Enum InsertType
        Left = 0
        Top = 1
        Right = 2
        Bottom = 3
    End Enum

    Public Class OptionsToolTip
        Public Property ToolTip As String
        Public Property ToolTipTitle As String
        Public Property ToolTipIconType As DevExpress.Utils.ToolTipIconType
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property AllowHtmlString As DevExpress.Utils.DefaultBoolean
    End Class

    Public Class OptionsTableLayoutItem
        Public Property RowIndex As Integer
        Public Property ColumnIndex As Integer
    End Class

    Public Class LayoutItemImageOptions
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property Images As Object
        Public Property SvgImage As Object
        Public Property Alignment As ContentAlignment
    End Class

    ''' <summary>What all layout items share: name, text, place and visibility.</summary>
    Public MustInherit Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize
        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Private fVisibility As DevExpress.XtraLayout.Utils.LayoutVisibility
        Private fText As String = String.Empty
        Public Property Name As String = String.Empty
        Public Property CustomizationFormText As String = String.Empty
        Public Property Location As Point
        Public Property Size As Size
        Public Property Padding As DevExpress.XtraLayout.Utils.Padding
        Public Property Spacing As DevExpress.XtraLayout.Utils.Padding
        Public Property TextVisible As Boolean = True
        Public Property TextLocation As DevExpress.Utils.Locations
        Public Property TextSize As Size
        Public Property TextToControlDistance As Integer
        Public Property AllowHide As Boolean = True
        Public Property AllowHotTrack As Boolean
        Public Property Tag As Object
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property Parent As LayoutControlGroup
        Public Property Owner As LayoutControl
        Public Property Enabled As Boolean = True
        Public Property Selected As Boolean
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property X As Integer
            Get
                Return Location.X
            End Get
            Set(value As Integer)
                Location = New Point(value, Location.Y)
            End Set
        End Property
        Public Property Y As Integer
            Get
                Return Location.Y
            End Get
            Set(value As Integer)
                Location = New Point(Location.X, value)
            End Set
        End Property
        Public ReadOnly Property AppearanceItemCaption As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property OptionsToolTip As New OptionsToolTip
        Public ReadOnly Property OptionsTableLayoutItem As New OptionsTableLayoutItem
        Public ReadOnly Property ImageOptions As New LayoutItemImageOptions
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1

        Public Overridable Property Text As String
            Get
                Return fText
            End Get
            Set(value As String)
                fText = If(value, String.Empty)
                OnTextChanged()
            End Set
        End Property

        Public Property Visibility As DevExpress.XtraLayout.Utils.LayoutVisibility
            Get
                Return fVisibility
            End Get
            Set(value As DevExpress.XtraLayout.Utils.LayoutVisibility)
                fVisibility = value
                OnVisibilityChanged()
            End Set
        End Property

        ''' <summary>True unless hidden by Visibility (or by its group).</summary>
        Public ReadOnly Property Visible As Boolean
            Get
                Dim v As Boolean = fVisibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always OrElse fVisibility = DevExpress.XtraLayout.Utils.LayoutVisibility.OnlyInRuntime
                If Parent IsNot Nothing AndAlso Not Parent.Visible Then Return False
                Return v
            End Get
        End Property

        Protected Friend Overridable Sub OnVisibilityChanged()
        End Sub

        Protected Overridable Sub OnTextChanged()
        End Sub

        Public Sub RestoreFromCustomization()
            Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End Sub

        Public Sub RestoreFromCustomization(baseItem As BaseLayoutItem, insertType As InsertType)
            RestoreFromCustomization()
        End Sub

        Public Function IsHidden() As Boolean
            Return Not Visible
        End Function
    End Class

    ''' <summary>An item that holds one control; its caption is a Label placed left of the control.</summary>
    Public Class LayoutControlItem
        Inherits LayoutItem
        Private fControl As Control
        Private fCaption As Label
        Public Sub New()
        End Sub
        Public Sub New(owner As LayoutControl, control As Control)
            Me.Owner = owner
            Me.Control = control
        End Sub
        Public Property MaxSize As Size
        Public Property MinSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property TextAlignMode As TextAlignModeItem
        Public Property ControlAlignment As ContentAlignment
        Public Property ContentVisible As Boolean = True
        Public Property Control As Control
            Get
                Return fControl
            End Get
            Set(value As Control)
                fControl = value
                OnVisibilityChanged()
            End Set
        End Property

        ''' <summary>Shows the caption beside the control once the control sits in its container.</summary>
        Friend Sub PlaceCaption()
            If fControl Is Nothing OrElse fControl.Parent Is Nothing Then Return
            If fCaption Is Nothing Then
                If Not TextVisible OrElse String.IsNullOrEmpty(Text) Then Return
                fCaption = New Label With {.AutoSize = True, .Text = Text}
                fControl.Parent.Controls.Add(fCaption)
            End If
            fCaption.Text = Text
            Dim w As Integer = If(TextSize.Width > 0, TextSize.Width, fCaption.PreferredWidth)
            fCaption.Location = New Point(Math.Max(0, fControl.Left - w - 4), fControl.Top + 2)
            fCaption.Visible = TextVisible AndAlso Visible AndAlso fControl.Visible
        End Sub

        Protected Overrides Sub OnTextChanged()
            If fCaption IsNot Nothing Then fCaption.Text = Text
        End Sub

        Protected Friend Overrides Sub OnVisibilityChanged()
            If fControl IsNot Nothing Then fControl.Visible = Visible AndAlso ContentVisible
            If fCaption IsNot Nothing Then fCaption.Visible = TextVisible AndAlso Visible
        End Sub
    End Class

    ''' <summary>The base of the items that stand for one control (LayoutControlItem).</summary>
    Public MustInherit Class LayoutItem
        Inherits BaseLayoutItem
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
        Public Property MaxSize As Size
        Public Property MinSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
    End Class

    Public Class SimpleLabelItem
        Inherits BaseLayoutItem
        Public Property MaxSize As Size
        Public Property MinSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property TextAlignMode As TextAlignModeItem
    End Class

    Public Class SimpleSeparator
        Inherits BaseLayoutItem
    End Class

    Public Class SplitterItem
        Inherits BaseLayoutItem
        Public Property IsCollapsible As DevExpress.Utils.DefaultBoolean
        Public Property Inverted As Boolean
        Public Property FixedStyle As Integer
    End Class

    Public Class LayoutItemCollection
        Inherits CollectionBase
        Private ReadOnly fOwner As LayoutControlGroup
        Friend Sub New(owner As LayoutControlGroup)
            fOwner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As BaseLayoutItem
            Get
                Return DirectCast(List(index), BaseLayoutItem)
            End Get
        End Property
        Public Function Add(item As BaseLayoutItem) As Integer
            Return List.Add(item)
        End Function
        Public Sub AddRange(items As BaseLayoutItem())
            For Each it As BaseLayoutItem In items
                List.Add(it)
            Next
        End Sub
        Public Sub Remove(item As BaseLayoutItem)
            List.Remove(item)
        End Sub
        Public Function Contains(item As BaseLayoutItem) As Boolean
            Return List.Contains(item)
        End Function
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            DirectCast(value, BaseLayoutItem).Parent = fOwner
        End Sub
    End Class

    ''' <summary>A group of layout items; hiding it hides its items.</summary>
    Public Class LayoutControlGroup
        Inherits BaseLayoutItem
        Public Sub New()
            Items = New LayoutItemCollection(Me)
        End Sub
        Public ReadOnly Property Items As LayoutItemCollection
        Default Public ReadOnly Property Item(index As Integer) As BaseLayoutItem
            Get
                Return Items(index)
            End Get
        End Property
        Public Property EnableIndentsWithoutBorders As DevExpress.Utils.DefaultBoolean
        Public Property AllowCustomizeChildren As Boolean = True
        Public Property GroupBordersVisible As Boolean = True
        Public Property LayoutMode As DevExpress.XtraLayout.Utils.LayoutMode
        Public Property Expanded As Boolean = True
        Public Property TextAlignMode As TextAlignModeGroup
        Public Property OptionsItemText As New OptionsItemText
        Public Property OptionsTableLayoutGroup As New OptionsTableLayoutGroup
        Public ReadOnly Property AppearanceGroup As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceTabPage As New DevExpress.XtraTab.PageAppearance
        Public ReadOnly Property CaptionImageOptions As New LayoutItemImageOptions
        Public Sub AddRange(items As BaseLayoutItem())
            Me.Items.AddRange(items)
        End Sub
        Public Function AddItem() As LayoutControlItem
            Dim it As New LayoutControlItem
            Items.Add(it)
            Return it
        End Function
        Public Function AddItem(text As String, control As Control) As LayoutControlItem
            Dim it As New LayoutControlItem With {.Text = text, .Control = control}
            Items.Add(it)
            Return it
        End Function
        Public Function AddItem(item As BaseLayoutItem) As BaseLayoutItem
            Items.Add(item)
            Return item
        End Function
        Public Function AddGroup() As LayoutControlGroup
            Dim g As New LayoutControlGroup
            Items.Add(g)
            Return g
        End Function
        Public Function AddGroup(text As String) As LayoutControlGroup
            Dim g As New LayoutControlGroup With {.Text = text}
            Items.Add(g)
            Return g
        End Function
        Public Function AddGroup(newGroup As LayoutControlGroup) As LayoutControlGroup
            Items.Add(newGroup)
            Return newGroup
        End Function
        Public Function AddTabbedGroup(newTabbedGroup As TabbedControlGroup) As TabbedControlGroup
            Items.Add(newTabbedGroup)
            Return newTabbedGroup
        End Function
        Public Sub BeginUpdate()
        End Sub
        Public Sub EndUpdate()
        End Sub
        Protected Friend Overrides Sub OnVisibilityChanged()
            For Each it As BaseLayoutItem In Items
                it.OnVisibilityChanged()
            Next
        End Sub
    End Class

    Public Class OptionsItemText
        Public Property TextAlignMode As TextAlignModeGroup
        Public Property TextToControlDistance As Integer
    End Class

    Public Class OptionsTableLayoutGroup
    End Class

    Public Class TabbedControlGroup
        Inherits BaseLayoutItem
        Public Event SelectedPageChanged As EventHandler
        Private fSelected As Integer
        Public ReadOnly Property TabPages As New List(Of LayoutControlGroup)
        Public Property SelectedTabPageIndex As Integer
            Get
                Return fSelected
            End Get
            Set(value As Integer)
                fSelected = value
                RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property SelectedTabPage As LayoutControlGroup
            Get
                If fSelected < 0 OrElse fSelected >= TabPages.Count Then Return Nothing
                Return TabPages(fSelected)
            End Get
            Set(value As LayoutControlGroup)
                SelectedTabPageIndex = TabPages.IndexOf(value)
            End Set
        End Property
        Public ReadOnly Property AppearanceTabPage As New DevExpress.XtraTab.PageAppearance
        Public Function AddTabPage(page As LayoutControlGroup) As LayoutControlGroup
            TabPages.Add(page)
            Return page
        End Function
        Public Function AddTabPage(text As String) As LayoutControlGroup
            Dim g As New LayoutControlGroup With {.Text = text}
            TabPages.Add(g)
            Return g
        End Function
        Protected Friend Overrides Sub OnVisibilityChanged()
            For Each g As LayoutControlGroup In TabPages
                g.OnVisibilityChanged()
            Next
        End Sub
    End Class

    Public Class OptionsView
        Public Property UseDefaultDragAndDropRendering As Boolean = True
        Public Property IsReadOnly As DevExpress.Utils.DefaultBoolean
        Public Property ItemBorderColor As Color
    End Class

    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle
    End Class

    Public Class OptionsFocus
    End Class

    Public Class OptionsItemTextLayout
        Public Property TextAlignMode As Integer
        Public Property TextToControlDistance As Integer
    End Class

    ''' <summary>A container that keeps its items' controls (added through Controls) at their designer places.</summary>
    Public Class LayoutControl
        Inherits ContainerControl
        Implements ISupportInitialize, DevExpress.XtraEditors.IStyleController

        Private fRoot As LayoutControlGroup

        Public Sub New()
            ' The real layout control takes a transparent BackColor (it paints its own background).
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            ' Items placed past its edge are scrolled to, as the real layout control does.
            AutoScroll = True
            Root = New LayoutControlGroup
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
        End Sub

        Public Property Root As LayoutControlGroup
            Get
                Return fRoot
            End Get
            Set(value As LayoutControlGroup)
                fRoot = value
                If value IsNot Nothing Then value.Owner = Me
            End Set
        End Property

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property OptionsView As New OptionsView
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        Public ReadOnly Property OptionsFocus As New OptionsFocus
        Public ReadOnly Property OptionsItemText As New OptionsItemTextLayout
        Public ReadOnly Property Appearance As New LayoutAppearance
        Public Property AllowCustomization As Boolean = True
        Public Property HiddenItems As New List(Of BaseLayoutItem)
        Public Property MenuManager As Object

        Public Function AddItem(text As String, control As Control) As LayoutControlItem
            Controls.Add(control)
            Return Root.AddItem(text, control)
        End Function

        ''' <summary>Every item under Root.</summary>
        Public ReadOnly Property Items As List(Of BaseLayoutItem)
            Get
                Dim all As New List(Of BaseLayoutItem)
                Collect(fRoot, all)
                Return all
            End Get
        End Property

        Private Shared Sub Collect(item As BaseLayoutItem, all As List(Of BaseLayoutItem))
            If item Is Nothing Then Return
            all.Add(item)
            If TypeOf item Is LayoutControlGroup Then
                For Each it As BaseLayoutItem In DirectCast(item, LayoutControlGroup).Items
                    Collect(it, all)
                Next
            ElseIf TypeOf item Is TabbedControlGroup Then
                For Each g As LayoutControlGroup In DirectCast(item, TabbedControlGroup).TabPages
                    Collect(g, all)
                Next
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>Places the captions and applies each item's visibility.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each it As BaseLayoutItem In Items
                it.OnVisibilityChanged()
                If TypeOf it Is LayoutControlItem Then DirectCast(it, LayoutControlItem).PlaceCaption()
            Next
        End Sub

        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            EndInit()
        End Sub

        Public Sub BestFit()
        End Sub

        Public Sub SaveLayoutToXml(fileName As String)
        End Sub

        Public Sub RestoreLayoutFromXml(fileName As String)
        End Sub
    End Class

    Public Class LayoutAppearance
        Public ReadOnly Property Control As New DevExpress.Utils.AppearanceObject
    End Class

End Namespace
