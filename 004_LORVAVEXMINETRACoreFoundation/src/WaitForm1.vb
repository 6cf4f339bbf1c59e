' The wait form that the long runs show through SplashScreenManager (the forms library's long-running forms and
' CLS_CuentaContableBAL's account verification): a caption, a description and a running progress bar.
Public Class WaitForm1
    Inherits DevExpress.XtraWaitForm.WaitForm

    Public ReadOnly progressPanel1 As DevExpress.XtraWaitForm.ProgressPanel

    Public Sub New()
        progressPanel1 = New DevExpress.XtraWaitForm.ProgressPanel With {.Name = "progressPanel1", .Dock = DockStyle.Fill, .Caption = "Espere por favor", .Description = "Procesando..."}
        Controls.Add(progressPanel1)
        ClientSize = New Size(246, 73)
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ShowInTaskbar = False
        Name = "WaitForm1"
        Text = "Espere por favor"
    End Sub

    Public Overrides Sub SetCaption(ByVal caption As String)
        MyBase.SetCaption(caption)
        progressPanel1.Caption = caption
    End Sub

    Public Overrides Sub SetDescription(ByVal description As String)
        MyBase.SetDescription(description)
        progressPanel1.Description = description
    End Sub
End Class
