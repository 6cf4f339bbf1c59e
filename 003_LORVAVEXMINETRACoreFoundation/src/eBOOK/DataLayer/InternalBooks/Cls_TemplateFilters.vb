Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.InternalBooks
    Public Class CLS_TemplateFilters
        ''' <summary>
        ''' Book key handed to Functions.GetHeaderTableName and Functions.GetDetailTableName, so
        ''' every read in this class resolves its header and detail table names from it instead of
        ''' hard-coding them.
        ''' </summary>
        Public Const bookName As String = "TemplateFilters_Sist"
        Public Property FilterId As Integer
        Public Property TemplateId As Integer
        ''' <summary>
        ''' Text properties start as empty strings rather than Nothing. FindBy relies on this: it
        ''' compares a caller's object against a freshly built one, and only properties that differ
        ''' from these defaults become search conditions.
        ''' </summary>
        Public Property FilterSelection As String = String.Empty
        Public Property FilterDescription As String = String.Empty
        ''' <summary>
        ''' Written as 1 or 0 on save. When loading, either a Boolean column or a positive number
        ''' gives True.
        ''' </summary>
        Public Property ModifiedQuery As Boolean = False
        ''' <summary>
        ''' Stays Nothing unless it is assigned or loaded. GetFilterCollection also returns Nothing,
        ''' not an empty list, when the filter has no detail rows, so check for Nothing before
        ''' enumerating.
        ''' </summary>
        Public Property FilterCollection As List(Of CLS_TemplateFilters_Detail)

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Loads the header row and its detail rows for this id. If no header row is found, the
        ''' object keeps its defaults (FilterId 0, empty strings, no collection) and only a console
        ''' message shows that.
        ''' </summary>
        Public Sub New(ByVal filterid As Integer)
            CargarDatos(filterid)
        End Sub

        ''' <summary>
        ''' Inserts current template filter cfg.
        ''' </summary>
        ''' <returns> inserted TemplateFilter Id.</returns>
        Public Function Insert() As Integer
            ' Insert builds one anonymous PL/SQL block (header insert, detail inserts, then a
            ' select of TemplateFilters_SQ.currval) and sends it in a single ExecuteScalar call.
            ' The header and its details therefore go to the database together, and the scalar
            ' result becomes the returned id.
            Dim _SQLString As String
            Dim _dt As DataTable
            Dim _Owner As String = String.Empty
            Dim _scheme As String = String.Empty
            Dim _Usuario As String = String.Empty
            Dim _result As Integer
            Try

                ' When there is no configuration or the system connection string is blank, nothing
                ' is written. The method returns 0 without throwing, so a 0 result must be treated
                ' as "not saved".
                If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then


                    ' Looks up the valid synonym named templatefilters_sist and reads OUT_PING and
                    ' OUT_SCHEME for it. Only the first returned row is used: OUT_PING qualifies
                    ' the header table and OUT_SCHEME qualifies the detail table.
                    _SQLString = "Select PING.OUT_PING as OUT_PING, PING.OUT_SCHEME as OUT_SCHEME From V$ESTADOS obj, table(PING.ENLACE) PING where obj.STATUS='VALID' and  lower(object_name)='templatefilters_sist'  and object_type='SYNONYM' and obj.owner = PING.OUT_PING"
                    _dt = SqlHelper.ExecuteDatatable(_SQLString, [GLOBAL].CONFIG.SystemConnectionString)

                    If _dt IsNot Nothing Then
                        If _dt.Rows.Count > 0 Then
                            _Owner = _dt.Rows(0)("OUT_PING").ToString.Trim
                            _scheme = _dt.Rows(0)("OUT_SCHEME").ToString.Trim

                            ' ib_login gets the user's Iniciales only when a global user exists
                            ' with a non-blank Login. Otherwise an empty string is stored.
                            If [GLOBAL].gUsuario IsNot Nothing Then
                                If [GLOBAL].gUsuario.Login.Trim <> String.Empty Then
                                    _Usuario = [GLOBAL].gUsuario.Iniciales
                                End If
                            End If

                            ' Both qualifiers must be non-blank. If either is missing, as with an
                            ' empty lookup result, the method only logs "Internal Table not found"
                            ' and returns 0.
                            If _Owner.Trim <> String.Empty AndAlso _scheme.Trim <> String.Empty Then

                                _SQLString = ""
                                ' Text is cut before saving: FilterSelection to its first 4000
                                ' characters and FilterDescription to its first 1000, both escaped
                                ' with Funciones.sqlEscape. For example, a 4500-character
                                ' selection loses its last 500 characters with no error.
                                _SQLString &= "Insert into " & _Owner & ".TemplateFilters (ib_login,TemplateId,FilterSelection,FilterDescription,ModifiedQuery) values (" &
                                    "'" & _Usuario & "'," &
                                    CStr(Me.TemplateId) & "," &
                                    "'" & Funciones.sqlEscape(Mid(Me.FilterSelection, 1, 4000)) & "'," &
                                    "'" & Funciones.sqlEscape(Mid(Me.FilterDescription, 1, 1000)) & "'," & IIf(Me.ModifiedQuery, "1", "0") & ");" & vbCrLf & " " & vbCrLf

                                ' Nothing entries in FilterCollection are skipped. An empty or
                                ' Nothing collection produces a header-only block.
                                If Me.FilterCollection IsNot Nothing AndAlso Me.FilterCollection.Count > 0 Then
                                    For Each _filterDta As CLS_TemplateFilters_Detail In Me.FilterCollection
                                        If _filterDta IsNot Nothing Then
                                            With _filterDta
                                                ' Each detail row takes TemplateFilters_SQ.currval
                                                ' as its FilterId, so it links to the header through
                                                ' the sequence's current value in the same session.
                                                ' The header insert must therefore stay first in the
                                                ' block. Text fields have single quotes doubled, so
                                                ' O'Neil is stored as 'O''Neil'. EnvironmentVariable
                                                ' and FieldHelpId go in as bare numbers, and Ask and
                                                ' Obligatorio as 1 or 0.
                                                _SQLString &= "Insert into " & _scheme & ".TemplateFiltersDetail" &
                                               "(FilterId,ib_login,VariableName,Concatena,FieldDescription,FieldName,FieldBookType,SectionType,Operator,DefValue,Ask,EnvironmentVariable,FieldHelpID,Obligatorio) values (" &
                                               "TemplateFilters_SQ.currval," &
                                               "'" & _Usuario & "'," &
                                               "'" & Replace(.VariableName, "'", "''") & "'," &
                                               "'" & Replace(.Concatena, "'", "''") & "'," &
                                               "'" & Replace(.FieldDescription, "'", "''") & "'," &
                                               "'" & Replace(.FieldName, "'", "''") & "'," &
                                               "'" & Replace(.FieldBookType, "'", "''") & "'," &
                                               "'" & Replace(.SectionType, "'", "''") & "'," &
                                               "'" & Replace(.Operator, "'", "''") & "'," &
                                               "'" & Funciones.sqlEscape(.DefValue) & "'," &
                                               IIf(.Ask, "1", "0") & "," & .EnvironmentVariable & "," & .FieldHelpId & "," & IIf(.Obligatorio, "1", "0") & ");" & vbCrLf

                                            End With
                                        End If
                                    Next
                                End If
                                _SQLString &= "select TemplateFilters_SQ.currval"
                                _SQLString &= " from dual;"

                                ' The statements are joined with semicolons and line breaks and
                                ' wrapped in Begin…End, so the database runs them as one block in
                                ' one round trip.
                                _SQLString = "Begin " & _SQLString & " End;"

                                ' CInt converts the scalar returned for the trailing currval
                                ' select. A Nothing or non-numeric result makes CInt throw, which
                                ' the Catch below turns into a wrapped exception.
                                _result = CInt(SqlHelper.ExecuteScalar(_SQLString, [GLOBAL].CONFIG.SystemConnectionString))

                            Else
                                Console.WriteLine("Internal Table not found")
                            End If
                        Else
                            Console.WriteLine("Internal Table not found")
                        End If
                    Else
                        Console.WriteLine("Internal Table not found")
                    End If

                Else
                    Console.WriteLine("GLOBAL.CONFIG.SystemConnectionString is empty.")
                End If


            Catch ex As Exception
                ' Every failure comes out as a plain Exception whose message starts with the class
                ' and method name. The original exception type and stack are not passed on, so
                ' callers can only tell errors apart by their text.
                Dim Message As String = String.Format("Error: Cls_TemplateFilters.Insert.{0}.", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return _result
        End Function
        ''' <summary>
        ''' Updates current template filter cfg.
        ''' </summary>
        Public Function Update() As Integer
            ' Update uses the same synonym lookup, user initials and failure paths as Insert.
            ' Instead of inserting a header, it rewrites the existing header row and replaces all
            ' of its detail rows in one PL/SQL block.
            Dim _SQLString As String
            Dim _dt As DataTable
            Dim _Owner As String
            Dim _scheme As String
            Dim _Usuario As String = String.Empty
            Dim _result As Integer
            Try

                If [GLOBAL].CONFIG IsNot Nothing AndAlso [GLOBAL].CONFIG.SystemConnectionString.Trim <> String.Empty Then


                    _SQLString = "Select PING.OUT_PING as OUT_PING, PING.OUT_SCHEME as OUT_SCHEME From V$ESTADOS obj, table(PING.ENLACE) PING where obj.STATUS='VALID' and  lower(object_name)='templatefilters_sist'  and object_type='SYNONYM' and obj.owner = PING.OUT_PING"
                    _dt = SqlHelper.ExecuteDatatable(_SQLString, [GLOBAL].CONFIG.SystemConnectionString)

                    If _dt IsNot Nothing Then
                        If _dt.Rows.Count > 0 Then
                            _Owner = _dt.Rows(0)("OUT_PING").ToString.Trim
                            _scheme = _dt.Rows(0)("OUT_SCHEME").ToString.Trim

                            If [GLOBAL].gUsuario IsNot Nothing Then
                                If [GLOBAL].gUsuario.Login.Trim <> String.Empty Then
                                    _Usuario = [GLOBAL].gUsuario.Iniciales
                                End If
                            End If

                            If _Owner.Trim <> String.Empty AndAlso _scheme.Trim <> String.Empty Then

                                ' Math.Abs is applied to FilterId everywhere in this block, so a
                                ' FilterId of -7 reads, updates and re-keys the details of row 7.
                                _SQLString = "SELECT Id FROM " & _Owner & ".TemplateFilters WHERE Id=" & Math.Abs(Me.FilterId) & ";"

                                ' The header columns are overwritten with the current property
                                ' values, with the same 4000- and 1000-character cuts and escaping
                                ' that Insert uses. ib_login is refreshed to the current user's
                                ' initials.
                                _SQLString &= "UPDATE " & _Owner & ".Templatefilters set ib_login = '" & _Usuario & "'," &
                                                    "Templateid = " & CStr(Me.TemplateId) & "," &
                                                    "FilterSelection = '" & Funciones.sqlEscape(Mid(Me.FilterSelection, 1, 4000)) & "'," & "FilterDescription = '" & Funciones.sqlEscape(Mid(Me.FilterDescription, 1, 1000)) & "'," & "Modifiedquery = " & IIf(Me.ModifiedQuery, "1", "0") &
                                                    " where id = " & Math.Abs(Me.FilterId) & ";" & vbCrLf & " " & vbCrLf

                                ' All existing detail rows for the filter are deleted before the
                                ' collection is re-inserted, so the stored details always mirror
                                ' FilterCollection exactly. A Nothing or empty collection leaves
                                ' the filter with no detail rows.
                                _SQLString = _SQLString & "Delete from " & _scheme & ".TemplateFiltersDetail where FilterId=" & Math.Abs(Me.FilterId) & ";"

                                If Me.FilterCollection IsNot Nothing Then
                                    If Me.FilterCollection.Count > 0 Then
                                        For Each _filterDta As CLS_TemplateFilters_Detail In Me.FilterCollection
                                            If _filterDta IsNot Nothing Then
                                                With _filterDta
                                                    ' Unlike Insert, each detail row takes the filter's
                                                    ' own id (made positive) as FilterId, not the
                                                    ' sequence value. The escaping and the numeric and
                                                    ' Boolean formatting match Insert.
                                                    _SQLString &= "Insert into " & _scheme & ".TemplateFiltersDetail" &
                                                   "(FilterId,ib_login,VariableName,Concatena,FieldDescription,FieldName,FieldBookType,SectionType,Operator,DefValue,Ask,EnvironmentVariable,FieldHelpID,Obligatorio)" &
                                                   " values (" & Math.Abs(Me.FilterId) & "," &
                                                   "'" & _Usuario & "'," &
                                                   "'" & Replace(.VariableName, "'", "''") & "'," &
                                                   "'" & Replace(.Concatena, "'", "''") & "'," &
                                                   "'" & Replace(.FieldDescription, "'", "''") & "'," &
                                                   "'" & Replace(.FieldName, "'", "''") & "'," &
                                                   "'" & Replace(.FieldBookType, "'", "''") & "'," &
                                                   "'" & Replace(.SectionType, "'", "''") & "'," &
                                                   "'" & Replace(.Operator, "'", "''") & "'," &
                                                   "'" & Funciones.sqlEscape(.DefValue) & "'," &
                                                   IIf(.Ask, "1", "0") & "," & .EnvironmentVariable & "," & .FieldHelpId & "," & IIf(.Obligatorio, "1", "0") & ");" & vbCrLf

                                                End With
                                            End If
                                        Next
                                    End If

                                End If

                                ' The block ends with the same currval select as Insert, and the
                                ' scalar it returns is the value this method returns.
                                _SQLString &= "select TemplateFilters_SQ.currval from dual;"

                                _SQLString = "Begin " & _SQLString & " End;"

                                _result = CInt(SqlHelper.ExecuteScalar(_SQLString, [GLOBAL].CONFIG.SystemConnectionString))

                            Else
                                Console.WriteLine("Internal Table not found")
                            End If
                        Else
                            Console.WriteLine("Internal Table not found")
                        End If
                    Else
                        Console.WriteLine("Internal Table not found")
                    End If

                Else
                    Console.WriteLine("GLOBAL.CONFIG.SystemConnectionString is empty.")
                End If


            Catch ex As Exception
                Dim Message As String = String.Format("Error: Cls_TemplateFilters.Update.{0}.", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return _result
        End Function

#Region " Shared Methods "

        ''' <summary>
        ''' Runs only from the id constructor. It fills this instance from the first header row
        ''' returned by GetFilterEnc, then loads the details with GetFilterCollection. On any error
        ''' it logs the failing member's name and rethrows the original exception unchanged.
        ''' </summary>
        Private Sub CargarDatos(ByVal filter_id As Integer)
            Try
                Dim _table As DataTable = GetFilterEnc(filter_id)

                If _table IsNot Nothing Then
                    If _table.Rows.Count > 0 Then

                        ' Null Id or TemplateId leaves the property at 0 instead of throwing on
                        ' conversion.
                        If Not IsDBNull(_table.Rows(0)("Id")) Then
                            FilterId = CInt(_table.Rows(0)("Id"))
                        End If

                        If Not IsDBNull(_table.Rows(0)("TemplateId")) Then
                            TemplateId = CInt(_table.Rows(0)("TemplateId"))
                        End If

                        ' ToString on a DBNull yields an empty string, so null text columns load
                        ' as "" and keep the non-Nothing defaults that FindBy compares against.
                        Me.FilterSelection = _table.Rows(0)("FilterSelection").ToString.Trim
                        Me.FilterDescription = _table.Rows(0)("FilterDescription").ToString.Trim

                        ' The column's runtime type decides how it is read. A Boolean column is
                        ' converted directly. Any numeric value above 0 sets True, for example 1 →
                        ' True, while 0 or -1 leave the False default.
                        If Not IsDBNull(_table.Rows(0)("ModifiedQuery")) Then

                            If GetType(Boolean).Equals(_table.Columns("ModifiedQuery").DataType) Then
                                Me.ModifiedQuery = CBool(_table.Rows(0)("ModifiedQuery"))
                            ElseIf IsNumeric(_table.Rows(0)("ModifiedQuery")) AndAlso CInt(_table.Rows(0)("ModifiedQuery")) > 0 Then
                                Me.ModifiedQuery = True
                            End If
                        End If

                        ' Details are fetched with the id that was passed in, not the Id read back
                        ' from the row. If the header lookup returned nothing, this line is never
                        ' reached and FilterCollection stays Nothing.
                        Me.FilterCollection = GetFilterCollection(filter_id)

                    Else
                        Console.WriteLine("Internal Table not found")
                    End If
                Else
                    Console.WriteLine("Internal Table not found")
                End If
            Catch ex As Exception
                Console.WriteLine("Class = Cls_TemplateFilters; Method = Cargar_datos(A); Error = " & ex.TargetSite.Name & " " & ex.Message)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Returns the header row(s) whose Id equals filter_id, as a DataTable read through the
        ''' system connection. The table can be empty when no row matches. Errors are wrapped and
        ''' rethrown.
        ''' </summary>
        Public Shared Function GetFilterEnc(ByVal filter_id As Integer) As DataTable
            Dim _result As DataTable = Nothing
            Try
                Dim _headerTable As String = Functions.GetHeaderTableName(bookName)
                Dim _Claves As DataTable = SqlHelper.ExecuteDatatable("Select * from " & _headerTable & " where Id=" & CStr(filter_id) & " order by Id", [GLOBAL].CONFIG.SystemConnectionString)

                _result = _Claves

            Catch ex As Exception
                Dim Message As String = String.Format("Error: Cls_TemplateFilters.GetFilterEnc.{0}.", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return _result
        End Function

        ''' <summary>
        ''' Returns the detail rows for a filter, sorted by VariableName. A blank detail table name
        ''' is treated as an error rather than returning an empty table, so callers get an exception
        ''' in that case.
        ''' </summary>
        Public Shared Function GetFilterDetail(ByVal filter_id As Integer) As DataTable
            Dim _result As DataTable = Nothing
            Try
                Dim _detailTable As String = Functions.GetDetailTableName(bookName)

                If _detailTable.Trim = String.Empty Then
                    Throw New Exception("Error: Cls_TemplateFilters.GetFilterDetail.Internal Table not found.")
                End If

                Dim _Claves As DataTable = SqlHelper.ExecuteDatatable("Select * from " & _detailTable & " Where FilterId=" & CStr(filter_id) & " order by VariableName", [GLOBAL].CONFIG.SystemConnectionString)

                _result = _Claves

            Catch ex As Exception
                Dim Message As String = String.Format("Error: Cls_TemplateFilters.GetFilterDetail.{0}.", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return _result
        End Function

        ''' <summary>
        ''' Turns the rows from GetFilterDetail into CLS_TemplateFilters_Detail objects in the same
        ''' VariableName order. It returns Nothing when the table is Nothing or has no rows, so
        ''' callers must handle Nothing as "no details".
        ''' </summary>
        Public Shared Function GetFilterCollection(ByVal filter_id As Integer) As List(Of CLS_TemplateFilters_Detail)
            Dim _result As List(Of CLS_TemplateFilters_Detail) = Nothing
            Try

                Dim _FilterCollection As DataTable = GetFilterDetail(filter_id)

                If _FilterCollection IsNot Nothing Then

                    If _FilterCollection.Rows.Count > 0 Then

                        Dim _ListHlp As New List(Of CLS_TemplateFilters_Detail)

                        For Each _row As DataRow In _FilterCollection.Rows

                            Dim _FilterDta As New CLS_TemplateFilters_Detail
                            With _FilterDta

                                ' Columns are read by their upper-case names. Null Id, Ask,
                                ' Obligatorio, EnvironmentVariable and FieldHelpId keep the detail
                                ' object's defaults instead of failing conversion.
                                If Not IsDBNull(_row("ID")) Then
                                    .Id = CInt(_row("ID"))
                                End If

                                ' Text columns are trimmed and null ones become "", so every text
                                ' property of a loaded detail is non-Nothing, as the Replace and
                                ' Trim calls in the save and where-building code expect.
                                .VariableName = _row("VARIABLENAME").ToString.Trim
                                .Concatena = _row("CONCATENA").ToString.Trim
                                .FieldDescription = _row("FIELDDESCRIPTION").ToString.Trim
                                .FieldName = _row("FIELDNAME").ToString.Trim
                                .FieldBookType = _row("FIELDBOOKTYPE").ToString.Trim
                                .SectionType = _row("SECTIONTYPE").ToString.Trim
                                .Operator = _row("OPERATOR").ToString.Trim
                                .DefValue = _row("DEFVALUE").ToString.Trim

                                If Not IsDBNull(_row("ASK")) Then
                                    .Ask = CBool(_row("ASK"))
                                End If

                                If Not IsDBNull(_row("OBLIGATORIO")) Then
                                    .Obligatorio = CBool(_row("OBLIGATORIO"))
                                End If

                                If Not IsDBNull(_row("ENVIRONMENTVARIABLE")) Then
                                    .EnvironmentVariable = CInt(_row("ENVIRONMENTVARIABLE"))
                                End If

                                If Not IsDBNull(_row("FIELDHELPID")) Then
                                    .FieldHelpId = CInt(_row("FIELDHELPID"))
                                End If

                            End With

                            _ListHlp.Add(_FilterDta)
                        Next

                        _result = _ListHlp

                    End If

                End If
            Catch ex As Exception
                Dim Message As String = String.Format("Error: Cls_TemplateFilters.GetFilterCollection.{0}.", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return _result
        End Function

        ''' <summary>
        ''' Builds a single condition such as "FieldName op value". If any of the four arguments is
        ''' blank it returns an empty string. Arguments that are Nothing throw on Trim and surface
        ''' as a wrapped exception.
        ''' </summary>
        Private Shared Function GetClause(ByVal fieldType As String, ByVal fieldName As String, ByVal operatorValue As String, ByVal filterValue As String) As String
            Dim _bClause As String = String.Empty
            Dim _expression As String = String.Empty

            Try
                If fieldType.Trim <> String.Empty AndAlso fieldName.Trim <> String.Empty AndAlso operatorValue.Trim <> String.Empty AndAlso filterValue.Trim <> String.Empty Then

                    ' The field type is trimmed and upper-cased before it is matched against the
                    ' bkFieldType constants, so the case of the stored type does not matter here.
                    Select Case fieldType.ToString.Trim.ToUpper
                        Case bkFieldType.FieldType_Caracter, bkFieldType.FieldType_CaracterGlobal
                            ' For character types the value is quoted with its apostrophes
                            ' doubled. With the bkOperator.EqualTo_IgualComparacion operator it is
                            ' always written as "=", otherwise the operator is used as given. For
                            ' example, Name with operator LIKE and value A% gives "Name LIKE 'A%'
                            ' ".
                            _bClause &= fieldName.ToString.Trim & " " &
                                        IIf(operatorValue.ToString.Trim = bkOperator.EqualTo_IgualComparacion, "= '", operatorValue.ToString.Trim & " '") &
                                        Replace(filterValue.ToString.Trim, "'", "''") &
                                        IIf(operatorValue.ToString.Trim = bkOperator.EqualTo_IgualComparacion, "' ", "' ")
                        Case bkFieldType.FieldType_Fecha
                            ' A date value is passed to to_date with the DD/MM/YYYY mask only when
                            ' IsDate accepts it. Otherwise the method returns an empty string, so
                            ' an unparseable date adds no condition at all.
                            If IsDate(filterValue.Trim) Then
                                _bClause = _bClause &
                                        fieldName.ToString.Trim & " " &
                                        operatorValue.ToString.Trim & " to_date(to_char('" & filterValue.ToString.Trim & "'),'DD/MM/YYYY') "
                            End If
                        ' Any other type puts the operator and value in unquoted, for example
                        ' Amount, >, 100 gives "Amount > 100".
                        Case Else
                            _bClause = _bClause &
                                       fieldName.ToString.Trim & " " &
                                       operatorValue.ToString.Trim & " " &
                                       filterValue.ToString.Trim
                    End Select

                End If
                _expression = _bClause

            Catch ex As Exception
                Dim Message As String = String.Format("Error: Cls_TemplateFilters.GetClause.{0}.", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return _expression
        End Function

        ''' <summary>
        ''' Combines the detail filters into one where clause, with each usable filter wrapped in
        ''' parentheses. The result is an empty string when the array is Nothing, empty or yields no
        ''' conditions, so callers can append it unconditionally.
        ''' </summary>
        Friend Shared Function CreateWhere(ByVal filters As CLS_TemplateFilters_Detail()) As String
            Dim _expression As String = String.Empty
            Dim _filterClause As String = String.Empty

            Try
                If filters IsNot Nothing AndAlso filters.Length > 0 Then

                    For Each _curConceptoFiltro As CLS_TemplateFilters_Detail In filters
                        _filterClause = String.Empty

                        If _curConceptoFiltro IsNot Nothing Then

                            With _curConceptoFiltro
                                ' A filter counts only if it has a field name, a type, an operator
                                ' and a value. Filters with any of these blank are skipped, and
                                ' they do not affect how later filters are joined.
                                If .FieldName.Trim <> String.Empty AndAlso .FieldBookType.Trim <> String.Empty AndAlso .Operator.Trim <> String.Empty AndAlso .DefValue.Trim <> String.Empty Then

                                    ' Only this type test trims and upper-cases FieldBookType. The
                                    ' date test below compares the raw value, so a date type
                                    ' stored with different casing or spacing falls through to the
                                    ' unquoted branch.
                                    If .FieldBookType.Trim.ToUpper = bkFieldType.FieldType_Caracter OrElse _
                                       .FieldBookType.Trim.ToUpper = bkFieldType.FieldType_CaracterGlobal Then

                                        If .Operator = bkOperator.EqualTo_IgualComparacion Then
                                            _filterClause = " (" & .FieldName & " = " & "'" & Replace(.DefValue, "'", "''") & "')"
                                        Else
                                            _filterClause = " (" & .FieldName & " " & .Operator & " '" & Replace(.DefValue, "'", "''") & "'" & ") "
                                        End If

                                    ElseIf .FieldBookType = bkFieldType.FieldType_Fecha Then

                                        If IsDate(.DefValue) Then
                                            _filterClause = " (" & .FieldName & " " & .Operator & " to_date(to_char('" & .DefValue & "'),'DD/MM/YYYY')) "
                                        End If

                                    Else
                                        ' For non-character, non-date types the value goes in
                                        ' unquoted, for example " (Qty >= 5) ".
                                        _filterClause = " (" & .FieldName & " " & .Operator & " " & .DefValue & ") "
                                    End If
                                End If
                            End With

                        End If

                        ' A filter's own Concatena decides how it joins the clause built so far:
                        ' bkConcat.AND_Y gives " and ", anything else gives " or ". The first
                        ' usable filter's Concatena is never read. For example, (A = 'x') followed
                        ' by (B > 5) whose Concatena is not AND_Y gives " where ( (A = 'x') or  (B
                        ' > 5) ) ".
                        If _filterClause.Trim <> String.Empty Then
                            If _expression.Trim = String.Empty Then
                                _expression &= _filterClause
                            ElseIf _curConceptoFiltro.Concatena.Trim.ToUpper = bkConcat.AND_Y Then
                                _expression &= " and " & _filterClause
                            Else
                                _expression &= " or " & _filterClause
                            End If
                        End If
                    Next

                    ' The whole chain is wrapped in one outer pair of parentheses after " where ",
                    ' so the and/or joins inside it are evaluated by SQL's own precedence, with
                    ' and binding tighter than or.
                    If _expression.Trim <> String.Empty Then
                        _expression = " where (" & _expression & ") "
                    End If

                End If
            Catch ex As Exception
                Dim Message As String = String.Format("Error: Cls_TemplateFilters.CreateWhere.{0}.", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return _expression
        End Function

        ''' <summary>
        ''' Returns True when the filter row exists and either belongs to TemplateId or has a
        ''' templateid that is not one of the MinetraBookModels ids filed under that
        ''' FOLDERCATALOGOID. For example, filter 3 with templateid 9 checked against template 5 is
        ''' valid unless 9 is a model in folder 5.
        ''' </summary>
        Public Shared Function FilterisValidforTemplate(ByVal FilterId As Integer, ByVal TemplateId As Integer) As Boolean
            Dim _result As Boolean
            Try
                Dim _headTable As String = Functions.GetHeaderTableName(bookName)

                ' Exit Try jumps past the query, so a missing header table name returns False
                ' without an error.
                If String.IsNullOrEmpty(_headTable) Then
                    Exit Try
                End If

                Dim _SQLString As String = "Select COUNT(*) FROM " & _headTable & " where (templateid = " _
                    + CStr(TemplateId) + " or templateid not in ( Select id FROM MinetraBookModels where FOLDERCATALOGOID = " + CStr(TemplateId) + " ) ) and id=" + CStr(FilterId) + " "

                ' This check runs on CONN_STRING_BOOK, unlike the other reads here, which use
                ' SystemConnectionString. The header table and MinetraBookModels must both be
                ' reachable through that connection.
                Dim _count As Integer = CInt(SqlHelper.ExecuteScalar(_SQLString, [GLOBAL].CONFIG.CONN_STRING_BOOK))

                If _count > 0 Then
                    _result = True
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("Error: Cls_TemplateFilters.FilterisValidforTemplate.{0}.", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return _result
        End Function

        ''' <summary>
        ''' A query by example: each property of FilterCfg that differs from a freshly constructed
        ''' CLS_TemplateFilters becomes a condition. Properties left at their defaults (0, "",
        ''' False) are ignored, so FilterId 0 or ModifiedQuery False can never be searched for.
        ''' FilterCfg must not be Nothing.
        ''' </summary>
        Public Shared Function FindBy(ByVal FilterCfg As CLS_TemplateFilters) As List(Of CLS_TemplateFilters)
            Dim _result As List(Of CLS_TemplateFilters) = Nothing
            Dim _Where As String = String.Empty
            Try
                Dim _headerTable As String = Functions.GetHeaderTableName(bookName)

                If FilterCfg Is Nothing Then
                    Throw New Exception("Error: Cls_TemplateFilters.FindBy.Template Filters Email Cfg required.")
                End If

                If _headerTable IsNot Nothing AndAlso _headerTable.Trim <> String.Empty Then

                    Dim _compareFilters As New CLS_TemplateFilters
                    Dim _curFilter As CLS_TemplateFilters = FilterCfg

                    ' The defaults are compared trimmed and case-insensitively, but the SQL
                    ' condition uses the untrimmed value exactly as given. Because this is the
                    ' first check, its "or" branch is never taken.
                    If _curFilter.FilterDescription.Trim.ToUpper <> _compareFilters.FilterDescription.Trim.ToUpper Then

                        If _Where.Trim = String.Empty Then
                            _Where &= " where FilterDescription='" & Replace(_curFilter.FilterDescription, "'", "''") & "'"
                        Else
                            _Where &= " or FilterDescription='" & Replace(_curFilter.FilterDescription, "'", "''") & "'"
                        End If

                    End If

                    ' Later conditions join with "And"/"and", so all supplied properties must
                    ' match together.
                    If _curFilter.FilterId <> _compareFilters.FilterId Then
                        If _Where.Trim = String.Empty Then
                            _Where &= " where id=" & CStr(_curFilter.FilterId)
                        Else
                            _Where &= " And id=" & CStr(_curFilter.FilterId)
                        End If
                    End If

                    If _curFilter.FilterSelection.Trim.ToUpper <> _compareFilters.FilterSelection.Trim.ToUpper Then
                        If _Where.Trim = String.Empty Then
                            _Where &= " where FilterSelection='" & Replace(_curFilter.FilterSelection, "'", "''") & "'"
                        Else
                            _Where &= " and FilterSelection='" & Replace(_curFilter.FilterSelection, "'", "''") & "'"
                        End If

                    End If

                    If _curFilter.ModifiedQuery <> _compareFilters.ModifiedQuery Then
                        If _Where.Trim = String.Empty Then
                            _Where &= " where Modifiedquery=" & IIf(_curFilter.ModifiedQuery, 1, 0)
                        Else
                            _Where &= " and Modifiedquery=" & IIf(_curFilter.ModifiedQuery, 1, 0)
                        End If
                    End If

                    If _curFilter.TemplateId <> _compareFilters.TemplateId Then
                        If _Where.Trim = String.Empty Then
                            _Where &= " where TemplateId=" & CStr(_curFilter.TemplateId)
                        Else
                            _Where &= " And TemplateId=" & CStr(_curFilter.TemplateId)
                        End If
                    End If

                    ' Every first condition begins with " where ", so after Trim the first five
                    ' characters are always "where". Substring(5) removes them before the chain is
                    ' rewrapped: " where id=4 And TemplateId=2" becomes " WHERE (  id=4 And
                    ' TemplateId=2 ) ". With no conditions, "(1=1)" returns every row.
                    If _Where.Trim <> String.Empty Then
                        _Where = " WHERE ( " & _Where.Trim.Substring(5) & " ) "
                    Else
                        _Where = " WHERE (1=1) "
                    End If

                    Dim _LoadedTable As DataTable = SqlHelper.ExecuteDatatable("SELECT * FROM " & _headerTable & _Where, [GLOBAL].CONFIG.SystemConnectionString)

                    If _LoadedTable IsNot Nothing AndAlso _LoadedTable.Rows.Count > 0 Then

                        Dim _LoadedValues As New List(Of CLS_TemplateFilters)

                        ' Each matching Id is rebuilt through the loading constructor, which costs
                        ' one header query and one detail query per row. The method returns
                        ' Nothing rather than an empty list when no rows match.
                        For Each _row As DataRow In _LoadedTable.Rows
                            If Not IsDBNull(_row("Id")) Then
                                _LoadedValues.Add(New CLS_TemplateFilters(CInt(_row("Id"))))
                            End If
                        Next

                        _result = _LoadedValues

                    End If

                Else
                    Throw New Exception("Error: Cls_TemplateFilters.FindBy.Template Filters query is null or empty.")
                End If

            Catch ex As Exception
                Console.WriteLine("Error: Cls_TemplateFilters.FindBy." & ex.Message)
                Throw ex
            End Try
            Return _result
        End Function

#Region "Helper Template Filter Query"
        ''' <summary>
        ''' Returns Id and FilterSelection for the filters offered for a template. The condition is
        ''' evaluated as "(1=1 and templateid = X) or templateid not in (...)", the same rule
        ''' FilterisValidforTemplate applies. A blank header table name returns Nothing.
        ''' </summary>
        Public Shared Function GetSimpleHelpByTemplate(ByVal TemplateId As Integer) As DataTable
            Dim _result As DataTable = Nothing
            Try
                Dim _headerTable As String = Functions.GetHeaderTableName(bookName)

                If _headerTable IsNot Nothing AndAlso _headerTable.Trim <> String.Empty Then

                    Dim _Table As DataTable = SqlHelper.ExecuteDatatable("SELECT a.Id,a.FilterSelection from " & _headerTable & " a where 1=1 and a.templateid = " + CStr(TemplateId) + " or a.templateid not in ( Select id FROM MinetraBookModels where FOLDERCATALOGOID = " + CStr(TemplateId) + " )", [GLOBAL].CONFIG.SystemConnectionString)
                    _result = _Table

                End If
            Catch ex As Exception
                Console.WriteLine("Error: Cls_TemplateFilters.GetSimpleHelpByTemplate." & ex.Message)
                Throw ex
            End Try
            Return _result
        End Function

        ''' <summary>
        ''' Returns every header column and row through SQLDisconectedSchema.ExecuteDatatable, a
        ''' different helper from the SqlHelper used elsewhere. A blank header table name returns
        ''' Nothing without an error.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable() As DataTable
            Dim _result As DataTable = Nothing
            Try
                Dim _headerTable As String = Functions.GetHeaderTableName(bookName)

                If String.IsNullOrEmpty(_headerTable) Then
                    Exit Try
                End If

                Dim _Table As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("Select * from {0} o where 1=1", _headerTable), [GLOBAL].CONFIG.SystemConnectionString)

                _result = _Table

            Catch ex As Exception
                Console.WriteLine(String.Format("Error: {0}", ex.Message))
                Throw ex
            End Try
            Return _result
        End Function

        ''' <summary>
        ''' Looks up a filter id by exact description, with apostrophes in the description doubled.
        ''' It returns 0 when the table name is blank or nothing matches. If several rows share the
        ''' description, the first row returned is used, and the query sets no order.
        ''' </summary>
        Public Shared Function GetFilterId(ByVal FilterDescription As String) As Integer
            Dim _result As Integer = 0
            Try
                Dim _headerTable As String = Functions.GetHeaderTableName(bookName)

                If String.IsNullOrEmpty(_headerTable) Then
                    Exit Try
                End If

                Dim _Table As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("Select * from {0} o where 1=1 and o.FilterDescription = '", _headerTable) & Replace(FilterDescription, "'", "''") & "'", [GLOBAL].CONFIG.SystemConnectionString)

                If _Table IsNot Nothing Then
                    If _Table.Rows.Count > 0 Then
                        _result = CInt(_Table.Rows(0)("ID"))
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Error: {0}", ex.Message))
                Throw ex
            End Try
            Return _result
        End Function

#End Region


        Public Shared Function GetSimpleHelpTableActualizarProyectobyBiblioteca() As DataTable
            Dim _result As DataTable = Nothing
            Try
                Dim _headerTable As String = Functions.GetHeaderTableName(bookName)

                If String.IsNullOrEmpty(_headerTable) Then
                    Exit Try
                End If

                ' Grouping on both columns returns each distinct FilterSelection and
                ' FilterDescription pair once, even when several filter rows share them. A blank
                ' header table name returns Nothing.
                Dim _Table As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("Select o.FilterSelection,o.FilterDescription from {0} o where 1=1 group by o.FilterSelection,o.FilterDescription", _headerTable), [GLOBAL].CONFIG.SystemConnectionString)

                _result = _Table

            Catch ex As Exception
                Console.WriteLine(String.Format("Error: {0}", ex.Message))
                Throw ex
            End Try
            Return _result
        End Function
#End Region

    End Class
End Namespace
