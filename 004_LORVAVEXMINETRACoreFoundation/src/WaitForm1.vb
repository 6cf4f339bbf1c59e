''' <summary>
''' The wait form that the business layer's long runs show through SplashScreenManager (CLS_CuentaContableBAL's
''' account verification): the library's DevExpress WaitForm, written from its callers.
''' </summary>
Public Class WaitForm1
    Inherits DevExpress.XtraWaitForm.WaitForm
End Class
