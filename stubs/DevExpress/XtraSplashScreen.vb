' Stand-in for DevExpress (DevExpress.XtraSplashScreen): the wait form is a small window with a caption and a
' description, shown and closed on request; IsSplashFormVisible tells whether it is open.
Namespace DevExpress.XtraSplashScreen

    Public Enum SplashFormStartPosition
        [Default] = 0
        Manual = 1
    End Enum

    Public Class SplashScreenManager
        Inherits Component
        Private Shared fDefault As SplashScreenManager
        Private fForm As Form
        Private ReadOnly fCaption As New Label With {.Dock = DockStyle.Top, .Height = 24, .Font = New Font(Control.DefaultFont, FontStyle.Bold)}
        Private ReadOnly fDescription As New Label With {.Dock = DockStyle.Fill}

        Public Sub New()
        End Sub
        Public Sub New(parentForm As Form, waitFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean)
            ParentForm = parentForm
        End Sub
        Public Sub New(parentForm As Form, waitFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean, throwExceptionIfAlreadyOpened As Boolean)
            ParentForm = parentForm
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property ParentForm As Form
        Public Property ClosingDelay As Integer
        Public Property SplashFormStartPosition As SplashFormStartPosition

        Public Shared ReadOnly Property [Default] As SplashScreenManager
            Get
                Return fDefault
            End Get
        End Property

        Public ReadOnly Property IsSplashFormVisible As Boolean
            Get
                Return fForm IsNot Nothing AndAlso Not fForm.IsDisposed AndAlso fForm.Visible
            End Get
        End Property

        Public Sub ShowWaitForm()
            If IsSplashFormVisible Then Return
            fForm = New Form With {.FormBorderStyle = FormBorderStyle.FixedToolWindow, .Size = New Size(260, 90), .StartPosition = FormStartPosition.CenterScreen, .ShowInTaskbar = False, .TopMost = True, .ControlBox = False}
            fForm.Controls.Add(fDescription)
            fForm.Controls.Add(fCaption)
            fForm.Show()
            fForm.Refresh()
        End Sub

        Public Sub CloseWaitForm()
            If fForm IsNot Nothing AndAlso Not fForm.IsDisposed Then
                fForm.Controls.Clear()
                fForm.Close()
            End If
            fForm = Nothing
        End Sub

        Public Sub SetWaitFormCaption(caption As String)
            fCaption.Text = caption
        End Sub

        Public Sub SetWaitFormDescription(description As String)
            fDescription.Text = description
        End Sub


        Public Shared Sub ShowForm(formType As Type)
            ShowDefaultWaitForm()
        End Sub

        Public Shared Sub ShowForm(parentForm As Form, formType As Type, useFadeIn As Boolean, useFadeOut As Boolean, throwExceptionIfAlreadyOpened As Boolean)
            ShowDefaultWaitForm()
        End Sub

        Public Shared Sub ShowForm(parentForm As Form, formType As Type, useFadeIn As Boolean, useFadeOut As Boolean)
            ShowDefaultWaitForm()
        End Sub

        Public Shared Sub ShowDefaultWaitForm()
            If fDefault Is Nothing Then fDefault = New SplashScreenManager
            fDefault.ShowWaitForm()
        End Sub

        Public Shared Sub ShowDefaultWaitForm(caption As String, description As String)
            ShowDefaultWaitForm()
            fDefault.SetWaitFormCaption(caption)
            fDefault.SetWaitFormDescription(description)
        End Sub

        Public Shared Sub CloseForm()
            If fDefault IsNot Nothing Then fDefault.CloseWaitForm()
        End Sub

        Public Shared Sub CloseForm(throwExceptionIfAlreadyClosed As Boolean)
            CloseForm()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then CloseWaitForm()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
