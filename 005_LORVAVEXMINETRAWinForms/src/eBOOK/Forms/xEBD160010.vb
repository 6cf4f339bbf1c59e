Namespace eBook.Forms
''' <summary>
''' Audit wizard (router key AUD000010).
''' Opened by the back office's menu router (006 MenuCommandRouter), which creates
''' it with no arguments and shows it; its data and layout are in no part of the suite, so it
''' opens empty under its caption.
''' </summary>
Public Class xEBD160010
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        MyBase.New()
        Me.Name = "xEBD160010"
        Me.Text = "Asistente de Auditoría"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(640, 420)
    End Sub

End Class
End Namespace
