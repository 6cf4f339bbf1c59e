' XtraProgressControl: the progress indicator that xEBC140015's designer places on its panels.
' Its callers set MinValue, MaxValue, Step, Value and ShowPorcentage, shown as a progress bar
' with an optional percentage label.
Namespace eBOOK
    Public Class XtraProgressControl
        Inherits System.Windows.Forms.UserControl

        Private ReadOnly Bar As New System.Windows.Forms.ProgressBar
        Private ReadOnly PercentLabel As New System.Windows.Forms.Label
        Private _ShowPorcentage As Boolean = True

        Public Sub New()
            Bar.Dock = DockStyle.Top
            PercentLabel.Dock = DockStyle.Fill
            PercentLabel.TextAlign = ContentAlignment.MiddleCenter
            Controls.Add(PercentLabel)
            Controls.Add(Bar)
        End Sub

        Public Property MinValue() As Integer
            Get
                Return Bar.Minimum
            End Get
            Set(value As Integer)
                Bar.Minimum = value
                ShowValue()
            End Set
        End Property

        Public Property MaxValue() As Integer
            Get
                Return Bar.Maximum
            End Get
            Set(value As Integer)
                Bar.Maximum = value
                ShowValue()
            End Set
        End Property

        Public Property [Step]() As Integer
            Get
                Return Bar.Step
            End Get
            Set(value As Integer)
                Bar.Step = value
            End Set
        End Property

        Public Property Value() As Integer
            Get
                Return Bar.Value
            End Get
            Set(value As Integer)
                Bar.Value = Math.Max(Bar.Minimum, Math.Min(Bar.Maximum, value))
                ShowValue()
            End Set
        End Property

        Public Property ShowPorcentage() As Boolean
            Get
                Return _ShowPorcentage
            End Get
            Set(value As Boolean)
                _ShowPorcentage = value
                ShowValue()
            End Set
        End Property

        Private Sub ShowValue()
            Dim range As Integer = Bar.Maximum - Bar.Minimum
            PercentLabel.Visible = _ShowPorcentage
            PercentLabel.Text = If(range > 0, CStr(CInt((Bar.Value - Bar.Minimum) * 100 / range)) & "%", String.Empty)
        End Sub
    End Class
End Namespace
