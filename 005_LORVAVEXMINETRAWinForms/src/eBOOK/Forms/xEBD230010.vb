' The wait form that the agreement-letter (xEBD200010) and fiscal-year close (xEBD220010) screens
' hand to their SplashScreenManager: a caption and a description shown while they work.
Namespace eBook.Forms
    Public Class xEBD230010
        Inherits DevExpress.XtraWaitForm.WaitForm

        Private ReadOnly CaptionLabel As New Label With {.Dock = DockStyle.Top, .Height = 24, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)}
        Private ReadOnly DescriptionLabel As New Label With {.Dock = DockStyle.Fill}

        Public Sub New()
            Me.FormBorderStyle = FormBorderStyle.None
            Me.StartPosition = FormStartPosition.CenterParent
            Me.ClientSize = New Size(260, 66)
            Me.Controls.Add(DescriptionLabel)
            Me.Controls.Add(CaptionLabel)
        End Sub

        Public Overrides Sub SetCaption(caption As String)
            MyBase.SetCaption(caption)
            CaptionLabel.Text = caption
        End Sub

        Public Overrides Sub SetDescription(description As String)
            MyBase.SetDescription(description)
            DescriptionLabel.Text = description
        End Sub
    End Class
End Namespace
