' Runs SQL text against an OLE DB source and returns a DataTable, an affected-row count or a
' single scalar value. Each operation has two overloads. The connection-string form opens its own
' connection, delegates to the other form and disposes the connection in Finally. The other form
' runs on a connection the caller supplies and leaves it as it was. Errors are not thrown; they
' are shown in a Windows Forms message box. The method then returns Nothing, or for non-queries 0
' or -1, depending on where the failure happened.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms

Namespace DataAccess
Public Class OledbHelper

    Public Shared Function ExecutaDatatable_(ByVal strconn As String, ByVal sql As String) As DataTable
        Dim dt As DataTable = Nothing
        Dim cn As OleDbConnection = New OleDbConnection(strconn)
        Try
            cn.Open()
            Dim dt1 As DataTable = OledbHelper.ExecutaDatatable_(cn, sql)
            dt = dt1
        Catch e As Exception
            MessageBox.Show("Conexão não realizada. verifique se o banco de dados está online - " & e.Message())
        Finally
            cn.Dispose()
        End Try

        Return dt
    End Function
    ''' <summary>
    ''' The data adapter opens a closed connection itself, so cn need not be open here. dt is set
    ''' only after Fill succeeds, so a failed query returns Nothing instead of a partly filled
    ''' table.
    ''' </summary>
    Public Shared Function ExecutaDatatable_(ByVal cn As OleDbConnection, ByVal sql As String) As DataTable
        Dim dt As DataTable = Nothing
        Dim dt1 As DataTable = New DataTable

        Try
            'Conexao unica
            Dim da As OleDbDataAdapter = New OleDbDataAdapter(sql, cn)
            da.Fill(dt1)
            Dim dt0 As DataTable = dt1
            dt = dt0
        Catch e As Exception
            MessageBox.Show($"Comando não realizada. verifique se o SQL comands está correto. {e.Message}")
        End Try

        Return dt
    End Function
    ''' <summary>
    ''' If Open fails, the result stays at the Integer default of 0. A failed command instead gets
    ''' -1 from the inner overload, which has already shown its own message.
    ''' </summary>
    Public Shared Function ExecutaNoQuery_(ByVal strconn As String, ByVal sql As String) As Integer
        Dim i As Integer
        Dim cn As OleDbConnection = New OleDbConnection(strconn)
        Try
            cn.Open()
            Dim troca As Int32 = OledbHelper.ExecutaNoQuery_(cn, sql)
            i = troca
        Catch e As Exception
            MessageBox.Show("Comando não realizada. verifique se o SQL comands está correto - " & e.Message())
        Finally
            cn.Dispose()
        End Try

        Return i
    End Function

    ''' <summary>
    ''' cn must already be open, because ExecuteNonQuery does not open it.
    ''' </summary>
    Public Shared Function ExecutaNoQuery_(ByVal cn As OleDbConnection, ByVal sql As String) As Integer
        Dim i As Integer
        'Conexao unica
        Dim cmd As OleDbCommand = New OleDbCommand
        Try
            cmd.Connection = cn
            cmd.CommandText = sql
            Dim troca As Int32 = cmd.ExecuteNonQuery()
            i = troca
        Catch e As Exception
            MessageBox.Show("Comando não realizada. verifique se o SQL comands está correto - " & e.Message())
            ' -1 separates a failed command from a successful one that affected 0 rows.
            i = -1
        End Try

        Return i
    End Function
    Public Shared Function ExecutaScalar_(ByVal strconn As String, ByVal sql As String) As Object
        Dim vldreturn As Object = Nothing
        Dim cn As OleDbConnection = New OleDbConnection(strconn)
        Try
            cn.Open()
            Dim ret = OledbHelper.ExecutaScalar_(cn, sql)
            vldreturn = ret
        Catch e As Exception
            MessageBox.Show("Comando não realizada. verifique se o SQL comands está correto - " & e.Message())
        Finally
            cn.Dispose()
        End Try

        Return vldreturn

    End Function
    ''' <summary>
    ''' ExecuteScalar gives the first column of the first row, or Nothing for an empty result. Since
    ''' a failure also returns Nothing, a Nothing result can mean either case.
    ''' </summary>
    Public Shared Function ExecutaScalar_(ByVal cn As OleDbConnection, ByVal sql As String) As Object
        Dim i As Object = Nothing
        Try
            Dim cmd As OleDbCommand = New OleDbCommand(sql, cn)

            Dim ret = cmd.ExecuteScalar()
            i = ret
        Catch e As Exception
            MessageBox.Show("Comando não realizada. verifique se o SQL comands está correto - " & e.Message())
        End Try

        Return i

    End Function

End Class
End Namespace
