' clsLanguageManager.GetMessageForId: the message text of a numbered message id (xEBC990010 calls it for its
' status message). The texts of these ids are in no part of the suite, so every id returns String.Empty.
Public Class clsLanguageManager

    Public Shared Function GetMessageForId(ByVal Id As Integer) As String
        Return String.Empty
    End Function

End Class
