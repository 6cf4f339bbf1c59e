Namespace eBook.Forms
''' <summary>
''' Form of router key OPCION_34.
''' Opened by the back office's menu router (006 MenuCommandRouter), which creates
''' it with no arguments and shows it; its data and layout are in no part of the suite, so it
''' opens empty under its caption.
''' </summary>
Public Class xEBD330010
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        MyBase.New()
        Me.Name = "xEBD330010"
        Me.Text = "xEBD330010"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(640, 420)
    End Sub

End Class
End Namespace
