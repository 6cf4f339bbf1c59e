Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' Column names that the default books' tables share (State reads and orders its rows by Id).
    ''' </summary>
    Public Class BookTableFieldNames
        Public Const Id As String = "Id"
    End Class
End Namespace
