' Holds one log entry's id, user, date, type and message, with constants naming the data column
' that matches each property.
Namespace eBook.EntityObjects
Public Class CLS_Bitacora_Info
    Public Const Field_Id As String = "Id"
    Public Const Field_UserId As String = "UserBita"
    Public Const Field_Date As String = "fhabita"
    Public Const Field_Type As String = "tipobita"
    Public Const Field_Message As String = "descbita"

    Public Property Id As Integer
    Public Property UserId As Integer
    Public Property LogDate As Date
    Public Property LogType As Integer
    Public Property Message As String = String.Empty

End Class
End Namespace
