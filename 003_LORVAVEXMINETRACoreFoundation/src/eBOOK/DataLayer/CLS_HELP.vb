#Region " Imports "


Imports System.Data.SqlClient
Imports System.Text


Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.GLOBAL
#End Region

Namespace eBook.DataLayer
Partial Public Class CLS_HELP
    Inherits LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_TAB_EST

#Region "Constructors"


    ''' <summary>
    ''' Adds no setup of its own. Visual Basic calls the parameterless constructor of CLS_TAB_EST
    ''' implicitly before this empty body runs.
    ''' </summary>
    Public Sub New()

    End Sub

#End Region


#Region "Methods"

    ''' <summary> Gets all data from TAB_EST for a help </summary>
    ''' <param name="Id"></param>
    ''' <returns>Returns a CLS_TabEstInfo object</returns>
    Public Function GetHelp(ByVal Id As Integer) As CLS_TabEstInfo
        ' Passes the Id straight to the inherited GetTab_Est, so what an unknown Id yields is
        ' whatever the base class does.
        Return Me.GetTab_Est(Id)
    End Function

    Public Function GetHelpId(ByVal HelpName As String) As Integer
        ' Passes the name to the inherited GetTab_Est_ and returns its Integer unchanged, adding
        ' nothing around the call.
        Return Me.GetTab_Est_(HelpName)
    End Function

    ''' <summary> Checks if an option is present in help options</summary>
    ''' <param name="Help">Help to evaluate</param>
    ''' <param name="sOption">Option to look for</param>
    ''' <returns>Boolean</returns>
    Public Function ChkifExistsinHelp(ByVal Help As CLS_TabEstInfo, ByVal sOption As String) As Boolean
        ' A Nothing help is rejected with MSG_ERROR_HELP_NO_VALIDO before any SQL is built. Every
        ' other path ends in a COUNT query against the help's own table.
        If Not Help Is Nothing Then
            With Help
                'Get filter for help options
                Dim sFilter As String = String.Empty
                If Not Help Is Nothing Then
                    ' Only a FilterId above zero loads a stored filter. Its FilterSelection text
                    ' is later appended as it is after "and", so it must be a complete SQL
                    ' condition on the help table.
                    If Help.FilterId > 0 Then
                        'Gets filter selection so as to apply to help sql code
                        Dim FilterInfo As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_TemplateFilters(Help.FilterId)
                        If Not FilterInfo Is Nothing Then
                            sFilter = FilterInfo.FilterSelection
                        End If
                    End If
                End If
                ' The option value goes through sqlEscape and is quoted, while the column and
                ' table names are pasted in as they are. Example: Field1 CODE, TableName T, option
                ' A1 and filter ACTIVE=1 give SELECT COUNT(CODE) CONT FROM T WHERE CODE = 'A1' and
                ' ACTIVE=1.
                Dim sSql As String = "SELECT COUNT(" & .Field1 & ") CONT FROM " & .TableName & " WHERE " & .Field1 & " = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(sOption) & "' " & IIf(sFilter.Trim <> String.Empty, "and " & sFilter, String.Empty) & " "
                ' Any count of one or more matching rows means present, so an option stored
                ' several times still returns True.
                If CInt(SqlHelper.ExecuteScalar(sSql, ConnectionString)) >= 1 Then
                    Return True
                Else
                    Return False
                End If
            End With
        Else
            Throw New Exception(MSG_ERROR_HELP_NO_VALIDO)
        End If
    End Function

    ''' <summary> Generates a datatable with options for a help </summary>
    ''' <param name="HelpInfo">ClS_TabEstInfo to process</param>
    ''' <returns>A datatable with options for the undelrying help</returns>
    Public Function GetHelpTable(ByVal HelpInfo As CLS_TabEstInfo, ByVal sFilter As String) As DataTable
        Dim dtResult As DataTable = Nothing

        Try

            ' The null check sits inside the Try, so the "no es válido" exception is also caught
            ' below and rethrown wrapped in MSG_ERROR_TABLE_OPTIONS.
            If Not HelpInfo Is Nothing Then
                With HelpInfo
                    ' Columns are collected in order from Field1 to Field6, skipping empty ones.
                    ' The IIf adds a comma only once something is already in the list. Example:
                    ' Field1 CODE, Field2 empty and Field3 DESC give "CODE, DESC".
                    Dim sFields As String = String.Empty

                    If Not String.IsNullOrEmpty(.Field1) Then
                        sFields = sFields & IIf(sFields.Trim = String.Empty, .Field1, ", " & .Field1)
                    End If

                    If Not String.IsNullOrEmpty(.Field2) Then
                        sFields = sFields & IIf(sFields.Trim = String.Empty, .Field2, ", " & .Field2)
                    End If

                    If Not String.IsNullOrEmpty(.Field3) Then
                        sFields = sFields & IIf(sFields.Trim = String.Empty, .Field3, ", " & .Field3)
                    End If

                    If Not String.IsNullOrEmpty(.Field4) Then
                        sFields = sFields & IIf(sFields.Trim = String.Empty, .Field4, ", " & .Field4)
                    End If

                    If Not String.IsNullOrEmpty(.Field5) Then
                        sFields = sFields & IIf(sFields.Trim = String.Empty, .Field5, ", " & .Field5)
                    End If

                    If Not String.IsNullOrEmpty(.Field6) Then
                        sFields = sFields & IIf(sFields.Trim = String.Empty, .Field6, ", " & .Field6)
                    End If

                    ' DISTINCT is prepended only when the list does not already contain the word,
                    ' so repeated option rows are dropped without doubling the keyword. For
                    ' example, "CODE, DESC" becomes "DISTINCT CODE, DESC".
                    If InStr(sFields.Trim.ToUpper, "DISTINCT") <= 0 Then
                        sFields = String.Format("DISTINCT {0}", sFields)
                    End If

                    If sFields.Trim <> String.Empty Then

                        ' A non-empty caller filter is kept and " AND 1=1" is appended to it. An
                        ' empty or Nothing filter becomes "1=1", so the WHERE clause always has a
                        ' condition. Example: "X=1" becomes "X=1 AND 1=1".
                        If Not sFilter Is Nothing AndAlso sFilter.Trim <> String.Empty Then
                            sFilter = sFilter & " AND 1=1"
                        Else
                            sFilter = "1=1"
                        End If

                        ' Only the column list is upper-cased; the table name, the filter and the
                        ' ORDER BY column Field1 are used as given. Example result: SELECT
                        ' DISTINCT CODE, DESC FROM T WHERE X=1 AND 1=1 ORDER BY CODE.
                        Dim sSql As String = String.Format("SELECT {0} FROM {1} WHERE {2} ORDER BY {3}", sFields.Trim.ToUpper, .TableName, sFilter, .Field1)
                        dtResult = SqlHelper.ExecuteDatatable(sSql, ConnectionString)
                    End If
                End With
            Else
                Throw New Exception("(CLS_HELP::GetHelpTable) El help enviado no es válido")
            End If

        Catch ex As Exception
            ' Every failure, whether from the SQL call or from the null check, is formatted into
            ' MSG_ERROR_TABLE_OPTIONS with the original message. It is echoed to the console and
            ' thrown again as a new Exception.
            Dim msg As String = String.Format(MSG_ERROR_TABLE_OPTIONS, ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return dtResult
    End Function

    ''' <summary> Calculates the lenght of the datatable of help options </summary>
    ''' <param name="HelpInfo">Help to evaluate</param>
    ''' <returns>Integer</returns>
    Public Function GetHelpTableLength(ByVal HelpInfo As CLS_TabEstInfo, ByVal sFilter As String) As Integer
        If Not HelpInfo Is Nothing Then
            With HelpInfo
                ' Counting uses Field1 only. When Field1 is empty no query runs and the function
                ' ends without a Return, so the caller gets 0.
                If Not String.IsNullOrEmpty(.Field1) Then
                    Dim sFields As String = String.Empty
                    ' sFields is still empty at this point, so the expression always yields
                    ' COUNT(DISTINCT Field1).
                    sFields = sFields & IIf(sFields.Trim = String.Empty, "COUNT(DISTINCT " & .Field1 & ")", ") + COUNT(DISTINCT " & .Field1 & ")")

                    If sFields.Trim <> String.Empty Then

                        If Not sFilter Is Nothing AndAlso sFilter.Trim <> String.Empty Then
                            sFilter = sFilter & " AND 1=1"
                        Else
                            sFilter = "1=1"
                        End If
                        ' The filter is built as in GetHelpTable. Example: SELECT COUNT(DISTINCT
                        ' CODE) FROM T WHERE 1=1. The count equals GetHelpTable's row count only
                        ' when Field1 alone decides distinctness; with more fields set,
                        ' GetHelpTable can return more rows.
                        Dim sSql As String = "SELECT " & sFields & " FROM " & .TableName & " WHERE " & sFilter
                        Return CInt(SqlHelper.ExecuteScalar(sSql, ConnectionString))
                    End If
                End If
            End With
        Else
            Throw New Exception("(CLS_HELP::GetHelpTableLength) El help enviado no es válido")
        End If
    End Function

    ''' <summary> Generates a datatable with options for a help </summary>
    ''' <param name="HelpInfo">ClS_TabEstInfo to process</param>
    ''' <returns>A datatable with options for the undelrying help</returns>
    Public Function GetHelpTableSchema(ByVal HelpInfo As CLS_TabEstInfo) As DataTable
        Dim dtSchema As DataTable = Nothing
        If Not HelpInfo Is Nothing Then
            With HelpInfo
                Dim sFields As String = String.Empty

                ' Builds the same Field1 to Field6 column list as GetHelpTable, but without
                ' DISTINCT or upper-casing, so the returned columns keep the help's own spelling.
                If Not String.IsNullOrEmpty(.Field1) Then
                    sFields = sFields & IIf(sFields.Trim = String.Empty, .Field1, ", " & .Field1)
                End If

                If Not String.IsNullOrEmpty(.Field2) Then
                    sFields = sFields & IIf(sFields.Trim = String.Empty, .Field2, ", " & .Field2)
                End If

                If Not String.IsNullOrEmpty(.Field3) Then
                    sFields = sFields & IIf(sFields.Trim = String.Empty, .Field3, ", " & .Field3)
                End If

                If Not String.IsNullOrEmpty(.Field4) Then
                    sFields = sFields & IIf(sFields.Trim = String.Empty, .Field4, ", " & .Field4)
                End If

                If Not String.IsNullOrEmpty(.Field5) Then
                    sFields = sFields & IIf(sFields.Trim = String.Empty, .Field5, ", " & .Field5)
                End If

                If Not String.IsNullOrEmpty(.Field6) Then
                    sFields = sFields & IIf(sFields.Trim = String.Empty, .Field6, ", " & .Field6)
                End If

                If sFields.Trim <> String.Empty Then
                    ' The WHERE clause is CAMPO_TOP compared with 0. Callers get the help's
                    ' columns in Field1 to Field6 order, and Nothing when no field is set.
                    Dim sFilter As String = CAMPO_TOP & " = 0"
                    dtSchema = SqlHelper.ExecuteDatatable("SELECT " & sFields & " FROM " & .TableName & " WHERE " & sFilter, ConnectionString)
                End If
            End With
        Else
            Throw New Exception(MSG_ERROR_HELP_NO_VALIDO)
        End If
        Return dtSchema
    End Function

    ''' <summary> Generates a datatable with top 10 options for a help </summary>
    ''' <param name="HelpInfo">ClS_TabEstInfo to process</param>
    ''' <returns>A datatable with options for the underlying help</returns>
    Public Function GetTop10HelpTable(ByVal HelpInfo As CLS_TabEstInfo) As DataTable
        Dim dtResult As DataTable = Nothing
        If Not HelpInfo Is Nothing Then
            With HelpInfo
                Dim sFields As String = String.Empty

                ' The column list is built as in GetHelpTableSchema. When no field is set, the
                ' method returns Nothing instead of querying.
                If Not String.IsNullOrEmpty(.Field1) Then
                    sFields = sFields & IIf(sFields.Trim = String.Empty, .Field1, ", " & .Field1)
                End If

                If Not String.IsNullOrEmpty(.Field2) Then
                    sFields = sFields & IIf(sFields.Trim = String.Empty, .Field2, ", " & .Field2)
                End If

                If Not String.IsNullOrEmpty(.Field3) Then
                    sFields = sFields & IIf(sFields.Trim = String.Empty, .Field3, ", " & .Field3)
                End If

                If Not String.IsNullOrEmpty(.Field4) Then
                    sFields = sFields & IIf(sFields.Trim = String.Empty, .Field4, ", " & .Field4)
                End If

                If Not String.IsNullOrEmpty(.Field5) Then
                    sFields = sFields & IIf(sFields.Trim = String.Empty, .Field5, ", " & .Field5)
                End If

                If Not String.IsNullOrEmpty(.Field6) Then
                    sFields = sFields & IIf(sFields.Trim = String.Empty, .Field6, ", " & .Field6)
                End If

                If sFields.Trim <> String.Empty Then
                    ' CAMPO_TOP_10 is used whole as the WHERE condition, and DISTINCT with ORDER
                    ' BY Field1 gives sorted, unique option rows.
                    Dim sFilter As String = CAMPO_TOP_10
                    dtResult = SqlHelper.ExecuteDatatable("SELECT DISTINCT " & sFields & " FROM " & .TableName & " WHERE " & sFilter & " ORDER BY " & .Field1, ConnectionString)
                End If
            End With
        Else
            Throw New Exception(MSG_ERROR_GENERAR_HELP)
        End If
        Return dtResult
    End Function

    ''' <summary> Gets the list of all parents and child books</summary>
    ''' <returns>A datatable with structure "Id,MultiBookId,MasterBookId,ChildBookId</returns>
    Public Function GetBookRelations() As DataTable
        ' Each row is one link in TBL_master_multibooks, with the master and child names and codes
        ' looked up through two joins on tab_book. The inner joins drop any link whose master or
        ' child is missing from tab_book.
        Dim sSql As New System.Text.StringBuilder("SELECT M.Id AS MultiBookid,Master.bookname AS MasterBookName,Master.bookcode AS MasterBookPrin,Child.bookname AS ChildBookName,Child.bookcode AS ChildBookPrin")
        sSql.AppendLine()
        sSql.AppendLine("")
        sSql.AppendLine(" FROM tab_book Master INNER JOIN TBL_master_multibooks M ON Master.id = M.idmasterbook INNER JOIN tab_book Child ON Child.id = M.idchildbook")
        sSql.AppendLine("")
        ' Sorting by the master's idbook keeps the links of one master book next to each other.
        sSql.AppendLine(" ORDER BY Master.idbook")
        Return SqlHelper.ExecuteDatatable(sSql.ToString, ConnectionString)
    End Function

    ''' <summary> Gets the list of all parents and child books for a book</summary>
    ''' <param name="MasterBookId">MAsterbook identifier</param>
    ''' <returns>A datatable with structure "Id,MultiBookId,MasterBookId,ChildBookId, MasterBookName, MasterBookPrin</returns>
    Public Function GetBookRelations(ByVal MasterBookId As Integer) As DataTable
        Dim sSql As New StringBuilder
        ' The batch holds three SELECTs. The first two match the given id against idchildbook: the
        ' raw links where the book is a child, then the same links with names. The third matches
        ' it against idmasterbook. The Integer id is formatted straight into the text.
        sSql.AppendLine(String.Format("SELECT MB.* FROM tbl_master_multibooks MB WHERE MB.idchildbook = {0}", MasterBookId))
        sSql.AppendLine("")
        sSql.AppendLine(String.Format("SELECT M.Id AS MultiBookid,Master.bookname AS MasterBookName,Master.bookcode AS MasterBookPrin,Child.bookname AS ChildBookName,Child.bookcode AS ChildBookPrin FROM tab_book Master INNER JOIN TBL_master_multibooks M ON Master.id = M.idmasterbook INNER JOIN tab_book Child ON Child.id = M.idchildbook WHERE Child.id = {0}", MasterBookId))
        sSql.AppendLine("")
        sSql.AppendLine(String.Format("SELECT MB.* FROM tbl_master_multibooks MB WHERE MB.idmasterbook = {0}", MasterBookId))
        ' All three statements go to the server in one call; which result set forms the returned
        ' DataTable is decided by SqlHelper.ExecuteDatatable.
        Return SqlHelper.ExecuteDatatable(sSql.ToString, ConnectionString)
    End Function

#End Region

    ''' <summary>
    ''' Shadows hides the base class FindBy of the same name, so a call made through a CLS_TAB_EST
    ''' reference still reaches the base version.
    ''' </summary>
    Public Shadows Function FindBy(ByVal Help As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo) As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo)
        Dim Helps As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo) = Nothing
        If Not Help Is Nothing Then
            ' A freshly built CLS_TabEstInfo supplies the default values, and only properties that
            ' differ from it become filters. A property deliberately set to its default value
            ' therefore cannot be searched on.
            Dim HelpDefault As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo()
            Dim sFilters As String = "1=1"
            With Help
                ' The MultipleBookId property is matched against the column MultipleBookId1.
                If .MultipleBookId <> HelpDefault.MultipleBookId Then
                    sFilters = sFilters & "  AND MultipleBookId1 = " & .MultipleBookId
                End If

                ' String properties are compared with the default case-insensitively, so a value
                ' that differs from the default only in case adds no filter.
                If String.Compare(.Field1, HelpDefault.Field1, True) <> 0 Then
                    sFilters = sFilters & "  AND Field1 = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(.Field1) & "'"
                End If

                If String.Compare(.Code, HelpDefault.Code, True) <> 0 Then
                    sFilters = sFilters & "  AND Code = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(.Code) & "'"
                End If

                If String.Compare(.Description, HelpDefault.Description, True) <> 0 Then
                    sFilters = sFilters & "  AND Description = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(.Description) & "'"
                End If

                If String.Compare(.Header1, HelpDefault.Header1, True) <> 0 Then
                    sFilters = sFilters & "  AND Header1 = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(.Header1) & "'"
                End If

                If .Status <> HelpDefault.Status Then
                    ' Status is written as '1' when it is Active and as '0' for any other value.
                    sFilters = sFilters & ("  AND Status = '" & IIf(.Status = CLS_TabEstInfo.eStatus.Active, "1", "0") & "'")
                End If

                If .Id <> HelpDefault.Id Then
                    sFilters = sFilters & "  AND Id = " & .Id
                End If

                If String.Compare(.TableName, HelpDefault.TableName, True) <> 0 Then
                    sFilters = sFilters & "  AND TableName = '" & LORVAVEX.EVRERA.Funciones.sqlEscape(.TableName) & "'"
                End If
            End With
            ' Example: a help with only Code set to ABC gives " WHERE 1=1  AND Code = 'ABC' ORDER
            ' BY Id".
            sFilters = " WHERE " & sFilters & " ORDER BY Id"
            Dim dt As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT Id,MultipleBookId1,Field1,Code,Description,Header1,Status,TableName FROM iHelp" & sFilters, ConnectionString)
            ' The list is created before the rows are read, so a valid help with no matches
            ' returns an empty list, not Nothing. Each row is turned into an entity by the
            ' inherited GetTab_Est(DataRow).
            Helps = New List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    Helps.Add(GetTab_Est(dr))
                Next
            End If
        Else
            Throw New Exception("(CLS_HELP::FindBy) El help enviado para la búsqueda no es válido")
        End If
        Return Helps
    End Function

    Public Function GetSimpleHelpTable() As DataTable
        Dim SSql As String
        ' Lists every TAB_EST row with no filter, sorted by bookname and then by Header1.
        SSql = "SELECT Id, bookname, Header1 FROM TAB_EST ORDER BY bookname, Header1"
        Return SqlHelper.ExecuteDatatable(SSql, ConnectionString)
    End Function

    Public Function GetAllHelpTable(ByVal HelpInfo As CLS_TabEstInfo) As DataTable
        Dim dtResult As DataTable = Nothing

        If Not HelpInfo Is Nothing Then
            With HelpInfo
                ' Reads every column of the help's table under the CAMPO_TOP_10 condition, ordered
                ' by Field1. Unlike GetTop10HelpTable, there is no DISTINCT and no check that any
                ' field is set.
                Dim sSql As String = "SELECT * FROM " & .TableName & " WHERE " & CAMPO_TOP_10 & " ORDER BY " & .Field1
                dtResult = SqlHelper.ExecuteDatatable(sSql, ConnectionString)
            End With
        Else
            Throw New Exception(MSG_ERROR_GENERAR_HELP)
        End If
        Return dtResult
    End Function

End Class
End Namespace
