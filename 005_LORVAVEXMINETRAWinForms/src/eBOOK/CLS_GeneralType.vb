' CLS_GeneralType: the client-id field's name, used by 005 xEBC850010 (BindControls filters the header
' table on the client-id field and defaults it to the client's id). The client-id
' field is the one the same screen reads back after a save (My.Resources.db_CCId).
Public Class CLS_GeneralType
    Public Const FIELDS_ClienteId As String = "CCId"
End Class
