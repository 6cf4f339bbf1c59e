Namespace DataAccess
    ''' <summary>
    ''' The data-access object the suite creates with a connection string. Callers cast it to
    ''' CLS_SQL_DATA and use its adapter, so it is the SQL Server one.
    ''' </summary>
    Public Class CLS_DATA
        Inherits CLS_SQL_DATA

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal StringConnection As String)
            MyBase.New(StringConnection)
        End Sub

    End Class
End Namespace
