' Opens the three SQL Server connections named in the global configuration, begins a transaction
' on each, and later ends all three by commit or by rollback. StartConnectionsAndTransactions must
' run first, since both closing methods call the transactions and connections directly without
' checking them. Both closing methods, and a failed start, end by setting
' DataAccess.SqlHelper.PRILAZAConnections to Nothing. Failures are rethrown as a new Exception
' that carries only the original message.
Imports System.Security.Permissions

Namespace Clases
''' <summary>
''' Holds one connection and one ReadCommitted transaction for each of the system, Welravia and
''' password databases, so the three can be committed or rolled back together.
''' </summary>
Public Class CLS_PRILAZAConnections

    Public Property ConnectionEbook As SqlClient.SqlConnection
    Public Property TransactionEbook As SqlClient.SqlTransaction

    Public Property ConnectionWelravia As SqlClient.SqlConnection
    Public Property TransactionWelravia As SqlClient.SqlTransaction

    Public Property ConnectionPassword As SqlClient.SqlConnection
    Public Property TransactionPassword As SqlClient.SqlTransaction

    ''' <summary>
    ''' All three connections open before any transaction begins. If an open or a BeginTransaction
    ''' throws, the catch disposes only the connections already created, which is why each one is
    ''' checked for Nothing, so no connection from a failed start stays open.
    ''' </summary>
    Public Sub StartConnectionsAndTransactions()
        Try
            Me.ConnectionEbook = New SqlClient.SqlConnection([GLOBAL].CONFIG.SystemConnectionString)
            Me.ConnectionEbook.Open()

            Me.ConnectionWelravia = New SqlClient.SqlConnection([GLOBAL].CONFIG.WelraviaConnectionString)
            Me.ConnectionWelravia.Open()

            Me.ConnectionPassword = New SqlClient.SqlConnection([GLOBAL].CONFIG.PassConnectionString)
            Me.ConnectionPassword.Open()

            ' ReadCommitted on all three, so each transaction sees only data that other sessions
            ' have committed.
            Me.TransactionEbook = Me.ConnectionEbook.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
            Me.TransactionWelravia = Me.ConnectionWelravia.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
            Me.TransactionPassword = Me.ConnectionPassword.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
        Catch Ex As Exception
            If Me.ConnectionEbook IsNot Nothing Then Me.ConnectionEbook.Dispose()
            If Me.ConnectionWelravia IsNot Nothing Then Me.ConnectionWelravia.Dispose()
            If Me.ConnectionPassword IsNot Nothing Then Me.ConnectionPassword.Dispose()
            ' The shared SqlHelper reference is reset here before rethrowing, the same reset both
            ' closing methods perform.
            DataAccess.SqlHelper.PRILAZAConnections = Nothing
            Throw New Exception(String.Format("Error al abrir y comenzar transacciones de que se tienen actibas en SQL Server. Err: {0}", Ex.Message))
        End Try
    End Sub

    Public Sub CloseWithCommit()
        Try
            ' Commits run one at a time in this order. If a later one throws, the earlier ones
            ' stay committed, and the catch disposes all three connections without committing the
            ' rest.
            Me.TransactionEbook.Commit()
            Me.TransactionWelravia.Commit()
            Me.TransactionPassword.Commit()

            ' Connections close here after every commit succeeds. If any step throws, the catch
            ' below disposes them and clears the shared SqlHelper reference.
            Me.ConnectionEbook.Close()
            Me.ConnectionEbook.Dispose()

            Me.ConnectionWelravia.Close()
            Me.ConnectionWelravia.Dispose()

            Me.ConnectionPassword.Close()
            Me.ConnectionPassword.Dispose()

            'Dispose
            DataAccess.SqlHelper.PRILAZAConnections = Nothing
        Catch ex As Exception
            If Me.ConnectionEbook IsNot Nothing Then Me.ConnectionEbook.Dispose()
            If Me.ConnectionWelravia IsNot Nothing Then Me.ConnectionWelravia.Dispose()
            If Me.ConnectionPassword IsNot Nothing Then Me.ConnectionPassword.Dispose()
            DataAccess.SqlHelper.PRILAZAConnections = Nothing
            Throw New Exception(String.Format("Error al realizar commit de transacciones de que se tienen actibas en SQL Server. Err: {0}", ex.Message))
        End Try
    End Sub

    Public Sub CloseWithRollBack()
        Try
            ' Mirrors CloseWithCommit, using Rollback instead; on failure, its rethrown message
            ' uses the same commit wording.
            Me.TransactionEbook.Rollback()
            Me.TransactionWelravia.Rollback()
            Me.TransactionPassword.Rollback()
            Me.ConnectionEbook.Close()
            Me.ConnectionEbook.Dispose()

            Me.ConnectionWelravia.Close()
            Me.ConnectionWelravia.Dispose()

            Me.ConnectionPassword.Close()
            Me.ConnectionPassword.Dispose()

            'Dispose
            DataAccess.SqlHelper.PRILAZAConnections = Nothing
        Catch ex As Exception
            If Me.ConnectionEbook IsNot Nothing Then Me.ConnectionEbook.Dispose()
            If Me.ConnectionWelravia IsNot Nothing Then Me.ConnectionWelravia.Dispose()
            If Me.ConnectionPassword IsNot Nothing Then Me.ConnectionPassword.Dispose()
            DataAccess.SqlHelper.PRILAZAConnections = Nothing
            Throw New Exception(String.Format("Error al realizar commit de transacciones de que se tienen actibas en SQL Server. Err: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
