Namespace Welravia.DataLayer
    Partial Public Class CLS_FILE01
        ''' <summary>Format of the dates written into the file records' SQL text.</summary>
        Private Const STANDARD_DATE_FORMAT As String = "yyyy-MM-dd HH:mm:ss"
    End Class
End Namespace
