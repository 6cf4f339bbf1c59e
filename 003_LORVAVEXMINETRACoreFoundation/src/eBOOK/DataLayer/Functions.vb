
Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Book-level data functions: the header and detail table of a book (tab_mc_blqs, through
    ''' CLS_MAESTRA) and writing a row into a book from a list of CLS_FieldValues.
    ''' Without a connection string the System database of GLOBAL.CONFIG is used.
    ''' </summary>
    Public Module Functions

        Private Function Maestra(ByVal ConnectionString As String) As CLS_MAESTRA
            Dim m As New CLS_MAESTRA
            If Not String.IsNullOrEmpty(ConnectionString) Then m.ConnectionString = ConnectionString
            If String.IsNullOrEmpty(m.ConnectionString) Then m.ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
            Return m
        End Function

        Public Function GetHeaderTableName(ByVal BookName As String, Optional ByVal ConnectionString As String = Nothing) As String
            Return Maestra(ConnectionString).GetHeaderTableName(BookName)
        End Function

        Public Function GetHeaderTableName(ByVal BookId As Integer, Optional ByVal ConnectionString As String = Nothing) As String
            Return Maestra(ConnectionString).GetHeaderTableName(BookId)
        End Function

        ''' <summary>
        ''' The header table of the book, read inside the caller's transaction.
        ''' </summary>
        Public Function GetHeaderTableName(ByVal BookId As Integer, ByVal Transaction As LORVAVEX.EVRERA.DataAccess.CLS_SqlCommandWithTransaction) As String
            Using cmd As New SqlCommand("SELECT NOM_BLQ FROM tab_mc_blqs WHERE CVE_BLOQ = @bloq", Transaction.Connection, Transaction.Transaction)
                cmd.Parameters.AddWithValue("@bloq", BookId)
                Return CStr(cmd.ExecuteScalar())
            End Using
        End Function

        Public Function GetDetailTableName(ByVal BookName As String, Optional ByVal ConnectionString As String = Nothing) As String
            Return Maestra(ConnectionString).GetDetailTableName(BookName)
        End Function

        Public Function GetDetailTableName(ByVal BookId As Integer, Optional ByVal ConnectionString As String = Nothing) As String
            Return Maestra(ConnectionString).GetDetailTableName(BookId)
        End Function

        ''' <summary>
        ''' The columns of a table, without rows.
        ''' </summary>
        Public Function getTableSchema(ByVal TableName As String, Optional ByVal ConnectionString As String = Nothing) As DataTable
            Return GetSimpleQueryTable({"TOP 0 *"}, TableName, String.Empty, ConnectionString)
        End Function

        ''' <summary>
        ''' SELECT of the given columns (all when Nothing) of a table, filtered by FilterString when
        ''' it is not empty.
        ''' </summary>
        Public Function GetSimpleQueryTable(ByVal Fields() As String, ByVal TableName As String, ByVal FilterString As String, Optional ByVal ConnectionString As String = Nothing) As DataTable
            Dim sql As New StringBuilder("SELECT ")
            sql.Append(If(Fields Is Nothing OrElse Fields.Length = 0, "*", String.Join(", ", Fields)))
            sql.Append(" FROM ").Append(TableName)
            If Not String.IsNullOrWhiteSpace(FilterString) Then sql.Append(" WHERE ").Append(FilterString)
            Dim dt As New DataTable(TableName)
            Using cn As New SqlConnection(Maestra(ConnectionString).ConnectionString)
                Using da As New SqlDataAdapter(sql.ToString, cn)
                    da.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        ''' <summary>The rows of TableName that meet the filters, each value sent as a parameter.</summary>
        Public Function GetSimpleQueryTable(ByVal Fields() As String, ByVal TableName As String, ByVal Filters() As CLS_GENERAL_FILTER, Optional ByVal ConnectionString As String = Nothing) As DataTable
            Dim sql As New StringBuilder("SELECT ")
            sql.Append(If(Fields Is Nothing OrElse Fields.Length = 0, "*", String.Join(", ", Fields)))
            sql.Append(" FROM ").Append(TableName)
            Dim cmd As New SqlCommand
            Dim i As Integer = 0
            For Each f As CLS_GENERAL_FILTER In If(Filters, New CLS_GENERAL_FILTER() {})
                If f Is Nothing Then Continue For
                sql.Append(If(i = 0, " WHERE ", If(f.JoinOperator = CLS_GENERAL_FILTER.JoinFilterOperator.Or, " OR ", " AND ")))
                sql.AppendFormat("[{0}] {1} @f{2}", f.FieldName, f.SqlOperator(), i)
                cmd.Parameters.AddWithValue("@f" & i, If(f.Value, DBNull.Value))
                i += 1
            Next
            Dim dt As New DataTable(TableName)
            Using cn As New SqlConnection(Maestra(ConnectionString).ConnectionString)
                cmd.CommandText = sql.ToString
                cmd.Connection = cn
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' Inserts a header row into the book and, when Details holds rows, one detail row each,
        ''' tied to the new header. Returns the key (CVE_ENC) of the new header row.
        ''' </summary>
        Public Function InsertinBook(ByVal BookName As String, ByVal Fields As List(Of CLS_FieldValues), Optional ByVal Details As List(Of List(Of CLS_FieldValues)) = Nothing, Optional ByVal ConnectionString As String = Nothing) As Integer
            Dim m As CLS_MAESTRA = Maestra(ConnectionString)
            Return InsertRow(m, m.GetHeaderTableName(BookName), BookName, Fields, Details)
        End Function

        Public Function InsertinBook(ByVal BookId As Integer, ByVal Fields As List(Of CLS_FieldValues), Optional ByVal Details As List(Of List(Of CLS_FieldValues)) = Nothing, Optional ByVal ConnectionString As String = Nothing) As Integer
            Dim m As CLS_MAESTRA = Maestra(ConnectionString)
            Return InsertRow(m, m.GetHeaderTableName(BookId), BookId, Fields, Details)
        End Function

        ''' <summary>
        ''' Updates the header row Id of the book with the given values. When Details is given, the
        ''' row's detail rows are replaced by it. Returns the number of header rows changed. A negative Id
        ''' (a record deleted by saving it with its Id negated) addresses the row of key -Id, which takes the
        ''' values given, its Id field negated among them.
        ''' </summary>
        Public Function UpdateinBook(ByVal BookName As String, ByVal Fields As List(Of CLS_FieldValues), Optional ByVal Details As List(Of List(Of CLS_FieldValues)) = Nothing, Optional ByVal Id As Long = 0, Optional ByVal ConnectionString As String = Nothing) As Integer
            Dim m As CLS_MAESTRA = Maestra(ConnectionString)
            Return UpdateRow(m, m.GetHeaderTableName(BookName), BookName, Fields, Details, Id)
        End Function

        Public Function UpdateinBook(ByVal BookId As Integer, ByVal Fields As List(Of CLS_FieldValues), ByVal Details As List(Of List(Of CLS_FieldValues)), ByVal Id As Long, Optional ByVal ConnectionString As String = Nothing) As Integer
            Dim m As CLS_MAESTRA = Maestra(ConnectionString)
            Return UpdateRow(m, m.GetHeaderTableName(BookId), BookId, Fields, Details, Id)
        End Function

        Private Function CheckTable(ByVal TableName As String, ByVal Book As Object) As String
            If String.IsNullOrWhiteSpace(TableName) Then Throw New Exception(String.Format("El libro {0} no existe.", Book))
            Return TableName.Trim
        End Function

        Private Function InsertRow(ByVal m As CLS_MAESTRA, ByVal TableName As String, ByVal Book As Object, ByVal Fields As List(Of CLS_FieldValues), ByVal Details As List(Of List(Of CLS_FieldValues))) As Integer
            TableName = CheckTable(TableName, Book)
            Dim bookId As Integer = m.GetBookIdbyTableName(TableName)
            Using cn As New SqlConnection(m.ConnectionString)
                cn.Open()
                Using tr As SqlTransaction = cn.BeginTransaction
                    Dim cmd As SqlCommand = BuildInsert(TableName, Fields, bookId, Nothing)
                    cmd.CommandText &= "; SELECT CAST(SCOPE_IDENTITY() AS int)"
                    cmd.Connection = cn : cmd.Transaction = tr
                    Dim newId As Integer = CInt(cmd.ExecuteScalar())
                    ' The callers take this key as the row's Id and read it back from NUM_DOC (CLS_MAESTRA's document
                    ' number) where the book has it and they gave none.
                    Using num As New SqlCommand(String.Format("IF COL_LENGTH('{0}', 'NUM_DOC') IS NOT NULL UPDATE {0} SET NUM_DOC = @id WHERE CVE_ENC = @id AND NUM_DOC IS NULL", TableName), cn, tr)
                        num.Parameters.AddWithValue("@id", newId)
                        num.ExecuteNonQuery()
                    End Using
                    InsertDetails(m, cn, tr, TableName, bookId, newId, Details)
                    tr.Commit()
                    Return newId
                End Using
            End Using
        End Function

        Private Function UpdateRow(ByVal m As CLS_MAESTRA, ByVal TableName As String, ByVal Book As Object, ByVal Fields As List(Of CLS_FieldValues), ByVal Details As List(Of List(Of CLS_FieldValues)), ByVal Id As Long) As Integer
            TableName = CheckTable(TableName, Book)
            Id = Math.Abs(Id)
            Dim bookId As Integer = m.GetBookIdbyTableName(TableName)
            Using cn As New SqlConnection(m.ConnectionString)
                cn.Open()
                Using tr As SqlTransaction = cn.BeginTransaction
                    Dim cmd As New SqlCommand With {.Connection = cn, .Transaction = tr}
                    Dim sets As New List(Of String) From {"FHA_CAMBIO = GETDATE()"}
                    Dim i As Integer = 0
                    For Each f As CLS_FieldValues In If(Fields, New List(Of CLS_FieldValues))
                        If String.Equals(f.FieldName, "CVE_ENC", StringComparison.OrdinalIgnoreCase) Then Continue For
                        sets.Add(String.Format("[{0}] = @p{1}", f.FieldName, i))
                        cmd.Parameters.AddWithValue("@p" & i, f.ParameterValue())
                        i += 1
                    Next
                    cmd.CommandText = String.Format("UPDATE {0} SET {1} WHERE CVE_ENC = @id", TableName, String.Join(", ", sets))
                    cmd.Parameters.AddWithValue("@id", Id)
                    Dim changed As Integer = cmd.ExecuteNonQuery()
                    If Details IsNot Nothing Then
                        Dim detailTable As String = m.GetDetailTableName(bookId)
                        If Not String.IsNullOrWhiteSpace(detailTable) Then
                            Using del As New SqlCommand(String.Format("DELETE FROM {0} WHERE CVE_ENC = @id", detailTable.Trim), cn, tr)
                                del.Parameters.AddWithValue("@id", Id)
                                del.ExecuteNonQuery()
                            End Using
                        End If
                        InsertDetails(m, cn, tr, TableName, bookId, CInt(Id), Details)
                    End If
                    tr.Commit()
                    Return changed
                End Using
            End Using
        End Function

        Private Function BuildInsert(ByVal TableName As String, ByVal Fields As List(Of CLS_FieldValues), ByVal BookId As Integer, ByVal HeaderId As Integer?) As SqlCommand
            Dim cmd As New SqlCommand
            Dim cols As New List(Of String) From {"CVE_BLOQ", "USUARIO"}
            Dim vals As New List(Of String) From {"@bloq", "@usr"}
            cmd.Parameters.AddWithValue("@bloq", BookId)
            cmd.Parameters.AddWithValue("@usr", Environment.UserName)
            If HeaderId.HasValue Then
                cols.Add("CVE_ENC") : vals.Add("@enc")
                cmd.Parameters.AddWithValue("@enc", HeaderId.Value)
            End If
            Dim i As Integer = 0
            For Each f As CLS_FieldValues In If(Fields, New List(Of CLS_FieldValues))
                If cols.Exists(Function(c) String.Equals(c, f.FieldName, StringComparison.OrdinalIgnoreCase)) Then Continue For
                cols.Add("[" & f.FieldName & "]") : vals.Add("@p" & i)
                cmd.Parameters.AddWithValue("@p" & i, f.ParameterValue())
                i += 1
            Next
            cmd.CommandText = String.Format("INSERT INTO {0} ({1}) VALUES ({2})", TableName, String.Join(", ", cols), String.Join(", ", vals))
            Return cmd
        End Function

        Private Sub InsertDetails(ByVal m As CLS_MAESTRA, ByVal cn As SqlConnection, ByVal tr As SqlTransaction, ByVal TableName As String, ByVal BookId As Integer, ByVal HeaderId As Integer, ByVal Details As List(Of List(Of CLS_FieldValues)))
            If Details Is Nothing OrElse Details.Count = 0 Then Return
            Dim detailTable As String = CheckTable(m.GetDetailTableName(BookId), TableName)
            For Each row As List(Of CLS_FieldValues) In Details
                Using cmd As SqlCommand = BuildInsert(detailTable, row, BookId, HeaderId)
                    cmd.Connection = cn : cmd.Transaction = tr
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Sub
    End Module
End Namespace
