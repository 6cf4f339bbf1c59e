' Stand-in for DevExpress (DevExpress.XtraToolbox): a toolbox shows the items of its selected group as buttons;
' clicking one raises ItemClick. Options are kept as set.
Namespace DevExpress.XtraToolbox

    Public Enum ToolboxItemViewMode
        IconAndName = 0
        IconOnly = 1
        NameOnly = 2
    End Enum

    Public Enum ToolboxHitTest
        None = 0
        Item = 1
        Group = 2
    End Enum

    Public Class ToolboxItem
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            Me.Caption = caption
        End Sub
        Public Property Caption As String
        Public Property Name As String
        Public Property Tag As Object
        Public Property Visible As Boolean = True
        Public Property BeginGroup As Boolean
        Public ReadOnly Property ImageOptions As New DevExpress.XtraEditors.BaseButtonImageOptions
    End Class

    Public Class ToolboxItemCollection
        Inherits List(Of ToolboxItem)
        Friend Event Changed As EventHandler
        Public Overloads Sub Add(item As ToolboxItem)
            MyBase.Add(item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Public Overloads Sub AddRange(items As ToolboxItem())
            MyBase.AddRange(items)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ToolboxGroup
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            Me.Caption = caption
        End Sub
        Public Property Caption As String
        Public Property Visible As Boolean = True
        Public ReadOnly Property Items As New ToolboxItemCollection
    End Class

    Public Class ToolboxOptionsView
        Public Property ColumnCount As Integer = 1
        Public Property ItemViewMode As ToolboxItemViewMode
        Public Property ShowMenuButton As Boolean = True
        Public Property ShowSearchPanel As Boolean = True
        Public Property ShowToolboxCaption As Boolean = True
    End Class

    Public Class ToolboxOptionsMinimizing
        Public Property AllowMinimizing As Boolean = True
    End Class

    Public Class ToolboxItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As ToolboxItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As ToolboxItem
    End Class

    Public Delegate Sub ToolboxItemClickEventHandler(sender As Object, e As ToolboxItemClickEventArgs)

    Public Class ToolboxItemInfo
        Public Property Element As ToolboxItem
    End Class

    Public Class ToolboxHitInfo
        Public Property HitTest As ToolboxHitTest
        Public Property ItemInfo As ToolboxItemInfo
    End Class

    ''' <summary>Finds the item under a point of its toolbox.</summary>
    Public Class ToolboxViewInfo
        Private ReadOnly fOwner As ToolboxControl
        Friend Sub New(owner As ToolboxControl)
            fOwner = owner
        End Sub
        Public Function CalcHitInfo(pt As Point) As ToolboxHitInfo
            For Each b As Control In fOwner.Panel.Controls
                Dim r As Rectangle = fOwner.RectangleToClient(b.RectangleToScreen(b.ClientRectangle))
                If r.Contains(pt) Then Return New ToolboxHitInfo With {.HitTest = ToolboxHitTest.Item, .ItemInfo = New ToolboxItemInfo With {.Element = DirectCast(b.Tag, ToolboxItem)}}
            Next
            Return New ToolboxHitInfo With {.HitTest = ToolboxHitTest.None}
        End Function
    End Class

    Public Class ToolboxGroupCollection
        Inherits List(Of ToolboxGroup)
        Friend Event Changed As EventHandler
        Public Overloads Sub Add(group As ToolboxGroup)
            MyBase.Add(group)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>The toolbox: its selected group's items as buttons.</summary>
    Public Class ToolboxControl
        Inherits DevExpress.XtraEditors.BaseControl
        Private fSelected As Integer = -1
        Private fUpdate As Integer
        Friend ReadOnly Panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        Public Event ItemClick As ToolboxItemClickEventHandler
        Public Sub New()
            Controls.Add(Panel)
            AddHandler Groups.Changed, Sub(s, e) Rebuild()
        End Sub
        Public ReadOnly Property Groups As New ToolboxGroupCollection
        Public ReadOnly Property OptionsView As New ToolboxOptionsView
        Public ReadOnly Property OptionsMinimizing As New ToolboxOptionsMinimizing
        Public Property Caption As String
        Public Property SelectedGroupIndex As Integer
            Get
                Return fSelected
            End Get
            Set(value As Integer)
                fSelected = value
                Rebuild()
            End Set
        End Property
        Public ReadOnly Property SelectedGroup As ToolboxGroup
            Get
                If fSelected < 0 OrElse fSelected >= Groups.Count Then Return Nothing
                Return Groups(fSelected)
            End Get
        End Property
        Public Overrides Function GetViewInfo() As Object
            Return New ToolboxViewInfo(Me)
        End Function
        Public Sub BeginUpdate()
            fUpdate += 1
        End Sub
        Public Sub EndUpdate()
            If fUpdate > 0 Then fUpdate -= 1
            Rebuild()
        End Sub
        Private fHooked As ToolboxGroup
        Private Sub Rebuild()
            If fUpdate > 0 Then Return
            Panel.Controls.Clear()
            Dim g As ToolboxGroup = SelectedGroup
            If g Is Nothing Then Return
            If fHooked IsNot g Then
                AddHandler g.Items.Changed, Sub(s, e) Rebuild()
                fHooked = g
            End If
            For Each it As ToolboxItem In g.Items
                If Not it.Visible Then Continue For
                Dim b As New Button With {.Text = If(OptionsView.ItemViewMode = ToolboxItemViewMode.IconOnly, String.Empty, it.Caption), .Image = it.ImageOptions.Image, .Tag = it, .AutoSize = True}
                AddHandler b.Click, Sub(s, e) RaiseEvent ItemClick(Me, New ToolboxItemClickEventArgs(DirectCast(DirectCast(s, Button).Tag, ToolboxItem)))
                Panel.Controls.Add(b)
            Next
        End Sub
    End Class

End Namespace
