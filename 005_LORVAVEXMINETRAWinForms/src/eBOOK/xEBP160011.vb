Namespace eBook
''' <summary>
''' Bonuses (router key EBP160011).
''' Opened by the back office's menu router (006 MenuCommandRouter), which creates
''' it with no arguments and shows it; its data and layout are in no part of the suite, so it
''' opens empty under its caption.
''' </summary>
Public Class xEBP160011
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        MyBase.New()
        Me.Name = "xEBP160011"
        Me.Text = "Bonificaciones"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(640, 420)
    End Sub

End Class
End Namespace
