Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess

Namespace Welravia.DataLayer
Public Class CLS_FILE01
    #Region "Constructs"
    ''' <summary>
    ''' Reads the connection string from CONFIG only when CONFIG exists. Otherwise
    ''' m_ConnectionString stays Nothing until the ConnectionString property is set, and every query
    ''' below needs it first.
    ''' </summary>
    Public Sub New()
        If Not CONFIG Is Nothing Then
            m_ConnectionString = CONFIG.WelraviaConnectionString
        End If
    End Sub
    ''' <summary>
    ''' Uses the given connection string as is, with no fallback to CONFIG.
    ''' </summary>
    Public Sub New(ConnectionString As String)
        m_ConnectionString = ConnectionString
    End Sub
#End Region
    #Region "Plublic Properties"
    ''' <summary>
    ''' Holds the connection string passed to every helper call and CLS_DATA instance in this class.
    ''' The exception is GetGroupUser, which uses CONFIG.CONN_STRING_PASS.
    ''' </summary>
    Private m_ConnectionString As String
    Public Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(value As String)
            m_ConnectionString = value
        End Set
    End Property

#End Region

#Region "INSERT"
    ''' <summary>
    ''' Builds one batch: an insert followed by "select SCOPE_IDENTITY()", so the scalar result is
    ''' the new row's identity. Text fields go through sqlEscape, and dates are formatted with
    ''' STANDARD_DATE_FORMAT. A Nothing entity throws.
    ''' </summary>
    Public Function GetInsertString(MenuOption As EntityObjects.CLS_MenuOptionInfo) As String
        If Not MenuOption Is Nothing Then
            With MenuOption
                ' Icon and FileData are never inlined as bytes. When either array is not Nothing,
                ' its column is added and given NULL. For example, Icon set and FileData Nothing
                ' gives a column list ending in "ProgramCode,Icon" and values ending in ",NULL".
                ' The real bytes are written afterwards by SaveFileAndIconData.
                Return "insert into MenuOption(" &
                    "MenuId,Clave,ItemType,FileFullPath,ShortDescription,LongDescription,Parameters,CreationDate,ModificationDate,CreationUser,ModificationUser,FileDate,FileSize,UrlDocumentation,ProgramCode" & IIf(Not .Icon Is Nothing, ",Icon", "") & "" & IIf(Not .FileData Is Nothing, ",FileData", "") &
                    ") values (" & .MenuId & ",'" & sqlEscape(.Clave) & "'," & .ItemType & ",'" & sqlEscape(.FileFullPath) & "','" & sqlEscape(.ShortDescription) & "','" & sqlEscape(.LongDescription) & "','" & sqlEscape(.Parameters) & "','" &
                    Format(.CreationDate, STANDARD_DATE_FORMAT) & "','" & Format(.ModificationDate, STANDARD_DATE_FORMAT) & "','" & sqlEscape(.CreationUser) & "','" & sqlEscape(.ModificationUser) & "','" &
                    Format(.FileDate, STANDARD_DATE_FORMAT) & "'," & .FileSize & ",'" & sqlEscape(.UrlDocumentation) & "','" & sqlEscape(.ProgramCode) & "'" &
                    IIf(Not .Icon Is Nothing, ",NULL", "") & "" & IIf(Not .FileData Is Nothing, ",NULL", "") & "); select SCOPE_IDENTITY()"
            End With
        Else
            Throw New Exception("NULL Entity Object")
        End If
    End Function
    ''' <summary>
    ''' Inserts the text columns, then writes the binary columns for the new Id. It returns the
    ''' identity from the batch in GetInsertString.
    ''' </summary>
    Public Function Insert(MenuOption As EntityObjects.CLS_MenuOptionInfo) As Integer
        If Not MenuOption Is Nothing Then
            With MenuOption
                ' The scalar is the SCOPE_IDENTITY value from the batch, converted to Integer.
                Dim Id As Integer = SQL.SQLDisconectedSchema.ExecuteScalar(GetInsertString(MenuOption), m_ConnectionString)
                ' Runs after the insert so the row already exists for the adapter to load. Its
                ' Boolean result is ignored here.
                SaveFileAndIconData(Id, .Icon, .FileData)
                Return Id
            End With
        Else
            Throw New Exception("NULL Entity Object")
        End If

    End Function
    ''' <summary>
    ''' Writes Icon and FileData into an existing MenuOption row by loading it into a DataTable and
    ''' pushing the change back through the CLS_DATA adapter. It returns True only when the Id is
    ''' positive, at least one array is non-empty, and the row is found. In every other case it
    ''' returns False.
    ''' </summary>
    Public Function SaveFileAndIconData(OptionId As Integer, Icon As Byte(), FileData As Byte()) As Boolean
        If OptionId > 0 Then
            ' Empty arrays count as nothing to save. A zero-length Icon therefore leaves the
            ' stored Icon unchanged rather than clearing it.
            If (Icon IsNot Nothing AndAlso Icon.Length > 0) OrElse (FileData IsNot Nothing AndAlso FileData.Length > 0) Then
                Dim _data As New CLS_DATA(m_ConnectionString)
                ' Loads only Id and the two binary columns, so the adapter update touches nothing
                ' else.
                _data.SetDataAdapter_("select Id, FileData, Icon from MenuOption where Id = " & OptionId)
                Dim dt As New DataTable
                _data.DataAdapter.Fill(dt)
                ' No row for this Id means nothing is written, and the method falls through to
                ' return False.
                If dt.Rows.Count > 0 Then
                    For Each Row As DataRow In dt.Rows
                        If Icon IsNot Nothing AndAlso Icon.Length > 0 Then
                            Row("Icon") = Icon
                        End If
                        If FileData IsNot Nothing AndAlso FileData.Length > 0 Then
                            Row("FileData") = FileData
                        End If
                    Next
                    ' Sends the modified row back to the database through the adapter CLS_DATA
                    ' configured.
                    _data.DataAdapter.Update(dt)
                    Return True
                End If
            Else
                'Nothing to save...

            End If

        End If
        Return False
    End Function

#End Region
#Region "UPDATE"
    Public Function Update(MenuOption As EntityObjects.CLS_MenuOptionInfo) As Integer
        Try
            If Not MenuOption Is Nothing Then
                With MenuOption
                    Dim Id As Integer
                    ' The where clause matches on Clave or on Id. One call can therefore change
                    ' several rows, and the count reflects all of them.
                    Id = SqlHelper.ExecuteScalar(String.Format("update MenuOption  set MenuId = {0}, ItemType = {1}, FileFullPath = '{2}', ShortDescription = '{3}',LongDescription = '{4}',Parameters = '{5}',CreationDate = '{6}', ModificationDate = '{7}', CreationUser = '{8}', ModificationUser = '{9}', FileDate = '{10}', FileSize = {11}, UrlDocumentation = '{12}', ProgramCode = '{13}'  where Clave = '{14}' or Id = {15}; select @@ROWCOUNT",
                         .MenuId, .ItemType, sqlEscape(.FileFullPath), sqlEscape(.ShortDescription), sqlEscape(.LongDescription), sqlEscape(.Parameters), Format(.CreationDate, STANDARD_DATE_FORMAT), Format(.ModificationDate, STANDARD_DATE_FORMAT), sqlEscape(.CreationUser), sqlEscape(.ModificationUser), Format(.FileDate, STANDARD_DATE_FORMAT), .FileSize, sqlEscape(.UrlDocumentation), sqlEscape(.ProgramCode), sqlEscape(.Clave), .Id), m_ConnectionString)
                    ' The binary columns are written only when the update touched at least one
                    ' row.
                    If Id > 0 Then
                        ' As in SaveFileAndIconData, empty or Nothing arrays are skipped, so
                        ' stored bytes are kept.
                        If ((Not .Icon Is Nothing AndAlso .Icon.Length > 0) _
                            OrElse (Not .FileData Is Nothing AndAlso .FileData.Length > 0)) Then
                            Dim _data As New CLS_DATA(m_ConnectionString)
                            ' Reloads the row by the entity's Id only, even when the update above
                            ' matched by Clave.
                            _data.SetDataAdapter_("select Id, FileData, Icon from MenuOption where Id = " & .Id)
                            Dim dt As New DataTable
                            _data.DataAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                For Each Row As DataRow In dt.Rows
                                    ' A nested check with the same effect as the AndAlso form used
                                    ' for FileData below.
                                    If Not .Icon Is Nothing Then
                                        If .Icon.Length > 0 Then
                                            Row("Icon") = .Icon
                                        End If
                                    End If
                                    If Not .FileData Is Nothing AndAlso .FileData.Length > 0 Then
                                        Row("FileData") = .FileData
                                    End If
                                Next
                                _data.DataAdapter.Update(dt)
                            End If
                        End If
                    End If
                    ' The count from @@ROWCOUNT. For example, 0 means no row matched, and the
                    ' binary step was skipped.
                    Return Id
                End With
            Else
                Throw New Exception("NULL Entity Object")
            End If
        Catch ex As Exception
            ' Only the failing method name and the message reach the console. The caller sees just
            ' -1.
            Console.WriteLine(String.Format("Error: {0} {1}", ex.TargetSite.Name, ex.Message))
            Return -1
        End Try
    End Function
#End Region
#Region "Others"
    ''' <summary>
    ''' Inserts a menu option in two steps. The binary data is taken off the entity so the insert
    ''' text carries no Icon or FileData columns. The bytes are then written to the new row. The
    ''' caller's entity is left with Icon and FileData set to Nothing after the call.
    ''' </summary>
    Public Function CreateMenuOption(MenuOption As EntityObjects.CLS_MenuOptionInfo) As Integer
        If Not MenuOption Is Nothing Then
            Dim BinaryData As Byte() = Nothing
            Dim IconData As Byte() = Nothing
            ' The arrays are moved to locals and cleared on the entity, which makes
            ' GetInsertString omit both binary columns.
            If Not MenuOption.Icon Is Nothing Then
                IconData = MenuOption.Icon
                MenuOption.Icon = Nothing
            End If
            If Not MenuOption.FileData Is Nothing Then
                BinaryData = MenuOption.FileData
                MenuOption.FileData = Nothing
            End If
            ' Returns the new identity from the insert batch.
            Dim Id As Integer = SQL.SQLDisconectedSchema.ExecuteScalar(GetInsertString(MenuOption), m_ConnectionString)

            ' Binary data is written only for a positive Id and a non-empty array. An empty array
            ' leaves the column at its database default.
            If Id > 0 AndAlso ((Not IconData Is Nothing AndAlso IconData.Length > 0) _
                        OrElse (Not BinaryData Is Nothing AndAlso BinaryData.Length > 0)) Then
                Dim _data As New CLS_DATA(m_ConnectionString)
                ' Loads the freshly inserted row by its new Id so the adapter can fill in the
                ' binary columns.
                _data.SetDataAdapter_("select Id, FileData, Icon from MenuOption where Id = " & Id)
                Dim dt As New DataTable
                _data.DataAdapter.Fill(dt)
                If dt.Rows.Count > 0 Then
                    For Each Row As DataRow In dt.Rows
                        If Not IconData Is Nothing AndAlso IconData.Length > 0 Then
                            Row("Icon") = IconData
                        End If
                        If Not BinaryData Is Nothing AndAlso BinaryData.Length > 0 Then
                            Row("FileData") = BinaryData
                        End If
                    Next
                    _data.DataAdapter.Update(dt)
                End If
            End If

            ' The Id is returned even when no binary data was written.
            Return Id
        Else
            Throw New Exception("NULL Entity Object")
        End If

    End Function
    ''' <summary>
    ''' Deletes by the entity's Id only. Other fields are ignored.
    ''' </summary>
    Public Function Delete(MenuOption As EntityObjects.CLS_MenuOptionInfo) As Integer
        Try
            If Not MenuOption Is Nothing Then
                Dim Id As Integer = SQL.SQLDisconectedSchema.ExecuteScalar(String.Format("delete from MenuOption where Id = {0}", MenuOption.Id), m_ConnectionString)
                Return Id
            Else
                Throw New Exception("NULL Entity Object")
            End If
        Catch ex As Exception
            ' The original exception is replaced by a new one that carries only the message text.
            ' Its type and stack trace are lost to the caller.
            Dim msg As String = String.Format("Error: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Loads one option by Id. A missing row yields a new, empty entity rather than Nothing, so
    ''' callers cannot test for Nothing to detect absence.
    ''' </summary>
    Public Function GetEntityObject(Id As Integer, IncludeFile As Boolean) As EntityObjects.CLS_MenuOptionInfo
        Dim _dtOption As DataTable
        Dim _MenuOption As EntityObjects.CLS_MenuOptionInfo = Nothing
        Try
            ' The query always selects FileData and Icon. IncludeFile takes effect only when the
            ' row is mapped by the DataRow overload.
            _dtOption = SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("select ItemType,Id,FileData,Icon,MenuOption.FileFullPath, MenuOption.ShortDescription,MenuOption.LongDescription,MenuOption.Parameters, MenuOption.CreationDate,MenuOption.Clave,MenuOption.MenuId, MenuOption.UrlDocumentation, MenuOption.ProgramCode,MenuOption.ModificationDate, MenuOption.CreationUser, MenuOption.ModificationUser, MenuOption.FileDate, MenuOption.FileSize from MenuOption where Id = {1}", IIf(IncludeFile, "1=1 --", String.Empty), Id), m_ConnectionString)
            If _dtOption IsNot Nothing AndAlso _dtOption.Rows.Count > 0 Then
                _MenuOption = GetEntityObject(_dtOption.Rows(0), IncludeFile)
            Else
                ' A default entity stands in for "not found".
                _MenuOption = New EntityObjects.CLS_MenuOptionInfo
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return _MenuOption
    End Function
    ''' <summary>
    ''' Maps one DataRow to an entity. The row must contain every column read here, except FileData,
    ''' which is checked for. A Nothing row throws, and every error is rethrown as a plain Exception
    ''' carrying the message.
    ''' </summary>
    Public Function GetEntityObject(Row As DataRow, IncludeFile As Boolean) As EntityObjects.CLS_MenuOptionInfo
        Try
            If Not Row Is Nothing Then
                Dim MenuOption = New EntityObjects.CLS_MenuOptionInfo
                With MenuOption
                    ' Value-type columns are copied only when not DBNull. A null column leaves the
                    ' constructor's default in place.
                    If Not IsDBNull(Row.Item("Id")) Then
                        .Id = Row.Item("Id")
                    End If
                    If Not IsDBNull(Row.Item("Clave")) Then
                        .Clave = Row.Item("Clave")
                    End If
                    If Not IsDBNull(Row.Item("MenuId")) Then
                        .MenuId = Row.Item("MenuId")
                    End If
                    If Not IsDBNull(Row.Item("ItemType")) Then
                        .ItemType = Row.Item("ItemType")
                    End If
                    ' Text columns use ToString().Trim(). A DBNull becomes an empty string, and
                    ' padding from fixed-width columns is removed.
                    .FileFullPath = Row.Item("FileFullPath").ToString().Trim()
                    .ShortDescription = Row.Item("ShortDescription").ToString().Trim()
                    .LongDescription = Row.Item("LongDescription").ToString().Trim()
                    .Parameters = Row.Item("Parameters").ToString().Trim()
                    ' Icon is read only when IncludeFile is true. AndAlso keeps the column from
                    ' being touched otherwise.
                    If IncludeFile AndAlso Not IsDBNull(Row.Item("Icon")) Then
                        .Icon = Row.Item("Icon")
                    End If
                    If Not IsDBNull(Row.Item("CreationDate")) Then
                        .CreationDate = Row.Item("CreationDate")
                    End If
                    If Not IsDBNull(Row.Item("ModificationDate")) Then
                        .ModificationDate = Row.Item("ModificationDate")
                    End If
                    .CreationUser = Row.Item("CreationUser").ToString().Trim()
                    .ModificationUser = Row.Item("ModificationUser").ToString().Trim()
                    If Not IsDBNull(Row.Item("FileDate")) Then
                        .FileDate = Row.Item("FileDate")
                    End If
                    If Not IsDBNull(Row.Item("FileSize")) Then
                        .FileSize = Row.Item("FileSize")
                    End If
                    ' FileData additionally needs the column to exist, so rows from queries that
                    ' leave FileData out can still be mapped with IncludeFile true.
                    If IncludeFile AndAlso Row.Table.Columns.Contains("FileData") AndAlso Not IsDBNull(Row.Item("FileData")) Then
                        .FileData = Row.Item("FileData")
                    End If
                    .UrlDocumentation = Row.Item("UrlDocumentation").ToString().Trim()
                    .ProgramCode = Row.Item("ProgramCode").ToString().Trim()

                End With
                Return MenuOption
            Else

                Throw New Exception("NULL DataRow")

            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    ''' <summary>
    ''' A query-by-example search. Each field of OptionMenu that differs from a freshly constructed
    ''' entity becomes an equality filter, and the filters are joined with AND. It returns Nothing,
    ''' not an empty list, when no row matches.
    ''' </summary>
    Public Function FindBy(OptionMenu As EntityObjects.CLS_MenuOptionInfo, IncludeFile As Boolean) As List(Of EntityObjects.CLS_MenuOptionInfo)
        Try
            If (Not OptionMenu Is Nothing) Then
                ' The reference entity p holds the constructor defaults. A field left at its
                ' default is not filtered on.
                Dim p As New EntityObjects.CLS_MenuOptionInfo
                Dim _sqlQuery As New Text.StringBuilder
                With OptionMenu
                    ' Text fields are compared trimmed and case-insensitively. A value that
                    ' differs from the default only in case or padding adds no filter. Both
                    ' strings must be non-Nothing, or Trim throws and the error is rethrown.
                    If p.FileFullPath.Trim().ToUpper() <> .FileFullPath.Trim().ToUpper() Then
                        _sqlQuery.Append(ComposeFindByEval(_sqlQuery.ToString(), "FileFullPath", sqlEscape(OptionMenu.FileFullPath)))
                    End If
                    If p.Id <> .Id Then
                        _sqlQuery.Append(ComposeFindByEval(_sqlQuery.ToString(), "Id", .Id))
                    End If
                    If p.ItemType <> .ItemType Then
                        _sqlQuery.Append(ComposeFindByEval(_sqlQuery.ToString(), "ItemType", .ItemType))
                    End If
                    If p.Clave.Trim().ToUpper() <> .Clave.Trim().ToUpper() Then
                        _sqlQuery.Append(ComposeFindByEval(_sqlQuery.ToString(), "Clave", sqlEscape(OptionMenu.Clave)))
                    End If
                    If p.LongDescription.Trim().ToUpper() <> .LongDescription.Trim().ToUpper() Then
                        _sqlQuery.Append(ComposeFindByEval(_sqlQuery.ToString(), "LongDescription", sqlEscape(OptionMenu.LongDescription)))
                    End If
                    If p.MenuId <> .MenuId Then
                        _sqlQuery.Append(ComposeFindByEval(_sqlQuery.ToString(), "MenuId", OptionMenu.MenuId))
                    End If
                    If p.ModificationUser.Trim().ToUpper() <> .ModificationUser.Trim().ToUpper() Then
                        _sqlQuery.Append(ComposeFindByEval(_sqlQuery.ToString(), "ModificationUser", sqlEscape(OptionMenu.ModificationUser)))
                    End If
                    If p.CreationUser.Trim().ToUpper() <> .CreationUser.Trim().ToUpper() Then
                        _sqlQuery.Append(ComposeFindByEval(_sqlQuery.ToString(), "CreationUser", sqlEscape(OptionMenu.CreationUser)))
                    End If
                    If p.Parameters.Trim().ToUpper() <> .Parameters.Trim().ToUpper() Then
                        _sqlQuery.Append(ComposeFindByEval(_sqlQuery.ToString(), "Parameters", sqlEscape(OptionMenu.Parameters)))
                    End If
                    If p.ShortDescription.Trim().ToUpper() <> .ShortDescription.Trim().ToUpper() Then
                        _sqlQuery.Append(ComposeFindByEval(_sqlQuery.ToString(), "ShortDescription", sqlEscape(OptionMenu.ShortDescription)))
                    End If
                    ' Same trimmed, case-insensitive test done with String.Compare.
                    If String.Compare(p.UrlDocumentation.Trim(), .UrlDocumentation.Trim(), True) <> 0 Then
                        _sqlQuery.Append(ComposeFindByEval(_sqlQuery.ToString(), "UrlDocumentation", sqlEscape(OptionMenu.UrlDocumentation)))
                    End If
                    ' Unlike the other text fields, ProgramCode is compared without trimming.
                    If String.Compare(p.ProgramCode, .ProgramCode, True) <> 0 Then
                        _sqlQuery.Append(ComposeFindByEval(_sqlQuery.ToString(), "ProgramCode", sqlEscape(OptionMenu.ProgramCode)))
                    End If
                End With
                ' Filters are appended in field order. For example, Clave "abc" and MenuId 3 give
                ' "where Clave='abc' AND MenuId='3'". With no differing field, the where clause is
                ' omitted and every row is returned.
                If _sqlQuery.ToString().Trim() <> String.Empty Then
                    _sqlQuery = New Text.StringBuilder(String.Format("where {0} ", _sqlQuery.ToString().Trim()))
                End If
                ' The selected columns match what GetEntityObject(DataRow, ...) reads, including
                ' FileData.
                Dim _dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("select ItemType,Clave,Id,FileData,Icon,MenuOption.FileFullPath, MenuOption.ShortDescription,MenuOption.LongDescription,MenuOption.Parameters, MenuOption.CreationDate,MenuId,MenuOption.UrlDocumentation,MenuOption.ProgramCode,MenuOption.ModificationDate, MenuOption.CreationUser, MenuOption.ModificationUser, MenuOption.FileDate, MenuOption.FileSize from MenuOption {0}", _sqlQuery.ToString().Trim()), m_ConnectionString)
                If Not _dt Is Nothing Then
                    If _dt.Rows.Count > 0 Then
                        Dim lstMenuOption As New List(Of EntityObjects.CLS_MenuOptionInfo)
                        For Each drow As DataRow In _dt.Rows
                            lstMenuOption.Add(GetEntityObject(drow, IncludeFile))
                        Next
                        ' One entity per row, mapped with the caller's IncludeFile flag.
                        Return lstMenuOption
                    End If
                End If
            Else
                Throw New Exception("NULL Entity Object")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Error: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        ' Reached when the query returns no rows or a Nothing table.
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns one "Field='Value'" term, prefixed with " AND " when CurrentQuery already has text.
    ''' Numbers arrive converted to strings, so they are quoted too, as in Id='5'. Value is inserted
    ''' as given, so callers escape text first.
    ''' </summary>
    Private Function ComposeFindByEval(CurrentQuery As String, Field As String, Value As String) As String
        Dim _sqlExp As New System.Text.StringBuilder
        If Not String.IsNullOrEmpty(CurrentQuery) Then
            _sqlExp.Append(" AND ")
        End If
        _sqlExp.Append(String.Format("{0}='{1}'", Field, Value))
        Return _sqlExp.ToString()

    End Function

    ''' <summary>
    ''' Returns every option with Icon but without FileData. The table is handed over as is, with no
    ''' mapping to entities.
    ''' </summary>
    Public Function GetOptionTable() As DataTable
        Try
            Dim _dt As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable("select ItemType,Id,Icon,MenuOption.FileFullPath, MenuOption.ShortDescription,MenuOption.LongDescription,MenuOption.Parameters, MenuOption.CreationDate,MenuOption.UrlDocumentation,MenuOption.ProgramCode,MenuOption.MenuId,MenuOption.ModificationDate, MenuOption.CreationUser, MenuOption.ModificationUser, MenuOption.FileDate, MenuOption.FileSize from MenuOption", m_ConnectionString)
            Return _dt
        Catch ex As Exception
            Dim msg As String = String.Format("Error: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Builds a command text line by line from "--" lines that record the user's initials, position
    ''' and either the given group or the groups looked up for the initials. That text is then
    ''' executed against m_ConnectionString.
    ''' </summary>
    Public Function GetOptionTableForUSer(Initials As String, PositionCode As String, GroupCode As String) As DataTable

        ' AppendLine ends each piece with a newline, so each "--" only affects its own line.
        Dim _Cmd As New Text.StringBuilder("-- sql usabo en tabla opciones MenuOption  y usuarios welravia ")
        _Cmd.AppendLine()
        _Cmd.AppendLine(String.Format("--inicial del usuario {0}", SingleLineComment(Initials)))

        _Cmd.AppendLine(String.Format("-- puesto del usuario {0}", SingleLineComment(PositionCode)))
        ' With blank or whitespace initials, GroupCode is recorded as given. Otherwise the groups
        ' come from GetGroupUser.
        If String.IsNullOrWhiteSpace(Initials) Then
            _Cmd.AppendLine(String.Format("-- grupo del usuario {0}", SingleLineComment(GroupCode)))
        Else
            ' Reads the user's groups from the separate connection GetGroupUser uses.
            Dim _dt As DataTable = GetGroupUser(Initials)
            Dim _groups As String = " "



            For Each dv As DataRow In _dt.Rows
                _groups = _groups & String.Format("'{0}',", sqlEscape(dv("GroupCode").ToString()))
            Next
            ' For example, groups A and B build " 'A','B'," and this trim gives " 'A','B'". With
            ' no groups, the string stays a single space, and a second space is then added.
            _groups = _groups.TrimEnd(",")
            _groups = _groups & " "
            _Cmd.AppendLine(String.Format("-- grupos del usuario {0}", _groups))
        End If

        _Cmd.AppendLine("")
        ' Runs the assembled text as one batch and returns its table.
        Return SqlHelper.ExecuteDatatable(_Cmd.ToString, m_ConnectionString)
    End Function
    ''' <summary>
    ''' Returns an empty string for Nothing. Otherwise each CR and each LF becomes a space, so "a"
    ''' CR LF "b" becomes "a  b". This keeps the value on the "--" line it is written into.
    ''' </summary>
    Private Shared Function SingleLineComment(Value As String) As String
        If Value Is Nothing Then Return String.Empty
        Return Value.Replace(vbCr, " ").Replace(vbLf, " ")
    End Function
    ''' <summary>
    ''' Lists a user's group names, aliased as GroupCode, by joining usg to usu on the user code and
    ''' filtering by initials. Single quotes in the initials are doubled before they are placed in
    ''' the literal.
    ''' </summary>
    Public Function GetGroupUser(INICPW As String) As DataTable
        Dim Query As New Text.StringBuilder()
        ' Queries through CONFIG.CONN_STRING_PASS, not m_ConnectionString, so CONFIG must be set
        ' even when the class was built with an explicit connection string.
        Query.AppendLine(String.Format("select   G.DESTG  as 'GroupCode' from nadb.usg G inner join nadb.usu U on U.Codicpw = G.CODIGU where U.INICPW = '{0}' ", Replace(INICPW, "'", "''")))
        Return SqlHelper.ExecuteDatatable(Query.ToString, CONFIG.CONN_STRING_PASS)


    End Function
    ''' <summary>
    ''' Returns all options as a raw DataTable.
    ''' </summary>
    Public Function GetOptionTable(IncludeFileData As Boolean) As DataTable
        Try
            ' The explicit list puts ProgramCode, FileData when requested, Icon and two aliases of
            ' ProgramCode (Nombre and NOMBRE2) ahead of every column that MenuOption.* then brings
            ' in.
            Dim _dt As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable("select MenuOption.ProgramCode," & IIf(IncludeFileData, "FileData,", String.Empty) & "Icon, (MenuOption.ProgramCode) as Nombre, (MenuOption.ProgramCode) as NOMBRE2, MenuOption.* from MenuOption", m_ConnectionString)
            Return _dt
        Catch ex As Exception
            Dim msg As String = String.Format("Error: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

#End Region

End Class
End Namespace
