' Lists the enabled forum topics, ordered by Name, from the header table of the iForumTopic book.
' GetSimpleHelpTable resolves that table name on every call with this instance's ConnectionString
' and throws before any query is sent when the lookup returns Nothing or an empty name.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.DataLayer.InternalBooks
    Public Class CLS_ForumTopic
        Public Const BookName As String = "iForumTopic"

        ''' <summary>
        ''' Assigns through the property; without a configured non-empty system connection string
        ''' the connection stays Nothing until set by the caller.
        ''' </summary>
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

#Region "Propiedades "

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

            Dim maestraTable As String = (New CLS_MAESTRA() With {.ConnectionString = ConnectionString}).GetHeaderTableName(BookName)
            Dim maestraTableName As String = maestraTable

            ' An empty name would otherwise yield the malformed statement "SELECT * FROM  WHERE
            ' ...", so the failure is reported here with the book name instead.
            If String.IsNullOrEmpty(maestraTableName) Then
                Throw New Exception(String.Format("No ha sido posible obtener el nombre de la tabla maestra para el libro {0}.", BookName))
            End If

            Dim sql As String = String.Format("SELECT * FROM {0} WHERE ENABLED = 1 ORDER BY Name ASC", maestraTableName)

            Return SqlHelper.ExecuteDatatable(sql, ConnectionString)
        End Function

    End Class
End Namespace
