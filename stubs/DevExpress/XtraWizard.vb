' Stand-in for DevExpress (DevExpress.XtraWizard): a wizard of pages with Back, Next, Finish and Cancel buttons.
' Next asks PageValidating (an invalid page shows its ErrorText and stays), then changes page with
' SelectedPageChanging/SelectedPageChanged; Finish and Cancel raise FinishClick/CancelClick and close the form
' unless cancelled.
Namespace DevExpress.XtraWizard

    Public Enum Direction
        Forward = 0
        Backward = 1
    End Enum

    Public Enum WizardStyle
        Wizard97 = 0
        WizardAero = 1
    End Enum

    Public Class WizardPageValidatingEventArgs
        Inherits EventArgs
        Public Sub New(page As BaseWizardPage, direction As Direction)
            Me.Page = page
            Me.Direction = direction
        End Sub
        Public ReadOnly Property Page As BaseWizardPage
        Public ReadOnly Property Direction As Direction
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = String.Empty
        Public Property ErrorIconType As MessageBoxIcon = MessageBoxIcon.Error
    End Class

    Public Delegate Sub WizardPageValidatingEventHandler(sender As Object, e As WizardPageValidatingEventArgs)

    Public Class WizardPageChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(prevPage As BaseWizardPage, page As BaseWizardPage, direction As Direction)
            Me.PrevPage = prevPage
            Me.Page = page
            Me.Direction = direction
        End Sub
        Public ReadOnly Property PrevPage As BaseWizardPage
        Public Property Page As BaseWizardPage
        Public ReadOnly Property Direction As Direction
    End Class

    Public Delegate Sub WizardPageChangingEventHandler(sender As Object, e As WizardPageChangingEventArgs)

    Public Class WizardPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevPage As BaseWizardPage, page As BaseWizardPage, direction As Direction)
            Me.PrevPage = prevPage
            Me.Page = page
            Me.Direction = direction
        End Sub
        Public ReadOnly Property PrevPage As BaseWizardPage
        Public ReadOnly Property Page As BaseWizardPage
        Public ReadOnly Property Direction As Direction
    End Class

    Public Delegate Sub WizardPageChangedEventHandler(sender As Object, e As WizardPageChangedEventArgs)

    Public Class WizardCommandButtonClickEventArgs
        Inherits EventArgs
        Public Sub New(page As BaseWizardPage)
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As BaseWizardPage
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub WizardCommandButtonClickEventHandler(sender As Object, e As WizardCommandButtonClickEventArgs)

    ''' <summary>A page: a panel holding the page's controls.</summary>
    Public Class BaseWizardPage
        Inherits Panel
        Public Event PageValidating As WizardPageValidatingEventHandler
        Public Event PageCommit As EventHandler
        Public Event PageInit As EventHandler
        Public Property AllowNext As Boolean = True
        Public Property AllowBack As Boolean = True
        Public Property AllowCancel As Boolean = True
        Public Property AllowFinish As Boolean = True
        Public Property Image As Image
        Public Property ImageLayout As ImageLayout
        Public Property Wizard As WizardControl
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Friend Sub RaisePageValidating(e As WizardPageValidatingEventArgs)
            RaiseEvent PageValidating(Me, e)
        End Sub
        Friend Sub RaisePageInit()
            RaiseEvent PageInit(Me, EventArgs.Empty)
        End Sub
        Friend Sub RaisePageCommit()
            RaiseEvent PageCommit(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class WizardPage
        Inherits BaseWizardPage
        Public Property DescriptionText As String = String.Empty
    End Class

    Public Class WelcomeWizardPage
        Inherits BaseWizardPage
        Public Property IntroductionText As String = String.Empty
        Public Property ProceedText As String = String.Empty
    End Class

    Public Class CompletionWizardPage
        Inherits BaseWizardPage
        Public Property FinishText As String = String.Empty
        Public Property ProceedText As String = String.Empty
    End Class

    Public Class WizardPageCollection
        Inherits CollectionBase
        Private ReadOnly fOwner As WizardControl
        Friend Sub New(owner As WizardControl)
            fOwner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As BaseWizardPage
            Get
                Return DirectCast(List(index), BaseWizardPage)
            End Get
        End Property
        Public Function Add(page As BaseWizardPage) As Integer
            If List.Contains(page) Then Return List.IndexOf(page)
            Return List.Add(page)
        End Function
        Public Sub AddRange(pages As BaseWizardPage())
            For Each p As BaseWizardPage In pages
                Add(p)
            Next
        End Sub
        Public Function IndexOf(page As BaseWizardPage) As Integer
            Return List.IndexOf(page)
        End Function
        Public Function Contains(page As BaseWizardPage) As Boolean
            Return List.Contains(page)
        End Function
        Public Sub Remove(page As BaseWizardPage)
            List.Remove(page)
        End Sub
        Public Sub Insert(index As Integer, page As BaseWizardPage)
            List.Insert(index, page)
        End Sub
        Protected Overrides Sub OnInsertComplete(index As Integer, value As Object)
            fOwner.OnPageAdded(DirectCast(value, BaseWizardPage))
        End Sub
    End Class

    ''' <summary>The wizard: shows one page at a time above its command buttons.</summary>
    Public Class WizardControl
        Inherits Control
        Implements ISupportInitialize

        Private fSelected As BaseWizardPage
        Private ReadOnly fButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        Private ReadOnly fHeader As New Label With {.Dock = DockStyle.Top, .Height = 40, .Font = New Font(Control.DefaultFont, FontStyle.Bold)}
        Private ReadOnly fBack As New Button With {.Text = "< Back"}
        Private ReadOnly fNext As New Button With {.Text = "Next >"}
        Private ReadOnly fCancel As New Button With {.Text = "Cancel"}
        Private ReadOnly fFinish As New Button With {.Text = "Finish"}

        Public Event PageValidating As WizardPageValidatingEventHandler
        Public Event SelectedPageChanging As WizardPageChangingEventHandler
        Public Event SelectedPageChanged As WizardPageChangedEventHandler
        Public Event NextClick As WizardCommandButtonClickEventHandler
        Public Event PrevClick As WizardCommandButtonClickEventHandler
        Public Event FinishClick As CancelEventHandler
        Public Event CancelClick As CancelEventHandler
        Public Event PageInit As EventHandler
        Public Event PageCommit As EventHandler

        Public Sub New()
            Pages = New WizardPageCollection(Me)
            fButtons.Controls.AddRange(New Control() {fCancel, fFinish, fNext, fBack})
            Controls.Add(fButtons)
            Controls.Add(fHeader)
            AddHandler fNext.Click, Sub(s, e) PerformNext()
            AddHandler fBack.Click, Sub(s, e) PerformBack()
            AddHandler fFinish.Click, Sub(s, e) PerformFinish()
            AddHandler fCancel.Click, Sub(s, e) PerformCancel()
            Dock = DockStyle.Fill
        End Sub

        Public ReadOnly Property Pages As WizardPageCollection
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New WizardAppearance
        Public Property WizardStyle As WizardStyle
        Public Property Image As Image
        Public Property ImageLayout As ImageLayout
        Public Property HeaderImage As Image
        Public Property TitleImage As Image
        Public Property Images As Object
        Public Property UseCancelButton As Boolean = True
        Public Property HelpText As String = "&Help"
        Public Property ShowHeaderImage As Boolean
        Public Property AllowHtmlText As Boolean

        Public Property NextText As String
            Get
                Return fNext.Text
            End Get
            Set(value As String)
                fNext.Text = value
            End Set
        End Property

        Public Property PreviousText As String
            Get
                Return fBack.Text
            End Get
            Set(value As String)
                fBack.Text = value
            End Set
        End Property

        Public Property CancelText As String
            Get
                Return fCancel.Text
            End Get
            Set(value As String)
                fCancel.Text = value
            End Set
        End Property

        Public Property FinishText As String
            Get
                Return fFinish.Text
            End Get
            Set(value As String)
                fFinish.Text = value
            End Set
        End Property

        Friend Sub OnPageAdded(page As BaseWizardPage)
            page.Wizard = Me
            page.Dock = DockStyle.Fill
            If Not Controls.Contains(page) Then Controls.Add(page)
            page.BringToFront()
            If fSelected Is Nothing Then
                ShowPage(page)
            Else
                page.Visible = False
            End If
        End Sub

        Public Property SelectedPage As BaseWizardPage
            Get
                Return fSelected
            End Get
            Set(value As BaseWizardPage)
                If value Is fSelected OrElse value Is Nothing Then Return
                Dim dir As Direction = If(fSelected Is Nothing OrElse Pages.IndexOf(value) > Pages.IndexOf(fSelected), Direction.Forward, Direction.Backward)
                ChangePage(value, dir)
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

        Private Sub ChangePage(page As BaseWizardPage, dir As Direction)
            Dim prev As BaseWizardPage = fSelected
            Dim ce As New WizardPageChangingEventArgs(prev, page, dir)
            RaiseEvent SelectedPageChanging(Me, ce)
            If ce.Cancel OrElse ce.Page Is Nothing Then Return
            If prev IsNot Nothing Then prev.RaisePageCommit()
            ShowPage(ce.Page)
            ce.Page.RaisePageInit()
            RaiseEvent SelectedPageChanged(Me, New WizardPageChangedEventArgs(prev, ce.Page, dir))
        End Sub

        Private Sub ShowPage(page As BaseWizardPage)
            For Each p As BaseWizardPage In Pages
                p.Visible = p Is page
            Next
            fSelected = page
            page.BringToFront()
            fHeader.Text = page.Text
            Dim i As Integer = Pages.IndexOf(page)
            fBack.Enabled = i > 0 AndAlso page.AllowBack
            fNext.Visible = Not TypeOf page Is CompletionWizardPage AndAlso i < Pages.Count - 1
            fNext.Enabled = page.AllowNext
            fFinish.Visible = TypeOf page Is CompletionWizardPage OrElse i = Pages.Count - 1
            fCancel.Enabled = page.AllowCancel
        End Sub

        Private Function Validate(dir As Direction) As Boolean
            If fSelected Is Nothing Then Return True
            Dim e As New WizardPageValidatingEventArgs(fSelected, dir)
            fSelected.RaisePageValidating(e)
            RaiseEvent PageValidating(Me, e)
            If Not e.Valid AndAlso Not String.IsNullOrEmpty(e.ErrorText) Then MessageBox.Show(e.ErrorText, Text, MessageBoxButtons.OK, e.ErrorIconType)
            Return e.Valid
        End Function

        ''' <summary>As a click on Next: validates the page and moves to the next one.</summary>
        Public Sub PerformNext()
            Dim e As New WizardCommandButtonClickEventArgs(fSelected)
            RaiseEvent NextClick(Me, e)
            If e.Handled Then Return
            If Not Validate(Direction.Forward) Then Return
            Dim i As Integer = SelectedPageIndex
            If i + 1 < Pages.Count Then ChangePage(Pages(i + 1), Direction.Forward)
        End Sub

        Public Sub PerformBack()
            Dim e As New WizardCommandButtonClickEventArgs(fSelected)
            RaiseEvent PrevClick(Me, e)
            If e.Handled Then Return
            If Not Validate(Direction.Backward) Then Return
            Dim i As Integer = SelectedPageIndex
            If i > 0 Then ChangePage(Pages(i - 1), Direction.Backward)
        End Sub

        Public Sub PerformFinish()
            If Not Validate(Direction.Forward) Then Return
            Dim e As New CancelEventArgs
            RaiseEvent FinishClick(Me, e)
            If e.Cancel Then Return
            Dim f As Form = FindForm()
            If f IsNot Nothing Then
                If f.Modal Then f.DialogResult = DialogResult.OK
                f.Close()
            End If
        End Sub

        Public Sub PerformCancel()
            Dim e As New CancelEventArgs
            RaiseEvent CancelClick(Me, e)
            If e.Cancel Then Return
            Dim f As Form = FindForm()
            If f IsNot Nothing Then
                If f.Modal Then f.DialogResult = DialogResult.Cancel
                f.Close()
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If fSelected IsNot Nothing Then ShowPage(fSelected)
        End Sub
    End Class

    Public Class WizardAppearance
        Public ReadOnly Property Page As New DevExpress.Utils.AppearanceObject
    End Class

End Namespace
