Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' Columns that the default books' header tables share (State reads its key through it); the key
    ''' column is "ID", as Country reads it.
    ''' </summary>
    Public NotInheritable Class BookTableFieldNames
        Public Const Id As String = "ID"
    End Class
End Namespace
