' Carries one attached file as a serializable record of name, bytes, size, content type and
' sequence fields, dated today when created.
Namespace eBook.EntityObjects
    <Serializable()> _
    Public Class CLS_FileAttachInfo
        Property [Id] As Integer
        Property [FileName] As String = String.Empty
        Property [FileData] As Byte()
        Property [FileSize] As Integer
        Property [AttachDate] As Date = Today
        Property [ContentType] As String = String.Empty
        Property [ProgramSec] As String = String.Empty
        Property [IdSec] As Integer
    End Class
End Namespace
