' Reads a whole dBASE IV table from a folder through the Jet OLE DB provider and returns it as a
' DataTable named after that table. QueryDBF builds the connection and query, and ExecuteReader
' fills the table; each writes errors to the console and returns Nothing instead of throwing.
Imports System.Data.OleDb
Namespace eBook.DataLayer
Public Class CLS_DBFQUERY
    Public Shared Function QueryDBF(TablaDBF As String, path As String) As DataTable
        Dim connection As OleDbConnection

        Dim dataTable As DataTable = New DataTable
        Dim dbfString As String

        ' An empty path falls back to a relative default folder.
        If path.Length = 0 Then
            path = "..\Recursos\Datos\dbf"
        End If

        Try
            connection = New System.Data.OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Trim(path) & ";Extended Properties=dbase IV;")
            ' The table name goes into the SQL unquoted, so it must be a bare name the provider
            ' accepts, such as CLIENTES for CLIENTES.dbf.
            dbfString = "Select * from " & Trim(TablaDBF) & " "

            dataTable = ExecuteReader(connection, dbfString)
            ' ExecuteReader returns Nothing on failure, so the name is set only on success.
            If dataTable IsNot Nothing Then
                dataTable.TableName = Trim(TablaDBF)
            End If

            Return dataTable
        Catch ex As Exception
            Console.WriteLine("Error: " & ex.Message)
            Return Nothing
        End Try

    End Function
    Private Shared Function ExecuteReader(dbf As OleDbConnection, cmd As String) As DataTable


        Dim mydataTable As DataTable = New DataTable

        Try
            Dim dataAdapter As OleDbDataAdapter = New OleDbDataAdapter(cmd, dbf)
            ' Fill opens and closes the connection itself, so no explicit Open is needed.
            dataAdapter.Fill(mydataTable)
            Return mydataTable
        Catch ex As Exception
            Console.WriteLine("Error: " & ex.Message)
            Return Nothing
        End Try
    End Function

End Class
End Namespace
