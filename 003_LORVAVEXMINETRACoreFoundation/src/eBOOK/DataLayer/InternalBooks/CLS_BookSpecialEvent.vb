' Loads, inserts, updates and searches records of the special-event book, mapping table rows to
' BookSpecialEventInfo objects. Reads resolve the physical table from the book name with
' GetHeaderTableName and query it through SQLDisconectedSchema on the system connection string.
' Each DataRow then goes through the row overload of GetEntityObject. Insert and Update build
' CLS_FieldValues lists and pass them to the Functions book helpers. Errors are written to the
' console and rethrown, except in Update, which returns -1 instead.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_BookSpecialEvent

    ''' <summary>
    ''' Book name given to GetHeaderTableName and to the Functions insert and update helpers; the
    ''' field constants below are column names in that book's header table and must match it
    ''' exactly.
    ''' </summary>
    Public Const BookName As String = "iSpecialEvent_Sist"
    ''' <summary>
    ''' Key column, which is never sent as a field value: Insert leaves it out, Update passes it
    ''' separately as the row identifier, and FindBy also uses it as the clause that always closes
    ''' the WHERE.
    ''' </summary>
    Public Const IdField As String = "num_doc"
    Public Const BookIdField As String = "BookId"
    Public Const ViewIdField As String = "ViewId"
    Public Const EventTypeIdField As String = "EventTypeId"
    Public Const xBookDelegateNameField As String = "xBookDelegateName"
    Public Const InParameters As String = "InParameters"
    Public Const OutParameters As String = "OutParameters"

    ''' <summary>
    ''' Returns Nothing when the header table name is null or blank or no row matches; if several
    ''' rows match, only the first is mapped. For Id 42 the query is "Select * from &lt;table&gt;
    ''' where num_doc = 42".
    ''' </summary>
    Public Shared Function GetEntityObject(ByVal Id As Long) As BookSpecialEventInfo
        Dim HeaderTableName As String
        Dim dt As DataTable
        Dim BookParamInfo As BookSpecialEventInfo = Nothing
        Try
            HeaderTableName = GetHeaderTableName(BookName)
            If HeaderTableName IsNot Nothing Then
                If HeaderTableName.Trim <> String.Empty Then
                    ' Id is a Long, so it is formatted as a bare number with no quoting.
                    dt = SQLDisconectedSchema.ExecuteDatatable(String.Format("Select * from {0} where {1} = {2}", HeaderTableName, IdField, Id), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                    If dt IsNot Nothing Then
                        If dt.Rows.Count > 0 Then
                            BookParamInfo = CLS_BookSpecialEvent.GetEntityObject(dt.Rows(0))
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("Error {0}", ex.Message))
            Throw ex
        End Try
        Return BookParamInfo
    End Function

    ''' <summary>
    ''' Columns holding DBNull leave the property at the value a new BookSpecialEventInfo already
    ''' has. A null Row raises an exception that the Catch logs and rethrows, so callers never
    ''' receive Nothing from this overload.
    ''' </summary>
    Public Shared Function GetEntityObject(ByVal Row As DataRow) As BookSpecialEventInfo
        Dim BookSpecialEventInfo As BookSpecialEventInfo
        Try
            BookSpecialEventInfo = New BookSpecialEventInfo
            If Row IsNot Nothing Then
                With BookSpecialEventInfo
                    If Not IsDBNull(Row.Item(IdField)) Then
                        .Id = CType(Row.Item(IdField), Long)
                    End If
                    If Not IsDBNull(Row.Item(BookIdField)) Then
                        .BookId = CType(Row.Item(BookIdField), Integer)
                    End If
                    If Not IsDBNull(Row.Item(ViewIdField)) Then
                        .ViewId = CType(Row.Item(ViewIdField), Integer)
                    End If
                    If Not IsDBNull(Row.Item(EventTypeIdField)) Then
                        ' Read through CInt before the cast, so any numeric column type maps onto
                        ' eEventType; a number with no matching enum member still converts without
                        ' error.
                        .EventTypeId = CType(CInt(Row.Item(EventTypeIdField)), BookSpecialEventInfo.eEventType)
                    End If
                    ' Not checked for DBNull; DBNull.Value.ToString gives an empty string, so a
                    ' null column becomes "" rather than failing.
                    .xBookDelegateName = Row.Item(xBookDelegateNameField).ToString.Trim
                    If Not IsDBNull(Row.Item(InParameters)) Then
                        .InParameters = CStr(Row.Item(InParameters))
                    End If
                    If Not IsDBNull(Row.Item(OutParameters)) Then
                        .OutParameters = CStr(Row.Item(OutParameters))
                    End If
                End With
            Else
                BookSpecialEventInfo = Nothing
                Throw New Exception("No hay ningún registro")
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("Error {0}", ex.Message))
            Throw ex
        End Try
        Return BookSpecialEventInfo
    End Function

    ''' <summary>
    ''' Sends every column except the key and returns whatever InsertinBook returns; a failure is
    ''' logged and rethrown.
    ''' </summary>
    Public Shared Function Insert(ByVal SpecialEventInfo As BookSpecialEventInfo) As Integer
        Dim fv As New List(Of CLS_FieldValues)
        Try
            With SpecialEventInfo
                ' Numbers are converted to text with CStr and tagged Numero, while the string
                ' properties below are tagged Texto.
                fv.Add(New CLS_FieldValues(BookIdField, CStr(.BookId), ModEnums.FieldType.Numero))
                fv.Add(New CLS_FieldValues(ViewIdField, CStr(.ViewId), ModEnums.FieldType.Numero))
                fv.Add(New CLS_FieldValues(EventTypeIdField, CStr(CInt(.EventTypeId)), ModEnums.FieldType.Numero))
                fv.Add(New CLS_FieldValues(xBookDelegateNameField, .xBookDelegateName, ModEnums.FieldType.Texto))
                fv.Add(New CLS_FieldValues(InParameters, .InParameters, ModEnums.FieldType.Texto))
                fv.Add(New CLS_FieldValues(OutParameters, .OutParameters, ModEnums.FieldType.Texto))
            End With
            Return Functions.InsertinBook(BookName, fv, Nothing)
        Catch ex As Exception
            Console.WriteLine(String.Format("Error {0}", ex.Message))
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Writes only BookId, ViewId, EventTypeId and xBookDelegateName; InParameters and
    ''' OutParameters are not included, so this method does not persist changes to them. Any
    ''' exception is swallowed and -1 is returned.
    ''' </summary>
    Public Shared Function Update(ByVal SpecialEventInfo As BookSpecialEventInfo) As Long
        Dim fv As New List(Of CLS_FieldValues)
        Try
            With SpecialEventInfo
                fv.Add(New CLS_FieldValues(BookIdField, CStr(.BookId), ModEnums.FieldType.Numero))
                fv.Add(New CLS_FieldValues(ViewIdField, CStr(.ViewId), ModEnums.FieldType.Numero))
                fv.Add(New CLS_FieldValues(EventTypeIdField, CStr(CInt(.EventTypeId)), ModEnums.FieldType.Numero))
                fv.Add(New CLS_FieldValues(xBookDelegateNameField, .xBookDelegateName, ModEnums.FieldType.Texto))
                Return Functions.UpdateinBook(BookName, fv, Nothing, .Id)
            End With
        Catch ex As Exception
            Console.WriteLine(String.Format("Error {0}", ex.Message))
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Query by example: each property of the argument is compared with the value a new
    ''' BookSpecialEventInfo holds, and only properties that differ become conditions, so a property
    ''' cannot be searched for that default value. A null argument or blank table name throws; all
    ''' errors are rethrown wrapped.
    ''' </summary>
    Public Shared Function FindBy(ByVal SpecialEvent As BookSpecialEventInfo) As List(Of BookSpecialEventInfo)
        Dim sb As StringBuilder
        Dim r1 As BookSpecialEventInfo
        Dim r2 As BookSpecialEventInfo
        Dim dttable As DataTable
        Dim HeaderTableName As String
        Dim oCollection As List(Of BookSpecialEventInfo)
        Dim oEntityObject As BookSpecialEventInfo
        Dim lstBookParameterInfo As List(Of BookSpecialEventInfo) = Nothing
        Try
            If SpecialEvent IsNot Nothing Then
                HeaderTableName = GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    r2 = New BookSpecialEventInfo
                    sb = New StringBuilder
                    r1 = SpecialEvent
                    ' " and " is added only when sb already holds a condition, so the first
                    ' condition has no leading connector.
                    If r1.BookId <> r2.BookId Then
                        If sb.ToString.Trim <> String.Empty Then
                            sb.Append(" and ")
                        End If
                        sb.Append(String.Format("{0} = {1} ", BookIdField, r1.BookId))
                    End If
                    If r1.ViewId <> r2.ViewId Then
                        If sb.ToString.Trim <> String.Empty Then
                            sb.Append(" and ")
                        End If
                        sb.Append(String.Format("{0} = {1} ", ViewIdField, r1.ViewId))
                    End If
                    If r1.EventTypeId <> r2.EventTypeId Then
                        If sb.ToString.Trim <> String.Empty Then
                            sb.Append(" and ")
                        End If
                        sb.Append(String.Format("{0} = {1} ", EventTypeIdField, CInt(r1.EventTypeId)))
                    End If
                    If r1.Id <> r2.Id Then
                        If sb.ToString.Trim <> String.Empty Then
                            sb.Append(" and ")
                        End If
                        sb.Append(String.Format("{0} = {1} ", IdField, r1.Id))
                    End If
                    If r1.xBookDelegateName <> r2.xBookDelegateName Then
                        If sb.ToString.Trim <> String.Empty Then
                            sb.Append(" and ")
                        End If
                        ' Prefix match on the escaped name, e.g. "Ord" gives "xBookDelegateName
                        ' like 'Ord%'".
                        sb.Append(String.Format("{0} like '{1}%' ", xBookDelegateNameField, LORVAVEX.EVRERA.Funciones.sqlEscape(r1.xBookDelegateName)))
                    End If
                    r2 = Nothing
                    If sb.ToString.Trim <> String.Empty Then
                        sb.Append(" and ")
                    End If
                    ' Always appended so the WHERE is never empty; with no criteria set, every row
                    ' with a non-null key is returned. For BookId 5 and EventTypeId 2 only, the
                    ' clause is "BookId = 5  and EventTypeId = 2  and num_doc is not null".
                    sb.Append(String.Format("{0} is not null", IdField))
                    dttable = SQLDisconectedSchema.ExecuteDatatable(String.Format("Select * from {0} where {1}", HeaderTableName, sb.ToString), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                    If dttable IsNot Nothing Then
                        'Crear BookEventParameterCollection para retornar
                        If dttable.Rows.Count > 0 Then
                            oCollection = New List(Of BookSpecialEventInfo)
                            For Each oRow As DataRow In dttable.Rows
                                oEntityObject = GetEntityObject(oRow)
                                ' Rows whose mapped Id is not positive are skipped, so the list
                                ' can end up empty even when the query returned rows.
                                If oEntityObject IsNot Nothing AndAlso oEntityObject.Id > 0 Then
                                    oCollection.Add(oEntityObject)
                                End If
                            Next
                            ' Assigned only when the query returned rows; with no rows the method
                            ' returns Nothing rather than an empty list.
                            lstBookParameterInfo = oCollection
                        End If
                    End If
                Else
                    Throw New Exception(String.Format("No se pudo obtener el nombre de la cabecera del libro {0}", BookName))
                End If
            Else
                Throw New Exception("No se indico en event")
            End If
        Catch ex As Exception
            ' Every failure, including the argument checks above, is rethrown as a new plain
            ' Exception carrying only the prefixed message, so the original exception type and
            ' inner details are not passed to the caller.
            Dim msg As String
            msg = String.Format("Error al buscar BookParameterInfo: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return lstBookParameterInfo
    End Function

End Class
End Namespace
