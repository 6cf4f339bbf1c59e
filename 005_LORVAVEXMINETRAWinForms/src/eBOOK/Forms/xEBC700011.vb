Namespace eBook.Forms
''' <summary>
''' Zones catalogue (router key EBC700011).
''' Opened by the back office's menu router (006 MenuCommandRouter), which creates
''' it with no arguments and shows it; its data and layout are in no part of the suite, so it
''' opens empty under its caption.
''' </summary>
Public Class xEBC700011
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        MyBase.New()
        Me.Name = "xEBC700011"
        Me.Text = "Zonas"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(640, 420)
    End Sub

End Class
End Namespace
