' Holds the fixed book name for global system variables as a constant.
Namespace eBook
Public Class CLS_BOOK_GLOBALVARS

	Public Const bookName_ As String = "Book_GlobalVars_Sist"

End Class
End Namespace
