' Holds one replication report: the hotel it concerns, its process date, a comment and an error
' flag. Field names sit as top-level Field_ constants.
Namespace CRM.EntityObjects
Public Class CLS_ReplicationReportInfo

    Public Const Field_Id As String = "num_doc"
    Public Const Field_ProcessDate As String = "ProcessDate"
    Public Const Field_HotelId As String = "HotelId"
    Public Const Field_Comment As String = "Comment"
    Public Const Field_HasError As String = "HasError"

    Public Property Id As Integer
    ''' <summary>
    ''' Starts at 1 January 1900 rather than DateTime.MinValue.
    ''' </summary>
    Public Property ProcessDate As DateTime = New DateTime(1900, 1, 1)
    Public Property HotelId As Integer
    Public Property Comment As String = String.Empty
    Public Property HasError As Boolean

End Class
End Namespace
