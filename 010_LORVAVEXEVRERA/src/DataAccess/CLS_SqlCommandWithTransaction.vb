' Holds one SQL connection and one read-committed transaction, both opened in the constructor, and
' passes query, scalar and non-query statements to SqlHelper with that transaction so they run as
' one unit of work. Callers end the unit with CommitTransaction or RollBackTransaction. Each of
' these disposes the transaction and then closes the connection in its Finally block, so no
' statement can run after either one. Dispose releases whatever is still held if the unit is never
' ended, and the disposedValue flag makes later calls do nothing.
Imports System.Data.SqlClient

Namespace DataAccess
Public Class CLS_SqlCommandWithTransaction
    Implements IDisposable

    Public Property Connection As SqlConnection
    Public Property Transaction As SqlTransaction
    Private disposedValue As Boolean = False

    Public Sub New(ByVal ConnectionString As String)

        Create(ConnectionString)

    End Sub

    ''' <summary>
    ''' If opening the connection or beginning the transaction fails, the connection built so far is
    ''' disposed. The error is then printed and rethrown as a plain Exception that carries only the
    ''' original message, so the constructor either leaves an open transaction or throws.
    ''' </summary>
    Private Sub Create(ByVal ConnectionString As String)

        Try

            Connection = New SqlConnection(ConnectionString)
            Connection.Open()

            ' ReadCommitted means statements in this unit read only data that other sessions have
            ' already committed.
            Transaction = Connection.BeginTransaction(IsolationLevel.ReadCommitted)

        Catch ex As Exception

            If Not Connection Is Nothing Then
                Connection.Dispose()
            End If

            Dim msgtext = String.Format("Error a :'{0}'", ex.Message)
            Console.WriteLine(msgtext)
            Throw New Exception(msgtext)

        End Try


    End Sub
    ''' <summary>
    ''' Unlike the scalar and non-query calls, this one passes only the transaction to SqlHelper and
    ''' not the connection.
    ''' </summary>
    Public Function ExecuteDatable(ByVal SelectStatement As String) As DataTable
        Return SqlHelper.ExecuteDatatable(SelectStatement, Transaction)

    End Function

    Public Function ExecuteScalar(ByVal SqlStatement As String) As Object

        Return SqlHelper.ExecuteScalar(SqlStatement, Connection, Transaction)


    End Function

    Public Function ExecuteNonQuery(ByVal SqlStatement As String) As Integer

        Return SqlHelper.ExecuteNonQuery(SqlStatement, Connection, Transaction, 0)


    End Function

    ''' <summary>
    ''' The connection is closed in Finally even when Commit throws. A failure is printed and
    ''' rethrown with the same "Error a" prefix that Create uses.
    ''' </summary>
    Public Sub CommitTransaction()

        Try
            If Not Transaction Is Nothing Then

                Transaction.Commit()
                Transaction.Dispose()

            End If

        Catch ex As Exception
            Dim msgtext = String.Format("Error a :'{0}'", ex.Message)
            Console.WriteLine(msgtext)
            Throw New Exception(msgtext)

        Finally

            CloseConnection()

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors CommitTransaction but undoes every statement run through this object, and reports
    ''' failures with the "Error b" prefix.
    ''' </summary>
    Public Sub RollBackTransaction()

        Try
            If Not Transaction Is Nothing Then

                Transaction.Rollback()
                Transaction.Dispose()

            End If

        Catch ex As Exception
            Dim msgtext = String.Format("Error b :'{0}'", ex.Message)
            Console.WriteLine(msgtext)
            Throw New Exception(msgtext)

        Finally
            CloseConnection()

        End Try

    End Sub
    ''' <summary>
    ''' Closes and disposes the connection only when its state is Open, and leaves a connection in
    ''' any other state untouched.
    ''' </summary>
    Private Sub CloseConnection()

        If Not Connection Is Nothing Then

            If Connection.State = System.Data.ConnectionState.Open Then

                Connection.Close()
                Connection.Dispose()

            End If

        End If

    End Sub

    ''' <summary>
    ''' The transaction is disposed only on the Dispose() path. The connection is closed if it is
    ''' open and disposed whenever it exists.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Not Transaction Is Nothing Then
                    Transaction.Dispose()

                End If
            End If
            If Not Connection Is Nothing Then

                If Connection.State = System.Data.ConnectionState.Open Then

                    Connection.Close()

                End If
            End If

            If Not Connection Is Nothing Then
                Connection.Dispose()

            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
End Namespace
