Imports System.Data.SqlClient
Namespace Common.DataLayer
''' <summary>
''' Holds three GetDataTable overloads: the field-list form builds a SELECT statement and hands it
''' to the progress form, while the two statement forms run the SQL and copy each reader row into a
''' newly built DataTable.
''' </summary>
Public Module Functions

    ''' <summary>
    ''' Returns Nothing, not an empty table, when the table name or connection string is Nothing or
    ''' blank, or when every entry in Fields is blank. Example: Fields {"Id", "", "Name"}, TableName
    ''' "T", FilterString "Id &gt; 5" gives "Select Id, Name From T Where Id &gt; 5".
    ''' </summary>
    Public Function GetDataTable(ByVal Fields As List(Of String), ByVal TableName As String, ByVal FilterString As String, ByVal ConnectionString As String, ByRef ProgressValue As Integer, ByRef ProgressMaximum As Integer) As DataTable
        Dim strFields As String = String.Empty
        Try
            If Not TableName Is Nothing AndAlso TableName.Trim <> String.Empty _
            AndAlso Not ConnectionString Is Nothing AndAlso ConnectionString.Trim <> String.Empty Then

                If Not Fields Is Nothing AndAlso Fields.Count > 0 Then
                    For Each tmp As String In Fields
                        If Not tmp Is Nothing AndAlso tmp.Trim <> String.Empty Then
                            ' A comma separator is added only once strFields already holds a name,
                            ' so blank or Nothing entries are skipped without leaving stray
                            ' commas.
                            strFields &= IIf(strFields.Trim <> String.Empty, ", " & tmp, tmp)
                        End If
                    Next
                Else
                    ' A Nothing or empty field list selects every column.
                    strFields = "* "
                End If

                If strFields.Trim <> String.Empty Then
                    Return GetDataTable(String.Format("Select {0} From {1}{2}",
                                                       strFields,
                                                       TableName,
                                                       IIf(Not FilterString Is Nothing AndAlso FilterString.Trim <> String.Empty, " Where " & FilterString, String.Empty)),
                                         ConnectionString,
                                         ProgressValue,
                                         ProgressMaximum)
                End If
            End If

            Return Nothing

        Catch ex As Exception
            Console.WriteLine("Error: " & ex.Message)
            Throw ex
        End Try
    End Function

    Public Function GetDataTable(ByVal SQLStatement As String, ByVal ConnectionString As String, ByRef ProgressValue As Integer, ByRef ProgressMaximum As Integer) As DataTable

        Try
            If Not SQLStatement Is Nothing AndAlso SQLStatement.Trim <> String.Empty _
            AndAlso Not ConnectionString Is Nothing AndAlso ConnectionString.Trim <> String.Empty Then
                Using oConn As New SqlConnection(ConnectionString)
                oConn.Open()
                ' Derives a row count by keeping the text from the first FROM onward, found
                ' case-insensitively through ToUpper, and prefixing SELECT COUNT(*); Mid is
                ' 1-based like InStr. Example: "select a, b from T where x = 1" becomes "SELECT
                ' COUNT(*) from T where x = 1".
                Dim oCmd As New SqlCommand("SELECT COUNT(*) " & Mid(SQLStatement.Trim, InStr(SQLStatement.Trim.ToUpper, "FROM")), oConn)
                ' ProgressMaximum is set from the count before any row is read, and ProgressValue
                ' restarts at zero.
                ProgressMaximum = CInt(oCmd.ExecuteScalar)
                ProgressValue = 0
                oCmd = New SqlCommand(SQLStatement, oConn)
                Dim dr As SqlDataReader = oCmd.ExecuteReader
                ' The schema table has one row per result column, and its ColumnName and DataType
                ' values define the returned table's columns in the order the reader delivers
                ' them.
                Dim dt As DataTable = dr.GetSchemaTable
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    Dim dtRet As New DataTable
                    For Each drv As DataRow In dt.Rows
                        dtRet.Columns.Add(drv("ColumnName").ToString, Type.GetType(drv("DataType").ToString))
                    Next
                    Dim drRet As DataRow
                    While dr.Read
                        drRet = dtRet.NewRow
                        ' Sized to the column count so GetValues fills every column by position
                        ' and the array can be assigned straight to ItemArray.
                        Dim dvalues(dtRet.Columns.Count - 1) As Object
                        dr.GetValues(dvalues)
                        drRet.ItemArray = dvalues
                        dtRet.Rows.Add(drRet)
                        ' Keeps ProgressValue from exceeding ProgressMaximum if more rows are read
                        ' than were counted.
                        If ProgressValue < ProgressMaximum Then
                            ProgressValue += 1
                        End If
                    End While

                    dr.Close()
                    oConn.Close()
                    oConn.Dispose()
                    Return dtRet
                Else
                    ' Raised when the reader reports no result columns; like every error here it
                    ' is written to the console and rethrown by the Catch block.
                    Throw New Exception("El valor del campo 'SQLStatement' no contiene una setencia SQL válida.")
                End If
                End Using
            End If
            ' Reached only when the statement or connection string is Nothing or blank, since the
            ' other path returns or throws first.
            Throw New Exception("El valor de los campos 'SQLStatement' y 'ConnectionString' no pueden ser NULOS o EMPTY.")

        Catch ex As Exception
            Console.WriteLine("Error: " & ex.Message)
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Same reading steps as the progress overload, without the preliminary count query.
    ''' </summary>
    Public Function GetDataTable(ByVal SQLStatement As String, ByVal ConnectionString As String) As DataTable

        Try
            If Not SQLStatement Is Nothing AndAlso SQLStatement.Trim <> String.Empty _
            AndAlso Not ConnectionString Is Nothing AndAlso ConnectionString.Trim <> String.Empty Then
                Using oConn As New SqlConnection(ConnectionString)
                oConn.Open()

                Dim oCmd As New SqlCommand(SQLStatement, oConn)
                Dim dr As SqlDataReader = oCmd.ExecuteReader
                Dim dt As DataTable = dr.GetSchemaTable
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    Dim dtRet As New DataTable
                    For Each drv As DataRow In dt.Rows
                        dtRet.Columns.Add(drv("ColumnName").ToString, Type.GetType(drv("DataType").ToString))
                    Next
                    Dim drRet As DataRow
                    While dr.Read
                        drRet = dtRet.NewRow
                        Dim dvalues(dtRet.Columns.Count - 1) As Object
                        dr.GetValues(dvalues)
                        drRet.ItemArray = dvalues
                        dtRet.Rows.Add(drRet)
                    End While

                    dr.Close()
                    oConn.Close()
                    oConn.Dispose()
                    Return dtRet
                Else
                    Throw New Exception("El valor del campo 'SQLStatement' no contiene una setencia SQL válida.")
                End If
                End Using
            End If
            Throw New Exception("El valor de los campos 'SQLStatement' y 'ConnectionString' no pueden ser NULOS o EMPTY.")

        Catch ex As Exception
            Console.WriteLine("Error: " & ex.Message)
            Throw ex
        End Try

    End Function

End Module
End Namespace
