Imports System.Data
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.Data.GeneralTables
Imports System.Net
Imports System.Text
Imports LORVAVEX.EVRERA.Clases
Imports [GLOBAL]

Namespace DataAccess
''' <summary>
''' Every member except ViewExists is Shared. Overloads that take a connection string open and close
''' their own connection when PRILAZAConnections is Nothing; otherwise they run on the matching shared
''' connection and transaction. Overloads that take a SqlConnection neither open nor close it, so it
''' must already be open, except where a SqlDataAdapter fills, which opens a closed connection and
''' closes it again.
''' </summary>
Public Class SqlHelper

    ''' <summary>
    ''' 
    ''' vBaseName
    ''' </summary>
    ''' <remarks></remarks>
    Public Const VWBaseName As String = "uvw_Query_"

    ''' <summary>
    ''' One value for the whole process, shared by every thread and form. While it is not Nothing,
    ''' every connection-string overload routes to a shared connection and never opens one of its
    ''' own. Set it back to Nothing to return to per-call connections.
    ''' </summary>
    Public Shared _PRILAZAConnections As CLS_PRILAZAConnections

    ''' <summary>
    ''' Same storage as _PRILAZAConnections; GetPRILAZAConnections reads the field directly.
    ''' </summary>
    Public Shared Property PRILAZAConnections As CLS_PRILAZAConnections
        Get
            Return _PRILAZAConnections
        End Get
        Set(value As CLS_PRILAZAConnections)
            _PRILAZAConnections = value
        End Set
    End Property

    ''' <summary>
    ''' Picks the shared connection and transaction whose connection string contains the database
    ''' named in ConnectionString, so work asked for by connection string joins the open shared
    ''' transaction. _PRILAZAConnections and its three connections must all be set.
    ''' </summary>
    Public Shared Function GetPRILAZAConnections(ByVal ConnectionString As String) As Tuple(Of SqlConnection, SqlTransaction)

        Dim DBName, Server As String ''instance 
        ' A malformed connection string throws here, and the caller's Catch rewraps it.
        Dim cs As New SqlConnectionStringBuilder(ConnectionString)

        ''Get Database from Connection
        DBName = Nothing
        If cs IsNot Nothing Then
            DBName = cs.InitialCatalog
        End If

        ''Get Database From Comand
        If DBName IsNot Nothing Then
            ' The match is a substring test on the shared connection's text, checked in the fixed
            ' order Ebook, Welravia, Password. The first connection whose string contains the
            ' catalog name wins, so a name that occurs inside another connection's text is routed
            ' there.
            If _PRILAZAConnections.ConnectionEbook.ConnectionString.Contains(DBName) Then
                Return New Tuple(Of SqlConnection, SqlTransaction)(_PRILAZAConnections.ConnectionEbook, _PRILAZAConnections.TransactionEbook)
            Else
                If _PRILAZAConnections.ConnectionWelravia.ConnectionString.Contains(DBName) Then
                    Return New Tuple(Of SqlConnection, SqlTransaction)(_PRILAZAConnections.ConnectionWelravia, _PRILAZAConnections.TransactionWelravia)
                Else
                    If _PRILAZAConnections.ConnectionPassword.ConnectionString.Contains(DBName) Then
                        Return New Tuple(Of SqlConnection, SqlTransaction)(_PRILAZAConnections.ConnectionPassword, _PRILAZAConnections.TransactionPassword)
                    End If
                End If
            End If
        Else
            '' Obtener el Server del ConnectionString
            If ConnectionString.Contains("DATA SOURCE=") Then
                Dim ini, fin As Integer

                ini = ConnectionString.IndexOf("DATA SOURCE=") + 16
                fin = ConnectionString.IndexOf(";", ini)

                Server = ConnectionString.Substring(ini, fin - ini)

            End If
            ''Get Database from Instance
            If Server IsNot Nothing Then
                If _PRILAZAConnections.ConnectionEbook.ConnectionString.Contains(Server) Then
                    Return New Tuple(Of SqlConnection, SqlTransaction)(_PRILAZAConnections.ConnectionEbook, _PRILAZAConnections.TransactionEbook)
                Else
                    If _PRILAZAConnections.ConnectionWelravia.ConnectionString.Contains(Server) Then
                        Return New Tuple(Of SqlConnection, SqlTransaction)(_PRILAZAConnections.ConnectionWelravia, _PRILAZAConnections.TransactionWelravia)
                    Else
                        If _PRILAZAConnections.ConnectionPassword.ConnectionString.Contains(Server) Then
                            Return New Tuple(Of SqlConnection, SqlTransaction)(_PRILAZAConnections.ConnectionPassword, _PRILAZAConnections.TransactionPassword)
                        End If
                    End If
                End If
            End If
        End If

        ' No shared connection matched. Callers then skip execution and return their type's
        ' default: Nothing, or 0 for the Integer overloads. The stored-procedure readers instead
        ' use the Nothing tuple and report a wrapped NullReferenceException.
        Return Nothing

    End Function

    ''' <summary>
    ''' Escapes a value to be placed inside a SQL string literal
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function EscapeSqlLiteral(ByVal Value As String) As String
        If Value Is Nothing Then Return String.Empty
        ' Doubling each single quote keeps the value inside one literal: it's becomes it''s. This
        ' only holds between single quotes; identifiers and values placed outside quotes need
        ' other handling. Nothing becomes an empty literal.
        Return Value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Delimits a name to be used as a SQL identifier
    ''' </summary>
    ''' <param name="Name"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function QuoteSqlIdentifier(ByVal Name As String) As String
        If Name Is Nothing Then Name = String.Empty
        ' The whole value becomes one identifier, so dbo.Orders yields [dbo.Orders], not
        ' [dbo].[Orders]. Every caller that quotes a table name here therefore expects a bare
        ' name. A closing bracket is doubled, so a]b gives [a]]b], and Nothing gives [].
        Return "[" & Name.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Executes a select query
    ''' </summary>
    ''' <param name="SelectStatement"></param>
    ''' <param name="ConnectionString"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' This Function must ALWAYS be the same to be used for all the selects queries in order to maintain this Function error free
    ''' </remarks>
    Public Shared Function ExecuteDatatable(ByVal SelectStatement As String, ByVal ConnectionString As String) As DataTable
        Return ExecuteDatatable(SelectStatement, ConnectionString, 90)
    End Function


    ''' <summary>
    ''' Selects values from the specified query
    ''' </summary>
    ''' <param name="SelectStatement">SELECT * FROM TABLE WHERE ID = @Id</param>
    ''' <param name="ConnectionString"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' Ejemplo:
    '''     Dim dtLines As DataTable = SqlHelper.ExecuteDatatable('"SELECT * FROM INV_DOCUMENT WHERE INV_DOCUMENT_ID = @DocumentId", Constants.ConnectionString, Parameters)
    ''' </remarks>
    Public Shared Function ExecuteDatatable(ByVal SelectStatement As String, ByVal ConnectionString As String, ByVal CommandTimeout As Integer) As DataTable
        Return ExecuteDatatable(SelectStatement, Nothing, ConnectionString, CommandTimeout)
    End Function

    ''' <summary>
    ''' Selects values from the specified query
    ''' </summary>
    ''' <param name="SelectStatement">SELECT * FROM TABLE WHERE ID = @Id</param>
    ''' <param name="Parameters">HashTable in which the key is the name of the parameter and the data is the value of the parameter</param>
    ''' <param name="ConnectionString"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' Ejemplo Hashtable:
    '''     Dim Parameters As New Hashtable()
    '''     Parameters.Add("@DocumentId", InvoiceId)
    ''' 
    '''     Ejemplo:
    '''     Dim dtLines As DataTable = SqlHelper.ExecuteDatatable('"SELECT * FROM INV_DOCUMENT WHERE INV_DOCUMENT_ID = @DocumentId")
    ''' </remarks>
    Public Shared Function ExecuteDatatable(ByVal SelectStatement As String, ByVal Parameters As Hashtable, ByVal ConnectionString As String, ByVal CommandTimeout As Integer) As DataTable

        Try

            If Not String.IsNullOrEmpty(SelectStatement) AndAlso Not String.IsNullOrEmpty(ConnectionString) Then

                '' Save Backup en Memory
                If PRILAZAConnections IsNot Nothing Then

                    ' The shared path hands the work to the three-argument overload. Its command
                    ' timeout is the connection's ConnectionTimeout (15 seconds unless the
                    ' connection string sets it), not CommandTimeout.
                    Dim Conex As Tuple(Of SqlConnection, SqlTransaction) = GetPRILAZAConnections(ConnectionString)

                    ' When no shared connection matches, the query does not run and Nothing is
                    ' returned.
                    If Conex IsNot Nothing Then
                        Return ExecuteDatatable(SelectStatement, Conex.Item1, Conex.Item2)
                    End If

                Else

                    Dim dtReturn As DataTable = New DataTable()

                    Dim Cnx = New SqlConnection(ConnectionString)
                    Cnx.Open()

                    Dim cmd As New SqlCommand(SelectStatement, Cnx)
                    cmd.CommandTimeout = CommandTimeout

                    If Parameters IsNot Nothing Then AddParameters(cmd, Parameters)


                    Dim dap = New SqlDataAdapter(cmd)

                    dap.Fill(dtReturn)

                    Cnx.Close()

                    If Cnx IsNot Nothing Then Cnx.Dispose()
                    If cmd IsNot Nothing Then cmd.Dispose()
                    If dap IsNot Nothing Then dap.Dispose()
                    Return dtReturn
                End If
            Else

                ' This is thrown inside the Try, so it reaches the caller rewrapped with the
                ' "Error en:" prefix, like any database error.
                Throw New Exception("Invalid arguments. The Query or the Connection String can not be empty or null")

            End If

        Catch ex As Exception
            ' The new Exception keeps only the message text. The original type, stack trace and
            ' SqlException details such as Number are not attached, so callers can only tell
            ' errors apart by text.
            Dim msg As String = "Error en:  " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function


    ''' <summary>
    ''' Selects values from the specified query
    ''' </summary>
    ''' <param name="SelectStatement">SELECT * FROM TABLE WHERE ID = @Id</param>
    ''' <param name="Connection">SqlCOnnection to be used to execute the query</param>
    ''' <param name="Transaction">SqlTransacton to be used to execute the query</param>
    ''' <returns></returns>
    ''' <remarks>
    ''' Ejemplo:
    '''     Dim Parameters As New Hashtable()
    '''     Parameters.Add("@DocumentId", InvoiceId)
    ''' 
    '''     Dim dtLines As DataTable = SqlHelper.ExecuteDatatable('"SELECT * FROM INV_DOCUMENT WHERE INV_DOCUMENT_ID = @DocumentId", goConfig.SqlConnection, goConfig.SqlTransaction, Parameters)
    ''' </remarks>
    Public Shared Function ExecuteDatatable(ByVal SelectStatement As String, ByVal Connection As SqlConnection, ByVal Transaction As SqlTransaction) As DataTable

        Try

            ' A Connection of Nothing raises NullReferenceException here, which the Catch turns
            ' into the same wrapped Exception as a bad query.
            If Not String.IsNullOrEmpty(SelectStatement) AndAlso Not String.IsNullOrEmpty(Connection.ConnectionString) Then

                Dim dtReturn As DataTable = New DataTable()

                Dim cmd As New SqlCommand(SelectStatement, Connection, Transaction)
                ' The connection's ConnectionTimeout, the seconds allowed for opening it, doubles
                ' as the command timeout.
                cmd.CommandTimeout = Connection.ConnectionTimeout


                Dim dap = New SqlDataAdapter(cmd)

                ' Fill opens a closed connection and closes it again afterwards. An open
                ' connection, such as a shared transactional one, stays open.
                dap.Fill(dtReturn)

                If cmd IsNot Nothing Then cmd.Dispose()

                If dap IsNot Nothing Then dap.Dispose()

                Return dtReturn

            Else

                Throw New Exception("Invalid arguments. The Query or the Connection can not be empty or null")

            End If

        Catch ex As Exception
            Dim msg As String = "Error en:  " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Selects values from the specified query
    ''' </summary>
    ''' <param name="SelectStatement">SELECT * FROM TABLE WHERE ID = @Id</param>
    ''' <param name="Connection">SqlCOnnection to be used to execute the query</param>
    ''' <param name="Transaction">SqlTransacton to be used to execute the query</param>
    ''' <param name="TimeOut">Time out seconds. Default is 30 seconds</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteDatatable(ByVal SelectStatement As String, ByVal Connection As SqlConnection, ByVal Transaction As SqlTransaction, ByVal CommandTimeout As Integer) As DataTable

        Try

            If Not String.IsNullOrEmpty(SelectStatement) AndAlso Not String.IsNullOrEmpty(Connection.ConnectionString) Then

                Dim dtReturn As DataTable = New DataTable()

                Dim cmd As New SqlCommand(SelectStatement, Connection, Transaction)
                cmd.CommandTimeout = CommandTimeout


                Dim dap = New SqlDataAdapter(cmd)

                dap.Fill(dtReturn)

                If cmd IsNot Nothing Then cmd.Dispose()

                If dap IsNot Nothing Then dap.Dispose()

                Return dtReturn

            Else

                Throw New Exception("Invalid arguments. The Query or the Connection can not be empty or null")

            End If

        Catch ex As Exception
            Dim msg As String = "Error en:  " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Selects values from the specified query
    ''' </summary>
    ''' <param name="SelectStatement">SELECT * FROM TABLE WHERE ID = @Id</param>
    ''' <param name="Connection">SqlCOnnection to be used to execute the query</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteDatatable(ByVal SelectStatement As String, ByVal Connection As SqlConnection) As DataTable

        Try

            If Not String.IsNullOrEmpty(SelectStatement) AndAlso Not String.IsNullOrEmpty(Connection.ConnectionString) Then

                Dim dtReturn As DataTable = New DataTable()

                ' No transaction is attached. If the connection has a pending local transaction,
                ' SqlClient refuses to run the command, so use an overload that takes a
                ' SqlTransaction there.
                Dim cmd As New SqlCommand(SelectStatement, Connection)

                cmd.CommandTimeout = Connection.ConnectionTimeout

                Dim dap = New SqlDataAdapter(cmd)

                dap.Fill(dtReturn)

                If cmd IsNot Nothing Then cmd.Dispose()

                If dap IsNot Nothing Then dap.Dispose()

                Return dtReturn

            Else

                Throw New Exception("Invalid arguments. The Query or the Connection can not be empty or null")

            End If

        Catch ex As Exception
            Dim msg As String = "Error en:  " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Selects values from the specified query
    ''' </summary>
    ''' <param name="SelectStatement">SELECT * FROM TABLE WHERE ID = @Id</param>
    ''' <param name="Connection">SqlCOnnection to be used to execute the query</param>
    ''' <param name="TimeOut">Time out seconds. Default is 30 seconds</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteDatatable(ByVal SelectStatement As String, ByVal Connection As SqlConnection, ByVal TimeOut As Integer) As DataTable

        Try

            If Not String.IsNullOrEmpty(SelectStatement) AndAlso Not String.IsNullOrEmpty(Connection.ConnectionString) Then

                Dim dtReturn As DataTable = New DataTable()

                Dim cmd As New SqlCommand(SelectStatement, Connection)

                cmd.CommandTimeout = TimeOut

                Dim dap = New SqlDataAdapter(cmd)

                dap.Fill(dtReturn)

                If cmd IsNot Nothing Then cmd.Dispose()

                If dap IsNot Nothing Then dap.Dispose()

                Return dtReturn

            Else

                Throw New Exception("Invalid arguments. The Query or the Connection can not be empty or null")

            End If

        Catch ex As Exception
            Dim msg As String = "Error en:  " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function


    ''' <summary>
    ''' Selects values from the specified query
    ''' </summary>
    ''' <param name="SelectStatement">SELECT * FROM TABLE WHERE ID = @Id</param>
    ''' <param name="Transaction">SqlTransacton to be used to execute the query</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteDatatable(ByVal SelectStatement As String, ByVal Transaction As SqlTransaction) As DataTable

        Try

            ' SqlTransaction.Connection returns Nothing after Commit or Rollback, so a completed
            ' transaction fails here and is reported as a wrapped Exception.
            If Not String.IsNullOrEmpty(SelectStatement) AndAlso Not String.IsNullOrEmpty(Transaction.Connection.ConnectionString) Then

                Dim dtReturn As DataTable = New DataTable()

                Dim cmd As New SqlCommand(SelectStatement, Transaction.Connection, Transaction)
                cmd.CommandTimeout = Transaction.Connection.ConnectionTimeout


                Dim dap = New SqlDataAdapter(cmd)

                dap.Fill(dtReturn)

                If cmd IsNot Nothing Then cmd.Dispose()

                If dap IsNot Nothing Then dap.Dispose()

                Return dtReturn

            Else

                Throw New Exception("Invalid arguments. The Query or the transaction can not be empty")

            End If

        Catch ex As Exception
            Dim msg As String = "Error en:  " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Adds a list of parameter to the query
    ''' </summary>
    ''' <param name="cmd"></param>
    ''' <param name="Parameters"></param>
    ''' <remarks></remarks>
    Private Shared Sub AddParameters(ByRef cmd As SqlCommand, ByVal Parameters As Hashtable)
        ' Each key is used as written as the parameter name and must match the placeholder,
        ' including the @ sign, as in @DocumentId. AddWithValue infers the SQL type from the .NET
        ' value, and a value of Nothing sends no value at all, so pass DBNull.Value for SQL NULL.
        ' Key order does not matter because parameters bind by name.
        If Parameters IsNot Nothing AndAlso Parameters.Keys.Count > 0 Then
            For Each key In Parameters.Keys
                cmd.Parameters.AddWithValue(key, Parameters.Item(key))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Executes a non query Sql Statement
    ''' </summary>
    ''' <param name="Query"></param>
    ''' <param name="Connectionstring"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteNonQuery(ByVal Query As String, ByVal Connectionstring As String) As Integer
        Try

            If String.IsNullOrEmpty(Query) Then
                Throw New ArgumentException("Invalid Query")
            End If

            If String.IsNullOrEmpty(Connectionstring) Then
                Throw New ArgumentException("Invalid Connection String")
            End If

            '' Save Backup en Memory
            If PRILAZAConnections IsNot Nothing Then
                Dim Conex As Tuple(Of SqlConnection, SqlTransaction) = GetPRILAZAConnections(Connectionstring)

                ' When no shared connection matches, the statement is not run and 0 is returned.
                If Conex IsNot Nothing Then
                    Return ExecuteNonQuery(Query, Conex.Item1, Conex.Item2)
                End If
            Else

                Using sqlcon As New SqlConnection(Connectionstring)

                    sqlcon.Open()

                    Using cmd As New SqlCommand(Query)

                        cmd.Connection = sqlcon

                        ' Returns the rows affected by INSERT, UPDATE and DELETE, and -1 for other
                        ' statements such as DDL, so 0 and -1 mean different things.
                        Return cmd.ExecuteNonQuery

                    End Using

                End Using

            End If

        Catch ex As Exception
            Dim msg As String = String.Format("Error executing Sql Non Query Statement: {0}, ErrorMessage{1}", ex.Message, Query)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    Public Shared Function ExecuteNonQuery(ByVal Query As String,
                                           ByVal Connection As SqlConnection,
                                           ByVal Transaction As SqlTransaction,
                                           Optional ByVal TimeOut As Integer = 0) As Integer
        Try

            ' The connection must already be open; ExecuteNonQuery does not open it.
            If Not String.IsNullOrEmpty(Query) AndAlso Connection IsNot Nothing Then


                Dim cmd As New SqlCommand(Query, Connection, Transaction)
                ' A TimeOut of 0 keeps the command's default of 30 seconds here. Assigning 0 to
                ' CommandTimeout itself would mean no limit, and the default parameter value
                ' relies on this check.
                If TimeOut <> 0 Then
                    cmd.CommandTimeout = TimeOut
                End If

                Return cmd.ExecuteNonQuery


            Else

                Throw New ArgumentException("Invalid Query or Connection")

            End If

        Catch ex As Exception
            Dim msg As String = String.Format("Error executing Sql Non Query Statement: {0}, ErrorMessage{1}", ex.Message, Query)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    Public Shared Function ExecuteNonQuery(ByVal Query As String, ByVal Connectionstring As String, ByVal Timeout As Integer) As Integer
        Try

            If Not String.IsNullOrEmpty(Query) AndAlso Not String.IsNullOrEmpty(Connectionstring) Then

                '' Save Backup en Memory
                If PRILAZAConnections IsNot Nothing Then

                    Dim Conex As Tuple(Of SqlConnection, SqlTransaction) = GetPRILAZAConnections(Connectionstring)
                    If Conex IsNot Nothing Then
                        ' The same Timeout goes to the shared overload, where 0 means the
                        ' 30-second default. On the fresh-connection path below, 0 is assigned as
                        ' is and removes the limit.
                        Return ExecuteNonQuery(Query, Conex.Item1, Conex.Item2, Timeout)
                    End If

                Else

                    Using sqlcon As New SqlConnection(Connectionstring)

                        sqlcon.Open()

                        Using cmd As New SqlCommand(Query)

                            cmd.Connection = sqlcon
                            cmd.CommandTimeout = Timeout

                            Return cmd.ExecuteNonQuery

                        End Using

                    End Using

                End If


            Else

                Throw New ArgumentException("Invalid Query or connection string")

            End If

        Catch ex As Exception
            Dim msg As String = String.Format("Error executing Sql Non Query Statement: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Executes a non query Sql Statement
    ''' </summary>
    ''' <param name="cmd"></param>
    ''' <param name="Connectionstring"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteNonQuery(ByVal cmd As SqlCommand, ByVal Connectionstring As String) As Integer
        Try


            If cmd IsNot Nothing Then
                '' Save Backup en Memory
                If PRILAZAConnections IsNot Nothing Then

                    Dim Conex As Tuple(Of SqlConnection, SqlTransaction) = GetPRILAZAConnections(Connectionstring)
                    If Conex IsNot Nothing Then
                        cmd.Connection = Conex.Item1
                        ' The command's own connection and transaction are replaced, so it joins
                        ' the shared transaction whatever it was built with.
                        cmd.Transaction = Conex.Item2

                        Return cmd.ExecuteNonQuery
                    End If

                Else
                    ' Without shared connections, cmd must already carry an open connection;
                    ' Connectionstring is not used on this path.
                    Return cmd.ExecuteNonQuery

                End If
            Else

                Throw New ArgumentException("Invalid Sql Connection")

            End If

        Catch ex As Exception
            Dim msg As String = String.Format("Error executing Sql Non Query Statement: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns an object scalar value from the query execution 
    ''' </summary>
    ''' <param name="Query"></param>
    ''' <param name="Connectionstring"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteScalar(ByVal Query As String, ByVal Connectionstring As String) As Object
        ' Default command timeout here is 30 seconds, against 90 for ExecuteDatatable and the
        ' stored-procedure helpers.
        Return ExecuteScalar(Query, Connectionstring, 30)
    End Function

    ''' <summary>
    ''' Returns an object scalar value from the query execution 
    ''' </summary>
    ''' <param name="Query"></param>
    ''' <param name="Connectionstring"></param>
    ''' <param name="CommandTimeout"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteScalar(ByVal Query As String, ByVal Connectionstring As String, ByVal CommandTimeout As Integer) As Object
        Try

            If Not String.IsNullOrEmpty(Query) AndAlso Not String.IsNullOrEmpty(Connectionstring) Then

                '' Save Backup en Memory
                If PRILAZAConnections IsNot Nothing Then
                    Dim Conex As Tuple(Of SqlConnection, SqlTransaction) = GetPRILAZAConnections(Connectionstring)
                    If Conex IsNot Nothing Then
                        ' The three-argument overload leaves the command timeout at its 30-second
                        ' default instead of CommandTimeout.
                        Return ExecuteScalar(Query, Conex.Item1, Conex.Item2)
                    End If
                Else
                    Using sqlcon As New SqlConnection(Connectionstring)

                        sqlcon.Open()

                        Using cmd As New SqlCommand(Query)

                            cmd.Connection = sqlcon
                            cmd.CommandTimeout = CommandTimeout

                            ' ExecuteScalar gives the first column of the first row. It returns
                            ' Nothing when there are no rows and DBNull.Value when that value is
                            ' SQL NULL, so callers that convert the result must allow for both.
                            Return cmd.ExecuteScalar

                        End Using

                    End Using

                End If
            Else

                Throw New ArgumentException("Invalid Query or connection string")

            End If

        Catch ex As Exception
            Dim msg As String = String.Format("Error executing Sql Non Query Statement: {0}, ErrorMessage{1}", Query, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns an object scalar value from the query execution 
    ''' </summary>
    ''' <param name="cmd"></param>
    ''' <param name="Connectionstring"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteScalar(ByVal cmd As SqlCommand, ByVal Connectionstring As String) As Object
        Try

            If cmd IsNot Nothing Then

                '' Save Backup en Memory
                If PRILAZAConnections IsNot Nothing Then

                    Dim Conex As Tuple(Of SqlConnection, SqlTransaction) = GetPRILAZAConnections(Connectionstring)
                    If Conex IsNot Nothing Then
                        cmd.Connection = Conex.Item1
                        cmd.Transaction = Conex.Item2

                        Return cmd.ExecuteScalar
                    End If

                Else

                    Using sqlcon As New SqlConnection(Connectionstring)

                        sqlcon.Open()
                        ' The caller's cmd keeps this connection after End Using disposes it. Its
                        ' output parameters stay readable, which ExecuteStoredProcedure relies on.
                        cmd.Connection = sqlcon

                        Return cmd.ExecuteScalar

                    End Using

                End If
            Else

                Throw New ArgumentException("Invalid Sql Connection")

            End If

        Catch ex As Exception
            Dim msg As String = String.Format("Error executing Sql Non Query Statement: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function


    ''' <summary>
    ''' Executes a Scalar query and returns an object
    ''' </summary>
    ''' <param name="Query"></param>
    ''' <param name="Connection"></param>
    ''' <param name="Transaction"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteScalar(ByVal Query As String, ByVal Connection As SqlConnection, ByVal Transaction As SqlTransaction) As Object
        Try

            If Not String.IsNullOrEmpty(Query) AndAlso Connection IsNot Nothing Then


                Using cmd As New SqlCommand(Query, Connection, Transaction)

                    Return cmd.ExecuteScalar

                End Using


            Else

                Throw New ArgumentException("Invalid Query or Connection")

            End If

        Catch ex As Exception
            Dim msg As String = String.Format("Error executing Sql Non Query Statement: {0}, ErrorMessage{1}", Query, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function


    ''' <summary>
    ''' Executes a Scalar query and returns an object
    ''' </summary>
    ''' <param name="Query"></param>
    ''' <param name="Connection"></param>
    ''' <param name="Transaction"></param>
    ''' <param name="CommandTimeOut"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteScalar(ByVal Query As String, ByVal Connection As SqlConnection, ByVal Transaction As SqlTransaction, ByVal CommandTimeOut As Integer) As Object
        Try

            If Not String.IsNullOrEmpty(Query) AndAlso Connection IsNot Nothing Then


                Using cmd As New SqlCommand(Query, Connection, Transaction)

                    cmd.CommandTimeout = CommandTimeOut

                    Return cmd.ExecuteScalar

                End Using


            Else

                Throw New ArgumentException("Invalid Query or Connection")

            End If

        Catch ex As Exception
            Dim msg As String = String.Format("Error executing Sql Non Query Statement: {0}, ErrorMessage{1}", Query, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns a SqlDataReader from the query execution 
    ''' </summary>
    ''' <param name="Query"></param>
    ''' <param name="Connectionstring"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteReader(ByVal Query As String, ByVal Connectionstring As String) As SqlDataReader
        Return ExecuteReader(Query, Connectionstring, 30)
    End Function

    ''' <summary>
    ''' Returns a SqlDataReader from the query execution 
    ''' </summary>
    ''' <param name="Query"></param>
    ''' <param name="Connectionstring"></param>
    ''' <param name="CommandTimeout"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteReader(ByVal Query As String, ByVal Connectionstring As String, ByVal CommandTimeout As Integer) As SqlDataReader
        Try

            If Not String.IsNullOrEmpty(Query) AndAlso Not String.IsNullOrEmpty(Connectionstring) Then

                '' Save Backup en Memory
                If PRILAZAConnections IsNot Nothing Then

                    Dim Conex As Tuple(Of SqlConnection, SqlTransaction) = GetPRILAZAConnections(Connectionstring)
                    If Conex IsNot Nothing Then

                        Return ExecuteReader(Query, Conex.Item1, Conex.Item2)
                    End If
                Else

                    Dim sqlcon As New SqlConnection(Connectionstring)

                    Try

                        sqlcon.Open()

                        Using cmd As New SqlCommand(Query)

                            cmd.Connection = sqlcon
                            cmd.CommandTimeout = CommandTimeout


                            ' With CloseConnection, closing or disposing the returned reader also
                            ' closes this connection. The caller owns the reader and must close
                            ' it, or the connection stays open. Disposing the command at End Using
                            ' leaves the reader usable.
                            Return cmd.ExecuteReader(CommandBehavior.CloseConnection)

                        End Using

                    Catch
                        ' The connection is disposed here only when no reader was returned; once a
                        ' reader exists, it owns the connection.
                        sqlcon.Dispose()
                        Throw
                    End Try

                End If
            Else

                Throw New ArgumentException("Invalid Query or connection string")

            End If

        Catch ex As Exception
            Dim msg As String = String.Format("Error executing Sql Non Query Statement: {0}, ErrorMessage{1}", Query, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Executes a Scalar query and returns an object
    ''' </summary>
    ''' <param name="Query"></param>
    ''' <param name="Connection"></param>
    ''' <param name="Transaction"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteReader(ByVal Query As String, ByVal Connection As SqlConnection, ByVal Transaction As SqlTransaction) As SqlDataReader
        Try

            If Not String.IsNullOrEmpty(Query) AndAlso Connection IsNot Nothing Then


                Using cmd As New SqlCommand(Query, Connection, Transaction)

                    ' The reader keeps the caller's connection busy until closed. Without Multiple
                    ' Active Result Sets no other command can run on it, and on a shared
                    ' connection that holds up every routed call.
                    Return cmd.ExecuteReader

                End Using


            Else

                Throw New ArgumentException("Invalid Query or Connection")

            End If

        Catch ex As Exception
            Dim msg As String = String.Format("Error executing Sql Non Query Statement: {0}, ErrorMessage{1}", Query, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' 
    ''' <summary>
    ''' Verifies if the server instance corresponds to a linke server or not
    ''' 
    ''' </summary>
    ''' 
    ''' 
    ''' <param name="serverName">Name of the Sql instance</param>
    ''' <param name="ConnectionString">Connection String to execute the validation</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsLinkedServer(ByVal serverName As String, ByVal ConnectionString As String) As Boolean

        ' Implicit conversion turns any count above zero into True. A Nothing result from an
        ' unmatched shared connection becomes False.
        Return ExecuteScalar(String.Format("SELECT Count(*) FROM master.dbo.sysservers WHERE srvname = '{0}'", EscapeSqlLiteral(serverName)), ConnectionString)

    End Function

    '''
    ''' <summary>
    ''' Add a linked server to the corresponding database
    ''' </summary>
    ''' <param name="ConnectionStringToLink">Connection string of the linked server to add to a particular database</param>
    ''' <param name="ConnectionString">Connection String to add the linked server to a particular database</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function AddLinkedServer(ByVal ConnectionStringToLink As String, ByVal ConnectionString As String) As Boolean

        ' Values are taken by position: the first three segments of ConnectionStringToLink must be
        ' the data source, the user id and the password, in that order.
        Dim Server As String = ConnectionStringToLink.Split(";")(0).Replace("DATA SOURCE=""", String.Empty)

        Dim UserName As String = ConnectionStringToLink.Split(";")(1).Replace("user id=""", String.Empty)
        Dim Password As String = ConnectionStringToLink.Split(";")(2).Replace("Password=""", String.Empty)

        Dim Sql As String = String.Format("exec master.dbo.sp_addlinkedserver @server = '{0}', @srvproduct=N'{1}', @provider=N'SQLNCLI10', @datasrc='{2}', @provstr=N'Integrated Security=SSPI;Persist Security Info=True;User ID={3};Initial Catalog=rentas;Data Source={2}'",
                                          EscapeSqlLiteral(Server), EscapeSqlLiteral(Server), EscapeSqlLiteral(UserName), EscapeSqlLiteral(Password))

        Return ExecuteScalar(Sql, ConnectionString)

    End Function

    ''' <summary>
    ''' Gets a datatable from the stored procedure
    ''' </summary>
    ''' <param name="SPName">Name of the Stored Procedure</param>
    ''' <param name="ConnectionString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTableFromStoredProcedure(ByVal SPName As String, ByVal ConnectionString As String) As DataTable
        Return GetTableFromStoredProcedure(SPName, Nothing, ConnectionString)
    End Function

    ''' <summary>
    ''' Gets a datatable from the stored procedure
    ''' </summary>
    ''' <param name="SPName">Name of the Stored Procedure</param>
    ''' <param name="ConnectionString"></param>
    ''' <param name="TimeOut"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTableFromStoredProcedure(ByVal SPName As String, ByVal ConnectionString As String, ByVal TimeOut As Integer) As DataTable
        Return GetTableFromStoredProcedure(SPName, Nothing, ConnectionString, TimeOut)
    End Function


    ''' <summary>
    ''' Gets a datatable from the stored procedure
    ''' </summary>
    ''' <param name="SPName"></param>
    ''' <param name="ParameterValues"></param>
    ''' <param name="ConnectionString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTableFromStoredProcedure(ByVal SPName As String, ByVal ParameterValues As Hashtable, ByVal ConnectionString As String) As DataTable
        Return GetTableFromStoredProcedure(SPName, ParameterValues, ConnectionString, 90)
    End Function

    ''' <summary>
    ''' Gets a datatable from the stored procedures
    ''' </summary>
    ''' <param name="SPName"></param>
    ''' <param name="ParameterValues"></param>
    ''' <param name="ConnectionString">A zero parameter specifies that the parameter should take the Connection Timeout parameter value</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTableFromStoredProcedure(ByVal SPName As String, ByVal ParameterValues As Hashtable, ByVal ConnectionString As SqlConnection) As DataTable
        Return GetTableFromStoredProcedure(SPName, ParameterValues, ConnectionString, 90)
    End Function

    ''' <summary>
    ''' Gets a datatable from the stored procedure
    ''' </summary>
    ''' <param name="SPName"></param>
    ''' <param name="ParameterValues"></param>
    ''' <param name="ConnectionString"></param>
    ''' <param name="TimeOut"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTableFromStoredProcedure(ByVal SPName As String, ByVal ParameterValues As Hashtable, ByVal ConnectionString As String, ByVal TimeOut As Integer) As DataTable

        Try

            If Not String.IsNullOrEmpty(SPName) AndAlso Not String.IsNullOrEmpty(ConnectionString) Then

                Dim dtReturn As DataTable = New DataTable

                Dim da As SqlDataAdapter

                If PRILAZAConnections IsNot Nothing Then
                    Dim Conex As Tuple(Of SqlConnection, SqlTransaction) = GetPRILAZAConnections(ConnectionString)

                    ' With no shared match, Conex is Nothing and this line raises
                    ' NullReferenceException, reported through the Catch. On this path the adapter
                    ' uses the shared connection as it is and leaves it open.
                    da = New SqlDataAdapter(New SqlCommand(SPName, Conex.Item1, Conex.Item2))
                Else
                    ' Given a connection string, the adapter creates its own connection, which
                    ' Fill opens and closes.
                    da = New SqlDataAdapter(SPName, ConnectionString)
                End If

                da.SelectCommand.CommandType = CommandType.StoredProcedure

                da.SelectCommand.CommandTimeout = TimeOut

                If ParameterValues IsNot Nothing AndAlso ParameterValues.Count > 0 Then
                    For Each Param In ParameterValues.Keys
                        da.SelectCommand.Parameters.AddWithValue(Param.ToString(), ParameterValues(Param))
                    Next
                End If

                da.Fill(dtReturn)

                da.Dispose()

                Return dtReturn

            End If

            Throw New Exception("Invalid Parameter Values or Connection String")

        Catch ex As Exception

            ' Unlike most overloads, this message carries the exception type and stack trace, so
            ' it spans several lines.
            Dim msg As String = "Error en:  " & ex.GetType().ToString() & vbCrLf & ex.Message & vbCrLf & ex.StackTrace
            Console.WriteLine(msg)
            Throw New Exception(msg)

        End Try


    End Function

    ''' <summary>
    ''' Gets a datatable from the stored procedures
    ''' </summary>
    ''' <param name="SPName"></param>
    ''' <param name="ParameterValues"></param>
    ''' <param name="ConnectionString"></param>
    ''' <param name="TimeOut"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDataSetFromStoredProcedure(ByVal SPName As String, ByVal ParameterValues As Hashtable, ByVal ConnectionString As String, ByVal TimeOut As Integer) As DataSet

        Try

            If Not String.IsNullOrEmpty(SPName) AndAlso Not String.IsNullOrEmpty(ConnectionString) Then

                Dim dtReturn As DataSet = New DataSet

                Dim da As SqlDataAdapter

                If PRILAZAConnections IsNot Nothing Then
                    Dim Conex As Tuple(Of SqlConnection, SqlTransaction) = GetPRILAZAConnections(ConnectionString)

                    da = New SqlDataAdapter(New SqlCommand(SPName, Conex.Item1, Conex.Item2))
                Else
                    da = New SqlDataAdapter(SPName, ConnectionString)
                End If

                da.SelectCommand.CommandType = CommandType.StoredProcedure

                da.SelectCommand.CommandTimeout = TimeOut

                If ParameterValues IsNot Nothing AndAlso ParameterValues.Count > 0 Then
                    For Each Param In ParameterValues.Keys
                        da.SelectCommand.Parameters.AddWithValue(Param.ToString(), ParameterValues(Param))
                    Next
                End If

                ' Each result set of the procedure becomes its own table, named Table, Table1,
                ' Table2 and so on.
                da.Fill(dtReturn)

                da.Dispose()

                Return dtReturn

            End If

            Throw New Exception("Invalid Parameter Values or Connection String")

        Catch ex As Exception

            Dim msg As String = "Error en:  " & ex.GetType().ToString() & vbCrLf & ex.Message & vbCrLf & ex.StackTrace
            Console.WriteLine(msg)
            Throw New Exception(msg)

        End Try


    End Function

    ''' <summary>
    ''' Executes a Stored Procedure
    ''' </summary>
    ''' <param name="SPName"></param>
    ''' <param name="ParameterValues"></param>
    ''' <param name="ConnectionString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteStoredProcedure(ByVal SPName As String, ByVal ParameterValues As Hashtable, ByVal ConnectionString As String) As Object
        Return ExecuteStoredProcedure(SPName, ParameterValues, ConnectionString, 90)
    End Function

    ''' <summary>
    ''' Executes a Stored Procedure
    ''' </summary>
    ''' <param name="SPName"></param>
    ''' <param name="ParameterValues"></param>
    ''' <param name="ConnectionString"></param>
    ''' <param name="Timeout"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteStoredProcedure(ByVal SPName As String, ByVal ParameterValues As Hashtable, ByVal ConnectionString As String, ByVal Timeout As Integer) As Object
        Return ExecuteStoredProcedure(SPName, ParameterValues, Nothing, ConnectionString, Timeout)
    End Function

    ''' <summary>
    ''' Executes a Stored Procedure
    ''' </summary>
    ''' <param name="SPName"></param>
    ''' <param name="ParameterValues"></param>
    ''' <param name="OutputParameters"></param>
    ''' <param name="ConnectionString"></param>
    ''' <param name="Timeout"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExecuteStoredProcedure(ByVal SPName As String, ByVal ParameterValues As Hashtable, ByVal OutputParameters As Hashtable, ByVal ConnectionString As String, ByVal Timeout As Integer) As Object
        Try

            If Not String.IsNullOrEmpty(SPName) AndAlso Not String.IsNullOrEmpty(ConnectionString) Then


                Dim ReturnValue As Object = Nothing

                Dim cmd As New SqlCommand(SPName)

                Using cmd
                    cmd.CommandType = CommandType.StoredProcedure

                    cmd.CommandTimeout = Timeout

                    If ParameterValues IsNot Nothing AndAlso ParameterValues.Count > 0 Then
                        For Each Param In ParameterValues.Keys
                            cmd.Parameters.AddWithValue(Param.ToString(), ParameterValues(Param))
                        Next
                    End If

                    ''Verify if theres some output parameters
                    If OutputParameters IsNot Nothing AndAlso OutputParameters.Count > 0 Then
                        For Each OParam In OutputParameters.Keys
                            Dim SqlOutputParam As New SqlParameter(OParam.ToString(), SqlDbType.BigInt)
                            SqlOutputParam.Direction = ParameterDirection.Output
                            ' Every output parameter is sent as NVARCHAR(4000), which replaces the
                            ' BigInt given to the constructor. Values therefore come back as
                            ' strings or DBNull.Value, whatever type the procedure declares. Any
                            ' value the Hashtable held beforehand is not sent.
                            SqlOutputParam.SqlDbType = SqlDbType.NVarChar
                            SqlOutputParam.Size = 4000
                            cmd.Parameters.Add(SqlOutputParam)
                        Next
                    End If


                    ' The call chooses a shared or a fresh connection. The result is the first
                    ' column of the first row of the first result set, or Nothing when the
                    ' procedure returns no rows.
                    ReturnValue = ExecuteScalar(cmd, ConnectionString)

                    ''Retrieve the values of the output parameters
                    If OutputParameters IsNot Nothing AndAlso OutputParameters.Count > 0 Then
                        ' Output values are filled in only after the reader that ExecuteScalar
                        ' used is closed, so they are read here and not before. Looping over
                        ' cmd.Parameters rather than OutputParameters.Keys allows writing into the
                        ' Hashtable, since changing a Hashtable during its own enumeration throws.
                        For Each OParam As SqlParameter In cmd.Parameters
                            If OParam.Direction = ParameterDirection.Output Then
                                ' ParameterName equals the key's ToString, so a string key is
                                ' overwritten in place; for example, @NewId receives "42".
                                OutputParameters(OParam.ParameterName) = OParam.Value
                            End If
                        Next
                    End If

                End Using

                Return ReturnValue

            End If

            Throw New Exception("Invalid Stored Procedure Name Or Connection String")

        Catch ex As Exception
            Dim msg As String = String.Format("Error executing Sql Non Query Statement: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Gets a datatable from the stored procedures
    ''' </summary>
    ''' <param name="SPName"></param>
    ''' <param name="ParameterValues"></param>
    ''' <param name="ConnectionString">A zero parameter specifies that the parameter should take the Connection Timeout parameter value</param>
    ''' <param name="TimeOut"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTableFromStoredProcedure(ByVal SPName As String, ByVal ParameterValues As Hashtable, ByVal ConnectionString As SqlConnection, ByVal TimeOut As Integer) As DataTable

        Try

            Dim dtReturn As DataTable = New DataTable

            ' No transaction is attached, so this overload cannot run on a connection with a
            ' pending local transaction. SPName is not checked before use.
            Dim da As New SqlDataAdapter(SPName, ConnectionString)

            da.SelectCommand.CommandType = CommandType.StoredProcedure

            da.SelectCommand.CommandTimeout = TimeOut

            If ParameterValues IsNot Nothing Then

                If ParameterValues.Count > 0 Then
                    For Each Param In ParameterValues.Keys
                        da.SelectCommand.Parameters.AddWithValue(Param.ToString(), ParameterValues(Param))
                    Next
                End If

            End If

            da.Fill(dtReturn)

            da.Dispose()

            Return dtReturn

        Catch ex As Exception

            Dim msg As String = "Error en:  " & ex.GetType().ToString() & vbCrLf & ex.Message & vbCrLf & ex.StackTrace
            Console.WriteLine(msg)
            Throw New Exception(msg)

        End Try


    End Function

    ''' <summary>
    ''' Gets the schema table of the query
    ''' </summary>
    ''' <param name="SelectStatement">Query String</param>
    ''' <param name="ConnectionString">Connection String</param>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Public Shared Function GetSchemaTable(ByVal SelectStatement As String, ByVal ConnectionString As String) As DataTable

        ' Returns Nothing when shared connections are set but none matches.
        If (PRILAZAConnections IsNot Nothing) Then

            Dim Conex As Tuple(Of SqlConnection, SqlTransaction) = GetPRILAZAConnections(ConnectionString)

            If Conex IsNot Nothing Then
                Dim cmd As New SqlCommand(SelectStatement, Conex.Item1, Conex.Item2)
                Using cmd

                    ' The statement really executes; only the schema of its first result set is
                    ' kept.
                    Dim dr As SqlDataReader = cmd.ExecuteReader()

                    Dim sct As DataTable = dr.GetSchemaTable()

                    ' The reader is closed before returning so the shared connection is free for
                    ' the next command.
                    dr.Close()

                    Return sct

                End Using
            End If

        Else
            Dim cn As New SqlConnection(ConnectionString)
            Using cn
                cn.Open()

                Dim st As DataTable = GetSchemaTable(SelectStatement, cn)

                cn.Close()

                Return st

            End Using
        End If

    End Function

    ''' <summary>
    ''' Makes a schema fill to verify the structure of the table
    ''' </summary>
    ''' <param name="SQLStatement"></param>
    ''' <param name="Connection"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetSchemaTable(ByVal SQLStatement As String, ByVal Connection As SqlConnection) As DataTable
        Dim cmd As New SqlCommand(SQLStatement, Connection)
        Using cmd
            Dim dr As SqlDataReader
            Dim sct As DataTable
            dr = cmd.ExecuteReader
            sct = dr.GetSchemaTable
            Return sct
        End Using
    End Function

    ''' <summary>
    ''' Verifies if a table already exists
    ''' </summary>
    ''' <param name="Tablename"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function TableExists(ByVal Tablename As String, ConnectionString As String) As Boolean

        Try

            Dim Query As New Text.StringBuilder

            ' SYSOBJECTS holds every object type in every schema, so a view, procedure or
            ' constraint with this name also counts as an existing table. READUNCOMMITTED reads
            ' without waiting on locks held by other transactions.
            Query.AppendFormat("select count(*) from SYSOBJECTS  (READUNCOMMITTED) where name = '{0}'", EscapeSqlLiteral(Tablename))

            ' CInt of Nothing is 0, so an unmatched shared connection reports False.
            If CInt(ExecuteScalar(Query.ToString, ConnectionString)) > 0 Then

                Return True

            Else

                Return False

            End If

        Catch ex As Exception

            Dim msg As String = "Error en:  " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)

        End Try

    End Function


    ''' <summary>
    ''' Verifies if a table contains a column
    ''' </summary>
    ''' <param name="TableName"></param>
    ''' <param name="Column"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function TableContainsColumn(ByVal TableName As String, ByVal Column As String, ByVal ConnectionString As String) As Boolean
        ' object_id yields NULL for an unknown table, so no row comes back and the Nothing result
        ' reads as False. TableName may carry a schema, as in dbo.Orders, because object_id parses
        ' it.
        Return Not String.IsNullOrEmpty(ExecuteScalar(String.Format("select name from syscolumns  (READUNCOMMITTED) where id = object_id('{0}') and name = '{1}'", EscapeSqlLiteral(TableName), EscapeSqlLiteral(Column)), ConnectionString))
    End Function

    ''' <summary>
    ''' Verifies if a view already exists
    ''' </summary>
    ''' <param name="ViewName"></param>
    ''' <param name="ConnectionString">Connection String to a data base</param>
    ''' <returns>TRUE: exists/FALSE: not exists</returns>
    ''' <remarks></remarks>
    Public Function ViewExists(ByVal ViewName As String, ByVal ConnectionString As String) As Boolean
        ' This is an instance member, unlike the rest of the class, so it needs a SqlHelper
        ' instance.
        If String.IsNullOrEmpty(ViewName) Then Throw New ArgumentNullException("ViewName")
        If String.IsNullOrEmpty(ConnectionString) Then Throw New ArgumentNullException("ConnectionString")

        Dim result As Object

        ' LIKE makes % and _ in ViewName wildcards, and only exactly one match returns True. A
        ' pattern, or a name present in two schemas, gives False.
        result = ExecuteScalar(String.Format("SELECT COUNT(*) FROM [INFORMATION_SCHEMA].[VIEWS] WHERE [TABLE_NAME] LIKE '{0}'", EscapeSqlLiteral(ViewName)), ConnectionString)

        Return result IsNot Nothing AndAlso result = 1
    End Function

    ''' <summary>
    ''' Verifies the conection to the database
    ''' </summary>
    ''' <param name="Server"></param>
    ''' <param name="User"></param>
    ''' <param name="Password"></param>
    ''' <param name="Database"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function VerifyDatabaseConnection(ByVal Server As String, ByVal User As String, ByVal Password As String, ByVal Database As String) As Boolean
        Try

            ' SQL authentication is used only when all four values are non-blank. With the user or
            ' password blank, it falls back to Windows authentication. Unlike the one-argument
            ' overload, a failed open throws rather than returning False.
            If Server IsNot Nothing AndAlso Server.Trim() <> String.Empty AndAlso User IsNot Nothing AndAlso User.Trim() <> String.Empty AndAlso Password IsNot Nothing AndAlso Password.Trim() <> String.Empty AndAlso Database IsNot Nothing AndAlso Database.Trim() <> String.Empty Then

                Using Cnx = New SqlConnection()

                    With Cnx

                        .ConnectionString = "DATA SOURCE=" & Server & ";user id=" & User & ";Password=" & Password & ";Initial Catalog=" & Database


                        .Open()

                        .Close()

                        Return True

                    End With

                End Using

            ElseIf Not String.IsNullOrEmpty(Server) AndAlso Not String.IsNullOrEmpty(Database) Then

                Return VerifyDatabaseConnectionWithWindowsAuth(Server, Database)

            Else
                Throw New Exception("Can not verify the database connection to a null server instance, user or database")
            End If


        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Verifies the conection to the database with windows auth
    ''' </summary>
    ''' <param name="Server"></param>
    ''' <param name="Database"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function VerifyDatabaseConnectionWithWindowsAuth(ByVal Server As String, ByVal Database As String) As Boolean
        Try

            If Server IsNot Nothing AndAlso Server.Trim() <> String.Empty AndAlso Database IsNot Nothing AndAlso Database.Trim() <> String.Empty Then

                Using Cnx = New SqlConnection()

                    ' DATABASE is a synonym for Initial Catalog; SSPI signs in as the Windows
                    ' account running this process.
                    Cnx.ConnectionString = String.Format("DATABASE={0};DATA SOURCE={1};Integrated Security=SSPI", Database, Server)

                    With Cnx

                        .Open()

                        .Close()

                        Return True

                    End With

                End Using

            Else
                Throw New Exception("Can not verify the database connection to a null server instance, user or database")
            End If


        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Verifies the conection to the database
    ''' </summary>
    ''' <param name="ConnectionString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function VerifyDatabaseConnection(ByVal ConnectionString As String) As Boolean
        Try

            If ConnectionString IsNot Nothing AndAlso ConnectionString.Trim() <> String.Empty Then

                Using Cnx = New SqlConnection()

                    With Cnx

                        ' An unparsable connection string throws from this assignment, outside the
                        ' inner Try, and is rethrown. A server that cannot be reached returns
                        ' False.
                        .ConnectionString = ConnectionString
                        Try
                            .Open()

                            .Close()

                            Return True
                        Catch
                            Return False
                        End Try

                    End With

                End Using

            Else
                Throw New Exception("Can not verify the database connection to a null server instance, user or database")
            End If


        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Verifies the conection to the database
    ''' </summary>
    ''' <param name="ConnectionString"></param>
    ''' <param name="Timeout"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function VerifyDatabaseConnection(ByVal ConnectionString As String, ByVal Timeout As Integer) As Boolean
        Try

            If ConnectionString IsNot Nothing AndAlso ConnectionString.Trim() <> String.Empty Then

                ' Appending the key after the caller's string overrides any earlier connection
                ' timeout, because the last occurrence of a keyword wins. Timeout is in seconds: 5
                ' gives ...;connection timeout=5.
                Using Cnx = New SqlConnection(String.Format(ConnectionString & ";connection timeout={0}", Timeout))

                    With Cnx

                        Try
                            Console.Write("CONNECTION TIMEOUT =" & .ConnectionTimeout)
                            .Open()

                            .Close()

                            Return True
                        Catch
                            Return False
                        End Try

                    End With

                End Using

            Else
                Throw New Exception("Can not verify the database connection to a null server instance, user or database")
            End If


        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Creates a new table based on the structure of the given DatabaseScheme DataTable
    ''' </summary>
    ''' <param name="dtSchema">Database Schema DataTable indicating the fields to create</param>
    ''' <param name="CurrentConnectionString">ConnectionString to the database where we are going to create the table</param>
    ''' <returns>
    ''' TRUE: table succesfully created
    ''' External methods must manage the transaction
    ''' </returns>
    ''' <remarks></remarks>
    Public Shared Function CreateTable(ByVal dtSchema As DatabaseSchemaDataTable, ByVal CurrentConnectionString As String) As Boolean

        Dim Fields, QueryIdentity, QueryEndColumn, InitializeTableQuery As String

        Try

            QueryIdentity = String.Empty
            Fields = String.Empty
            InitializeTableQuery = String.Empty

            ' Rows with a FieldName become columns. Rows without one only contribute
            ' InitializeQuery text, appended after CREATE TABLE in the same batch.
            For Each row As DatabaseSchemaRow In dtSchema.Rows

                If Not String.IsNullOrEmpty(row.FieldName.ToString()) Then

                    ' SQLTypeName is inserted as written, so it must be complete T-SQL type text
                    ' such as varchar(50) or decimal(18,2).
                    QueryEndColumn = QuoteSqlIdentifier(row.FieldName) + " " + row.SQLTypeName & _
                                     IIf(row.IsIdentity, " IDENTITY(1,1) ", String.Empty) & _
                                     IIf(Not row.AllowNull, " NOT NULL ", " NULL ")

                    Fields = Fields & IIf(Fields.Trim() <> String.Empty, ", ", String.Empty) & QueryEndColumn
                    If (row.IsIdentity) Then

                        ' Each identity row overwrites QueryIdentity, so only the last one's index
                        ' survives. The index is named PK_ followed by the table name.
                        QueryIdentity = "CREATE UNIQUE CLUSTERED INDEX " & QuoteSqlIdentifier("PK_" & dtSchema.TableName) & " ON " & QuoteSqlIdentifier(dtSchema.TableName) & "(" & _
                        QuoteSqlIdentifier(row.FieldName.ToString.Trim()) & ")"


                    End If
                Else
                    'the query wasn't null so we assume it was to cover the base table, such as initializing dto_table
                    InitializeTableQuery = InitializeTableQuery & row.InitializeQuery.ToString.Trim()
                End If


            Next

            ' Example: Id int identity plus a nullable Name varchar(50) on table T gives CREATE
            ' TABLE [T]([Id] int IDENTITY(1,1)  NOT NULL , [Name] varchar(50) NULL )CREATE UNIQUE
            ' CLUSTERED INDEX [PK_T] ON [T]([Id]), one batch in which T-SQL needs no separator
            ' between the statements. With shared connections the batch joins the shared
            ' transaction, which the caller commits or rolls back.
            Dim Query As String = "CREATE TABLE " & QuoteSqlIdentifier(dtSchema.TableName) & "(" & Fields & ")" & IIf(QueryIdentity.Trim() <> String.Empty, QueryIdentity, String.Empty) & InitializeTableQuery
            ExecuteNonQuery(Query, CurrentConnectionString)
            Return True

        Catch ex As Exception

            Throw New Exception("Error en:  " & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Verifies if the table definition exists in the databases
    ''' If definition don't exists, it tries to create it
    ''' </summary>
    ''' <param name="dtSchema">Schema to verify</param>
    ''' <param name="ConnectionString">ConnectionString</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function VerifyTableDefinition(ByVal dtSchema As DatabaseSchemaDataTable, ByVal ConnectionString As String) As Boolean
        Try

            If dtSchema IsNot Nothing AndAlso Not String.IsNullOrEmpty(ConnectionString) Then

                ' The current columns are read on a new connection even when shared connections
                ' are set. A table created or altered in an uncommitted shared transaction may
                ' therefore be invisible here or block this read. A missing table makes it throw.
                Dim dtCurrTable As DataTable = GetTableWithNoData(dtSchema.TableName, ConnectionString)
                Dim sbFields As StringBuilder = New StringBuilder
                Dim sbInitializeTableQuery As StringBuilder = New StringBuilder

                For Each row As DatabaseSchemaRow In dtSchema.Rows

                    'Si la columna no existe en la tabla
                    If Not dtCurrTable.Columns.Contains(row.FieldName) AndAlso Not String.IsNullOrEmpty(row.FieldName) AndAlso Not String.IsNullOrEmpty(row.SQLTypeName) Then

                        If Not String.IsNullOrEmpty(sbFields.ToString().Trim()) Then
                            sbFields.Append(", ")
                        End If

                        ' DefaultValue is inserted raw, so text defaults need their own quotes, as
                        ' in 'N', while numbers go bare, as in 0. SQL Server rejects a NOT NULL
                        ' column without a default on a table that already has rows.
                        sbFields.Append(String.Format("{0} {1} {2} {3}", _
                                                      QuoteSqlIdentifier(row.FieldName), row.SQLTypeName, _
                                                      IIf(row.AllowNull, " NULL ", " NOT NULL "), _
                                                      IIf(Not String.IsNullOrEmpty(row.DefaultValue.ToString().Trim()), _
                                                          String.Format(" DEFAULT {0} ", row.DefaultValue.ToString().Trim()), _
                                                          String.Empty)))

                        If Not String.IsNullOrEmpty(row.InitializeQuery.Trim()) Then
                            sbInitializeTableQuery.AppendLine(row.InitializeQuery.Trim())
                        End If
                    End If
                Next


                If Not String.IsNullOrEmpty(sbFields.ToString().Trim()) Then
                    ' All missing columns go into one ALTER TABLE statement, so one bad definition
                    ' means none of them is added.
                    ExecuteNonQuery(String.Format("ALTER TABLE {0} ADD {1}", QuoteSqlIdentifier(dtSchema.TableName), sbFields.ToString()), ConnectionString)

                    If Not String.IsNullOrEmpty(sbInitializeTableQuery.ToString().Trim()) Then
                        ' This runs as a separate batch after the ALTER so its statements can
                        ' refer to the new columns. It is skipped when no column was added.
                        ExecuteNonQuery(sbInitializeTableQuery.ToString(), ConnectionString)
                    End If
                End If

            End If

            ' Also True when dtSchema is Nothing or ConnectionString is empty; nothing is checked
            ' then.
            Return True

        Catch ex As Exception
            Dim msg As String = String.Format("<b>Error: </b> {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Gets a table with no data
    ''' </summary>
    ''' <param name="TableName">Table to query</param>
    ''' <param name="ConnectionString">Connectuon string</param>
    ''' <returns>Datatable with schema values</returns>
    ''' <remarks></remarks>
    Public Shared Function GetTableWithNoData(ByVal TableName As String, ByVal ConnectionString As String) As DataTable

        Dim dtTable As DataTable = Nothing

        Try
            Dim dt As DataTable = New DataTable("Schema")

            ' Always a new connection, even when PRILAZAConnections is set.
            Using cn As SqlConnection = New SqlConnection(ConnectionString)

                cn.Open()

                ' WHERE 1=2 returns no rows, so only the column definitions are read.
                Using cmd As SqlCommand = New SqlCommand(String.Format("SELECT * FROM {0} WHERE 1=2", QuoteSqlIdentifier(TableName)), cn)

                    Using da As SqlDataAdapter = New SqlDataAdapter(cmd)

                        ' FillSchema adds the columns with their types, AllowDBNull, MaxLength and
                        ' primary key, without data.
                        da.FillSchema(dt, SchemaType.Mapped)

                    End Using
                End Using

                cn.Close()

            End Using

            dtTable = dt
        Catch ex As Exception

            Dim msg = String.Format("<b>Error: </b> {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)

        End Try

        Return dtTable

    End Function

    ' Creates and Updates views
    Public Shared Function CreateView(ByVal ViewName As String, ByVal ViewQuery As String) As Boolean

        Dim Id, Query As String

        Try

            Id = ExecuteScalar("SELECT id FROM sysobjects where name = '" & EscapeSqlLiteral(ViewName) + "' AND type = 'V'", CONFIG.SystemConnectionString)

            If Id IsNot Nothing AndAlso Id = "-1022" Then

                Query = "ALTER VIEW " & QuoteSqlIdentifier(ViewName) & " "

            Else

                Query = "CREATE VIEW " & QuoteSqlIdentifier(ViewName) & " "

            End If

            ' ViewQuery is appended right after the name, so it must start with AS, as in AS
            ' SELECT .... CREATE VIEW has to be the first statement of its batch, which holds
            ' here.
            ExecuteNonQuery(String.Format("{0}{1} ", Query, ViewQuery), CONFIG.SystemConnectionString)

            Return True

        Catch ex As Exception

            ' Errors show a message box and the function returns False instead of throwing.
            MessageBox.Show("Error en: " & ex.TargetSite.Name & ", message:" & ex.Message, "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Function

    Public Shared Function DropView(ByVal ViewName As String) As Boolean

        Dim Id, Query As String
        Dim ValidStore As Boolean

        Query = String.Empty

        Try

            Id = ExecuteScalar("SELECT id FROM sysobjects where name = '" & EscapeSqlLiteral(ViewName) + "' AND type = 'V'", CONFIG.SystemConnectionString)

            ' Returns False both when the view is not found and after an error.
            If Not Id Is Nothing AndAlso Id = "-1022" Then

                Query = "DROP VIEW " & QuoteSqlIdentifier(ViewName)

                ValidStore = True

            Else

                ValidStore = False

            End If

            If ValidStore Then

                ExecuteNonQuery(Query, CONFIG.SystemConnectionString)

                Return True

            End If

        Catch ex As Exception

            MessageBox.Show("Error en: " & ex.TargetSite.Name & ", message:" & ex.Message, "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Function

    Public Shared Function DropProcedure(ByVal ProcedureName As String) As Boolean

        ' No existence check is made: a missing procedure raises an error, reported as a wrapped
        ' Exception.
        ExecuteNonQuery(String.Format("DROP PROCEDURE {0}", QuoteSqlIdentifier(ProcedureName)), CONFIG.SystemConnectionString)

        Return True

    End Function

    Public Shared Function DropFunction(ByVal FunctionName As String) As Boolean

        ExecuteNonQuery(String.Format("DROP FUNCTION {0}", QuoteSqlIdentifier(FunctionName)), CONFIG.SystemConnectionString)

        Return True

    End Function

    ''' <summary>
    '''   Drops a table
    ''' </summary>
    ''' <param name="TableName">Table Name To Drop </param>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Public Shared Function DropTable(ByVal TableName As String, ByVal ConnectionString As String) As Boolean

        Dim Query As New Text.StringBuilder

        ' The bracketed name is then escaped as a literal, so a'b becomes OBJECT_ID('[a''b]'). IF
        ' covers only the DROP that follows, and True is returned even when there was no table.
        Query.AppendLine(String.Format("IF (SELECT OBJECT_ID('{0}')) IS NOT NULL", EscapeSqlLiteral(QuoteSqlIdentifier(TableName))))
        Query.AppendLine(String.Format("DROP TABLE {0}", QuoteSqlIdentifier(TableName)))

        ExecuteNonQuery(Query.ToString, ConnectionString)

        Return True

    End Function

    'to view
    Public Shared Function SelectView(ByVal ViewName As String) As DataTable

        Dim Id As String

        Dim Query As String = String.Empty

        Dim Result As DataTable = Nothing

        Dim ValidStore As Boolean

        Try

            Id = ExecuteScalar("SELECT id FROM sysobjects where name = '" & EscapeSqlLiteral(ViewName) + "' AND type = 'V'", CONFIG.SystemConnectionString)

            If Not Id Is Nothing AndAlso Id = "-1022" Then

                Query = "SELECT * FROM " & QuoteSqlIdentifier(ViewName)

                ValidStore = True

            Else

                Query = False

            End If

            If ValidStore Then

                Result = ExecuteDatatable(Query, CONFIG.SystemConnectionString)

            End If

            ' Nothing when the view is not found or the query failed.
            Return Result

        Catch ex As Exception

            MessageBox.Show("Error en: " & ex.TargetSite.Name & ", message:" & ex.Message, "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Function

    ''' <summary>
    ''' Gets the name of the data base log
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetLogName(ByVal ConnectionString As String) As String
        Try
            ' Log files have GROUPID 0 in sysfiles. When there is none, ToString on Nothing throws
            ' and the error is rewrapped.
            Return ExecuteScalar("SELECT TOP 1 name  FROM sysfiles WHERE GROUPID = 0", ConnectionString).ToString()
        Catch ex As Exception
            Dim msg As String = String.Format("<b>Error: </b>{0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Generates a connection string given the server instance, the user, password and database
    ''' </summary>
    ''' <param name="Server">Server</param>
    ''' <param name="User">User</param>
    ''' <param name="Password">Password</param>
    ''' <param name="Database">Database</param>
    ''' <returns>String representing the connection string</returns>
    ''' <remarks></remarks>
    Public Shared Function BuildSQLConnectionString(ByVal Server As String, ByVal User As String, ByVal Password As String, ByVal Database As String) As String

        Dim ConnectionStringBuilder As StringBuilder
        Try

            ConnectionStringBuilder = New StringBuilder()

            ' Visual Basic compares Nothing as equal to String.Empty, so a missing Server also
            ' takes the Windows authentication branch.
            If Server = String.Empty Then
                GoTo conex
            End If

            ' With user and password the result is DATA SOURCE=SRV;user id=u;Password=p;Initial
            ' Catalog=db;. Otherwise it is DATA SOURCE=SRV;Initial Catalog=db;Integrated
            ' Security=SSPI, with no trailing semicolon.
            If User <> String.Empty AndAlso Password <> String.Empty Then

                ConnectionStringBuilder.AppendFormat("DATA SOURCE={0};", Server)
                ConnectionStringBuilder.AppendFormat("user id={0};", User)
                ConnectionStringBuilder.AppendFormat("Password={0};", Password)
                ConnectionStringBuilder.AppendFormat("Initial Catalog={0};", Database)
            Else

conex:
                ConnectionStringBuilder.AppendFormat("DATA SOURCE={0};", Server)
                ConnectionStringBuilder.AppendFormat("Initial Catalog={0};", Database)
                ConnectionStringBuilder.AppendFormat("Integrated Security=SSPI")
            End If

            Return ConnectionStringBuilder.ToString()


        Catch ex As Exception
            Dim msg As String = String.Format("<b> Error: </b> {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Shrinks a data base file
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ShrinkLogFile(ByVal Server As String, ByVal User As String, ByVal Password As String, ByVal Database As String) As Boolean
        Dim ConnectionString As String
        Try

            ConnectionString = BuildSQLConnectionString(Server, User, Password, Database)

            If Not String.IsNullOrEmpty(ConnectionString) Then
                Dim LogName As String
                ' Reading the log name first confirms the database is reachable before any shrink
                ' runs.
                LogName = GetLogName(ConnectionString)
                If Not String.IsNullOrEmpty(LogName) Then

                    Dim Query As New StringBuilder
                    Query.AppendLine(String.Format("BACKUP LOG {0} WITH TRUNCATE_ONLY", QuoteSqlIdentifier(Database)))
                    ' DBCC SHRINKDATABASE (0) targets the current database, the one named in the
                    ' connection string.
                    Query.AppendLine("DBCC SHRINKDATABASE (0)")
                    ExecuteNonQuery(Query.ToString(), ConnectionString)

                    Dim Query_2 As New StringBuilder
                    Query_2.AppendLine(String.Format("dbcc shrinkfile ('{0}_log', 1);", EscapeSqlLiteral(Database)))
                    ' Shrinking can take long, so on a fresh connection this step gets 999
                    ' seconds, about 16.6 minutes.
                    ExecuteNonQuery(Query_2.ToString(), ConnectionString, 999)

                    Dim Query_3 As New StringBuilder
                    Query_3.AppendLine(String.Format("DUMP TRANSACTION {0} WITH NO_LOG", QuoteSqlIdentifier(Database)))
                    Query_3.AppendLine("dbcc shrinkdatabase([rentas])")
                    ExecuteNonQuery(Query_3.ToString(), ConnectionString)

                    Return True
                Else
                    Throw New Exception("Invalid data base log name")
                End If
            Else
                Throw New Exception("Can not connect to the database to perform the query")
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("<b> Error: </b> {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function


    ''' <summary>
    ''' Creates a database
    ''' </summary>
    ''' <param name="Server"></param>
    ''' <param name="UserName"></param>
    ''' <param name="Password"></param>
    ''' <param name="Database"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CreateDatabase(ByVal Server As String, ByVal UserName As String, ByVal Password As String, ByVal Database As String) As Boolean
        Dim MasterConnectionString As String
        Try

            MasterConnectionString = BuildSQLConnectionString(Server, UserName, Password, "master")
            ' CREATE DATABASE cannot run inside a user transaction, so call this while
            ' PRILAZAConnections is Nothing. The connection goes to master.
            ExecuteNonQuery(String.Format("CREATE DATABASE {0}", QuoteSqlIdentifier(Database)), MasterConnectionString)

            Return True

        Catch ex As Exception
            Dim msg As String = String.Format("<b>Error: </b> {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Drops a data base
    ''' </summary>
    ''' <param name="Server"></param>
    ''' <param name="UserName"></param>
    ''' <param name="Password"></param>
    ''' <param name="Database"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DropDatabase(ByVal Server As String, ByVal UserName As String, ByVal Password As String, ByVal Database As String) As Boolean
        Dim MasterConnectionString As String
        Dim Sql As String
        Try

            ' No Initial Catalog is given, so the login's default database is current until use
            ' master runs.
            MasterConnectionString = String.Format("DATA SOURCE={0};user id={1};Password={2}", Server, UserName, Password)
            ' use master runs first because SQL Server will not drop the database the session is
            ' using.
            Sql = String.Format("use master DROP DATABASE {0}", QuoteSqlIdentifier(Database))
            Sql = String.Format("{0} ", Sql, Database)
            ExecuteNonQuery(Sql, MasterConnectionString)
            Return True
        Catch ex As Exception
            Dim msg As String = String.Format("<b>Error: </b> {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Verifies if a store procedure exists
    ''' </summary>
    ''' <param name="SPName"></param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Shared Function StoreProcedureExists(ByVal SPName As String) As Boolean
        Try
            ' True only for exactly one match.
            Return CInt(ExecuteScalar(String.Format("SELECT Count(*) FROM dbo.sysobjects WHERE (id = object_id(N'[{0}]') and OBJECTPROPERTY(id, N'IsProcedure') = 1)", EscapeSqlLiteral(SPName)), CONFIG.SystemConnectionString)) = 1
        Catch ex As Exception
            Dim msg As String = String.Format("<b>Error: </b> {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Verifies if a store procedure exists
    ''' </summary>
    ''' <param name="SPName"></param>
    ''' <param name="ConnectionString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function StoreProcedureExists(ByVal SPName As String, ByVal ConnectionString As String) As Boolean
        Try
            Return CInt(ExecuteScalar(String.Format("SELECT Count(*) FROM dbo.sysobjects WHERE (id = object_id(N'[{0}]') and OBJECTPROPERTY(id, N'IsProcedure') = 1)", EscapeSqlLiteral(SPName)), ConnectionString)) = 1
        Catch ex As Exception
            Dim msg As String = String.Format("<b>Error: </b> {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Verifies if a table has unique values in a column
    ''' </summary>
    ''' <param name="TableName"></param>
    ''' <param name="ColumnName"></param>
    ''' <param name="ConnectionString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ChechForUniqueColumn(ByVal TableName As String, ByVal ColumnName As String, ByVal ConnectionString As String) As Boolean

        If (Not String.IsNullOrEmpty(TableName) AndAlso _
            Not String.IsNullOrEmpty(ColumnName) AndAlso _
            ConnectionString IsNot Nothing AndAlso _
            ConnectionString.Trim() <> String.Empty) Then

            Dim QuotedTable As String = QuoteSqlIdentifier(TableName)
            Dim QuotedColumn As String = QuoteSqlIdentifier(ColumnName)
            Dim QuotedMaxColumn As String = QuoteSqlIdentifier("max_" & ColumnName)
            Dim QuotedFindTable As String = QuoteSqlIdentifier(TableName & "_find")

            ' The statement also reads a companion table named TableName followed by _find, with
            ' the same column, which must exist.
            Return CInt(ExecuteScalar("update " & QuotedTable & " set " & QuotedColumn & " = " & QuotedMaxColumn & " " & _
                                 "from " & _
                                 QuotedTable & ", " & _
                                 "( " & _
                                 "select " & QuotedColumn & " as " & QuotedMaxColumn & " from " & QuotedTable & " " & _
                                 "group by " & QuotedColumn & " " & _
                                 "having count(*) > 1 " & _
                                 ") as tmp " & _
                                 "where " & _
                                 QuotedTable & "." & QuotedColumn & " =  " & " tmp." & QuotedMaxColumn & " " & _
                                 "and " & _
                                 QuotedTable & "." & QuotedColumn & " = " & QuotedColumn & " And exists (select * from  " & QuotedFindTable & " c where c." & QuotedColumn & " = " & QuotedTable & "." & QuotedColumn & " )", ConnectionString)) = 0


        Else
            Throw New Exception("Can not validate the data base. Invalid table name, column name or connection string.")
        End If


    End Function

    ''' <summary>
    ''' Gets the info of a bak file to be restored less the new file names
    ''' </summary>
    ''' <param name="BakFile">File to restore</param>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Public Shared Function InfoBackUpToRestore(ByVal BakFile As String, ByVal ConnectionString As String) As DataTable
        ' RESTORE FILELISTONLY returns one row per file in the backup, with its LogicalName and
        ' type. The path is read by the SQL Server service on its own machine.
        Return ExecuteDatatable("RESTORE FILELISTONLY FROM DISK = '" & EscapeSqlLiteral(BakFile) & "'", ConnectionString)
    End Function


    ''' <summary>
    ''' Restores a database
    ''' </summary>
    ''' <param name="NewDataBaseName"></param>
    ''' <param name="BakFile"></param>
    ''' <param name="RestorePath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function RestoreDatabase(ByVal NewDataBaseName As String, ByVal BakFile As String, ByVal RestorePath As String, ByVal dtBackUpInfo As DataTable, ByVal ConnectionString As String) As Boolean

        ' Row 0 is taken as the data file and row 1 as the log, so the list must hold at least
        ' those two rows in that order, and further files are not moved. Fewer than two rows
        ' throws before anything runs.
        Dim MDFLogicalName As String = dtBackUpInfo.Rows(0)("LogicalName").ToString().Trim()
        Dim LDFLogicalName As String = dtBackUpInfo.Rows(1)("LogicalName").ToString().Trim()

        RestorePath = Funciones.mod_path_(RestorePath)

        ' The path and name are joined with no separator added here: a RestorePath of D:\Data\ and
        ' the name Sales give D:\Data\Sales_Data.mdf and D:\Data\Sales_Log.LDF. On a fresh
        ' connection the command gets 999 seconds.
        ExecuteNonQuery("RESTORE DATABASE " & QuoteSqlIdentifier(NewDataBaseName) & " " & _
                        "FROM DISK = '" + EscapeSqlLiteral(BakFile) + "' " & _
                        "WITH MOVE '" & EscapeSqlLiteral(MDFLogicalName) & "' TO '" & EscapeSqlLiteral(RestorePath) & EscapeSqlLiteral(NewDataBaseName) & "_Data.mdf', " & _
                        "MOVE '" & EscapeSqlLiteral(LDFLogicalName) & "' TO '" & EscapeSqlLiteral(RestorePath) & EscapeSqlLiteral(NewDataBaseName) & "_Log.LDF'", ConnectionString, 999)
        Return True
    End Function

    ''' <summary>
    ''' Backs up a database
    '''    BACKUP DATABASE[rentas] TO  DISK = N'D:\respaldos\rentas971108-28'
    '''  WITH NOFORMAT, NOINIT, 
    ''' </summary>
    ''' <param name="Database"></param>
    ''' <param name="BackupFileFullName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function BackupDatabase(ByVal Database As String, ByVal BackupFileFullName As String, ByVal ConnectionString As String) As Boolean

        ' Nothing for an Integer parameter passes 0. Without shared connections the backup runs
        ' with no time limit; with them the command keeps its 30-second default. NOINIT appends
        ' this backup set to an existing file instead of overwriting it, and STATS = 10 reports
        ' progress every 10 percent. The file path is resolved by the SQL Server service on its
        ' own machine, not on the client.
        ExecuteNonQuery(String.Format("BACKUP DATABASE {0} TO  DISK = N'{1}' WITH NOFORMAT, NOINIT, NAME = N'robotrEbook-Completa Base de datos Copia de seguridad', " & _
                                  "SKIP, NOREWIND, NOUNLOAD, STATS = 10 ", QuoteSqlIdentifier(Database), EscapeSqlLiteral(BackupFileFullName)), ConnectionString, Nothing)
        Return True
    End Function

    ''' <summary>
    '''   Gets the full path of the SQL Data Directory
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetSQLDataDirectory(ByVal MasterConnectionString As String) As String
        Dim Path As String = String.Empty
        'Get Instance Path
        Dim dtMasterPath As DataTable = ExecuteDatatable("EXEC xp_cmdshell 'reg query HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Microsoft SQL Server\Instance Names\SQL'",
                                                         MasterConnectionString)
        If dtMasterPath IsNot Nothing Then
            If dtMasterPath.Rows.Count > 0 Then
                Dim MasterPath As String
                Dim FileName As System.IO.FileInfo
                ' xp_cmdshell must be enabled on the server and allowed for the login. It returns
                ' one row per output line in a column named output, which the case-insensitive
                ' column lookup finds as Output.
                MasterPath = dtMasterPath.Rows(0)("Output").ToString().Trim()
                FileName = New IO.FileInfo(MasterPath)
                Path = FileName.DirectoryName
            End If
        End If

        Return Path
    End Function

    ''' <summary>
    '''   Gets the Select Statement
    ''' </summary>
    ''' <param name="Fields"></param>
    ''' <param name="TableName"></param>
    ''' <param name="FilterString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetSelectStatement(ByVal Fields As Generic.List(Of String), ByVal TableName As String, ByVal FilterString As String) As String
        Dim sQuery As String = Nothing

        If Not String.IsNullOrEmpty(TableName) Then

            Dim FieldList As String = String.Empty

            ' Fields of Nothing, or an empty list, selects *. A list holding only blank entries
            ' leaves FieldList empty, and the function returns Nothing.
            If Fields IsNot Nothing AndAlso Fields.Count > 0 Then
                For Each field As String In Fields
                    If field IsNot Nothing AndAlso field.Trim <> String.Empty Then
                        FieldList = FieldList & IIf(FieldList.Trim() <> String.Empty, ", ", String.Empty) & field
                    End If
                Next
            Else
                FieldList = "*"
            End If


            If Not String.IsNullOrEmpty(FieldList) Then
                ' Names and filter are inserted as given, neither quoted nor escaped. Example: Id
                ' and Name from Orders with the filter Id > 5 give SELECT Id, Name FROM Orders
                ' WHERE Id > 5.
                sQuery = String.Format("SELECT {0} FROM {1} {2}", _
                                       FieldList, TableName, _
                                       IIf(FilterString IsNot Nothing AndAlso FilterString.Trim() <> String.Empty, _
                                           " WHERE " & FilterString, _
                                           String.Empty))
            End If

        End If

        Return sQuery
    End Function

    ''' <summary>
    ''' Gets a datatable with the database list from the instance
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetAllDataBsesFrominstance() As Generic.List(Of String)
        Try

            ' sysdatabases lists every database of the instance, including master, model, msdb and
            ' tempdb.
            Dim dt As DataTable = ExecuteDatatable("select name from master.dbo.sysdatabases", CONFIG.SystemConnectionString)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    Dim lst As New Generic.List(Of String)
                    For Each row As DataRow In dt.Rows
                        lst.Add(row(0).ToString())
                    Next
                    Return lst
                End If
            End If

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        ' Nothing, not an empty list, when there are no rows.
        Return Nothing
    End Function

    ''' <summary>
    '''   Gets the length of a database field
    ''' </summary>
    ''' <param name="Tablename"></param>
    ''' <param name="FieldName"></param>
    ''' <param name="ConnectionString"></param>
    ''' <returns>0 if the field doesn't exist or is an invalid field.
    ''' The a numeric value if successful</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDBFieldLength(ByVal Tablename As String, ByVal FieldName As String, ByVal ConnectionString As String) As Double
        Dim result As Object

        ' CHARACTER_MAXIMUM_LENGTH is NULL for non-character columns and -1 for max types such as
        ' varchar(max). NULL, no matching row and unmatched routing all return 0. The table is
        ' matched by name in any schema.
        result = ExecuteScalar(String.Format("SELECT CHARACTER_MAXIMUM_LENGTH FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = '{0}' AND COLUMN_NAME = '{1}'", EscapeSqlLiteral(Tablename), EscapeSqlLiteral(FieldName)), ConnectionString)

        If result IsNot Nothing Then
            If IsNumeric(result) Then
                GetDBFieldLength = CDbl(result)
            End If
        End If
    End Function

    ''' <summary>
    ''' Changes the size of a character database field
    ''' </summary>
    ''' <param name="Tablename">Name of the table which contains the field to change its size</param>
    ''' <param name="FieldName">Field name with character DATA TYPE to size</param>
    ''' <param name="CharacterLength">New length for the character field</param>
    ''' <param name="ConnectionString">Connection String</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ResizeCharacterDBField(ByVal Tablename As String, ByVal FieldName As String, ByVal CharacterLength As Integer, ByVal ConnectionString As String) As Boolean
        ' The type is always varchar, so an nvarchar or char column is converted. A length below
        ' the longest stored value fails with a truncation error. Neither NULL nor NOT NULL is
        ' given, so the column's nullability can change to the session default.
        ExecuteNonQuery(String.Format("alter table {0} alter column {1} varchar({2})", QuoteSqlIdentifier(Tablename), QuoteSqlIdentifier(FieldName), CharacterLength), ConnectionString)
        Return True
    End Function

    ''' <summary>
    '''   Verifies if the host is available with ping or by connecting to the database instance
    ''' </summary>
    ''' <param name="Server">Server Name or IP</param>
    ''' <param name="Timeout">Timeot in seconds</param>
    ''' <returns>True if it's available, False if it's not</returns>
    ''' <remarks></remarks>
    Public Shared Function IsHostAvailable(ByVal Server As String, Optional ByVal Timeout As Integer = 5) As Boolean
        Dim splitHost As String()
        Dim ping As System.Net.NetworkInformation.Ping
        Dim milliseconds As Integer

        Try

            ' With one argument this call binds to the private IsHostAvailable(String) overload,
            ' not back into this function. Visual Basic prefers the candidate that needs no
            ' optional parameter. The private overload only checks whether the host part can be
            ' resolved.
            If IsHostAvailable(Server) Then

                ' Only the host part before a backslash is pinged: SRV01\SQLEXPRESS pings SRV01.
                splitHost = Server.Split("\"c)
                ping = New System.Net.NetworkInformation.Ping()

                Using ping
                    ' Timeout is in seconds; 5 becomes 5000 ms for Ping.Send.
                    milliseconds = Timeout * 1000
                    Dim replay As System.Net.NetworkInformation.PingReply
                    replay = ping.Send(splitHost(0), milliseconds)

                    If replay Is Nothing Then
                        Throw New Exception("Timeout")
                    End If

                    ' PingReply.Status is an IPStatus whose Success member is 0. The condition is
                    ' therefore True for every other status, and the exception thrown sends
                    ' control to the Catch, which returns False.
                    If replay.Status Then
                        Throw New Exception("Mensaje")
                    End If
                End Using

            Else
                ' When the host part cannot be resolved, the answer comes from opening
                ' CONFIG.PassConnectionString, which does not depend on Server.
                Return VerifyDatabaseConnection(CONFIG.PassConnectionString)
            End If

            Return True

        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    '''   Verifies the Server Instance name and if not starts with IP dot, verifies if the domain exists and it can be accesed
    ''' </summary>
    ''' <param name="Server"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function IsHostAvailable(ByVal Server As String) As Boolean
        Dim resultHost As Boolean
        Dim splitHost As String()
        Dim host As IPAddress
        Dim hostAddresses As IPAddress()
        Try
            splitHost = Server.Split("\"c)
            ' A host part of ".", empty or %ComputerName% counts as the local machine and is
            ' accepted without a lookup.
            If (splitHost(0) = "." OrElse splitHost(0) = "") Or splitHost(0) = "%ComputerName%" Then
                Server = "%ComputerName%"
                Return True
            Else
                ' An IP literal is accepted without contacting it; any other name must resolve
                ' through DNS. Any exception, such as a failed lookup, returns False.
                If IPAddress.TryParse(splitHost(0), host) Then
                    resultHost = True
                Else
                    hostAddresses = Dns.GetHostAddresses(splitHost(0))
                    If hostAddresses IsNot Nothing AndAlso hostAddresses.Length > 0 Then
                        resultHost = True
                        Server = hostAddresses(0).ToString()
                    End If
                End If
                Return resultHost
            End If
        Catch
            Return False
        End Try
    End Function

    Public Shared Function VerifyLastBackup(ByVal dbName As String) As Date
        Try
            Dim Result As Object
            Dim Result_Date As Date

            Result = ExecuteScalar(String.Format("select max(bs.backup_finish_date) from msdb.dbo.backupset bs join master.dbo.sysdatabases sd on bs.database_name =sd.name where sd.name ='{0}'", EscapeSqlLiteral(dbName)), CONFIG.SystemConnectionString)

            ' max() over no rows yields NULL, seen as DBNull.Value, when the database has no
            ' recorded backup.
            If Result Is System.DBNull.Value Then

                Result_Date = Date.MinValue

            Else

                ' Every backup type counts, since backupset is not filtered by type.
                ' Convert.ToDateTime(Nothing), from an unmatched shared connection, also gives
                ' Date.MinValue.
                Result_Date = Convert.ToDateTime(Result)

            End If

            Return Result_Date

        Catch

            ' Date.MinValue means either no backup is recorded or the query failed; the two cannot
            ' be told apart.
            Return Date.MinValue

        End Try

    End Function

End Class
End Namespace
