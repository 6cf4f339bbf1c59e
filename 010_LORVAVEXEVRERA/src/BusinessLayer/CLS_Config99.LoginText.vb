' The rights notice that the log-in dialog (xLogin) binds its lblDerechosReservados label to
' (DataBindings "Text" on CONFIG.DERECHOSRESERVADOS); without the member the dialog can't load.
Namespace BusinessLayer

    Partial Public Class CLS_Config99

        ''' <summary>The rights notice shown on the log-in dialog; empty unless the program sets it.</summary>
        Public Property DERECHOSRESERVADOS As String = String.Empty

    End Class

End Namespace
