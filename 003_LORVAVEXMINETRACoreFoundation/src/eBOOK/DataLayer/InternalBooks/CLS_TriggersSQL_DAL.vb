Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.Functions
Imports System.Data.SqlClient

Namespace eBook.DataLayer.InternalBooks
    ''' <summary>
    ''' Reads, writes and deletes trigger definitions stored in the book named by BookName, and
    ''' turns a stored definition into a trigger on another book's table. Each table-level operation
    ''' first resolves the physical table through GetHeaderTableName, then formats an
    ''' Sp_Sel_iTriggersSQL template with that name and runs it on the CONN_STRING_BOOK connection.
    ''' The lookups by Id and by Code fetch at most one row and pass it to the DataRow overload of
    ''' GetEntityObjects, the single place that maps columns onto a CLS_TriggersSQL_Info. Insert and
    ''' Update build the same ordered list of field values for the shared book helpers.
    ''' UpdateSQLBDD_Trigger assembles a CREATE or ALTER script from a stored entity and runs it
    ''' inside a transaction.
    ''' </summary>
    Public Class CLS_TriggersSQL_DAL

#Region "Constants"

        ' Book Name
        Public Const BookName As String = "iTriggersSQL"

#End Region

#Region "Get a DataTable"

        ''' <summary>
        ''' Gets a short version for help purposes
        ''' </summary>
        Public Shared Function GetSimpleTableHelp() As DataTable
            ' When the header table name is empty, no query runs and Nothing is returned, so
            ' callers must handle Nothing rather than expect an empty DataTable.
            Dim dt As DataTable = Nothing, HeaderTable As String
            Try
                ' Get table definitions
                HeaderTable = GetHeaderTableName(BookName)

                ' Check table name
                If (Not (String.IsNullOrEmpty(HeaderTable))) Then
                    ' Populate the table
                    dt = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.SelWithAllData_Simple, HeaderTable), LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                End If
            Catch ex As Exception
                ' Rewrapping keeps only the message, so callers receive a plain Exception without
                ' the original exception type or stack trace.
                Throw New Exception(ex.Message)
            End Try

            Return dt

        End Function

#End Region

