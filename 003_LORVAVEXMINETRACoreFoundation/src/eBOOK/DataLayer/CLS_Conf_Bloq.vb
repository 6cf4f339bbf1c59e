Imports System.Text

Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace eBOOK.DataLayer
''' <summary>
''' Stores and reads book configuration rows in table eBOOK_CONF_BLOQ and maps them to and from
''' CLS_BookInfo objects by building SQL text and running it with the ConnectionString property,
''' through SqlHelper or SQLDisconectedSchema. Insert runs the batch from GetInsertScript, which
''' adds the row, selects the new identity and calls eBOOK_CREATE_BOOK_TABLES. Reads by id, by name
''' and through FindBy all pass each row to GetBook(DataRow), so those queries must supply every
''' column that method indexes. FindBy and SimpleHelp_FindBy are query-by-example: only properties
''' that differ from a fresh CLS_BookInfo become filters, but status is always filtered. Most
''' methods that catch an error write it to the console and throw a new Exception that carries only
''' the message text.
''' </summary>
Public Class CLS_Conf_Bloq
    ''' <summary>
    ''' Connection used by every query unless the method takes its own connection string. It stays
    ''' Nothing when the default constructor finds CONFIG is Nothing, so it must be set before any
    ''' call that relies on it.
    ''' </summary>
    Public Property ConnectionString As String
    ''' <summary>
    ''' Only GetBookId(BookName) reads this; when it is set, that lookup runs through the
    ''' transaction instead of opening a call on ConnectionString.
    ''' </summary>
    Public Property Transaction As LORVAVEX.EVRERA.DataAccess.CLS_SqlCommandWithTransaction

    ''' <summary>
    ''' Copies CONFIG.SystemConnectionString only when CONFIG exists; otherwise ConnectionString
    ''' remains Nothing.
    ''' </summary>
    Public Sub New()
        If CONFIG IsNot Nothing Then
            ConnectionString = CONFIG.SystemConnectionString
        End If
    End Sub

    ''' <summary>
    ''' Takes the given string as is, with no fallback to CONFIG even when it is empty.
    ''' </summary>
    Public Sub New(ConnectionString As String)
        Me.ConnectionString = ConnectionString
    End Sub

    Protected Friend Overridable Function GetInsertScript(BookInfo As CLS_BookInfo) As String
        Dim rtn As String = Nothing
        Try
            If Not BookInfo Is Nothing Then
                With BookInfo
                    ' A non-empty name becomes a quoted literal and an empty or Nothing name
                    ' becomes the bare word NULL, so the procedure gets SQL NULL. For example,
                    ' "CAB01" becomes 'CAB01' and "" becomes NULL. IIf evaluates both branches, so
                    ' sqlEscape runs even when the name is empty.
                    Dim headerTableName As String = CStr(IIf(Not String.IsNullOrEmpty(.HeaderTableName), String.Format("'{0}'", sqlEscape(.HeaderTableName)), "NULL"))
                    Dim DetailTableName As String = CStr(IIf(Not String.IsNullOrEmpty(.DetailTableName), String.Format("'{0}'", sqlEscape(.DetailTableName)), "NULL"))

                    ' Mapping rules: Status 0 is written as 'ACTIVO' and any other value as
                    ' 'CERRADO'. isMonthlyBook becomes 'Si' or 'No', and each Boolean becomes 1 or
                    ' 0. projectId 0 becomes NULL, and LAST_MODIFICATION comes from the server's
                    ' getdate(). sobrenombre goes to [DESCRIPTION] and Description goes to
                    ' FULL_DESCRIPTION. HEADER_TABLE_NAME and DETAIL_TABLE_NAME are stored as
                    ' empty strings, so the real names reach only the procedure call. CREATE_DATE
                    ' and CLOSE_DATE are not written here.
                    rtn = "INSERT INTO eBOOK_CONF_BLOQ
                                    ([NAME], [DESCRIPTION], [FULL_DESCRIPTION], TEMPLATE_ID, INITIAL_FOLIO, ACTUAL_FOLIO, STATUS, LAST_USER, LAST_MODIFICATION, REPORT1, POSITION, IS_MONTHLY_BOOK, REPORT2, OPTIONAL_PROCESS, OPTIONAL_PARAMETERS, MANDATORY_PROCESS, MANDATORY_PARAMETERS, IS_VIRTUAL_BOOK, ISWORKSPACE, IS_INTERNAL_BOOK, IS_EXCEL_BOOK, PARTIAL_NAME_1, PARTIAL_NAME_2, PARTIAL_NAME_3, PARTIAL_NAME_4, PARTIAL_NAME_5, TASK_LIST_1, TASK_LIST_2, FOLDER, ISUSEDBYMODULE, MODULENAME, IdObjetoOblifatorio,projectId,HEADER_TABLE_NAME,DETAIL_TABLE_NAME)
                               VALUES ('" & sqlEscape(.Name) & "', '" & sqlEscape(.sobrenombre) & "', '" & sqlEscape(.Description) & "', " & .TemplateId & ", " & .InitialFolio & ", " & .ActualFolio & ", '" & IIf(.Status = 0, "ACTIVO", "CERRADO") & "', '" & sqlEscape(.LastUser) & "', getdate(), '" & sqlEscape(.Report1) & "', " & .Position & ", '" & IIf(.isMonthlyBook, "Si", "No") & "', '" & sqlEscape(.Report2) & "', '" & sqlEscape(.OptionalProcess) & "', '" & sqlEscape(.OptionalParameters) & "', '" & sqlEscape(.MandatoryProcess) & "', '" & sqlEscape(.MandatoryParameters) & "', " & IIf(.IsVirtualBook, 1, 0) & ", " & IIf(.IsWorkSpace, 1, 0) & ", " & IIf(.IsInternalBook, 1, 0) & ", " & IIf(.IsExcelBook, 1, 0) & ", '" & sqlEscape(.PartialName1) & "', '" & sqlEscape(.PartialName2) & "', '" & sqlEscape(.PartialName3) & "', '" & sqlEscape(.PartialName4) & "', '" & sqlEscape(.PartialName5) & "', " & .TaskList1 & ", " & .TaskList2 & ", '" & sqlEscape(.Folder) & "', " & IIf(.IsForModule, 1, 0) & ", '" & sqlEscape(.ModuleName) & "', " & .IdObjetoObligatorio & ", " & IIf(.projectId <> 0, .projectId, "NULL") & ",'" & "" & "','" & "" & "')
                        SELECT CONVERT(INT,@@IDENTITY) AS NewId" & "
                        EXEC eBOOK_CREATE_BOOK_TABLES " & .TemplateId & ", " & headerTableName & ", " & DetailTableName & ";" & "" & " " & ""
                End With
            Else
                ' The Catch below catches this exception and wraps it again, so the caller sees
                ' "GetInsertScript :: Ocurrió un error... Error:GetInsertScript :: eBOOK_CONF_BLOQ
                ' :: No se definió...".
                Throw New Exception("GetInsertScript :: eBOOK_CONF_BLOQ :: No se definió el objeto que contiene la información del libro a insertar.")
            End If
        Catch ex As Exception
            ' Any failure is rethrown as a plain Exception that holds only this text. The original
            ' exception type and inner exception are not kept.
            Dim ErrMsg As String = "GetInsertScript :: Ocurrió un error al generar el script del libro. Error:" & ex.Message
            Console.WriteLine(ErrMsg)

            Throw New Exception(ErrMsg)
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Returns the NewId selected by the batch from GetInsertScript. Script errors are raised
    ''' inside this Try, so their message gets a second prefix, "Insert :: ... Error:GetInsertScript
    ''' :: ...". CInt turns a Nothing scalar into 0.
    ''' </summary>
    Public Function Insert(BookInfo As CLS_BookInfo) As Integer
        Dim rtn As Integer
        Try
            ' The script is built and run in one call. Building it cannot be separated from
            ' executing it without moving it out of this Try.
            rtn = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(GetInsertScript(BookInfo), ConnectionString))

        Catch ex As Exception
            Dim ErrMsg As String = String.Format("Insert :: Ocurrió un error al insertar el centro de gestión. Error:{0}", ex.Message)
            Console.WriteLine(ErrMsg)

            Throw New Exception(ErrMsg)
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Rewrites every mapped column of the row whose ID equals BookInfo.Id. It does not touch
    ''' INITIAL_FOLIO, ACTUAL_FOLIO, CREATE_DATE or the header and detail table name columns. The
    ''' statement returns no result set, so the returned integer is not a count of updated rows.
    ''' </summary>
    Public Function Update(BookInfo As CLS_BookInfo) As Integer
        Dim rtn As Integer
        Try
            ' A Nothing BookInfo runs no SQL and returns 0 without an exception, whereas Insert
            ' throws in the same case.
            If Not BookInfo Is Nothing Then
                With BookInfo
                    ' Unlike Insert, this statement takes CLOSE_DATE and LAST_MODIFICATION from
                    ' the object, formatted as text with CULTURE_notation_date. It also writes
                    ' IdObjetoOblifatorio and projectId as quoted literals, so projectId 0 is
                    ' stored as '0' rather than NULL. The status and flag encodings match Insert.
                    rtn = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("UPDATE eBOOK_CONF_BLOQ
                                                                                SET [NAME]='" & sqlEscape(.Name) & "',
                                                                                    [DESCRIPTION]='" & sqlEscape(.sobrenombre) & "',
                                                                                    [FULL_DESCRIPTION]='" & sqlEscape(.Description) & "',
                                                                                    TEMPLATE_ID=" & .TemplateId &
                                                                                   ",[CLOSE_DATE]='" & Format(.CloseDate, CULTURE_notation_date) & "',
                                                                                    STATUS='" & IIf(.Status = 0, "ACTIVO", "CERRADO") & "',
                                                                                    LAST_USER='" & sqlEscape(.LastUser) & "',
                                                                                    LAST_MODIFICATION='" & Format(.LastModification, CULTURE_notation_date) & "',
                                                                                    REPORT1='" & sqlEscape(.Report1) & "',
                                                                                    POSITION=" & .Position & ",
                                                                                    IS_MONTHLY_BOOK = '" & IIf(.isMonthlyBook, "Si", "No") & "',
                                                                                    REPORT2='" & sqlEscape(.Report2) & "',
                                                                                    OPTIONAL_PROCESS='" & sqlEscape(.OptionalProcess) & "',
                                                                                    OPTIONAL_PARAMETERS='" & sqlEscape(.OptionalParameters) & "',
                                                                                    MANDATORY_PROCESS='" & sqlEscape(.MandatoryProcess) & "',
                                                                                    MANDATORY_PARAMETERS='" & sqlEscape(.MandatoryParameters) & "',
                                                                                    IS_VIRTUAL_BOOK=" & IIf(.IsVirtualBook, 1, 0) & ",
                                                                                    ISWORKSPACE=" & IIf(.IsWorkSpace, 1, 0) & ",
                                                                                    IS_INTERNAL_BOOK=" & IIf(.IsInternalBook, 1, 0) & ",
                                                                                    IS_EXCEL_BOOK=" & IIf(.IsExcelBook, 1, 0) & ",
                                                                                    PARTIAL_NAME_1='" & sqlEscape(.PartialName1) & "',
                                                                                    PARTIAL_NAME_2='" & sqlEscape(.PartialName2) & "',
                                                                                    PARTIAL_NAME_3='" & sqlEscape(.PartialName3) & "',
                                                                                    PARTIAL_NAME_4='" & sqlEscape(.PartialName4) & "',
                                                                                    PARTIAL_NAME_5='" & sqlEscape(.PartialName5) & "',
                                                                                    TASK_LIST_1=" & .TaskList1 & ",
                                                                                    TASK_LIST_2=" & .TaskList2 & ",
                                                                                    FOLDER='" & sqlEscape(.Folder) & "',
                                                                                    ISUSEDBYMODULE=" & IIf(.IsForModule, 1, 0) & ",
                                                                                    MODULENAME='" & sqlEscape(.ModuleName) & "',
                                                                                    IdObjetoOblifatorio='" & .IdObjetoObligatorio & "',
                                                                                    projectId='" & .projectId & "'
                                                                                WHERE Id=" & .Id & "", ConnectionString))
                End With
            End If
        Catch ex As Exception
            ' The message is prefixed with "Update ::" and the original exception is dropped, as
            ' in the other methods.
            Dim ErrMsg As String = String.Format("Update :: Ocurrió un error al actualizar el centro de gestión. Error:{0}", ex.Message)
            Console.WriteLine(ErrMsg)

            Throw New Exception(ErrMsg)
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Physically removes the row with the given ID. It does not touch the dependent
    ''' eBOOK_GESTION_* rows that DeleteLogic flags. An ID that matches no row is not reported as an
    ''' error.
    ''' </summary>
    Public Function Delete(BookId As Integer) As Integer
        Dim rtn As Integer
        Try
            rtn = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar("DELETE FROM eBOOK_CONF_BLOQ WHERE ID=" & BookId & "", ConnectionString))
        Catch ex As Exception
            Dim ErrMsg As String = "Delete :: Ocurrió un error al eliminar el centro de gestión. Error:" & ex.Message
            Console.WriteLine(ErrMsg)

            Throw New Exception(ErrMsg)
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Soft-deletes a book. It first flags the rows of four dependent tables keyed by LIBROID, then
    ''' sets ELIMINADO = 1 on the eBOOK_CONF_BLOQ row itself. All five statements are sent as one
    ''' batch through SQLDisconectedSchema rather than SqlHelper.
    ''' </summary>
    Public Function DeleteLogic(BookId As Integer) As Integer
        Dim rtn As Integer
        Dim sSql As New StringBuilder

        Try
            ' The user table marks removal with INDICADOR='BORRADO', while the other three tables
            ' use the ELIMINADO flag.
            sSql.AppendLine("UPDATE eBOOK_GESTION_USUARIO SET INDICADOR='BORRADO' WHERE LIBROID = " & BookId & "; ")
            sSql.AppendLine("UPDATE eBOOK_GESTION_PARAMETRO SET ELIMINADO = 1 WHERE LIBROID = " & BookId & "; ")
            sSql.AppendLine("UPDATE eBOOK_GESTION_CONCURRENCIA SET ELIMINADO = 1 WHERE LIBROID = " & BookId & "; ")
            sSql.AppendLine("UPDATE eBOOK_GESTION_ACCESO SET ELIMINADO = 1 WHERE LIBROID = " & BookId & "; ")

            ' These lookups run before anything is sent, so an error here aborts the call with no
            ' table changed.
            Dim headerTableName As String = Functions.GetHeaderTableName(BookId)
            Dim detailTableName As String = Functions.GetDetailTableName(BookId)
            ' String.Format substitutes only {1}, so for BookId 12 the appended line is "UPDATE
            ' eBOOK_CONF_BLOQ SET ELIMINADO = 1 WHERE ID = 12".
            sSql.AppendLine(String.Format("UPDATE eBOOK_CONF_BLOQ SET ELIMINADO = 1 WHERE ID = {1}", headerTableName, BookId))

            ' The accumulated statements are sent in one round trip, separated by the semicolons
            ' and line breaks that AppendLine added.
            rtn = CInt(LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(sSql.ToString, ConnectionString))

        Catch ex As Exception
            Dim ErrMsg As String = "DeleteLogic :: Ocurrió un error al eliminar el centro de gestión. Error:" & ex.Message
            Console.WriteLine(ErrMsg)

            Throw New Exception(ErrMsg)
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Loads one book by ID, or returns Nothing when no row matches. The SELECT adds empty-string
    ''' columns named HEADER_TABLE_NAME and DETAIL_TABLE_NAME so that GetBook(DataRow), which
    ''' indexes both names, always finds them.
    ''' </summary>
    Public Function GetBook(BookId As Integer) As CLS_BookInfo
        Dim rtn As CLS_BookInfo = Nothing

        Dim tbl As DataTable
        Try
            ' BookId is an Integer, so the text appended after "ID=" is always a plain number.
            tbl = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT *,'' AS HEADER_TABLE_NAME,'' AS DETAIL_TABLE_NAME FROM eBOOK_CONF_BLOQ WHERE ID=" & BookId, ConnectionString)
            If Not tbl Is Nothing Then
                If tbl.Rows.Count > 0 Then
                    ' Only the first row is mapped. If more than one row has the ID, the rest are
                    ' ignored.
                    Dim c_Book = GetBook(tbl.Rows(0))
                    If Not c_Book Is Nothing Then
                        rtn = c_Book
                    End If
                End If
            End If

        Catch ex As Exception
            Dim ErrMsg As String = "GetBook :: Ocurrió un error al extraer la descripción del centro de gestión. Error:" & ex.Message
            Console.WriteLine(ErrMsg)

            Throw New Exception(ErrMsg)
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Looks up a book by exact [NAME] comparison; the database collation decides whether case
    ''' matters. A Nothing name becomes '' through If(). Quotes are doubled inline, so Libro'A is
    ''' sent as 'Libro''A'. The name is not trimmed here, unlike in GetBookId.
    ''' </summary>
    Public Function GetBook(BookName As String) As CLS_BookInfo
        Dim rtn As CLS_BookInfo = Nothing

        Dim tbl As DataTable
        Try
            ' Uses the same empty-string aliases as the ID overload so that the row mapper's
            ' columns exist.
            tbl = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT *,'' AS HEADER_TABLE_NAME,'' AS DETAIL_TABLE_NAME FROM eBOOK_CONF_BLOQ WHERE [NAME]='" & If(BookName, String.Empty).Replace("'", "''") & "'", ConnectionString)
            If Not tbl Is Nothing Then
                If tbl.Rows.Count > 0 Then
                    Dim c_Book = GetBook(tbl.Rows(0))
                    If Not c_Book Is Nothing Then
                        rtn = c_Book
                    End If
                End If
            End If
        Catch ex As Exception
            Dim ErrMsg As String = "GetBook :: Ocurrió un error al extraer la descripción del centro de gestión. Error:" & ex.Message
            Console.WriteLine(ErrMsg)

            Throw New Exception(ErrMsg)
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Maps one row to a new CLS_BookInfo. A Nothing row throws directly, because this overload has
    ''' no Try. Numeric, date and Boolean columns are skipped when DBNull, so the property keeps the
    ''' default from CLS_BookInfo. Text columns go through ToString.Trim, so DBNull becomes "".
    ''' Every column named below must be present in the row, which is why SimpleHelp_FindBy, whose
    ''' query returns only three columns, builds its objects directly.
    ''' </summary>
    Public Function GetBook(Row As DataRow) As CLS_BookInfo
        Dim rtn As CLS_BookInfo

        If Not Row Is Nothing Then
            Dim Book As New CLS_BookInfo
            With Book
                If Not IsDBNull(Row("ID")) Then .Id = CInt(Row("ID"))
                .Name = Row("NAME").ToString.Trim
                .sobrenombre = Row("DESCRIPTION").ToString.Trim
                .Description = Row("FULL_DESCRIPTION").ToString.Trim
                If Not IsDBNull(Row("TEMPLATE_ID")) Then .TemplateId = CInt(Row("TEMPLATE_ID"))
                If Not IsDBNull(Row("CREATE_DATE")) Then .CreateDate = CDate(Row("CREATE_DATE"))
                If Not IsDBNull(Row("CLOSE_DATE")) Then .CloseDate = CDate(Row("CLOSE_DATE"))
                If Not IsDBNull(Row("INITIAL_FOLIO")) Then .InitialFolio = CInt(Row("INITIAL_FOLIO"))
                If Not IsDBNull(Row("ACTUAL_FOLIO")) Then .ActualFolio = CInt(Row("ACTUAL_FOLIO"))

                ' The status is compared after trimming and upper-casing, so "activo " maps to
                ' Active and "Cerrado" maps to Inactive. Any other text leaves Status at its
                ' default.
                Select Case Row("STATUS").ToString.Trim.ToUpper
                    Case "ACTIVO" : .Status = CLS_BookInfo.eStatus.Active
                    Case "CERRADO" : .Status = CLS_BookInfo.eStatus.Inactive
                End Select
                .LastUser = Row("LAST_USER").ToString.Trim
                If Not IsDBNull(Row("LAST_MODIFICATION")) Then .LastModification = CDate(Row("LAST_MODIFICATION"))
                .Report1 = Row("REPORT1").ToString.Trim
                If Not IsDBNull(Row("POSITION")) Then .Position = CInt(Row("POSITION"))
                ' Only "SI" in any case sets the flag. "No", NULL or other text leave the property
                ' unchanged.
                If Not IsDBNull(Row("IS_MONTHLY_BOOK")) AndAlso Row("IS_MONTHLY_BOOK").ToString.Trim.ToUpper = "SI" Then .isMonthlyBook = True
                .Report2 = Row("REPORT2").ToString.Trim
                .OptionalProcess = Row("OPTIONAL_PROCESS").ToString.Trim
                .OptionalParameters = Row("OPTIONAL_PARAMETERS").ToString.Trim
                .MandatoryProcess = Row("MANDATORY_PROCESS").ToString.Trim
                .MandatoryParameters = Row("MANDATORY_PARAMETERS").ToString.Trim
                ' This is a late-bound comparison against both 1 and True, so the flag is read
                ' whether the column comes back as an integer or as a bit (Boolean) value.
                If Not IsDBNull(Row("IS_VIRTUAL_BOOK")) AndAlso (Row("IS_VIRTUAL_BOOK") = 1 OrElse Row("IS_VIRTUAL_BOOK") = True) Then .IsVirtualBook = True

                ' CBool maps any non-zero number to True and also parses the strings "True" and
                ' "False".
                If Not IsDBNull(Row("ISWORKSPACE")) Then .IsWorkSpace = CBool(Row("ISWORKSPACE"))
                If Not IsDBNull(Row("IS_INTERNAL_BOOK")) Then .IsInternalBook = CBool(Row("IS_INTERNAL_BOOK"))
                If Not IsDBNull(Row("IS_EXCEL_BOOK")) Then .IsExcelBook = CBool(Row("IS_EXCEL_BOOK"))
                .PartialName1 = Row("PARTIAL_NAME_1").ToString.Trim
                .PartialName2 = Row("PARTIAL_NAME_2").ToString.Trim
                .PartialName3 = Row("PARTIAL_NAME_3").ToString.Trim
                .PartialName4 = Row("PARTIAL_NAME_4").ToString.Trim
                .PartialName5 = Row("PARTIAL_NAME_5").ToString.Trim
                If Not IsDBNull(Row("TASK_LIST_1")) Then .TaskList1 = CInt(Row("TASK_LIST_1"))
                If Not IsDBNull(Row("TASK_LIST_2")) Then .TaskList2 = CInt(Row("TASK_LIST_2"))
                .Folder = Row("FOLDER").ToString.Trim
                If Not IsDBNull(Row("ISUSEDBYMODULE")) AndAlso (Row("ISUSEDBYMODULE") = 1 OrElse Row("ISUSEDBYMODULE") = True) Then .IsForModule = True
                ' In this class's queries these values come from the aliased empty-string columns.
                .HeaderTableName = Row("HEADER_TABLE_NAME").ToString.Trim
                .DetailTableName = Row("DETAIL_TABLE_NAME").ToString.Trim
                .ModuleName = Row("MODULENAME").ToString.Trim
                ' The column name is kept with this spelling because Insert and Update write the
                ' same name.
                If Not IsDBNull(Row("IdObjetoOblifatorio")) Then .IdObjetoObligatorio = CInt(Row("IdObjetoOblifatorio"))
                ' IIf evaluates both branches, but the DBNull branch is never converted. A NULL
                ' projectId reads back as 0, which matches Insert writing NULL for 0.
                .projectId = CInt(IIf(Row("projectId") Is DBNull.Value, 0, Row("projectId")))
            End With

            rtn = Book
        Else
            Throw New Exception("GetBook :: La fila que se desea retornar como libro está vacía.")
        End If

        Return rtn
    End Function

    ''' <summary>
    ''' Searches by example. A fresh CLS_BookInfo supplies the defaults, and only properties of Book
    ''' that differ from them become conditions joined with AND. As a result, a property cannot be
    ''' searched for its default value, because that value means "any". For example, a Book with
    ''' TemplateId 5, Name "X" and Status 0 gives " WHERE TEMPLATE_ID=5 AND NAME='X' AND
    ''' STATUS='ACTIVO'". Returns Nothing, not an empty list, when no row matches.
    ''' </summary>
    Public Function FindBy(Book As CLS_BookInfo) As List(Of CLS_BookInfo)
        Dim rtn As List(Of CLS_BookInfo) = Nothing

        Try
            If Not Book Is Nothing Then
                Dim FldBook As New CLS_BookInfo
                With FldBook
                    Dim strWhere As String = String.Empty

                    ' Each block adds " AND " only when strWhere already holds a condition, so the
                    ' first condition has no leading AND.
                    If Book.Id <> .Id Then
                        If strWhere.Trim = String.Empty Then strWhere &= "ID=" & Book.Id Else strWhere &= " AND ID=" & Book.Id
                    End If

                    If Book.TemplateId <> .TemplateId Then
                        If strWhere.Trim = String.Empty Then strWhere &= "TEMPLATE_ID=" & Book.TemplateId Else strWhere &= " AND TEMPLATE_ID=" & Book.TemplateId
                    End If

                    ' String.Compare with ignoreCase True means a value that differs from the
                    ' default only in letter case is not used as a filter.
                    If String.Compare(Book.Name, .Name, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "NAME='" & sqlEscape(Book.Name) & "'" Else strWhere &= " AND NAME='" & sqlEscape(Book.Name) & "'"
                    End If

                    ' The status condition is added unconditionally, so a single call never
                    ' returns both ACTIVO and CERRADO books. Status 0 selects ACTIVO and any other
                    ' value selects CERRADO.
                    If strWhere.Trim = String.Empty Then
                        strWhere &= "STATUS='" & IIf(Book.Status = 0, "ACTIVO", "CERRADO") & "'"
                    Else
                        strWhere &= " AND STATUS='" & IIf(Book.Status = 0, "ACTIVO", "CERRADO") & "'"
                    End If

                    ' Folios are compared against the default object like the other numbers, so a
                    ' folio equal to the default is not used as a filter.
                    If Book.ActualFolio <> .ActualFolio Then
                        If strWhere.Trim = String.Empty Then strWhere &= "ACTUAL_FOLIO=" & Book.ActualFolio Else strWhere &= " AND ACTUAL_FOLIO=" & Book.ActualFolio
                    End If

                    If Book.InitialFolio <> .InitialFolio Then
                        If strWhere.Trim = String.Empty Then strWhere &= "INITIAL_FOLIO=" & Book.InitialFolio Else strWhere &= " AND INITIAL_FOLIO=" & Book.InitialFolio
                    End If

                    If Book.TaskList1 <> .TaskList1 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "TASK_LIST_1=" & Book.TaskList1 Else strWhere &= " AND TASK_LIST_1=" & Book.TaskList1
                    End If

                    If Book.TaskList2 <> .TaskList2 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "TASK_LIST_2=" & Book.TaskList2 Else strWhere &= " AND TASK_LIST_2=" & Book.TaskList2
                    End If

                    If String.Compare(Book.Description, .Description, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "[DESCRIPTION]='" & sqlEscape(Book.Description) & "'" Else strWhere &= " AND [DESCRIPTION]='" & sqlEscape(Book.Description) & "'"
                    End If

                    If String.Compare(Book.MandatoryParameters, .MandatoryParameters, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "MANDATORY_PARAMETERS='" & sqlEscape(Book.MandatoryParameters) & "'" Else strWhere &= " AND MANDATORY_PARAMETERS='" & sqlEscape(Book.MandatoryParameters) & "'"
                    End If

                    If String.Compare(Book.OptionalParameters, .OptionalParameters, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "OPTIONAL_PARAMETERS='" & sqlEscape(Book.OptionalParameters) & "'" Else strWhere &= " AND OPTIONAL_PARAMETERS='" & sqlEscape(Book.OptionalParameters) & "'"
                    End If

                    If String.Compare(Book.PartialName1, .PartialName1, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "PARTIAL_NAME_1='" & sqlEscape(Book.PartialName1) & "'" Else strWhere &= " AND PARTIAL_NAME_1='" & sqlEscape(Book.PartialName1) & "'"
                    End If

                    If String.Compare(Book.PartialName2, .PartialName2, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "PARTIAL_NAME_2='" & sqlEscape(Book.PartialName2) & "'" Else strWhere &= " AND PARTIAL_NAME_2='" & sqlEscape(Book.PartialName2) & "'"
                    End If

                    If String.Compare(Book.PartialName3, .PartialName3, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "PARTIAL_NAME_3='" & sqlEscape(Book.PartialName3) & "'" Else strWhere &= " AND PARTIAL_NAME_3='" & sqlEscape(Book.PartialName3) & "'"
                    End If

                    If String.Compare(Book.PartialName4, .PartialName4, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "PARTIAL_NAME_4='" & sqlEscape(Book.PartialName4) & "'" Else strWhere &= " AND PARTIAL_NAME_4='" & sqlEscape(Book.PartialName4) & "'"
                    End If

                    If String.Compare(Book.PartialName5, .PartialName5, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "PARTIAL_NAME_5='" & sqlEscape(Book.PartialName5) & "'" Else strWhere &= " AND PARTIAL_NAME_5='" & sqlEscape(Book.PartialName5) & "'"
                    End If

                    If String.Compare(Book.MandatoryProcess, .MandatoryProcess, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "MANDATORY_PROCESS='" & sqlEscape(Book.MandatoryProcess) & "'" Else strWhere &= " AND MANDATORY_PROCESS='" & sqlEscape(Book.MandatoryProcess) & "'"
                    End If

                    If String.Compare(Book.OptionalProcess, .OptionalProcess, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "OPTIONAL_PROCESS='" & sqlEscape(Book.OptionalProcess) & "'" Else strWhere &= " AND OPTIONAL_PROCESS='" & sqlEscape(Book.OptionalProcess) & "'"
                    End If

                    ' POSITION follows the same rule: it is filtered only when it differs from the
                    ' default.
                    If Book.Position <> .Position Then
                        If strWhere.Trim = String.Empty Then strWhere &= "POSITION=" & Book.Position Else strWhere &= " AND POSITION=" & Book.Position
                    End If

                    If String.Compare(Book.Report2, .Report2, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "REPORT2='" & sqlEscape(Book.Report2) & "'" Else strWhere &= " AND REPORT2='" & sqlEscape(Book.Report2) & "'"
                    End If

                    If String.Compare(Book.Report1, .Report1, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "REPORT1='" & sqlEscape(Book.Report1) & "'" Else strWhere &= " AND REPORT1='" & sqlEscape(Book.Report1) & "'"
                    End If

                    If String.Compare(Book.LastUser, .LastUser, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "LAST_USER='" & sqlEscape(Book.LastUser) & "'" Else strWhere &= " AND LAST_USER='" & sqlEscape(Book.LastUser) & "'"
                    End If

                    If String.Compare(Book.Folder, .Folder, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "FOLDER='" & sqlEscape(Book.Folder) & "'" Else strWhere &= " AND FOLDER='" & sqlEscape(Book.Folder) & "'"
                    End If

                    ' Thanks to the mandatory status condition, strWhere is never empty here, so
                    ' the WHERE keyword is always added.
                    If strWhere.Trim <> String.Empty Then strWhere = " WHERE " & strWhere

                    ' Uses the same empty-string aliases as GetBook(Integer) so that every
                    ' returned row can go through GetBook(DataRow).
                    Dim Tbl As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT *,'' AS HEADER_TABLE_NAME,'' AS DETAIL_TABLE_NAME FROM eBOOK_CONF_BLOQ" & strWhere, ConnectionString)

                    ' When there are no rows, rtn stays Nothing, so callers must check for Nothing
                    ' rather than for an empty list.
                    If Not Tbl Is Nothing AndAlso Tbl.Rows.Count > 0 Then
                        Dim lst As New List(Of CLS_BookInfo)
                        For Each R As DataRow In Tbl.Rows
                            Dim Book_obj = GetBook(R)
                            ' GetBook(DataRow) throws instead of returning Nothing, so a row that
                            ' cannot be mapped makes the whole call fail through the Catch below.
                            If Not Book_obj Is Nothing Then lst.Add(Book_obj)
                        Next

                        rtn = lst
                    End If
                End With
            Else
                ' A Nothing probe is rejected here, and the message is then wrapped again by the
                ' Catch below.
                Throw New Exception("FindBy :: elements :: No se definió el objeto del centro de gestion que desea buscar.")
            End If
        Catch ex As Exception
            Dim ErrMsg As String = String.Format("FindBy :: elements :: Ocurrió un error al buscar los centros de gestion por el objeto Book. Error:{0}", ex.Message)
            Console.WriteLine(ErrMsg)

            Throw New Exception(ErrMsg)
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Builds the same filters as FindBy plus a MODULENAME condition, but reads only ID, NAME and
    ''' TEMPLATE_ID. Each result therefore carries just those three properties, and everything else
    ''' stays at the CLS_BookInfo defaults. It returns Nothing when no row matches.
    ''' </summary>
    Public Function SimpleHelp_FindBy(Book As CLS_BookInfo) As List(Of CLS_BookInfo)
        Dim rtn As List(Of CLS_BookInfo) = Nothing

        Try
            If Not Book Is Nothing Then
                Dim FldBook As New CLS_BookInfo
                With FldBook
                    Dim strWhere As String = String.Empty

                    If Book.Id <> .Id Then
                        If strWhere.Trim = String.Empty Then strWhere &= "ID=" & Book.Id Else strWhere &= " AND ID=" & Book.Id
                    End If

                    If Book.TemplateId <> .TemplateId Then
                        If strWhere.Trim = String.Empty Then strWhere &= "TEMPLATE_ID=" & Book.TemplateId Else strWhere &= " AND TEMPLATE_ID=" & Book.TemplateId
                    End If

                    If String.Compare(Book.Name, .Name, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "NAME='" & sqlEscape(Book.Name) & "'" Else strWhere &= " AND NAME='" & sqlEscape(Book.Name) & "'"
                    End If

                    If strWhere.Trim = String.Empty Then
                        strWhere &= "STATUS='" & IIf(Book.Status = 0, "ACTIVO", "CERRADO") & "'"
                    Else
                        strWhere &= " AND STATUS='" & IIf(Book.Status = 0, "ACTIVO", "CERRADO") & "'"
                    End If

                    If Book.ActualFolio <> .ActualFolio Then
                        If strWhere.Trim = String.Empty Then strWhere &= "ACTUAL_FOLIO=" & Book.ActualFolio Else strWhere &= " AND ACTUAL_FOLIO=" & Book.ActualFolio
                    End If

                    If Book.InitialFolio <> .InitialFolio Then
                        If strWhere.Trim = String.Empty Then strWhere &= "INITIAL_FOLIO=" & Book.InitialFolio Else strWhere &= " AND INITIAL_FOLIO=" & Book.InitialFolio
                    End If

                    If Book.TaskList1 <> .TaskList1 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "TASK_LIST_1=" & Book.TaskList1 Else strWhere &= " AND TASK_LIST_1=" & Book.TaskList1
                    End If

                    If Book.TaskList2 <> .TaskList2 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "TASK_LIST_2=" & Book.TaskList2 Else strWhere &= " AND TASK_LIST_2=" & Book.TaskList2
                    End If

                    If String.Compare(Book.Description, .Description, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "[DESCRIPTION]='" & sqlEscape(Book.Description) & "'" Else strWhere &= " AND [DESCRIPTION]='" & sqlEscape(Book.Description) & "'"
                    End If

                    If String.Compare(Book.MandatoryParameters, .MandatoryParameters, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "MANDATORY_PARAMETERS='" & sqlEscape(Book.MandatoryParameters) & "'" Else strWhere &= " AND MANDATORY_PARAMETERS='" & sqlEscape(Book.MandatoryParameters) & "'"
                    End If

                    If String.Compare(Book.OptionalParameters, .OptionalParameters, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "OPTIONAL_PARAMETERS='" & sqlEscape(Book.OptionalParameters) & "'" Else strWhere &= " AND OPTIONAL_PARAMETERS='" & sqlEscape(Book.OptionalParameters) & "'"
                    End If

                    If String.Compare(Book.PartialName1, .PartialName1, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "PARTIAL_NAME_1='" & sqlEscape(Book.PartialName1) & "'" Else strWhere &= " AND PARTIAL_NAME_1='" & sqlEscape(Book.PartialName1) & "'"
                    End If

                    If String.Compare(Book.PartialName2, .PartialName2, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "PARTIAL_NAME_2='" & sqlEscape(Book.PartialName2) & "'" Else strWhere &= " AND PARTIAL_NAME_2='" & sqlEscape(Book.PartialName2) & "'"
                    End If

                    If String.Compare(Book.PartialName3, .PartialName3, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "PARTIAL_NAME_3='" & sqlEscape(Book.PartialName3) & "'" Else strWhere &= " AND PARTIAL_NAME_3='" & sqlEscape(Book.PartialName3) & "'"
                    End If

                    If String.Compare(Book.PartialName4, .PartialName4, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "PARTIAL_NAME_4='" & sqlEscape(Book.PartialName4) & "'" Else strWhere &= " AND PARTIAL_NAME_4='" & sqlEscape(Book.PartialName4) & "'"
                    End If

                    If String.Compare(Book.PartialName5, .PartialName5, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "PARTIAL_NAME_5='" & sqlEscape(Book.PartialName5) & "'" Else strWhere &= " AND PARTIAL_NAME_5='" & sqlEscape(Book.PartialName5) & "'"
                    End If

                    If String.Compare(Book.MandatoryProcess, .MandatoryProcess, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "MANDATORY_PROCESS='" & sqlEscape(Book.MandatoryProcess) & "'" Else strWhere &= " AND MANDATORY_PROCESS='" & sqlEscape(Book.MandatoryProcess) & "'"
                    End If

                    If String.Compare(Book.OptionalProcess, .OptionalProcess, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "OPTIONAL_PROCESS='" & sqlEscape(Book.OptionalProcess) & "'" Else strWhere &= " AND OPTIONAL_PROCESS='" & sqlEscape(Book.OptionalProcess) & "'"
                    End If

                    If Book.Position <> .Position Then
                        If strWhere.Trim = String.Empty Then strWhere &= "POSITION=" & Book.Position Else strWhere &= " AND POSITION=" & Book.Position
                    End If

                    If String.Compare(Book.Report2, .Report2, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "REPORT2='" & sqlEscape(Book.Report2) & "'" Else strWhere &= " AND REPORT2='" & sqlEscape(Book.Report2) & "'"
                    End If

                    If String.Compare(Book.Report1, .Report1, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "REPORT1='" & sqlEscape(Book.Report1) & "'" Else strWhere &= " AND REPORT1='" & sqlEscape(Book.Report1) & "'"
                    End If

                    If String.Compare(Book.LastUser, .LastUser, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "LAST_USER='" & sqlEscape(Book.LastUser) & "'" Else strWhere &= " AND LAST_USER='" & sqlEscape(Book.LastUser) & "'"
                    End If

                    If String.Compare(Book.Folder, .Folder, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "FOLDER='" & sqlEscape(Book.Folder) & "'" Else strWhere &= " AND FOLDER='" & sqlEscape(Book.Folder) & "'"
                    End If

                    ' This MODULENAME condition is the only filter that FindBy lacks.
                    If String.Compare(Book.ModuleName, .ModuleName, True) <> 0 Then
                        If strWhere.Trim = String.Empty Then strWhere &= "MODULENAME='" & sqlEscape(Book.ModuleName) & "'" Else strWhere &= " AND MODULENAME='" & sqlEscape(Book.ModuleName) & "'"
                    End If

                    If strWhere.Trim <> String.Empty Then strWhere = " WHERE " & strWhere

                    ' The query returns three columns only, so the full row mapper cannot be used
                    ' and objects are filled by hand below.
                    Dim Tbl As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT ID, NAME, TEMPLATE_ID FROM eBOOK_CONF_BLOQ" & strWhere, ConnectionString)

                    If Not Tbl Is Nothing AndAlso Tbl.Rows.Count > 0 Then
                        Dim lst As New List(Of CLS_BookInfo)
                        For Each R As DataRow In Tbl.Rows
                            Dim Book_obj = New CLS_BookInfo
                            ' A DBNull ID or TEMPLATE_ID makes CInt throw, and the error reaches
                            ' the Catch below and aborts the whole list.
                            Book_obj.Id = CInt(R("ID"))
                            Book_obj.Name = R("NAME").ToString.Trim
                            Book_obj.TemplateId = CInt(R("TEMPLATE_ID"))
                            lst.Add(Book_obj)
                        Next

                        rtn = lst
                    End If
                End With
            Else
                ' The messages reuse the FindBy prefix, so log lines from the two search methods
                ' look the same.
                Throw New Exception("FindBy :: elements :: No se definió el objeto del centro de gestion que desea buscar.")
            End If
        Catch ex As Exception
            Dim ErrMsg As String = String.Format("FindBy :: elements :: Ocurrió un error al buscar los centros de gestion por el objeto Book. Error:{0}", ex.Message)
            Console.WriteLine(ErrMsg)

            Throw New Exception(ErrMsg)
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' Returns every row and column of the table, including rows that DeleteLogic marked with
    ''' ELIMINADO = 1. Unlike the other methods, it rethrows the original exception object rather
    ''' than a new one.
    ''' </summary>
    Public Function GetBookSimpleReport() As DataTable
        Dim rtn As DataTable = Nothing

        Try
            rtn = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable("SELECT * FROM eBook_CONF_BLOQ", ConnectionString)
        Catch ex As Exception
            Console.WriteLine(String.Format("GetUsuarios :: Ocurrió un error al obtener los usuarios del sistema. Error:{0}", ex.Message))
            Throw ex
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' An omitted or empty argument falls back to the ConnectionString property. The parameter
    ''' hides the property, which is why the fallback is written with Me.
    ''' </summary>
    Public Function GetSimpleHelpTable(Optional ConnectionString As String = "") As DataTable
        Dim sql As String = "SELECT ID, NAME, TEMPLATE_ID FROM eBOOK_CONF_BLOQ"
        If String.IsNullOrEmpty(ConnectionString) Then
            ' The query has no filter, so rows marked ELIMINADO = 1 are listed too.
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql, Me.ConnectionString)
        Else
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql, ConnectionString)
        End If
    End Function
    ''' <summary>
    ''' Same three-column list limited to one template. An Integer argument selects this overload
    ''' and a String argument selects the one above.
    ''' </summary>
    Public Function GetSimpleHelpTable(TemplateId As Integer) As DataTable
        Dim sql As String = String.Format("SELECT ID, NAME, TEMPLATE_ID FROM eBOOK_CONF_BLOQ WHERE TEMPLATE_ID={0}", TemplateId)
        Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql, ConnectionString)
    End Function
    ''' <summary>
    ''' Returns the ID of the book whose [NAME] matches the trimmed, escaped name. With a
    ''' Transaction set, the lookup runs through it; otherwise it uses ConnectionString, or
    ''' CONFIG.SystemConnectionString when that is empty. An empty or Nothing name throws without
    ''' being wrapped, since this method has no Try. CInt turns a Nothing scalar into 0.
    ''' </summary>
    Public Function GetBookId(BookName As String) As Integer
        Dim rtn As Integer

        If Not String.IsNullOrEmpty(BookName) Then
            Dim strSQL = String.Format("SELECT ID FROM eBOOK_CONF_BLOQ WHERE [NAME]='{0}'", sqlEscape(BookName.Trim))
            If Transaction Is Nothing Then
                ' IIf evaluates both arguments, so CONFIG must not be Nothing on this path even
                ' when ConnectionString is set.
                rtn = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(strSQL, IIf(String.IsNullOrEmpty(ConnectionString), CONFIG.SystemConnectionString, ConnectionString)))
            Else
                rtn = CInt(Me.Transaction.ExecuteScalar(strSQL))
            End If
        Else
            Throw New Exception("GetBookId :: El nombre del libro es requerido para poder obtener el identificador del mismo.")
        End If

        Return rtn
    End Function

    ''' <summary>
    ''' Uses only the given connection string, ignoring both the ConnectionString property and
    ''' Transaction.
    ''' </summary>
    Public Function GetBookId(BookName As String, pConnectionString As String) As Integer
        Dim rtn As Integer

        If Not String.IsNullOrEmpty(BookName) Then
            ' The name is trimmed before escaping, so " Libro1 " looks up 'Libro1'.
            rtn = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT ID FROM eBOOK_CONF_BLOQ WHERE [NAME]='{0}'", sqlEscape(BookName.Trim)), pConnectionString))
        Else
            Throw New Exception("GetBookId :: El nombre del libro es requerido para poder obtener el identificador del mismo.")
        End If

        Return rtn
    End Function

    ''' <summary>
    ''' Returns the highest existing ID plus one, so IDs 1, 2 and 7 give 8 and gaps are not reused.
    ''' Insert relies on the identity value returned by its own batch, not on this number.
    ''' </summary>
    Public Function GetNextAvailableBookId() As Integer
        Dim sql As String = "SELECT MAX(ID) FROM eBOOK_CONF_BLOQ"
        Return CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(sql, ConnectionString)) + 1
    End Function

    ''' <summary>
    ''' Counts the rows of the header table that Functions.GetHeaderTableName returns for the book.
    ''' An empty name throws before any query runs.
    ''' </summary>
    Public Function GetNumDocFromFilter(BookId As Integer, FilterString As String) As Integer
        Dim headerTableName As String = Functions.GetHeaderTableName(BookId)
        If String.IsNullOrEmpty(headerTableName) Then
            Throw New Exception(String.Format("GetNumDocFromFilter :: No esta definida la tabla de detalle del libro '{0}'", BookId))
        End If
        ' FilterString is appended after "WHERE 1=1", so it must begin with a connector. For
        ' example, " AND X=1" gives "SELECT COUNT(*) AS NumDoc FROM tbl WHERE 1=1 AND X=1", and an
        ' empty filter counts every row.
        Return CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT COUNT(*) AS NumDoc FROM {0} WHERE 1=1 {1}", headerTableName, FilterString), ConnectionString))
    End Function
End Class
End Namespace
