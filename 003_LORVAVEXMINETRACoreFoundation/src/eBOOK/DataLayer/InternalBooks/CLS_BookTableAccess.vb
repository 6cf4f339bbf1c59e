
Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Shared access to one internal book's header table (resolved through CLS_MAESTRA), used by the
    ''' internal-book data classes. Values go as parameters;
    ''' rows are written through Functions.InsertinBook / UpdateinBook.
    ''' </summary>
    Friend Class CLS_BookTableAccess
        Private ReadOnly _BookName As String
        Private ReadOnly _IdColumn As String
        Public Property ConnectionString As String

        Public Sub New(ByVal BookName As String, ByVal IdColumn As String)
            _BookName = BookName
            _IdColumn = IdColumn
            If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        Public ReadOnly Property HeaderTableName As String
            Get
                Dim Name As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetHeaderTableName(_BookName)
                If String.IsNullOrWhiteSpace(Name) Then Throw New Exception(String.Format("El libro {0} no existe.", _BookName))
                Return Name.Trim()
            End Get
        End Property

        ''' <summary>Header rows matching all the given column = value pairs (all rows when none).</summary>
        Public Function Rows(ParamArray Filter() As Object) As DataTable
            Dim Where As New List(Of String)
            Dim Parameters As New Hashtable
            For i As Integer = 0 To Filter.Length - 2 Step 2
                Where.Add(String.Format("[{0}] = @p{1}", Filter(i), i))
                Parameters.Add("@p" & i, If(Filter(i + 1), DBNull.Value))
            Next
            Dim Sql As String = String.Format("SELECT * FROM {0}{1}", HeaderTableName, If(Where.Count > 0, " WHERE " & String.Join(" AND ", Where), String.Empty))
            Return SqlHelper.ExecuteDatatable(Sql, Parameters, ConnectionString, 30)
        End Function

        Public Function FirstRow(ParamArray Filter() As Object) As DataRow
            Dim t As DataTable = Rows(Filter)
            If t IsNot Nothing AndAlso t.Rows.Count > 0 Then Return t.Rows(0)
            Return Nothing
        End Function

        Public Function Insert(ByVal Fields As List(Of CLS_FieldValues), Optional ByVal Details As List(Of List(Of CLS_FieldValues)) = Nothing) As Integer
            Return Functions.InsertinBook(_BookName, Fields, Details, ConnectionString)
        End Function

        Public Function Update(ByVal Fields As List(Of CLS_FieldValues), ByVal Id As Integer, Optional ByVal Details As List(Of List(Of CLS_FieldValues)) = Nothing) As Integer
            Return Functions.UpdateinBook(_BookName, Fields, Details, Id, ConnectionString)
        End Function

        Public Function SetColumn(ByVal Column As String, ByVal Value As Object, ByVal Id As Integer) As Integer
            Dim cmd As New SqlClient.SqlCommand(String.Format("UPDATE {0} SET [{1}] = @value WHERE [{2}] = @id", HeaderTableName, Column, _IdColumn))
            cmd.Parameters.AddWithValue("@value", If(Value, DBNull.Value))
            cmd.Parameters.AddWithValue("@id", Id)
            Return Execute(cmd)
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            Dim cmd As New SqlClient.SqlCommand(String.Format("DELETE FROM {0} WHERE [{1}] = @id", HeaderTableName, _IdColumn))
            cmd.Parameters.AddWithValue("@id", Id)
            Return Execute(cmd)
        End Function

        ' SqlHelper.ExecuteNonQuery(cmd, ConnectionString) runs a command on the connection it already carries,
        ' so the command is given an open one here.
        Private Function Execute(ByVal cmd As SqlClient.SqlCommand) As Integer
            Using cn As New SqlClient.SqlConnection(ConnectionString)
                cn.Open()
                cmd.Connection = cn
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>Detail rows of one header row (joined by CVE_ENC, as Functions writes them).</summary>
        Public Function DetailRows(ByVal Header As DataRow) As DataTable
            Dim Detail As String = New CLS_MAESTRA() With {.ConnectionString = ConnectionString}.GetDetailTableName(_BookName)
            If Header Is Nothing OrElse String.IsNullOrWhiteSpace(Detail) OrElse Value(Header, "CVE_ENC") Is Nothing Then Return New DataTable
            Return SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE CVE_ENC = @enc", Detail.Trim()), New Hashtable From {{"@enc", Header("CVE_ENC")}}, ConnectionString, 30)
        End Function

        ' Column readers: a missing column or DBNull gives the type's default.
        Public Shared Function Value(ByVal Row As DataRow, ByVal Column As String) As Object
            If Row Is Nothing OrElse Not Row.Table.Columns.Contains(Column) OrElse IsDBNull(Row(Column)) Then Return Nothing
            Return Row(Column)
        End Function
        Public Shared Function Text(ByVal Row As DataRow, ByVal Column As String) As String
            Return If(Value(Row, Column), String.Empty).ToString().Trim()
        End Function
        Public Shared Function Number(ByVal Row As DataRow, ByVal Column As String) As Double
            Dim v As Object = Value(Row, Column)
            If v Is Nothing Then Return 0
            If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
            Return If(IsNumeric(v), CDbl(v), 0)
        End Function
        Public Shared Function DateOf(ByVal Row As DataRow, ByVal Column As String) As Date
            Dim v As Object = Value(Row, Column)
            Return If(v IsNot Nothing AndAlso IsDate(v), CDate(v), Date.MinValue)
        End Function
    End Class
End Namespace
