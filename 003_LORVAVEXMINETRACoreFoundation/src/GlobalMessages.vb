''' <summary>
''' Caption of the data layer's error messages (used by CLS_BOOK_GLOBALVARS).
''' </summary>
Public NotInheritable Class GlobalMessages
    Public Const TITLE_ERROR As String = "Error"
End Class
