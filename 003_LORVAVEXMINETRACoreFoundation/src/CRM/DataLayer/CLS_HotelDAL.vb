' Maps hotel configuration records of the eBook book "CRM_Hotels" to CLS_HotelInfo objects and
' back. Insert and Update turn an object into a list of typed field values and hand that list to
' the eBook data layer. FindBy builds a SQL where clause from whichever properties differ from a
' new CLS_HotelInfo, runs it against the book's header table and converts each row through
' GetEntityObject. GetSimpleHelpTable reads only the ID and name columns for lookup lists. Each
' method writes failures to the console and rethrows them as a new Exception whose message carries
' a Spanish prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports System.Text
Imports LORVAVEX.EVRERA

Namespace CRM.DataLayer
Public Class CLS_HotelDAL
    ''' <summary>
    ''' Book name passed to every eBook call; GetHeaderTableName resolves it to the physical table
    ''' that FindBy and GetSimpleHelpTable query.
    ''' </summary>
    Public Const BookName As String = "CRM_Hotels"
    Public Const CodeField As String = "Code"
    Public Const NameField As String = "Name"
    Public Const DescriptionField As String = "Description"
    Public Const ServerField As String = "Server"
    Public Const PortField As String = "Port"
    ''' <summary>
    ''' The StatType property is stored in a column named "TypTab", so queries and field lists must
    ''' use this constant rather than the property name.
    ''' </summary>
    Public Const StatsTypeField As String = "TypTab"
    Public Const EmailHotelAdminField As String = "EmailHotelAdmin"

    ''' <summary>
    ''' Builds a CLS_HotelInfo from one header-table row and trims the text columns; a Nothing row
    ''' reaches no Return and so yields Nothing.
    ''' </summary>
    Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_HotelInfo
        Try
            If Row IsNot Nothing Then
                Dim L_cls_object As New CLS_HotelInfo
                With L_cls_object
                    .Code = Row(CodeField).ToString.Trim
                    .Description = Row(DescriptionField).ToString.Trim
                    ' Id and Port are assigned only when the column is not DBNull, so a null
                    ' column leaves whatever value a new CLS_HotelInfo holds.
                    If Not IsDBNull(Row(HeaderTable.ID.Name)) Then
                        .Id = Row(HeaderTable.ID.Name)
                    End If
                    .Name = Row(NameField).ToString.Trim
                    If Not IsDBNull(Row(PortField)) Then
                        .Port = CInt(Row(PortField))
                    End If
                    ' The emptiness test uses the trimmed text, but the assignment takes the raw
                    ' column value, so surrounding spaces survive here, unlike in the other text
                    ' fields.
                    If Not String.IsNullOrEmpty(Row(StatsTypeField).ToString.Trim) Then
                        .StatType = Row(StatsTypeField)
                    End If
                    .Server = Row(ServerField).ToString.Trim
                    .EmailHotelAdministrator = Row(EmailHotelAdminField).ToString.Trim
                End With
                Return L_cls_object
            End If

        Catch ex As Exception
            ' Any failure, including a failed CInt on Port, is written to the console and rethrown
            ' as a new Exception that carries only the original message.
            Dim msg_str As String = String.Format("{0}{1}.", "Se genero la siguiente excepcion al obtener el objeto de negocio: ", ex.Message)
            Console.WriteLine(msg_str)
            Throw New Exception(msg_str)
        End Try
    End Function

    ''' <summary>
    ''' Sends every property except Id to InsertinBook and returns its Integer result; a Nothing
    ''' argument throws, and the Catch below then wraps that exception with the insert prefix.
    ''' </summary>
    Public Shared Function Insert(ByVal HotelConfig As CLS_HotelInfo) As Integer
        Try
            If HotelConfig IsNot Nothing Then
                Dim L_list_fields As New List(Of CLS_FieldValues)
                With HotelConfig
                    ' Code is the only field marked as Clave; Port is sent as Numero and the rest
                    ' as Texto.
                    L_list_fields.Add(New CLS_FieldValues(CodeField, .Code, ModEnums.FieldType.Clave))
                    L_list_fields.Add(New CLS_FieldValues(NameField, .Name, ModEnums.FieldType.Texto))
                    L_list_fields.Add(New CLS_FieldValues(DescriptionField, .Description, ModEnums.FieldType.Texto))
                    L_list_fields.Add(New CLS_FieldValues(ServerField, .Server, ModEnums.FieldType.Texto))
                    L_list_fields.Add(New CLS_FieldValues(PortField, .Port, ModEnums.FieldType.Numero))
                    L_list_fields.Add(New CLS_FieldValues(StatsTypeField, .StatType, ModEnums.FieldType.Texto))
                    L_list_fields.Add(New CLS_FieldValues(EmailHotelAdminField, .EmailHotelAdministrator, ModEnums.FieldType.Texto))
                End With
                Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.InsertinBook(BookName, L_list_fields)
            Else
                Throw New Exception("No se ha proporcionado la configuracion del hotel.")
            End If
        Catch ex As Exception
            Dim msg_str As String = String.Format("{0}{1}.", "Se genero la siguiente excepcion insertar la configuracion del hotel: ", ex.Message)
            Console.WriteLine(msg_str)
            Throw New Exception(msg_str)
        End Try
    End Function

    Public Shared Function Update(ByVal HotelConfig As CLS_HotelInfo) As Integer
        Try
            ' Id itself serves as the condition and is converted to Boolean: any nonzero Id
            ' passes, while an Id of 0 falls to the Else branch and throws.
            If HotelConfig IsNot Nothing AndAlso HotelConfig.Id Then
                Dim L_list_fields As New List(Of CLS_FieldValues)
                With HotelConfig
                    ' Unlike Insert, the ID column is also placed in the field list, and the Id is
                    ' passed again as the last argument of UpdateinBook, with the third argument
                    ' left at its default.
                    L_list_fields.Add(New CLS_FieldValues(HeaderTable.ID.Name, .Id, ModEnums.FieldType.Numero))
                    L_list_fields.Add(New CLS_FieldValues(CodeField, .Code, ModEnums.FieldType.Clave))
                    L_list_fields.Add(New CLS_FieldValues(NameField, .Name, ModEnums.FieldType.Texto))
                    L_list_fields.Add(New CLS_FieldValues(DescriptionField, .Description, ModEnums.FieldType.Texto))
                    L_list_fields.Add(New CLS_FieldValues(ServerField, .Server, ModEnums.FieldType.Texto))
                    L_list_fields.Add(New CLS_FieldValues(PortField, .Port, ModEnums.FieldType.Numero))
                    L_list_fields.Add(New CLS_FieldValues(StatsTypeField, .StatType, ModEnums.FieldType.Texto))
                    L_list_fields.Add(New CLS_FieldValues(EmailHotelAdminField, .EmailHotelAdministrator, ModEnums.FieldType.Texto))
                End With
                Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.UpdateinBook(BookName, L_list_fields, , HotelConfig.Id)
            Else
                Throw New Exception("No se ha proporcionado la configuracion del hotel.")
            End If
        Catch ex As Exception
            Dim msg_str As String = String.Format("{0}{1}.", "Se genero la siguiente excepcion actualizar la configuracion del hotel: ", ex.Message)
            Console.WriteLine(msg_str)
            Throw New Exception(msg_str)
        End Try
    End Function

    ''' <summary>
    ''' Returns the matching hotels that are not marked deleted, or Nothing when the query finds no
    ''' rows.
    ''' </summary>
    Public Shared Function FindBy(ByVal HotelConfig As CLS_HotelInfo) As List(Of CLS_HotelInfo)
        Try
            If HotelConfig IsNot Nothing Then
                ' A fresh instance supplies the default for each property, and only properties
                ' that differ from it become conditions, so callers fill in just the fields they
                ' want to filter on.
                Dim L_cls_search_object As New CLS_HotelInfo
                Dim L_sb_where_clause As New StringBuilder
                With HotelConfig
                    ' Each condition gets a leading " And " only when the builder already holds
                    ' text. For example, with Code "H1" and Name "Main" set and everything else at
                    ' its default, the clause becomes "Code='H1' And Name='Main'".
                    If .Code <> L_cls_search_object.Code Then
                        If Not String.IsNullOrEmpty(L_sb_where_clause.ToString.Trim) Then
                            L_sb_where_clause.Append(" And ")
                        End If
                        L_sb_where_clause.Append(String.Format("{0}='{1}'", CodeField, Funciones.sqlEscape(.Code)))
                    End If
                    If .Description <> L_cls_search_object.Description Then
                        If Not String.IsNullOrEmpty(L_sb_where_clause.ToString.Trim) Then
                            L_sb_where_clause.Append(" And ")
                        End If
                        L_sb_where_clause.Append(String.Format("{0}='{1}'", DescriptionField, Funciones.sqlEscape(.Description)))
                    End If
                    If .Id <> L_cls_search_object.Id Then
                        If Not String.IsNullOrEmpty(L_sb_where_clause.ToString.Trim) Then
                            L_sb_where_clause.Append(" And ")
                        End If
                        ' The ID condition is written as a bare number without quotes; Port, by
                        ' contrast, goes through sqlEscape and is compared as a quoted value.
                        L_sb_where_clause.Append(String.Format(HeaderTable.ID.Name & "={0}", .Id))
                    End If
                    If .Name <> L_cls_search_object.Name Then
                        If Not String.IsNullOrEmpty(L_sb_where_clause.ToString.Trim) Then
                            L_sb_where_clause.Append(" And ")
                        End If
                        L_sb_where_clause.Append(String.Format("{0}='{1}'", NameField, Funciones.sqlEscape(.Name)))
                    End If
                    If .Port <> L_cls_search_object.Port Then
                        If Not String.IsNullOrEmpty(L_sb_where_clause.ToString.Trim) Then
                            L_sb_where_clause.Append(" And ")
                        End If
                        L_sb_where_clause.Append(String.Format("{0}='{1}'", PortField, Funciones.sqlEscape(.Port)))
                    End If
                    If .StatType <> L_cls_search_object.StatType Then
                        If Not String.IsNullOrEmpty(L_sb_where_clause.ToString.Trim) Then
                            L_sb_where_clause.Append(" And ")
                        End If
                        L_sb_where_clause.Append(String.Format("{0}='{1}'", StatsTypeField, Funciones.sqlEscape(.StatType)))
                    End If
                    ' Server and the admin email are compared with their defaults after trimming
                    ' and upper-casing, so a change in case or spacing alone adds no condition;
                    ' when they do differ, the untrimmed value is the one searched.
                    If .Server.Trim.ToUpper <> L_cls_search_object.Server.Trim.ToUpper Then
                        If Not String.IsNullOrEmpty(L_sb_where_clause.ToString.Trim) Then
                            L_sb_where_clause.Append(" And ")
                        End If
                        L_sb_where_clause.Append(String.Format("{0}='{1}'", ServerField, Funciones.sqlEscape(.Server)))
                    End If
                    If .EmailHotelAdministrator.Trim.ToUpper <> L_cls_search_object.EmailHotelAdministrator.Trim.ToUpper Then
                        If Not String.IsNullOrEmpty(L_sb_where_clause.ToString.Trim) Then
                            L_sb_where_clause.Append(" And ")
                        End If
                        L_sb_where_clause.Append(String.Format("{0}='{1}'", EmailHotelAdminField, Funciones.sqlEscape(.EmailHotelAdministrator)))
                    End If
                End With
                ' The deleted-mark filter is always appended, so an object left at all defaults
                ' still yields a valid clause of just the mark column equal to 0 and returns every
                ' hotel not marked deleted.
                If Not String.IsNullOrEmpty(L_sb_where_clause.ToString) Then
                    L_sb_where_clause.Append(" And ")
                End If
                L_sb_where_clause.Append(HeaderTable.MARK_AS_DELETE.Name & "=0")
                ' The header table name is enclosed in brackets, and the query runs on the system
                ' connection string from the global configuration.
                Dim L_dtb_results As DataTable = CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("Select * From [{0}] Where {1}", LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName), L_sb_where_clause.ToString), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If L_dtb_results IsNot Nothing AndAlso L_dtb_results.Rows.Count > 0 Then
                    Dim L_list_results As New List(Of CLS_HotelInfo)
                    For Each l_dtr_total_row As DataRow In L_dtb_results.Rows
                        L_list_results.Add(GetEntityObject(l_dtr_total_row))
                    Next
                    Return L_list_results
                End If
            Else
                Throw New Exception("No se ha proporcionado la configuracion de la moneda que se desea obtener.")
            End If
        Catch ex As Exception
            Dim msg_str As String = String.Format("{0}{1}.", "Se genero la siguiente excepcion al buscar la moneda: ", ex.Message)
            Console.WriteLine(msg_str)
            Throw New Exception(msg_str)
        End Try
    End Function

    ''' <summary>
    ''' Returns the ID and Name of every row in the header table, sorted by name; unlike FindBy, it
    ''' applies no where clause.
    ''' </summary>
    Public Shared Function GetSimpleHelpTable() As DataTable
        Dim htb_name As String
        Try
            htb_name = CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            ' An empty table name means the book was not found; the exception thrown here is
            ' caught below and rethrown with the help-table prefix.
            If Not String.IsNullOrEmpty(htb_name) Then
                Dim L_dtb_results As DataTable = CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("Select " & HeaderTable.ID.Name & ",{0} From {1} order by {0}", NameField, htb_name), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                Return L_dtb_results
            Else
                Throw New Exception(String.Format("No hay un libro con el nombre {0} en el eBook", BookName))
            End If
        Catch ex As Exception
            Dim msg_str As String = String.Format("{0}{1}.", "Se genero la siguiente excepcion al obtener la tabla de ayuda simple: ", ex.Message)
            Console.WriteLine(msg_str)
            Throw New Exception(msg_str)
        End Try
    End Function

End Class
End Namespace
