' Fetches every row of the questions book's header table as a DataTable. GetSimpleHelpTable
' resolves the table name on each call through CLS_MAESTRA using this instance's ConnectionString,
' so a connection assigned after construction is used for both the name lookup and the query.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.DataLayer.InternalBooks
    Public Class CLS_ForumQuestionDAL

        Public Const BookName As String = "iQuestions"

        ''' <summary>
        ''' The connection is only taken from the global configuration when it exists with a
        ''' non-empty system connection string; otherwise it stays Nothing until a caller assigns
        ''' it.
        ''' </summary>
        Public Sub New()

            If [GLOBAL].CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    _ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub

#Region "Propiedades"

        Private _ConnectionString As String

        Public Property ConnectionString() As String
            Get
                Return _ConnectionString
            End Get
            Set(ByVal Value As String)
                _ConnectionString = Value
            End Set
        End Property

#End Region


        Public Function GetSimpleHelpTable() As DataTable

            Dim maestra As String = (New CLS_MAESTRA() With {.ConnectionString = ConnectionString}).GetHeaderTableName(BookName)
            Dim sql As String = String.Format("SELECT * FROM {0}", maestra)

            Return SqlHelper.ExecuteDatatable(sql, ConnectionString)
        End Function

    End Class
End Namespace
