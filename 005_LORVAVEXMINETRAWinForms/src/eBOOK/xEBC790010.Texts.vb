' The policy editor's (xEBC790010) message look-ups, My_Instructions and the numbered My_Mssgs, My_Messages,
' My_Errors and My_label: the code's own texts, hidden from a reader like its other
' look-ups; they return String.Empty for every key.
Namespace eBook
    Friend Module PolicyEditorTexts
        Friend ReadOnly Property My_Instructions As String = String.Empty
        Friend Function My_Mssgs(ByVal Key As Integer) As String
            Return String.Empty
        End Function
        Friend Function My_Messages(ByVal Key As Integer) As String
            Return String.Empty
        End Function
        Friend Function My_Errors(ByVal Key As Integer) As String
            Return String.Empty
        End Function
        Friend Function My_label(ByVal Key As Integer) As String
            Return String.Empty
        End Function
    End Module
End Namespace
