' Declares the public class xWaitForm with no members or base type in this declaration.
Namespace Common.Forms
Public Class xWaitForm
End Class
End Namespace
