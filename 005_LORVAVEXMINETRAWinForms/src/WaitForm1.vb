' WaitForm1: the splash wait form that 005's forms hand to SplashScreenManager (as WaitForm1 or
' LORVAVEX.MINETRA.WinForms.WaitForm1). 005 held none; it is CoreFoundation's WaitForm1, joined here.
Public Class WaitForm1
    Inherits Global.LORVAVEX.MINETRA.CoreFoundation.WaitForm1
End Class
