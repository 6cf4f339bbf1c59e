' Reads and writes saved control layouts (form name, layout name, optional extra key, layout XML
' and default flag) in the table that CLS_MAESTRA resolves for the eControlLayout book. Each read
' first resolves that table name, builds SQL text with quoted values passed through EscapeSql,
' runs it with SqlHelper against ConnectionString, and maps the first row through the DataRow
' overload of Map_eControlLayout. Insert and Update go the other way: the entity overload turns an
' info object into a field list for InsertinBook or UpdateinBook. ConnectionString must hold a
' value before any call. Each public data method wraps failures in a new Exception whose message
' is prefixed with a method name.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_eControlLayout_DAL

    ''' <summary>
    ''' Matches the literal book name that the methods pass to GetHeaderTableName, InsertinBook and
    ''' UpdateinBook; they repeat the literal rather than reading this constant, so a rename must
    ''' touch both.
    ''' </summary>
    Public Const BookName As String = "eControlLayout"

    ''' <summary>
    ''' Used by every table-name lookup, query, insert, update and delete; it stays Nothing when the
    ''' global config gives no connection string.
    ''' </summary>
    Public Property ConnectionString As String

    ''' <summary>
    ''' Copies the system connection string only when the config object exists and its string is not
    ''' empty; otherwise the caller has to assign ConnectionString before use.
    ''' </summary>
    Public Sub New()
        If ([GLOBAL].CONFIG Is Nothing = False AndAlso String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) = False) Then
            Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End If
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value stays inside the '...' literals built below, e.g. O'Brien
    ''' becomes O''Brien. Nothing comes back as Nothing, which AppendFormat renders as an empty
    ''' string, so the filter then compares against ''.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal Value As String) As String
        If (Value Is Nothing) Then Return Nothing
        Return Value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Id is an Integer, so it is formatted straight into the query without quotes; Nothing is
    ''' returned when no row has that Id.
    ''' </summary>
    Public Function GetEntityObject(ByVal Id As Integer) As CLS_eControlLayout_Info
        Try
            Dim HeaderTableName As String = New CLS_MAESTRA() With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName("eControlLayout")
            ' An empty table name stops the method here, before any SQL is run.
            If (String.IsNullOrWhiteSpace(HeaderTableName)) Then Throw New Exception(String.Format("No se pudo obtener el nombre de la tabla del libro {0}", "eControlLayout"))

            Dim Datos As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM {0} WHERE Id = {1}", HeaderTableName, Id), Me.ConnectionString)

            If (Datos Is Nothing = False AndAlso Datos.Rows.Count > 0) Then
                Return Map_eControlLayout(Datos.Rows(0))
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error en ObtieneEntityObject: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Finds the shared default (IsDefault = 1) for a form and layout name without filtering by
    ''' user. When ExtraKey is blank, no ExtraKey condition is added, so rows with any extra key
    ''' match. With no ORDER BY, the database decides which of several matches is first.
    ''' </summary>
    Public Function GetDefaultLayout(FormName As String, LayoutName As String, ExtraKey As String) As CLS_eControlLayout_Info
        Try
            Dim HeaderTableName As String = New CLS_MAESTRA() With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName("eControlLayout")
            If (String.IsNullOrWhiteSpace(HeaderTableName)) Then Throw New Exception(String.Format("No se pudo obtener el nombre de la tabla del libro {0}", "eControlLayout"))

            Dim sSql As New System.Text.StringBuilder()
            sSql.AppendFormat("SELECT * FROM {0} ", HeaderTableName)
            sSql.AppendFormat("WHERE {0} = 1 ", "IsDefault")
            sSql.AppendFormat("AND {0} = '{1}' ", "FormName", EscapeSql(FormName))
            sSql.AppendFormat("AND {0} = '{1}' ", "LayoutName", EscapeSql(LayoutName))

            If (String.IsNullOrWhiteSpace(ExtraKey) = False) Then sSql.AppendFormat("AND {0} = '{1}' ", "ExtraKey", EscapeSql(ExtraKey))

            Dim Datos As DataTable = SqlHelper.ExecuteDatatable(sSql.ToString, Me.ConnectionString)

            If (Datos Is Nothing = False AndAlso Datos.Rows.Count > 0) Then
                Return Map_eControlLayout(Datos.Rows(0))
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error en GetDefaultLayout: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Returns the last-change date of the first matching layout, with isDefault choosing IsDefault
    ''' = 1 or 0. If fha_cambio is NULL, fha_adicion is used instead. If no row matches, the result
    ''' is 1900-01-01. If both dates are NULL, the Date cast fails and surfaces as the wrapped
    ''' exception.
    ''' </summary>
    Public Function GetLayout_Fha_cambio(FormName As String, LayoutName As String, ExtraKey As String, isDefault As Boolean) As Date
        Try
            Dim HeaderTableName As String = New CLS_MAESTRA() With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName("eControlLayout")
            If (String.IsNullOrWhiteSpace(HeaderTableName)) Then Throw New Exception(String.Format("No se pudo obtener el nombre de la tabla del libro {0}", "eControlLayout"))

            Dim sSql As New System.Text.StringBuilder()
            sSql.AppendFormat("SELECT fha_cambio, fha_adicion FROM {0} ", HeaderTableName)
            sSql.AppendFormat("WHERE {0} = {1} ", "IsDefault", If(isDefault, 1, 0))
            sSql.AppendFormat("AND {0} = '{1}' ", "FormName", EscapeSql(FormName))
            sSql.AppendFormat("AND {0} = '{1}' ", "LayoutName", EscapeSql(LayoutName))

            If (String.IsNullOrWhiteSpace(ExtraKey) = False) Then sSql.AppendFormat("AND {0} = '{1}' ", "ExtraKey", EscapeSql(ExtraKey))

            Dim Datos As DataTable = SqlHelper.ExecuteDatatable(sSql.ToString, Me.ConnectionString)

            If (Datos Is Nothing = False AndAlso Datos.Rows.Count > 0) Then
                ' Column 0 is fha_cambio and column 1 is fha_adicion because of the SELECT order
                ' above; reordering that list would swap them.
                If (IsDBNull(Datos.Rows(0)(0)) = False) Then
                    Return CType(Datos.Rows(0)(0), Date)
                Else
                    Return CType(Datos.Rows(0)(1), Date)
                End If
            Else
                ' Callers get this fixed date instead of Nothing when no layout matches, because
                ' the return type is a non-nullable Date.
                Return New DateTime(1900, 1, 1)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error en GetLayout_Fha_cambio: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Same filters as GetDefaultLayout plus a UserLogin match, and it still requires IsDefault =
    ''' 1, so a user's non-default rows are never returned.
    ''' </summary>
    Public Function GetUserLayout(UserLogin As String, FormName As String, LayoutName As String, ExtraKey As String) As CLS_eControlLayout_Info
        Try
            Dim HeaderTableName As String = New CLS_MAESTRA() With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName("eControlLayout")
            If (String.IsNullOrWhiteSpace(HeaderTableName)) Then Throw New Exception(String.Format("No se pudo obtener el nombre de la tabla del libro {0}", "eControlLayout"))

            Dim sSql As New System.Text.StringBuilder()
            sSql.AppendFormat("SELECT * FROM {0} ", HeaderTableName)
            sSql.AppendFormat("WHERE UserLogin = '{0}' ", EscapeSql(UserLogin))
            sSql.AppendFormat("AND {0} = 1 ", "IsDefault")
            sSql.AppendFormat("AND {0} = '{1}' ", "FormName", EscapeSql(FormName))
            sSql.AppendFormat("AND {0} = '{1}' ", "LayoutName", EscapeSql(LayoutName))

            If (String.IsNullOrWhiteSpace(ExtraKey) = False) Then sSql.AppendFormat("AND {0} = '{1}' ", "ExtraKey", EscapeSql(ExtraKey))

            Dim Datos As DataTable = SqlHelper.ExecuteDatatable(sSql.ToString, Me.ConnectionString)

            If (Datos Is Nothing = False AndAlso Datos.Rows.Count > 0) Then
                Return Map_eControlLayout(Datos.Rows(0))
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error en GetUserLayout: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Relies on SELECT * returning the Id, FormName, LayoutName, ExtraKey, LayoutXml and IsDefault
    ''' columns. A missing column throws and is rewrapped. A NULL value leaves the property at its
    ''' default. Other columns such as UserLogin are not copied.
    ''' </summary>
    Private Function Map_eControlLayout(EntityRow As DataRow) As CLS_eControlLayout_Info
        Try
            If (EntityRow Is Nothing) Then Return Nothing

            Dim oEntiyInfo As New CLS_eControlLayout_Info()
            With oEntiyInfo
                If (IsDBNull(EntityRow("Id")) = False) Then .Id = CType(EntityRow("Id"), Integer)
                If (IsDBNull(EntityRow("FormName")) = False) Then .FormName = CType(EntityRow("FormName"), String)
                If (IsDBNull(EntityRow("LayoutName")) = False) Then .LayoutName = CType(EntityRow("LayoutName"), String)
                If (IsDBNull(EntityRow("ExtraKey")) = False) Then .ExtraKey = CType(EntityRow("ExtraKey"), String)
                If (IsDBNull(EntityRow("LayoutXml")) = False) Then .LayoutXml = CType(EntityRow("LayoutXml"), String)
                If (IsDBNull(EntityRow("IsDefault")) = False) Then .IsDefault = CType(EntityRow("IsDefault"), Boolean)

            End With
            Return oEntiyInfo
        Catch ex As Exception
            Throw New Exception(String.Format("Error en Map_eControlLayout: {0}", ex.Message))
        End Try
    End Function


    ''' <summary>
    ''' Returns whatever InsertinBook returns. A Nothing entity throws inside the Try, so the caller
    ''' sees "Error en Insert: La entidad esta vacia".
    ''' </summary>
    Public Function Insert(ByVal EntityObject As CLS_eControlLayout_Info) As Integer
        Try
            If (EntityObject Is Nothing = False) Then
                        Return InsertinBook("eControlLayout", Map_eControlLayout(EntityObject), Nothing, Me.ConnectionString)
            Else
                Throw New Exception("La entidad esta vacia")
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("Error en Insert: {0}", ex.Message))
            Throw New Exception(String.Format("Error en Insert: {0}", ex.Message))
        End Try
    End Function

    Public Function Update(ByVal EntityObject As CLS_eControlLayout_Info) As Integer
        Try
            If (EntityObject Is Nothing = False) Then
                        ' The record key is EntityObject.Id, passed separately because the field
                        ' list built by Map_eControlLayout has no Id entry.
                        Return UpdateinBook("eControlLayout", Map_eControlLayout(EntityObject), Nothing, EntityObject.Id, Me.ConnectionString)
            Else
                Throw New Exception("La entidad esta vacia")
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("Error en Update: {0}", ex.Message))
            Throw New Exception(String.Format("Error en Update: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Builds the field list that InsertinBook and UpdateinBook write. FormName, LayoutName and
    ''' ExtraKey are flagged as Clave, LayoutXml as Texto and IsDefault as SiNo. Id and UserLogin
    ''' are not included, so they are never written through this path.
    ''' </summary>
    Private Function Map_eControlLayout(ByVal Info As CLS_eControlLayout_Info) As List(Of CLS_FieldValues)
        Try
            Dim oFieldList As New List(Of CLS_FieldValues)

            Dim fechaEnBlanco As New DateTime(1753, 1, 1)

            With Info
                oFieldList.Add(New CLS_FieldValues("FormName", .FormName, FieldType.Clave))
                oFieldList.Add(New CLS_FieldValues("LayoutName", .LayoutName, FieldType.Clave))
                oFieldList.Add(New CLS_FieldValues("ExtraKey", .ExtraKey, FieldType.Clave))
                oFieldList.Add(New CLS_FieldValues("LayoutXml", .LayoutXml, FieldType.Texto))
                ' The flag is sent as the code "427" when true and "428" when false, not as 1 or
                ' 0.
                oFieldList.Add(New CLS_FieldValues("IsDefault", If(.IsDefault, "427", "428"), FieldType.SiNo))

            End With
            Return oFieldList

        Catch ex As Exception
            Throw New Exception(String.Format("Error en Map_eControlLayout: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' ExecuteScalar gives the Id of the first matching default row. The Id is returned only when
    ''' it is numeric and above zero; no match (Nothing), NULL or a non-positive value all yield 0,
    ''' so 0 means no default exists.
    ''' </summary>
    Public Function GetDefaultLayoutId(FormName As String, LayoutName As String, ExtraKey As String) As Integer

        Try
            Dim HeaderTableName As String = New CLS_MAESTRA() With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName("eControlLayout")
            If (String.IsNullOrWhiteSpace(HeaderTableName)) Then Throw New Exception(String.Format("No se pudo obtener el nombre de la tabla del libro {0}", "eControlLayout"))
            Dim sSql As New System.Text.StringBuilder()
            sSql.AppendFormat("SELECT Id FROM {0} ", HeaderTableName)
            sSql.AppendFormat("WHERE {0} = 1 ", "IsDefault")
            sSql.AppendFormat("AND {0} = '{1}' ", "FormName", EscapeSql(FormName))
            sSql.AppendFormat("AND {0} = '{1}' ", "LayoutName", EscapeSql(LayoutName))
            If (String.IsNullOrWhiteSpace(ExtraKey) = False) Then sSql.AppendFormat("AND {0} = '{1}' ", "ExtraKey", EscapeSql(ExtraKey))

            Dim Datos As Object = SqlHelper.ExecuteScalar(sSql.ToString, Me.ConnectionString)

            If (Datos Is Nothing = False AndAlso IsDBNull(Datos) = False AndAlso IsNumeric(Datos) AndAlso CType(Datos, Integer) > 0) Then
                Return CType(Datos, Integer)
            Else
                Return 0
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error en GetDefaultLayoutId: {0}", ex.Message))
        End Try

    End Function
    ''' <summary>
    ''' User-specific counterpart of GetDefaultLayoutId: it adds the UserLogin match and returns 0
    ''' under the same conditions.
    ''' </summary>
    Public Function GetUserLayoutId(UserLogin As String, FormName As String, LayoutName As String, ExtraKey As String) As Integer
        Try
            Dim HeaderTableName As String = New CLS_MAESTRA() With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName("eControlLayout")
            If (String.IsNullOrWhiteSpace(HeaderTableName)) Then Throw New Exception(String.Format("No se pudo obtener el nombre de la tabla del libro {0}", "eControlLayout"))
            Dim sSql As New System.Text.StringBuilder()
            sSql.AppendFormat("SELECT Id FROM {0} ", HeaderTableName)
            sSql.AppendFormat("WHERE UserLogin = '{0}' ", EscapeSql(UserLogin))
            sSql.AppendFormat("AND {0} = 1 ", "IsDefault")
            sSql.AppendFormat("AND {0} = '{1}' ", "FormName", EscapeSql(FormName))
            sSql.AppendFormat("AND {0} = '{1}' ", "LayoutName", EscapeSql(LayoutName))
            If (String.IsNullOrWhiteSpace(ExtraKey) = False) Then sSql.AppendFormat("AND {0} = '{1}' ", "ExtraKey", EscapeSql(ExtraKey))
            Dim Datos As Object = SqlHelper.ExecuteScalar(sSql.ToString, Me.ConnectionString)

            If (Datos Is Nothing = False AndAlso IsDBNull(Datos) = False AndAlso IsNumeric(Datos) AndAlso CType(Datos, Integer) > 0) Then
                Return CType(Datos, Integer)
            Else
                Return 0
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("Error en GetUserLayoutId: {0}", ex.Message))
        End Try
    End Function


    ''' <summary>
    ''' Deletes every row for the form and layout name, whatever its IsDefault or UserLogin value.
    ''' With a blank ExtraKey, rows for every extra key of that form and layout are removed too. The
    ''' row count from ExecuteNonQuery is not returned.
    ''' </summary>
    Public Sub DeleteLayoutForms(FormName As String, LayoutName As String, ExtraKey As String)
        Try
            Dim HeaderTableName As String = New CLS_MAESTRA() With {.ConnectionString = Me.ConnectionString}.GetHeaderTableName("eControlLayout")
            If (String.IsNullOrWhiteSpace(HeaderTableName)) Then Throw New Exception(String.Format("No se pudo obtener el nombre de la tabla del libro {0}", "eControlLayout"))
            Dim sSql As New System.Text.StringBuilder()
            sSql.AppendFormat("DELETE FROM {0} ", HeaderTableName)
            sSql.AppendFormat("WHERE {0} = '{1}' ", "FormName", EscapeSql(FormName))
            sSql.AppendFormat("AND {0} = '{1}' ", "LayoutName", EscapeSql(LayoutName))
            If (String.IsNullOrWhiteSpace(ExtraKey) = False) Then sSql.AppendFormat("AND {0} = '{1}' ", "ExtraKey", EscapeSql(ExtraKey))
            SqlHelper.ExecuteNonQuery(sSql.ToString, Me.ConnectionString)
        Catch ex As Exception
            Throw New Exception(String.Format("Error en DeleteByPk: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
