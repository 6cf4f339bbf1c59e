Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Pieces of the query-by-example searches of the internal-book data classes
    ''' (CLS_IntegradorPestanasDAL.FindBy): a condition per filled field joined by AND, an always
    ''' true closing condition, and the SELECT that takes them.
    ''' </summary>
    Public Module SqlTemplates
        Public Const SqlAndTemplate As String = " AND "
        Public Const SqlFieldDefinitionTemplate As String = "{0} = {1}"
        Public Const SqlFieldDefinitionLikeTemplate As String = "{0} LIKE '%{1}%'"
        Public Const SqlAnd As String = "1 = 1"
        Public Const SqlFindBy As String = "SELECT * FROM {0} WHERE {1} ORDER BY {2}"
    End Module
End Namespace