#Region "Get EntityObjects"

        ''' <summary>
        ''' Gets a Class entity info
        ''' </summary>
        Public Shared Function GetEntityObjects(Row As DataRow) As CLS_TriggersSQL_Info
            Dim TriggersSQLInfo As CLS_TriggersSQL_Info = Nothing

            Try
                ' A Nothing row returns Nothing without touching any column.
                If Row IsNot Nothing Then
                    Dim CLS_TriggersSQL_Info As New CLS_TriggersSQL_Info

                    ' Populate the Integer Keys, Strings, and other fields (except fkeys and objects)
                    With CLS_TriggersSQL_Info
                        ' Each column is copied only when it is not DBNull, so a null column
                        ' leaves the property at the value a new instance starts with. The
                        ' assignment converts from Object implicitly, so a column that does not
                        ' convert raises an error that reaches the Catch below.
                        If Not IsDBNull(Row(CLS_TriggersSQL_Info.FieldNames.Id)) Then .Id = Row(CLS_TriggersSQL_Info.FieldNames.Id)
                        If Not IsDBNull(Row(CLS_TriggersSQL_Info.FieldNames.Name)) Then .Name = Row(CLS_TriggersSQL_Info.FieldNames.Name)
                        If Not IsDBNull(Row(CLS_TriggersSQL_Info.FieldNames.Description)) Then .Description = Row(CLS_TriggersSQL_Info.FieldNames.Description)
                        If Not IsDBNull(Row(CLS_TriggersSQL_Info.FieldNames.Code)) Then .Code = Row(CLS_TriggersSQL_Info.FieldNames.Code)
                        If Not IsDBNull(Row(CLS_TriggersSQL_Info.FieldNames.TriggerScript)) Then .TriggerScript = Row(CLS_TriggersSQL_Info.FieldNames.TriggerScript)
                        If Not IsDBNull(Row(CLS_TriggersSQL_Info.FieldNames.BookNameTrigger)) Then .BookNameTrigger = Row(CLS_TriggersSQL_Info.FieldNames.BookNameTrigger)
                        If Not IsDBNull(Row(CLS_TriggersSQL_Info.FieldNames.IsTriggerInserted)) Then .IsTriggerInserted = Row(CLS_TriggersSQL_Info.FieldNames.IsTriggerInserted)
                        If Not IsDBNull(Row(CLS_TriggersSQL_Info.FieldNames.IsTriggerUpdated)) Then .IsTriggerUpdated = Row(CLS_TriggersSQL_Info.FieldNames.IsTriggerUpdated)
                        If Not IsDBNull(Row(CLS_TriggersSQL_Info.FieldNames.IsTriggerDeleted)) Then .IsTriggerDeleted = Row(CLS_TriggersSQL_Info.FieldNames.IsTriggerDeleted)
                    End With


                    ' The result is set only after every column is copied, so a failure partway
                    ' never hands back a half-filled object; the Catch rethrows instead.
                    TriggersSQLInfo = CLS_TriggersSQL_Info
                End If

            Catch ex As Exception
                ' The message is formatted into GenericErrorEntityInfo, echoed to the console and
                ' rethrown as a new Exception, so callers see only the formatted text.
                Dim msg As String = String.Format(LORVAVEX.EVRERA.Errors.GenericErrorEntityInfo, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return TriggersSQLInfo

        End Function

        ''' <summary>
        ''' Looks a record up by its Code column; a Nothing or empty Code skips the query and
        ''' returns Nothing.
        ''' </summary>
        Public Shared Function GetEntityObjectsByCode(Code As String) As CLS_TriggersSQL_Info
            Dim TriggersSQLInfo As CLS_TriggersSQL_Info = Nothing

            Try
                Dim HeaderTable As String ' Get table definitions
                Dim Row As DataRow

                Dim DTable As DataTable

                ' The table name is resolved before Code is checked, so this lookup runs even when
                ' Code is empty.
                HeaderTable = GetHeaderTableName(BookName)
                ' Code is embedded in the SQL text with each single quote doubled, so a code such
                ' as a'b is sent as a''b inside the template's quotes.
                If (Not (String.IsNullOrEmpty(Code))) Then


                    ' Check table name
                    If (Not (String.IsNullOrEmpty(HeaderTable))) Then
                        ' Execute Command
                        DTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.SelWithWhereFromColumn, HeaderTable, CLS_TriggersSQL_Info.FieldNames.Code, Code.Replace("'", "''")), LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                        ' Iterate
                        If (Not (DTable Is Nothing)) Then
                            ' Only the first row is mapped. If several records share a Code, the
                            ' others are ignored, and which one comes first depends on the query's
                            ' ordering.
                            If (DTable.Rows.Count > 0) Then
                                Row = DTable.Rows(0)
                                TriggersSQLInfo = GetEntityObjects(Row)
                            End If
                        End If
                    Else
                        ' This is raised inside the Try, so it reaches the caller wrapped a second
                        ' time by GenericErrorEntityInfo.
                        Throw New Exception(String.Format(LORVAVEX.EVRERA.Errors.BookAccessErrorTableNotFound, HeaderTable))
                    End If
                End If

            Catch ex As Exception
                Dim msg As String = String.Format(LORVAVEX.EVRERA.Errors.GenericErrorEntityInfo, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return TriggersSQLInfo


        End Function

        ''' <summary>
        ''' Gets a Class entity info
        ''' </summary>
        Public Shared Function GetEntityObjects(Id As Integer) As CLS_TriggersSQL_Info
            Dim TriggersSQLInfo As CLS_TriggersSQL_Info = Nothing

            Try
                Dim HeaderTable As String ' Get table definitions
                Dim Row As DataRow

                Dim DTable As DataTable

                HeaderTable = GetHeaderTableName(BookName)
                ' An Id of zero or below skips the query and returns Nothing, so an entity that
                ' has not been saved yet finds nothing.
                If (Id > 0) Then


                    ' Check table name
                    If (Not (String.IsNullOrEmpty(HeaderTable))) Then
                        ' Execute Command
                        DTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.Sel_With_Id, HeaderTable, Id), LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                        ' Iterate
                        If (Not (DTable Is Nothing)) Then
                            ' This follows the same first-row rule as the Code lookup. The Id is
                            ' formatted into the template as an integer, so no quote handling is
                            ' needed.
                            If (DTable.Rows.Count > 0) Then
                                Row = DTable.Rows(0)
                                TriggersSQLInfo = GetEntityObjects(Row)
                            End If
                        End If
                    Else
                        Throw New Exception(String.Format(LORVAVEX.EVRERA.Errors.BookAccessErrorTableNotFound, HeaderTable))
                    End If
                End If

            Catch ex As Exception
                Dim msg As String = String.Format(LORVAVEX.EVRERA.Errors.GenericErrorEntityInfo, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return TriggersSQLInfo
        End Function


#End Region

#Region "Get All"

        ''' <summary>
        ''' Unlike GetSimpleTableHelp, this runs All_Simple as is, without the header table name.
        ''' The table-name lookup only decides whether the query runs.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable_TriggersBDDSQL() As DataTable
            Dim dt As DataTable = Nothing
            Try
                If Not String.IsNullOrEmpty(GetHeaderTableName(BookName)) Then
                    dt = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.All_Simple, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                End If
            Catch ex As Exception
                ' The same message-only rewrap as GetSimpleTableHelp applies here.
                Throw New Exception(ex.Message)
            End Try
            Return dt
        End Function


#End Region

#Region "Insert"
        ''' <summary>
        ''' Inserta la información
        ''' </summary>>
        Public Shared Function Insert(TriggersSQLInfo As CLS_TriggersSQL_Info) As Integer
            Dim Id As Integer
            Try
                ' The list leaves out Id, so the identifier comes from the insert itself. Text
                ' fields are sent as Texto and the three trigger flags as Numero.
                Dim fValues As New List(Of CLS_FieldValues)

                With TriggersSQLInfo

                    fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.Name, TriggersSQLInfo.Name, ModEnums.FieldType.Texto))
                    fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.Description, TriggersSQLInfo.Description, ModEnums.FieldType.Texto))
                    fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.Code, TriggersSQLInfo.Code, ModEnums.FieldType.Texto))
                    fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.TriggerScript, TriggersSQLInfo.TriggerScript, ModEnums.FieldType.Texto))
                    fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.BookNameTrigger, TriggersSQLInfo.BookNameTrigger, ModEnums.FieldType.Texto))
                    fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.IsTriggerInserted, TriggersSQLInfo.IsTriggerInserted, ModEnums.FieldType.Numero))
                    fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.IsTriggerUpdated, TriggersSQLInfo.IsTriggerUpdated, ModEnums.FieldType.Numero))
                    fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.IsTriggerDeleted, TriggersSQLInfo.IsTriggerDeleted, ModEnums.FieldType.Numero))

                End With
                ' The return value is whatever InsertinBook returns for the new record; Nothing is
                ' passed as its third argument.
                Id = InsertinBook(BookName, fValues, Nothing)


            Catch ex As Exception
                Dim msg As String = String.Format(LORVAVEX.EVRERA.Errors.GenericErrorEntityInfo, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return Id
        End Function
#End Region

#Region "Update"
        ''' <summary>
        ''' Actualiza la información
        ''' </summary>>
        Public Shared Function Update(TriggersSQLInfo As CLS_TriggersSQL_Info) As Integer
            Dim res As Integer
            Try
                ' A Nothing entity skips the update, and the method returns 0.
                If TriggersSQLInfo IsNot Nothing Then
                    Dim fValues As New List(Of CLS_FieldValues)

                    With TriggersSQLInfo

                        ' This field list matches Insert's field for field, so both methods write
                        ' the same columns; a column added to one must be added to the other.
                        fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.Name, TriggersSQLInfo.Name, ModEnums.FieldType.Texto))
                        fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.Description, TriggersSQLInfo.Description, ModEnums.FieldType.Texto))
                        fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.Code, TriggersSQLInfo.Code, ModEnums.FieldType.Texto))
                        fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.TriggerScript, TriggersSQLInfo.TriggerScript, ModEnums.FieldType.Texto))
                        fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.BookNameTrigger, TriggersSQLInfo.BookNameTrigger, ModEnums.FieldType.Texto))
                        fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.IsTriggerInserted, TriggersSQLInfo.IsTriggerInserted, ModEnums.FieldType.Numero))
                        fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.IsTriggerUpdated, TriggersSQLInfo.IsTriggerUpdated, ModEnums.FieldType.Numero))
                        fValues.Add(New CLS_FieldValues(CLS_TriggersSQL_Info.FieldNames.IsTriggerDeleted, TriggersSQLInfo.IsTriggerDeleted, ModEnums.FieldType.Numero))

                    End With
                    ' The record is matched by the entity's Id, which is not among the written
                    ' fields. res is whatever UpdateinBook returns.
                    res = UpdateinBook(BookName, fValues, Nothing, TriggersSQLInfo.Id)

                End If


            Catch ex As Exception
                Dim msg As String = String.Format(LORVAVEX.EVRERA.Errors.GenericErrorEntityInfo, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return res

        End Function
#End Region

#Region "Delete"
        ''' <summary>
        ''' Borra la información
        ''' </summary>
        Public Shared Function Delete(Id As Integer) As Integer
            Dim res As Integer
            ' Any Id, including zero, is formatted into Delete_With_Id. res is the scalar that the
            ' query returns, converted to Integer.
            Try
                ' Get table definitions
                Dim HeaderTable As String = GetHeaderTableName(BookName)

                ' Check table name
                If (Not (String.IsNullOrEmpty(HeaderTable))) Then
                    ' Delete the record
                    res = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.Delete_With_Id, HeaderTable, Id), LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)

                Else
                    ' The message names the book rather than the table, since the table name is
                    ' empty on this path.
                    Throw New Exception(String.Format(LORVAVEX.EVRERA.Errors.BookAccessErrorTableNotFound, BookName))
                End If
            Catch ex As Exception
                Dim msg As String = String.Format(LORVAVEX.EVRERA.Errors.GenericErrorEntityInfo, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return res
        End Function
#End Region


#Region "Create script for Triggers"

        ''' <summary>
        ''' Builds and executes a trigger script on the table of the book named in BookNameTrigger,
        ''' not on this book's own table.
        ''' </summary>
        Public Shared Function UpdateSQLBDD_Trigger(TriggersSQLInfo As CLS_TriggersSQL_Info) As Boolean
            Dim Result As Boolean
            Try
                ' Get table definitions
                Dim HeaderTable As String = GetHeaderTableName(TriggersSQLInfo.BookNameTrigger)
                ' A book name that cannot be resolved stops the method before any query or script
                ' is built.
                If (String.IsNullOrEmpty(HeaderTable)) Then
                    Throw New Exception(String.Format(LORVAVEX.EVRERA.Errors.BookAccessErrorTableNotFound, TriggersSQLInfo.BookNameTrigger))
                End If

                Dim sql As StringBuilder ' SQL Sentence to execute.
                Dim verb As String = String.Empty ' String to fix the CREATE or ALTER word

                ' Existing triggers are listed with Sel_TriggersBDD and then filtered in memory by
                ' DataTable.Select. The filter matches the name exactly as stored and the resolved
                ' table name, both placed between quotes in the filter text.
                Dim BD_Triggers() As DataRow = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.Sel_TriggersBDD, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK).Select(CLS_TriggersSQL_Info.FieldNames.Name + " = '" + TriggersSQLInfo.Name + "' AND " + CLS_TriggersSQL_Info.FieldNames.BookNameTrigger + " = '" + HeaderTable + "'")
                ' The Nothing branch and the empty-array branch both choose the create template.
                If (BD_Triggers Is Nothing) Then
                    verb = String.Format(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.CreateTriggerSpe, TriggersSQLInfo.Name.Trim.ToUpper)
                Else
                    ' A match chooses AlterTrigger; otherwise CreateTriggerSpe is used. Both
                    ' templates get the name trimmed and upper-cased, so " trg_x " becomes
                    ' "TRG_X".
                    If (BD_Triggers.Length > 0) Then
                        verb = String.Format(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.AlterTrigger, TriggersSQLInfo.Name.Trim.ToUpper)
                    Else
                        verb = String.Format(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.CreateTriggerSpe, TriggersSQLInfo.Name.Trim.ToUpper)
                    End If

                End If


                ' The script is built in a fixed order: start message, a print of the current
                ' time, Go, AutoInc, the CREATE or ALTER header, the ON clause with the target
                ' table, the event list, AS, Begin, the stored script body and End.
                sql = New StringBuilder(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.PrintStartingMsg)
                sql.AppendLine()

                sql.AppendLine(String.Format(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.Print_Date, Now))
                sql.AppendLine(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.Go)
                sql.AppendLine(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.AutoInc)
                sql.AppendLine(verb)
                sql.AppendLine("ON " + HeaderTable + LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.filterIUD)
                Dim typeOfTrigger As String = String.Empty
                Dim flagIsAnother As Boolean = False
                ' A flag adds its event only when it equals exactly 1, and Comma is written only
                ' after an earlier event. For example, Inserted 1, Updated 0 and Deleted 1 give
                ' Insert, Comma, Delete; if all three are 0, nothing follows InternalIUD.
                If (TriggersSQLInfo.IsTriggerInserted = 1) Then
                    typeOfTrigger += LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.Insert
                    flagIsAnother = True
                End If
                If (TriggersSQLInfo.IsTriggerUpdated = 1) Then
                    If flagIsAnother Then
                        typeOfTrigger += LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.Comma
                    End If
                    typeOfTrigger += LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.UPDATE
                    flagIsAnother = True
                End If
                If (TriggersSQLInfo.IsTriggerDeleted = 1) Then
                    If flagIsAnother Then
                        typeOfTrigger += LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.Comma
                    End If
                    typeOfTrigger += LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.Delete
                    flagIsAnother = True
                End If
                sql.AppendLine(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.InternalIUD + typeOfTrigger)

                sql.AppendLine(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.AS_)
                sql.AppendLine(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.Begin)
                ' TriggerScript is appended verbatim with Append, so the following AppendLine
                ' closes its last line before End is written.
                sql.Append(TriggersSQLInfo.TriggerScript)
                sql.AppendLine()
                sql.AppendLine(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Sel_iTriggersSQL.End)

                ' Define the updated record
                Using cnx As New SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                    ' The script runs on its own connection inside a ReadCommitted transaction,
                    ' not through SqlHelper.
                    cnx.Open()
                    Dim trans As SqlTransaction = cnx.BeginTransaction(IsolationLevel.ReadCommitted)

                    Dim rowsAffected As Integer = 0
                    Try
                        Using cmd As New SqlCommand(sql.ToString(), cnx, trans)
                            rowsAffected = cmd.ExecuteNonQuery()
                            ' Once ExecuteNonQuery returns without throwing, the count is set to
                            ' 1, so the Finally block commits. If it throws, the count stays 0,
                            ' the transaction is rolled back, and the exception then reaches the
                            ' outer Catch.
                            rowsAffected = 1
                        End Using
                    Finally
                        If (rowsAffected > 0) Then
                            trans.Commit()
                        Else
                            trans.Rollback()
                        End If

                        ' The Using block disposes the connection after this Close as well.
                        If cnx Is Nothing = False Then
                            cnx.Close()
                        End If
                    End Try

                End Using
                ' True is returned only when no exception escaped; failures are rethrown rather
                ' than reported as False.
                Result = True

            Catch ex As Exception
                Dim msg As String = String.Format(LORVAVEX.EVRERA.Errors.GenericErrorEntityInfo, ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return Result
        End Function

#End Region


        ''' <summary>
        ''' Runs UpdateFieldScriptBefore through ExecuteScalar and returns its result converted to
        ''' Integer.
        ''' </summary>
        Public Shared Function UpdateFieldTriggerScript() As Integer
            Try
                Dim Result As Integer = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(LORVAVEX.EVRERA.DataAccess.SqlSentences.Sp_Alt_iTriggersSQL.UpdateFieldScriptBefore, LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                Return Result
            Catch ex As Exception
                ' Any failure returns 0 instead of raising, so callers cannot tell an error from a
                ' query that returned zero.
                Dim ErrorResult As Integer = 0
                Return ErrorResult
            End Try

        End Function

    End Class
End Namespace
