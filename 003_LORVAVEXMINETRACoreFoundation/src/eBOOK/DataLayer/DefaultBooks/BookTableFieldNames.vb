Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' Column names that the default books' tables share (State reads and orders its rows by Id).
    ''' </summary>
    Public Class BookTableFieldNames
        Public Const Id As String = "Id"
    End Class

    ''' <summary>The same key column under the names Visit reads it by.</summary>
    Public NotInheritable Class DefaultFields
        Public Const IdField As String = BookTableFieldNames.Id
    End Class

    ''' <summary>
    ''' Key and in-force filter of the default books (Visit). A record is in force while its key is
    ''' positive: the books' deletions negate the key (as CLS_IntegratorConfig_DAL.Delete does); inferred
    ''' from the name.
    ''' </summary>
    Public Module DefaultBookFields
        Public Const IdField As String = BookTableFieldNames.Id
        Public Const VigenteWhereCond As String = IdField & " > 0"
    End Module
End Namespace
