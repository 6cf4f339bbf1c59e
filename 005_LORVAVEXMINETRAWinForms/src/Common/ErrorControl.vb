' Message texts of the quick-key panel xfrm_Teclas:
' the text shown for an unexpected error (its {0} takes the exception's message) and the title the
' panel and its event-log entries carry.
Public Class ErrorControl
    Public Const UnexpectedError As String = "Ocurrió un error inesperado: {0}"
End Class

Public Class ProgramStrings
    Public Const MinetraMainFormText As String = "Minetra"
End Class
