' Declares CTRL_AVISOS in the Controls namespace with no members.
Namespace Controls
Public Class CTRL_AVISOS

End Class
End Namespace
