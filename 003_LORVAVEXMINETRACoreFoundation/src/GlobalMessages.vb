''' <summary>
''' Caption of the data layer's error messages (written from its caller, CLS_BOOK_GLOBALVARS; the
''' text is inferred from the name).
''' </summary>
Public NotInheritable Class GlobalMessages
    Public Const TITLE_ERROR As String = "Error"
End Class
