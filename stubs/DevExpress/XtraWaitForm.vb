' Stand-in for DevExpress (DevExpress.XtraWaitForm): a wait indicator shown as a caption, a description and a
' running marquee bar.
Namespace DevExpress.XtraWaitForm

    Public Class ProgressPanel
        Inherits DevExpress.XtraEditors.BaseControl
        Private ReadOnly fCaption As New Label With {.Dock = DockStyle.Top, .AutoSize = True}
        Private ReadOnly fDescription As New Label With {.Dock = DockStyle.Top, .AutoSize = True}
        Private ReadOnly fBar As New ProgressBar With {.Dock = DockStyle.Bottom, .Style = ProgressBarStyle.Marquee, .Height = 8}
        Public Sub New()
            Controls.Add(fBar)
            Controls.Add(fDescription)
            Controls.Add(fCaption)
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceCaption As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceDescription As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property ImageOptions As New DevExpress.XtraEditors.BaseButtonImageOptions
        Public Property AutoHeight As Boolean
        Public Property AutoWidth As Boolean
        Public Property BarAnimationElementThickness As Integer
        Public Property ContentAlignment As DevExpress.Utils.HorzAlignment
        Public Property ShowToolTips As Boolean
        Public Property ShowCaption As Boolean
            Get
                Return fCaption.Visible
            End Get
            Set(value As Boolean)
                fCaption.Visible = value
            End Set
        End Property
        Public Property ShowDescription As Boolean
            Get
                Return fDescription.Visible
            End Get
            Set(value As Boolean)
                fDescription.Visible = value
            End Set
        End Property
        Public Property Caption As String
            Get
                Return fCaption.Text
            End Get
            Set(value As String)
                fCaption.Text = value
            End Set
        End Property
        Public Property Description As String
            Get
                Return fDescription.Text
            End Get
            Set(value As String)
                fDescription.Text = value
            End Set
        End Property
    End Class

    ''' <summary>A wait form holding a ProgressPanel.</summary>
    Public Class WaitForm
        Inherits DevExpress.XtraEditors.XtraForm
        Public Overridable Sub SetCaption(caption As String)
            Text = caption
        End Sub
        Public Overridable Sub SetDescription(description As String)
        End Sub
    End Class

End Namespace
