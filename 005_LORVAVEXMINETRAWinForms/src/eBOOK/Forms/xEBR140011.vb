Namespace eBook.Forms
''' <summary>
''' Financial-statement query (router keys EBR140011 and OPCION_25).
''' Opened by the back office's menu router (006 MenuCommandRouter), which creates
''' it with no arguments and shows it; its data and layout are in no part of the suite, so it
''' opens empty under its caption.
''' </summary>
Public Class xEBR140011
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        MyBase.New()
        Me.Name = "xEBR140011"
        Me.Text = "Consulta de Estados Financieros"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(640, 420)
    End Sub

End Class
End Namespace
