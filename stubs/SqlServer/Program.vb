' Plain stand-in for Microsoft SQL Server, for running the suite on a machine without one.
' It listens on 127.0.0.1 and speaks the part of the TDS protocol ([MS-TDS]) that System.Data.SqlClient uses:
' pre-login (no encryption), login7, SQL batches, RPC calls (sp_executesql and named procedures with their
' parameters), transaction-manager requests, and errors as ERROR tokens. Each database is one SQLite file in the
' data folder; the T-SQL the suite sends is rewritten into SQLite on the way in (TSql.vb). Every result is what
' SQLite computed. It is not SQL Server: it handles only the forms listed in TSql.vb.
'
'   mono SqlServer.exe PORT DATA_FOLDER            serve until killed
'   mono SqlServer.exe run PORT DATABASE FILE.sql  send a script through System.Data.SqlClient (batches split on GO)
' With TDS_TRACE set, each statement is written to stderr as SQLite receives it.

Module Program

    Public DataFolder As String

    Function Main(args As String()) As Integer
        If args.Length >= 4 AndAlso args(0) = "run" Then Return RunScript(CInt(args(1)), args(2), args(3))
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: SqlServer.exe PORT DATA_FOLDER | run PORT DATABASE FILE.sql")
            Return 2
        End If
        DataFolder = Path.GetFullPath(args(1))
        Directory.CreateDirectory(DataFolder)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," & args(0) & ", data in " & DataFolder)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Call New TdsSession(client).Run())
            t.IsBackground = True
            t.Start()
        Loop
    End Function

    ' Sends a T-SQL script, batch by batch (split on lines holding only GO), through System.Data.SqlClient.
    Function RunScript(port As Integer, database As String, file As String) As Integer
        Dim text = System.IO.File.ReadAllText(file)
        Dim batches = System.Text.RegularExpressions.Regex.Split(text, "^\s*GO\s*$",
            System.Text.RegularExpressions.RegexOptions.Multiline Or System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Using cn As New System.Data.SqlClient.SqlConnection(String.Format(
            "Data Source=127.0.0.1,{0};Initial Catalog={1};User ID=sa;Password=sa;Pooling=false", port, database))
            cn.Open()
            For Each b In batches
                If b.Trim() = "" Then Continue For
                Using cmd As New System.Data.SqlClient.SqlCommand(b, cn)
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As System.Data.SqlClient.SqlException
                        Console.Error.WriteLine(file & ": " & ex.Message)
                        Return 1
                    End Try
                End Using
            Next
        End Using
        Return 0
    End Function

End Module
