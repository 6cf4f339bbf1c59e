' The data layer of CLS_PrilazaLibrary_BAL (the copy of books, menus and reports between projects), its one
' caller. It answers the four things the BAL asks of it:
' its connection, whether a table or view exists, and the header and detail table of a book named in a query
' file's header. A blank NewConnectionString means this layer's own connection.
Namespace eBOOK.DataLayer
    Public Class CLS_PrilazaLibrary_DAL

        Public Property ConnectionString As String

        Private Function Target(ByVal NewConnectionString As String) As String
            Return If(String.IsNullOrEmpty(NewConnectionString), ConnectionString, NewConnectionString)
        End Function

        Public Function ExistTableName(ByVal TableName As String, ByVal NewConnectionString As String) As Boolean
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.TableExists(TableName, Target(NewConnectionString))
        End Function

        Public Function GetHeaderTableName(ByVal BookName As String, ByVal NewConnectionString As String) As String
            Return Functions.GetHeaderTableName(BookName, Target(NewConnectionString))
        End Function

        Public Function GetDetailtableName(ByVal BookName As String, ByVal NewConnectionString As String) As String
            Return Functions.GetDetailTableName(BookName, Target(NewConnectionString))
        End Function

    End Class
End Namespace
