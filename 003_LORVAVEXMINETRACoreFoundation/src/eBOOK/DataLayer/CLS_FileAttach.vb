' Stores file attachments as byte arrays in the EF_FileAttach table and reads them back. A row is
' found either by its Id or by the ProgramSec/IdSec pair. Inserts and updates build parameterized
' SqlCommand objects and run them through SqlHelper.ExecuteScalar. Reads compose SELECT text with
' String.Format, pass it to SqlHelper.ExecuteDatatable, and map rows to CLS_FileAttachInfo through
' FillInfo. Most methods use the ConnectionString property, which must be set before the first
' call. Failures are written to the console and rethrown, usually as a new Exception that keeps
' only the original message.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Holds no state besides the connection string, and each method builds its own command, so one
    ''' instance can serve any number of calls in any order.
    ''' </summary>
    Public Class CLS_FileAttach
        ''' <summary>
        ''' Copies the system connection string only when [GLOBAL].CONFIG exists and its string is
        ''' non-empty. Otherwise ConnectionString stays Nothing and must be assigned by the caller.
        ''' </summary>
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Backing field for ConnectionString, read by every method here except SimpleHelpFindBy.
        ''' </summary>
        Dim _ConnectionString As String
        Public Property ConnectionString() As String
            Get
                Return _ConnectionString

            End Get
            Set(ByVal value As String)
                _ConnectionString = value
            End Set
        End Property


        ''' <summary>
        ''' Adds one attachment row and returns whatever SqlHelper.ExecuteScalar yields for the
        ''' command, converted to Integer. FileData must be a non-Nothing byte array, because the
        ''' stored size is read from its Length.
        ''' </summary>
        Public Function Insert(ByVal FileAttachInfo As CLS_FileAttachInfo) As Integer
            'Inserta un registro
            Dim cmd As SqlCommand = Nothing
            Try
                cmd = New SqlCommand
                cmd.CommandType = CommandType.Text
                ' Parameters bind by name, so the order of the Add calls below need not match the
                ' column order in this text.
                cmd.CommandText = "INSERT INTO EF_FileAttach (FileName, FileSize, AttachDate, ContentType, ProgramSec, IdSec,[FileData])" &
                                  " VALUES (@FileName, @FileSize, @AttachDate, @ContentType, @ProgramSec, @IdSec,@FileData)"

                With cmd
                    ' The fourth constructor argument is a source column name, which only a
                    ' DataAdapter uses. Here every value is assigned directly, so that argument
                    ' has no effect.
                    .Parameters.Add(New SqlParameter("@FileName", SqlDbType.NVarChar, 255, "FileName"))
                    .Parameters.Add(New SqlParameter("@FileSize", SqlDbType.Real, 4, "FileSize"))
                    ' A size of Int32.MaxValue lets the VarBinary parameter carry an array of any
                    ' length, so large files are not truncated.
                    .Parameters.Add(New SqlParameter("@FileData", SqlDbType.VarBinary, Int32.MaxValue, "FileData"))
                    .Parameters.Add(New SqlParameter("@ContentType", SqlDbType.NVarChar, 30, "ContentType"))
                    .Parameters.Add(New SqlParameter("@ProgramSec", SqlDbType.NVarChar, 50, "ProgramSec"))
                    .Parameters.Add(New SqlParameter("@IdSec", SqlDbType.Int, 4, "IdSec"))

                    .Parameters("@FileName").Value = FileAttachInfo.FileName
                    ' FileSize is taken from the byte array, not from FileAttachInfo.FileSize. A
                    ' 2048-byte array stores 2048 whatever FileSize held. A Nothing FileData
                    ' throws here, and the Catch below rethrows that exception.
                    .Parameters("@FileSize").Value = FileAttachInfo.FileData.Length
                    .Parameters("@FileData").Value = FileAttachInfo.FileData
                    .Parameters("@ContentType").Value = FileAttachInfo.ContentType
                    .Parameters("@ProgramSec").Value = FileAttachInfo.ProgramSec
                    .Parameters("@IdSec").Value = FileAttachInfo.IdSec
                    ' AttachDate is added with AddWithValue, so its SQL type is inferred from the
                    ' runtime type of the value rather than declared like the others.
                    .Parameters.AddWithValue("@AttachDate", FileAttachInfo.AttachDate)


                    ' The command has no Connection of its own; the connection string is handed to
                    ' SqlHelper together with it.
                    Dim retval As Integer = SqlHelper.ExecuteScalar(cmd, Me.ConnectionString)
                    Return retval
                End With
            Catch ex As Exception
                Console.WriteLine("Error creando Status " & ex.ToString())
                ' Rethrows the original exception object, so callers of Insert see the real
                ' exception type. The other methods wrap only the message.
                Throw ex
            Finally
                ' Disposes the command whether the insert succeeded or threw.
                cmd.Dispose()
            End Try

        End Function


        ''' <summary>
        ''' Overwrites every column of the row whose Id equals FileAttachInfo.Id, including
        ''' FileData, so the caller must supply the complete record. An Id that matches no row
        ''' updates nothing and raises no error.
        ''' </summary>
        Public Function Update(ByVal FileAttachInfo As CLS_FileAttachInfo) As Integer
            Dim cmd As SqlCommand = Nothing
            Try
                cmd = New SqlCommand
                cmd.CommandType = CommandType.Text
                ' The Id is formatted straight into the text, so Id 42 yields "WHERE Id = 42". All
                ' other values travel as parameters.
                cmd.CommandText = String.Format("UPDATE EF_FileAttach  SET FileName=@FileName, FileSize=@FileSize, AttachDate=@AttachDate, ContentType=@ContentType, ProgramSec=@ProgramSec, IdSec=@IdSec, FileData = @FileData WHERE Id = {0} ", FileAttachInfo.Id)

                With cmd
                    .Parameters.Add(New SqlParameter("@FileName", SqlDbType.NVarChar, 255, "FileName"))
                    .Parameters.Add(New SqlParameter("@FileSize", SqlDbType.Real, 4, "FileSize"))
                    .Parameters.Add(New SqlParameter("@FileData", SqlDbType.VarBinary, Int32.MaxValue, "FileData"))
                    .Parameters.Add(New SqlParameter("@ContentType", SqlDbType.NVarChar, 30, "ContentType"))
                    .Parameters.Add(New SqlParameter("@ProgramSec", SqlDbType.NVarChar, 50, "ProgramSec"))
                    .Parameters.Add(New SqlParameter("@IdSec", SqlDbType.Int, 4, "IdSec"))

                    .Parameters("@FileName").Value = FileAttachInfo.FileName
                    ' As in Insert, FileSize is recomputed from the byte array, and a Nothing
                    ' FileData fails at this line.
                    .Parameters("@FileSize").Value = FileAttachInfo.FileData.Length
                    .Parameters("@FileData").Value = FileAttachInfo.FileData
                    .Parameters("@ContentType").Value = FileAttachInfo.ContentType
                    .Parameters("@ProgramSec").Value = FileAttachInfo.ProgramSec
                    .Parameters("@IdSec").Value = FileAttachInfo.IdSec
                    .Parameters.AddWithValue("@AttachDate", FileAttachInfo.AttachDate)


                    Dim retval As Integer = SqlHelper.ExecuteScalar(cmd, Me.ConnectionString)
                    Return retval
                End With
            Catch ex As Exception
                ' The new exception keeps only the message text, so the original type and stack
                ' trace do not reach the caller.
                Dim message = String.Format("Error actualizando documento: {0}", ex.Message)
                Console.WriteLine(message)
                Dim e = New System.Exception(message)
                Throw e
            Finally
                cmd.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Opens its own SqlConnection instead of going through SqlHelper. ExecuteNonQuery's
        ''' affected-row count is ignored, so deleting an Id that does not exist completes silently.
        ''' </summary>
        Public Sub Delete(ByVal Id As Integer)
            Dim conn As SqlConnection = Nothing
            Dim cmd As SqlCommand = Nothing
            Try
                conn = New SqlConnection(Me.ConnectionString)
                conn.Open()
                cmd = New SqlCommand
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = "DELETE FROM EF_FileAttach WHERE Id = " & Id
                cmd.ExecuteNonQuery()

            Catch ex As System.Exception
                Dim message = String.Format("Error actualizando documento: {0}", ex.Message)
                Console.WriteLine(message)
                Dim e = New System.Exception(message)
                Throw e
            Finally
                ' Closes and disposes the connection and the command in the Finally, so they are
                ' released on both success and failure.
                conn.Close()
                cmd.Dispose()
                conn.Dispose()
            End Try

        End Sub

        ''' <summary>
        ''' Returns the first matching row, or a fresh CLS_FileAttachInfo carrying only the
        ''' requested ProgramSec and IdSec when nothing matches. It never returns Nothing. The query
        ''' has no ORDER BY, so when several rows match, the one returned is whichever the server
        ''' lists first.
        ''' </summary>
        Public Function GetFileAttach(ByVal ProgramSec As String, ByVal IdSec As Integer, ByVal IncludeFile As Boolean) As CLS_FileAttachInfo
            Try
                ' {0}{1} joins the fixed column list with ",[FileData]" only when IncludeFile is
                ' True. Single quotes in ProgramSec are doubled, so O'Neil becomes 'O''Neil' and
                ' stays one string literal.
                Dim dt = SqlHelper.ExecuteDatatable(String.Format("SELECT {0}{1} FROM EF_FileAttach  WHERE ProgramSec = '{2}'  AND  IdSec ={3}",
                "Id, FileName, FileSize, AttachDate, ContentType, ProgramSec, IdSec",
                IIf(IncludeFile, ",[FileData]", String.Empty),
                Replace(ProgramSec, "'", "''"), IdSec), Me.ConnectionString)

                If dt Is Nothing = False Then
                    If dt.Rows.Count > 0 Then
                        Return FillInfo(dt.Rows(0))
                    End If
                End If
                ' A not-found result keeps the Id a new CLS_FileAttachInfo starts with, so callers
                ' can tell it apart from a real row.
                Dim info = New CLS_FileAttachInfo
                info.IdSec = IdSec
                info.ProgramSec = ProgramSec

                Return info
            Catch ex As Exception
                Dim message = String.Format("Error obteniendo documento {0}", ex.Message)
                Console.WriteLine(message)
                Dim e = New System.Exception(message)
                Throw e
            End Try
        End Function

        ''' <summary>
        ''' With LastRecord True the query becomes TOP(1) … ORDER BY AttachDate DESC, returning the
        ''' most recently attached row. With LastRecord False it behaves exactly like the
        ''' three-argument overload.
        ''' </summary>
        Public Function GetFileAttach(ByVal ProgramSec As String, ByVal IdSec As Integer, ByVal IncludeFile As Boolean, ByVal LastRecord As Boolean) As CLS_FileAttachInfo
            Try
                ' Traced with LastRecord True, IncludeFile False, ProgramSec "X" and IdSec 5:
                ' "SELECT TOP(1) Id, …, IdSec FROM EF_FileAttach WHERE ProgramSec = 'X' AND IdSec
                ' =5 ORDER BY AttachDate DESC".
                Dim dt = SqlHelper.ExecuteDatatable(String.Format("SELECT {0}{1}{2} FROM EF_FileAttach  WHERE ProgramSec = '{3}'  AND  IdSec ={4} {5}",
                                                                  If(LastRecord = True, "TOP(1) ", String.Empty),
                                                                  "Id, FileName, FileSize, AttachDate, ContentType, ProgramSec, IdSec",
                                                                  If(IncludeFile, ",[FileData]", String.Empty),
                                                                  Replace(ProgramSec, "'", "''"), IdSec,
                                                                  If(LastRecord = True, " ORDER BY AttachDate DESC ", "")), Me.ConnectionString)
                If dt Is Nothing = False Then
                    If dt.Rows.Count > 0 Then
                        Return FillInfo(dt.Rows(0))
                    End If
                End If
                Dim info = New CLS_FileAttachInfo
                info.IdSec = IdSec
                info.ProgramSec = ProgramSec

                Return info
            Catch ex As Exception
                Dim message = String.Format("Error obteniendo documento {0}", ex.Message)
                Console.WriteLine(message)
                Dim e = New System.Exception(message)
                Throw e
            End Try
        End Function

        ''' <summary>
        ''' Unlike the ProgramSec overloads, this one returns Nothing when no row has the given Id.
        ''' </summary>
        Public Function GetFileAttach(ByVal Id As Integer, ByVal IncludeFile As Boolean) As CLS_FileAttachInfo
            Dim dt As DataTable
            Dim Info As CLS_FileAttachInfo = Nothing
            Try
                dt = SqlHelper.ExecuteDatatable(String.Format("SELECT {0}{1} FROM [dbo].[EF_FileAttach] WHERE [Id]={2}",
                                                              "Id, FileName, FileSize, AttachDate, ContentType, ProgramSec, IdSec",
                                                              IIf(IncludeFile, ",[FileData]", String.Empty), Id), Me.ConnectionString)

                If dt Is Nothing = False Then
                    If dt.Rows.Count > 0 Then
                        Info = FillInfo(dt.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim message = String.Format("Error obteniendo documento {0}", ex.Message)
                Console.WriteLine(message)
                Dim e = New System.Exception(message)
                Throw e
            End Try
            Return Info
        End Function

        ''' <summary>
        ''' Maps one row to a CLS_FileAttachInfo and returns Nothing for a Nothing row. Id,
        ''' FileSize, AttachDate and IdSec are skipped when DBNull, so they keep their defaults. The
        ''' string columns go through ToString, which turns DBNull into an empty string before
        ''' trimming.
        ''' </summary>
        Private Function FillInfo(ByVal dr As DataRow) As CLS_FileAttachInfo
            FillInfo = Nothing
            Try
                If dr Is Nothing = False Then
                    Dim Info As New CLS_FileAttachInfo
                    With Info
                        ' Column values are Object and are assigned without a cast, which relies
                        ' on VB's implicit conversion.
                        If IsDBNull(dr("Id")) = False Then .Id = dr("Id")
                        .FileName = dr("FileName").ToString.Trim
                        If IsDBNull(dr("FileSize")) = False Then .FileSize = dr("FileSize")
                        If IsDBNull(dr("AttachDate")) = False Then .AttachDate = CDate(dr("AttachDate"))
                        .ContentType = dr("ContentType").ToString.Trim
                        .ProgramSec = dr("ProgramSec").ToString.Trim
                        If IsDBNull(dr("IdSec")) = False Then .IdSec = dr("IdSec")

                        ' Reading dr("FileData") on a table that lacks that column would throw.
                        ' The Contains check lets this mapper serve queries both with and without
                        ' IncludeFile.
                        If dr.Table.Columns.Contains("FileData") AndAlso IsDBNull(dr("FileData")) = False Then .FileData = DirectCast(dr("FileData"), Byte())
                    End With

                    FillInfo = Info
                End If
            Catch ex As Exception
                Dim message = String.Format("Error FillInfoAttachFile {0}", ex.Message)
                Console.WriteLine(message)
                Dim e = New System.Exception(message)
                Throw e
            End Try
        End Function

        ''' <summary>
        ''' Returns every row without FileData and without any filter. There is no Try here, so
        ''' exceptions from SqlHelper reach the caller unwrapped.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Dim q As String = "SELECT Id, FileName, FileSize, AttachDate, ContentType, ProgramSec, IdSec  FROM EF_FileAttach "
            Dim dt = SqlHelper.ExecuteDatatable(q, Me.ConnectionString)
            Return dt
        End Function

        ''' <summary>
        ''' Returns the bytes of the row with the given Id, or Nothing when no row matches. A DBNull
        ''' FileData makes the CType throw, and that error is rethrown wrapped.
        ''' </summary>
        Public Function GetFileData(ByVal Id As Integer) As Byte()
            Dim dt As DataTable
            Dim arrbytData() As Byte = Nothing
            Try
                dt = SqlHelper.ExecuteDatatable(String.Format("SELECT Id,FileData FROM EF_FileAttach WHERE id = {0}", Id), Me.ConnectionString, 99)
                If dt Is Nothing = False Then
                    If dt.Rows.Count > 0 Then
                        arrbytData = CType(dt.Rows(0)("FileData"), Byte())
                    End If
                End If
            Catch ex As Exception
                Dim message = String.Format("Error obteniendo documento {0}", ex.Message)
                Console.WriteLine(message)
                Dim e = New System.Exception(message)
                Throw e
            End Try
            Return arrbytData
        End Function
        ''' <summary>
        ''' Ordered by column 2, which is FileName, so the first row is the alphabetically first
        ''' name under the column's collation. Given "b.pdf" and "a.pdf" for the same pair, the
        ''' bytes of "a.pdf" are returned.
        ''' </summary>
        Public Function GetFileData(ByVal ProgramSec As String, ByVal IdSec As Integer) As Byte()
            Dim dt As DataTable
            Dim arrbytData() As Byte = Nothing
            Try
                dt = SqlHelper.ExecuteDatatable(String.Format("SELECT FileData,FileName FROM EF_FileAttach WHERE ProgramSec = '{0}' and IdSec = {1} Order by 2", Replace(ProgramSec, "'", "''"), IdSec), Me.ConnectionString)
                If dt Is Nothing = False Then
                    If dt.Rows.Count > 0 Then
                        arrbytData = CType(dt.Rows(0)("FileData"), Byte())
                    End If
                End If
            Catch ex As Exception
                Dim message = String.Format("Error obteniendo documento {0}", ex.Message)
                Console.WriteLine(message)
                Dim e = New System.Exception(message)
                Throw e
            End Try
            Return arrbytData
        End Function

        ''' <summary>
        ''' With LastRecord False the text is the same as in the two-argument overload, so the
        ''' result is the first row by FileName.
        ''' </summary>
        Public Function GetFileData(ByVal ProgramSec As String, ByVal IdSec As Integer, ByVal LastRecord As Boolean) As Byte()
            Dim dt As DataTable
            Dim arrbytData() As Byte = Nothing
            Try
                dt = SqlHelper.ExecuteDatatable(String.Format("SELECT {0}FileData,FileName FROM EF_FileAttach WHERE ProgramSec = '{1}' and IdSec = {2} {3} Order by 2",
                                                              If(LastRecord = True, "TOP(1) ", String.Empty),
                                                              Replace(ProgramSec, "'", "''"),
                                                              IdSec,
                                                              If(LastRecord = True, "ORDER BY AttachDate DESC", "")),
                                                Me.ConnectionString)
                If dt Is Nothing = False Then
                    If dt.Rows.Count > 0 Then
                        arrbytData = CType(dt.Rows(0)("FileData"), Byte())
                    End If
                End If
            Catch ex As Exception
                Dim message = String.Format("Error obteniendo documento {0}", ex.Message)
                Console.WriteLine(message)
                Dim e = New System.Exception(message)
                Throw e
            End Try
            Return arrbytData
        End Function

        ''' <summary>
        ''' Query by example. Each field of AttachFile is compared with a freshly constructed
        ''' CLS_FileAttachInfo, and only fields that differ from those defaults become equality
        ''' filters joined by AND. If no field differs, there is no WHERE and the whole table is
        ''' read. No matching rows gives Nothing rather than an empty list.
        ''' </summary>
        Public Function FindBy(ByVal AttachFile As CLS_FileAttachInfo, ByVal IncludeFile As Boolean) As List(Of CLS_FileAttachInfo)
            FindBy = Nothing
            Dim strWhere As String
            Try
                If AttachFile Is Nothing = False Then
                    Dim newAFile As New CLS_FileAttachInfo
                    strWhere = String.Empty
                    ' The date is written into the SQL text in its String.Format rendering under
                    ' the current culture. SQL Server must convert that text back to a date to
                    ' compare it.
                    If AttachFile.AttachDate <> newAFile.AttachDate Then
                        ' Only the first filter is added without AND. Setting ContentType
                        ' "application/pdf" and IdSec 7 yields " ContentType = 'application/pdf'
                        ' AND IdSec = 7".
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & String.Format(" AttachDate = '{0}'", AttachFile.AttachDate)
                        Else
                            strWhere = strWhere & String.Format(" AND AttachDate = '{0}'", AttachFile.AttachDate)
                        End If
                    End If

                    ' The trimmed, upper-cased comparison only decides whether a filter is added.
                    ' The filter itself uses the untrimmed value with its quotes doubled.
                    If AttachFile.ContentType.Trim.ToUpper <> newAFile.ContentType.Trim.ToUpper Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & String.Format(" ContentType = '{0}'", Replace(AttachFile.ContentType, "'", "''"))
                        Else
                            strWhere = strWhere & String.Format(" AND ContentType = '{0}'", Replace(AttachFile.ContentType, "'", "''"))
                        End If
                    End If

                    If AttachFile.FileName.Trim.ToUpper <> newAFile.FileName.Trim.ToUpper Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & String.Format(" FileName = '{0}'", Replace(AttachFile.FileName, "'", "''"))
                        Else
                            strWhere = strWhere & String.Format(" AND FileName = '{0}'", Replace(AttachFile.FileName, "'", "''"))
                        End If
                    End If

                    If AttachFile.Id <> newAFile.Id Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & " Id = " & AttachFile.Id
                        Else
                            strWhere = strWhere & " AND Id = " & AttachFile.Id
                        End If
                    End If

                    If AttachFile.IdSec <> newAFile.IdSec Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & " IdSec = " & AttachFile.IdSec
                        Else
                            strWhere = strWhere & " AND IdSec = " & AttachFile.IdSec
                        End If
                    End If

                    If AttachFile.ProgramSec.Trim.ToUpper <> newAFile.ProgramSec.Trim.ToUpper Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & String.Format(" ProgramSec = '{0}'", Replace(AttachFile.ProgramSec, "'", "''"))
                        Else
                            strWhere = strWhere & String.Format(" AND ProgramSec = '{0}'", Replace(AttachFile.ProgramSec, "'", "''"))
                        End If
                    End If

                    ' WHERE is prefixed only once at least one filter exists, so an all-default
                    ' criteria object produces a query with no WHERE.
                    If strWhere.Trim <> String.Empty Then strWhere = " WHERE " & strWhere

                    Dim dt = SqlHelper.ExecuteDatatable(String.Format("SELECT {0}{1} FROM EF_FileAttach {2}",
                                                                      "Id, FileName, FileSize, AttachDate, ContentType, ProgramSec, IdSec",
                                                                      IIf(IncludeFile, ",[FileData]", String.Empty), strWhere), Me.ConnectionString)

                    ' Each row goes through FillInfo, so FileData is present in the results only
                    ' when IncludeFile was True.
                    If dt Is Nothing = False AndAlso dt.Rows.Count > 0 Then
                        Dim lstFileAttach = New List(Of CLS_FileAttachInfo)
                        For Each row As DataRow In dt.Rows
                            lstFileAttach.Add(FillInfo(row))
                        Next
                        Return lstFileAttach
                    End If
                Else
                    ' This throw is caught by the Catch below and reaches the caller with the
                    ' search-error prefix added to its message.
                    Throw New Exception("No pueden defirse parámetros de búsqueda")
                End If
            Catch ex As Exception
                Dim msg = String.Format("Error buscando Eventos Alarmas file attachs: {0}", ex.Message)
                Console.WriteLine(msg)
                Dim e = New Exception(msg)
                Throw e
            End Try
        End Function
        ''' <summary>
        ''' Builds the same filter as FindBy, but reads [GLOBAL].CONFIG.SystemConnectionString
        ''' directly, so the ConnectionString property has no effect here and CONFIG must be set.
        ''' Like FindBy, it returns Nothing when no row matches.
        ''' </summary>
        Public Function SimpleHelpFindBy(ByVal AttachFile As CLS_FileAttachInfo) As List(Of CLS_FileAttachInfo)
            SimpleHelpFindBy = Nothing
            Dim strWhere As String
            Try
                If AttachFile Is Nothing = False Then
                    Dim newAFile As New CLS_FileAttachInfo
                    strWhere = String.Empty
                    If AttachFile.AttachDate <> newAFile.AttachDate Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & String.Format(" AttachDate = '{0}'", AttachFile.AttachDate)
                        Else
                            strWhere = strWhere & String.Format(" AND AttachDate = '{0}'", AttachFile.AttachDate)
                        End If
                    End If

                    If AttachFile.ContentType.Trim.ToUpper <> newAFile.ContentType.Trim.ToUpper Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & String.Format(" ContentType = '{0}'", Replace(AttachFile.ContentType, "'", "''"))
                        Else
                            strWhere = strWhere & String.Format(" AND ContentType = '{0}'", Replace(AttachFile.ContentType, "'", "''"))
                        End If
                    End If

                    If AttachFile.FileName.Trim.ToUpper <> newAFile.FileName.Trim.ToUpper Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & String.Format(" FileName = '{0}'", Replace(AttachFile.FileName, "'", "''"))
                        Else
                            strWhere = strWhere & String.Format(" AND FileName = '{0}'", Replace(AttachFile.FileName, "'", "''"))
                        End If

                    End If

                    If AttachFile.Id <> newAFile.Id Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & " Id = " & AttachFile.Id
                        Else
                            strWhere = strWhere & " AND Id = " & AttachFile.Id
                        End If
                    End If

                    If AttachFile.IdSec <> newAFile.IdSec Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & " IdSec = " & AttachFile.IdSec
                        Else
                            strWhere = strWhere & " AND IdSec = " & AttachFile.IdSec
                        End If
                    End If

                    If AttachFile.ProgramSec.Trim.ToUpper <> newAFile.ProgramSec.Trim.ToUpper Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & String.Format(" ProgramSec = '{0}'", Replace(AttachFile.ProgramSec, "'", "''"))
                        Else
                            strWhere = strWhere & String.Format(" AND ProgramSec = '{0}'", Replace(AttachFile.ProgramSec, "'", "''"))
                        End If
                    End If

                    If strWhere.Trim <> String.Empty Then strWhere = " WHERE " & strWhere

                    ' The query also returns FileSize, AttachDate and ContentType, but the loop
                    ' below copies only four columns.
                    Dim dt = SqlHelper.ExecuteDatatable("SELECT Id, FileName, FileSize, AttachDate, ContentType, ProgramSec, IdSec  " & " FROM EF_FileAttach" & strWhere, [GLOBAL].CONFIG.SystemConnectionString)

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim lstFileAttach = New List(Of CLS_FileAttachInfo)
                        For Each row As DataRow In dt.Rows
                            ' Id and IdSec are read as trimmed text and converted back by VB's
                            ' implicit conversion when assigned. FileSize, AttachDate, ContentType
                            ' and FileData keep their defaults.
                            lstFileAttach.Add(New CLS_FileAttachInfo With {.Id = row("Id").ToString.Trim,
                                                                           .FileName = row("FileName").ToString.Trim,
                                                                           .ProgramSec = row("ProgramSec").ToString.Trim,
                                                                           .IdSec = row("IdSec").ToString.Trim
                                                                           })
                        Next
                        Return lstFileAttach
                    End If
                Else
                    Throw New Exception("No pueden defirse parámetros de búsqueda")
                End If
            Catch ex As Exception
                Dim msg = String.Format("Error buscando Eventos Alarmas file attachs: {0}", ex.Message)
                Console.WriteLine(msg)
                Dim e = New Exception(msg)
                Throw e
            End Try
        End Function


        ''' <summary>
        ''' Writes the given bytes into the FileData column of the EF_TempCrystal row whose
        ''' idEF_TempCrystal matches. When filedata is Nothing, no connection is opened and nothing
        ''' is written.
        ''' </summary>
        Public Function UpdatedbEf_TempCrystal(ByVal idEF_TempCrystal As Integer, ByVal filedata As Byte()) As Integer
            If filedata Is Nothing = False Then
                Dim conn As SqlConnection = Nothing
                Dim cmd As SqlCommand = Nothing
                Try
                    conn = New SqlConnection(Me.ConnectionString)
                    conn.Open()
                    cmd = New SqlCommand
                    cmd.Connection = conn
                    cmd.CommandType = CommandType.Text
                    ' The row key is formatted into the text, while the bytes travel as a
                    ' VarBinary parameter sized Int32.MaxValue so arrays of any length fit.
                    cmd.CommandText = [String].Format("UPDATE EF_TempCrystal  SET [FileData] = @FileData WHERE [idEF_TempCrystal] = {0} ", idEF_TempCrystal)
                    With cmd
                        .Parameters.Add(New SqlParameter("@FileData", SqlDbType.VarBinary, Int32.MaxValue, "FileData"))
                        .Parameters("@FileData").Value = filedata
                        ' ExecuteScalar runs the UPDATE, and its result is discarded.
                        .ExecuteScalar()
                    End With
                Catch ex As Exception
                    Dim message = String.Format("Error actualizando documento: {0}", ex.Message)
                    Console.WriteLine(message)
                    Dim e = New Exception(message)
                    Throw e
                Finally
                    ' Closes and disposes the connection and the command in the Finally, so they
                    ' are released on both success and failure.
                    conn.Close()
                    cmd.Dispose()
                    conn.Dispose()
                End Try
            End If
        End Function

    End Class

End Namespace
