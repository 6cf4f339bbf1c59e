' Stand-in for Oracle.ManagedDataAccess.Client (ODP.NET managed driver): its .NET Framework client can't be had here,
' so no Oracle server is ever reached. Opening a connection fails as it does when the server is unreachable
' (an OracleException, ORA-12541), and the callers' own error paths run. No network call is made.

Namespace Oracle.ManagedDataAccess.Client

    Public NotInheritable Class OracleConnection

        Public Sub New()
            Me.New(String.Empty)
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String

        Public Sub Open()
            If String.IsNullOrWhiteSpace(ConnectionString) Then Throw New InvalidOperationException("Connection string has not been initialized.")
            Throw New OracleException("ORA-12541: Cannot connect. No listener at the host and port given (the Oracle client is not available here).")
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public NotInheritable Class OracleDataAdapter

        Private ReadOnly _selectText As String
        Private ReadOnly _connection As OracleConnection

        Public Sub New(selectCommandText As String, selectConnection As OracleConnection)
            _selectText = selectCommandText
            _connection = selectConnection
        End Sub

        ''' <summary>Runs the select command into dataSet.srcTable: opens the connection, which fails (see the top of this file).</summary>
        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            If dataSet Is Nothing Then Throw New ArgumentNullException(NameOf(dataSet))
            If _connection Is Nothing Then Throw New InvalidOperationException("Fill: SelectCommand.Connection property has not been initialized.")
            _connection.Open()
            Return 0
        End Function
    End Class

    ''' <summary>The error an Oracle call reports.</summary>
    Public NotInheritable Class OracleException
        Inherits DbException

        Friend Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
