''' <summary>
''' Form of router key ECC050010.
''' The back office's menu router (006 MenuCommandRouter) creates
''' it with no arguments and shows it; no file of the suite holds its data or its layout, so it
''' opens empty under its caption.
''' </summary>
Public Class EC300013
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        MyBase.New()
        Me.Name = "EC300013"
        Me.Text = "EC300013"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(640, 420)
    End Sub

End Class
