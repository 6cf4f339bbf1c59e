' Stand-in for DevExpress (DevExpress.XtraTab): a tab control and its pages, on the WinForms TabControl.
Namespace DevExpress.XtraTab

    Public Enum ClosePageButtonShowMode
        [Default] = 0
        InActiveTabPageHeader = 1
        InAllTabPageHeaders = 2
    End Enum

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage
    End Class

    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)

    Public Class TabPageChangingEventArgs
        Inherits TabPageChangedEventArgs
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            MyBase.New(prevPage, page)
        End Sub
        Public Property Cancel As Boolean
    End Class

    Public Delegate Sub TabPageChangingEventHandler(sender As Object, e As TabPageChangingEventArgs)

    Public Class XtraTabPage
        Inherits TabPage
        Public Sub New()
        End Sub
        Public Sub New(text As String)
            MyBase.New(text)
        End Sub
        Public ReadOnly Property Appearance As New PageAppearance
        Public ReadOnly Property ImageOptions As New DevExpress.XtraEditors.BaseButtonImageOptions
        Public Property PageVisible As Boolean = True
        Public Property PageEnabled As Boolean = True
        Public Property Image As Image
        Public Property Tooltip As String
        Public Property ShowCloseButton As DevExpress.Utils.DefaultBoolean
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public ReadOnly Property TabControl As XtraTabControl
            Get
                Return TryCast(Parent, XtraTabControl)
            End Get
        End Property
    End Class

    Public Class PageAppearance
        Public ReadOnly Property Header As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class XtraTabPageCollection
        Implements IEnumerable
        Private ReadOnly fOwner As XtraTabControl
        Friend Sub New(owner As XtraTabControl)
            fOwner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As XtraTabPage
            Get
                Return DirectCast(fOwner.BasePages(index), XtraTabPage)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return fOwner.BasePages.Count
            End Get
        End Property
        Public Sub Add(page As XtraTabPage)
            fOwner.BasePages.Add(page)
        End Sub
        Public Function Add(text As String) As XtraTabPage
            Dim p As New XtraTabPage(text)
            fOwner.BasePages.Add(p)
            Return p
        End Function
        Public Sub AddRange(pages As XtraTabPage())
            fOwner.BasePages.AddRange(pages)
        End Sub
        Public Sub Insert(index As Integer, page As XtraTabPage)
            fOwner.BasePages.Insert(index, page)
        End Sub
        Public Sub Remove(page As XtraTabPage)
            fOwner.BasePages.Remove(page)
        End Sub
        Public Sub RemoveAt(index As Integer)
            fOwner.BasePages.RemoveAt(index)
        End Sub
        Public Sub Clear()
            fOwner.BasePages.Clear()
        End Sub
        Public Function IndexOf(page As XtraTabPage) As Integer
            Return fOwner.BasePages.IndexOf(page)
        End Function
        Public Function Contains(page As XtraTabPage) As Boolean
            Return fOwner.BasePages.Contains(page)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return fOwner.BasePages.GetEnumerator()
        End Function
    End Class

    ''' <summary>A tab control whose pages are XtraTabPages.</summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Private fPrev As XtraTabPage
        Public Event SelectedPageChanged As TabPageChangedEventHandler
        Public Event SelectedPageChanging As TabPageChangingEventHandler
        Public Sub New()
            TabPages = New XtraTabPageCollection(Me)
        End Sub
        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection
        Friend ReadOnly Property BasePages As TabPageCollection
            Get
                Return MyBase.TabPages
            End Get
        End Property
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property ClosePageButtonShowMode As ClosePageButtonShowMode
        Public Property MultiLine As DevExpress.Utils.DefaultBoolean
        Public Property Images As Object
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Shadows Property ShowToolTips As DevExpress.Utils.DefaultBoolean
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property
        Public Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property
        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            MyBase.OnSelecting(e)
            Dim ce As New TabPageChangingEventArgs(fPrev, TryCast(e.TabPage, XtraTabPage))
            RaiseEvent SelectedPageChanging(Me, ce)
            e.Cancel = ce.Cancel
        End Sub
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            Dim now As XtraTabPage = SelectedTabPage
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(fPrev, now))
            fPrev = now
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            fPrev = SelectedTabPage
        End Sub
    End Class

End Namespace
