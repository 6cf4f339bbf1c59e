' The title that the dashboard editor (005 xEBD470010) gives its message boxes (CONFIG.SystemTitle).
Namespace BusinessLayer

    Partial Public Class CLS_Config99

        ''' <summary>The system's title on message boxes; empty unless the program sets it.</summary>
        Public Property SystemTitle As String = String.Empty

    End Class

End Namespace
