' Reads and writes a single general-configuration record that stores the book IDs of several other
' tables, and builds a statistics report from those tables. CLS_GeneralConfigDAL resolves its own
' book name to a table, maps the first row into a CLS_GeneralConfigInfo, and sends field lists to
' the book layer for insert and update. CLS_StatisticReportsDAL.GetStatisticReport depends on that
' record. It first loads it, then turns its TabConfBookId, FR240010BookId and Tab_EstBookId into
' table names, and then builds one grouped SQL query. Every method wraps any failure in a new
' Exception with a prefixed message, after writing that message to the console.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess

Namespace Front.DataLayer
Public Class CLS_GeneralConfigDAL

#Region "Propiedades"
    ''' <summary>
    ''' Key used to look up this record's own table and to insert or update rows through the book
    ''' functions, so it must match the book definition.
    ''' </summary>
    Public Const BookName As String = "iFrontGeneralConfig"

#End Region

#Region "Metodos Transaccionales"
    ''' <summary>
    ''' Returns the configuration held in the first row of the book's header table, or a new default
    ''' object when the table has no rows.
    ''' </summary>
    Public Shared Function GetEntityObject() As EntityObjects.CLS_GeneralConfigInfo

        Try
            Dim TableName As String
            Dim DtResult As DataTable
            Dim TemporalObj As EntityObjects.CLS_GeneralConfigInfo = Nothing

            'No Hace Falta Usar Llaves
            'No Hace Falta Usar Necesita Inicializacion
            TableName = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)

            ' An empty table name means the book is not defined. The Throw below is caught by this
            ' same method's Catch, so the caller sees the message with the "Error al Obtener..."
            ' prefix added.
            If Not String.IsNullOrEmpty(TableName) Then
                DtResult = SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format( _
                  "SELECT * " & _
                   "FROM {0}", TableName), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                ' Only the first row is mapped, even if the table holds several; any further rows
                ' are ignored.
                If DtResult IsNot Nothing AndAlso DtResult.Rows.Count > 0 Then
                    TemporalObj = GetEntityObject(DtResult.Rows(0))
                Else
                    ' An empty table gives an object with default property values rather than
                    ' Nothing, so callers must check Id to tell "no configuration" apart.
                    TemporalObj = New EntityObjects.CLS_GeneralConfigInfo
                End If
            Else
                Throw New Exception(String.Format("Libro con ID={0} NO esta definido", BookName))
            End If

            Return TemporalObj
        Catch ex As Exception
            ' The original exception is replaced by a new one that keeps only its message. When
            ' this runs inside GetStatisticReport the prefixes stack, for example "Error al
            ' Obtener el Elemento GetListOfPerson: Error al Obtener el Elemento GetEntityObject:
            ' ...".
            Dim eMessage As String = String.Format("Error al Obtener el Elemento GetEntityObject: {0}", ex.Message)
            Console.WriteLine(eMessage)
            Throw New Exception(eMessage)
        End Try

    End Function

    ''' <summary>
    ''' Maps one DataRow onto a new CLS_GeneralConfigInfo. The row must contain every column named
    ''' below, otherwise the DataRow indexer throws and the error is wrapped like any other.
    ''' </summary>
    Public Shared Function GetEntityObject(ByVal Row As DataRow) As EntityObjects.CLS_GeneralConfigInfo

        Try
            If Row Is Nothing Then Throw New Exception("Elemento Row NO puede ser NULL")

            Dim EntObject As New EntityObjects.CLS_GeneralConfigInfo

            With EntObject
                ' A DBNull column leaves the matching property at whatever value the new object
                ' starts with. A non-null value that cannot be converted by CInt throws, which
                ' aborts the whole mapping.
                If Not IsDBNull(Row("ID")) Then .Id = CInt(Row("ID"))
                If Not IsDBNull(Row("Db_CapctBookId")) Then .Db_CapctBookId = CInt(Row("Db_CapctBookId"))
                If Not IsDBNull(Row("Db_DatosBookId")) Then .Db_DatosBookId = CInt(Row("Db_DatosBookId"))
                If Not IsDBNull(Row("Tab_EstBookId")) Then .Tab_EstBookId = CInt(Row("Tab_EstBookId"))
                If Not IsDBNull(Row("Tabcia73BookId")) Then .Tabcia73BookId = CInt(Row("Tabcia73BookId"))
                If Not IsDBNull(Row("Tab_htBookId")) Then .Tab_htBookId = CInt(Row("Tab_htBookId"))
                If Not IsDBNull(Row("Tab_tcBookId")) Then .Tab_tcBookId = CInt(Row("Tab_tcBookId"))
                If Not IsDBNull(Row("TabConfBookId")) Then .TabConfBookId = CInt(Row("TabConfBookId"))
                If Not IsDBNull(Row("FR240010BookId")) Then .FR240010BookId = CInt(Row("FR240010BookId"))

            End With

            Return EntObject

        Catch ex As Exception
            Dim eMessage As String = String.Format("Error al Obtener el Elemento GetEntityObject: {0}", ex.Message)
            Console.WriteLine(eMessage)
            Throw New Exception(eMessage)
        End Try

    End Function

    ''' <summary>
    ''' Adds a configuration row from every book-ID property and returns the integer that the book
    ''' insert function yields.
    ''' </summary>
    Public Shared Function Insert(ByVal GeneralCfg As EntityObjects.CLS_GeneralConfigInfo) As Integer

        Try
            If GeneralCfg Is Nothing Then Throw New Exception("Elemento GeneralCfg NO puede ser NULL")

            With GeneralCfg

                ' ID is left out of this list, so the insert does not take the row key from the
                ' object's Id.
                Dim FldValues As New List(Of Common.DataLayer.CLS_FieldValues)


                ' Every field is sent with the Numero type, matching the CInt reads in
                ' GetEntityObject(Row).
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("Db_CapctBookId", .Db_CapctBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("Db_DatosBookId", .Db_DatosBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("Tab_EstBookId", .Tab_EstBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("Tabcia73BookId", .Tabcia73BookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("Tab_htBookId", .Tab_htBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("Tab_tcBookId", .Tab_tcBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("TabConfBookId", .TabConfBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("FR240010BookId", .FR240010BookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))

                Return eBOOK.DataLayer.Functions.InsertinBook(BookName, FldValues, Nothing)

            End With

        Catch ex As Exception
            Dim eMessage As String = String.Format("Error al Insertar el Elemento Insert: {0}", ex.Message)
            Console.WriteLine(eMessage)
            Throw New Exception(eMessage)
        End Try

    End Function

    ''' <summary>
    ''' Writes every property, ID included, back to the row identified by GeneralCfg.Id and returns
    ''' the book update function's result.
    ''' </summary>
    Public Shared Function Update(ByVal GeneralCfg As EntityObjects.CLS_GeneralConfigInfo) As Integer

        Try
            If GeneralCfg Is Nothing Then Throw New Exception("Elemento GeneralCfg NO puede ser NULL")

            With GeneralCfg

                Dim FldValues As New List(Of Common.DataLayer.CLS_FieldValues)

                FldValues.Add(New Common.DataLayer.CLS_FieldValues("ID", .Id, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("Db_CapctBookId", .Db_CapctBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("Db_DatosBookId", .Db_DatosBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("Tab_EstBookId", .Tab_EstBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("Tabcia73BookId", .Tabcia73BookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("Tab_htBookId", .Tab_htBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("Tab_tcBookId", .Tab_tcBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("TabConfBookId", .TabConfBookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FldValues.Add(New Common.DataLayer.CLS_FieldValues("FR240010BookId", .FR240010BookId, eBOOK.DataLayer.ModEnums.FieldType.Numero))

                ' The same Id is passed both inside the field list and as the separate key
                ' argument, so both must refer to the row being changed.
                Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, FldValues, Nothing, .Id)

            End With

        Catch ex As Exception
            Dim eMessage As String = String.Format("Error al Actualizar el Elemento Update: {0}", ex.Message)
            Console.WriteLine(eMessage)
            Throw New Exception(eMessage)
        End Try

    End Function

#End Region
End Class

Public Class CLS_StatisticReportsDAL

    ''' <summary>
    ''' Builds and runs a per-article statistics query for one hotel up to CloseDate. StatCode1 is
    ''' required and StatCode2 is optional; each is first translated into an ID in the configuration
    ''' table.
    ''' </summary>
    Public Shared Function GetStatisticReport(ByVal CloseDate As Date, ByVal HotelId As Integer, ByVal StatCode1 As String, ByVal StatCode2 As String) As DataTable

        Try
            Dim TableNameFRC As String
            Dim TableNameEst As String
            Dim Cod As Object
            Dim SPer As EntityObjects.CLS_GeneralConfigInfo
            Dim Per As Object
            Dim wCod2 As String
            Dim TableNameCon As String
            Dim wCod As String

            Dim con As String
            Dim wLess As String
            Dim sb As StringBuilder

            If String.IsNullOrEmpty(StatCode1) Then Throw New Exception("El Codigo de Actividad No puede Estar Vacio")

            ' The configuration record is the only source of the three book IDs used below, so
            ' this call must come first.
            SPer = CLS_GeneralConfigDAL.GetEntityObject()
            ' An empty configuration table yields a default object, and this check turns that case
            ' into the "No hay Datos" error instead of querying unknown tables.
            If SPer.Id > 0 Then
                TableNameCon = eBOOK.DataLayer.Functions.GetHeaderTableName(SPer.TabConfBookId)
                TableNameFRC = eBOOK.DataLayer.Functions.GetHeaderTableName(SPer.FR240010BookId)
                TableNameEst = eBOOK.DataLayer.Functions.GetHeaderTableName(SPer.Tab_EstBookId)
                ' Only the configuration and FR240010 table names are checked here. TableNameEst
                ' is used unchecked later in the query.
                If Not String.IsNullOrEmpty(TableNameCon) Then
                    If Not String.IsNullOrEmpty(TableNameFRC) Then
                        ' Seeding Cod with 0 means that when StatCode2 is empty, the check further
                        ' down fails and wCod2 stays empty.
                        Cod = 0
                        ' Doubling single quotes lets a code containing an apostrophe sit inside
                        ' the SQL string literal. Only one scalar value comes back, even when the
                        ' DISTINCT list holds more than one ID.
                        Per = SQL.SQLDisconectedSchema.ExecuteScalar(String.Format( _
                        "SELECT Distinct ID" & _
                        " FROM {0}" & _
                        " WHERE codigo='{1}' And Hot_Id={2}", TableNameCon, StatCode1.Replace("'", "''"), HotelId), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                        If Not String.IsNullOrEmpty(StatCode2) Then
                            Cod = SQL.SQLDisconectedSchema.ExecuteScalar(String.Format( _
                          "SELECT Distinct ID" & _
                           " FROM {0}" & _
                           " WHERE codigo='{1}' And Hot_Id={2}", TableNameCon, StatCode2.Replace("'", "''"), HotelId), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                        End If

                        ' The first code must resolve to a positive numeric ID, otherwise the
                        ' report fails with the hotel error below.
                        If Per IsNot Nothing AndAlso IsNumeric(Per) AndAlso CInt(Per) > 0 Then

                            wCod = CInt(Per).ToString()
                            wCod2 = String.Empty

                            If Cod IsNot Nothing AndAlso IsNumeric(Cod) AndAlso CInt(Cod) > 0 Then
                                wCod2 = CInt(Cod).ToString()
                            End If

                            ' con matches only the first code. It is reused in the Principal
                            ' column and the join condition, while sb matches both codes in the
                            ' final filter.
                            con = String.Format("({0}.Cod ='{1}')", TableNameFRC, wCod)
                            wLess = String.Empty

                            Dim sqlstring As New System.Text.StringBuilder(String.Format(" And ({0}", con))
                            ' Example: with IDs 12 and 30 and FRC as the table name, sb ends up as
                            ' "(FRC.Cod ='12') OR (FRC.Cod ='30')"; with no second code it stays
                            ' "(FRC.Cod ='12')".
                            sb = New System.Text.StringBuilder(String.Format("({0}.Cod ='{1}')", TableNameFRC, wCod))

                            If Not String.IsNullOrEmpty(wCod2) Then
                                wLess = String.Format("({0}.Cod ='{1}')", TableNameFRC, wCod2)
                                sqlstring.Append(String.Format(" OR ({0})", wLess))
                                sb.Append(String.Format(" OR ({0}.Cod ='{1}')", TableNameFRC, wCod2))
                            End If

                            Dim sqlQuery As New StringBuilder

                            sqlQuery.AppendLine(String.Format(" Select {0}.Descripcion as Article,", TableNameEst))
                            ' Principal is 1 for groups whose Cod equals the first code's ID and 0
                            ' otherwise. This works per group because Cod is part of the GROUP BY.
                            sqlQuery.AppendLine(String.Format("        CASE WHEN {0} THEN 1 ELSE 0 END as Principal, {1}.codigo,", con, TableNameEst))
                            ' CloseDate is written as dd/MM/yyyy and parsed back with TO_DATE
                            ' using the matching DD/MM/YYYY mask, so the two formats must change
                            ' together. The day columns count only rows dated exactly on
                            ' CloseDate.
                            sqlQuery.AppendLine(String.Format("        SUM(CASE WHEN {0}.Fecha = TO_DATE('{1}','DD/MM/YYYY') THEN {0}.Unidades ELSE 0 END) as UnidadesDia,", TableNameFRC, Format(CloseDate, "dd/MM/yyyy")))
                            sqlQuery.AppendLine(String.Format("        SUM(CASE WHEN {0}.Fecha = TO_DATE('{1}','DD/MM/YYYY') THEN {0}.Importe ELSE 0 END) as ImporteDia,", TableNameFRC, Format(CloseDate, "dd/MM/yyyy")))
                            ' TRUNC to 'MM' compares month starts. For a close date in mid-March,
                            ' every row from March of that year counts, and the WHERE clause
                            ' already caps Fecha at CloseDate.
                            sqlQuery.AppendLine(String.Format("        SUM(CASE WHEN TRUNC({0}.Fecha,'MM') = TRUNC(TO_DATE('{1}','DD/MM/YYYY'),'MM') THEN {0}.Unidades ELSE 0 END) as UnidadesMes,", TableNameFRC, Format(CloseDate, "dd/MM/yyyy")))
                            sqlQuery.AppendLine(String.Format("        SUM(CASE WHEN TRUNC({0}.Fecha,'MM') = TRUNC(TO_DATE('{1}','DD/MM/YYYY'),'MM') THEN {0}.Importe ELSE 0 END) as ImporteMes,", TableNameFRC, Format(CloseDate, "dd/MM/yyyy")))
                            ' The year bucket works the same way with TRUNC to 'YYYY'. Only the
                            ' amount is summed here; there is no units column for the year.
                            sqlQuery.AppendLine(String.Format("        SUM(CASE WHEN TRUNC({0}.Fecha,'YYYY') = TRUNC(TO_DATE('{1}','DD/MM/YYYY'),'YYYY') THEN {0}.Importe ELSE 0 END) as ImporteAnio,", TableNameFRC, Format(CloseDate, "dd/MM/yyyy")))
                            ' The totals, the row count and the date range cover every matching
                            ' row up to CloseDate, with no lower date limit.
                            sqlQuery.AppendLine(String.Format("        SUM({0}.Unidades) as UnidadesTotal,", TableNameFRC))
                            sqlQuery.AppendLine(String.Format("        SUM({0}.Importe) as ImporteTotal,", TableNameFRC))
                            sqlQuery.AppendLine(String.Format("        COUNT({0}.Cod) as Registros,", TableNameFRC))
                            sqlQuery.AppendLine(String.Format("        MIN({0}.Fecha) as FechaDesde,", TableNameFRC))
                            sqlQuery.AppendLine(String.Format("        MAX({0}.Fecha) as FechaHasta", TableNameFRC))
                            sqlQuery.AppendLine(String.Format("   FROM {0}", TableNameFRC))
                            sqlQuery.AppendLine(String.Format("  INNER JOIN {0}", TableNameEst))
                            ' The join pairs the hotel's statistics rows with FRC rows of the
                            ' first code only; no key column of the two tables is compared.
                            sqlQuery.AppendLine(String.Format("     ON ({0}.Hot_Id = {2} AND {1})", TableNameEst, con, HotelId))
                            sqlQuery.AppendLine(String.Format(" WHERE {0}.Fecha <= TO_DATE('{1}','DD/MM/YYYY')", TableNameFRC, Format(CloseDate, "dd/MM/yyyy")))
                            sqlQuery.AppendLine(String.Format("   AND {0}.Hot_Id = {1}", TableNameFRC, HotelId))
                            ' Grouping by the statistics description, the statistics code and
                            ' FRC.Cod gives one result row per article and activity code.
                            sqlQuery.AppendLine(String.Format("   AND ({1}) GROUP BY {0}.Descripcion, {0}.codigo, {2}.Cod", TableNameEst, sb.ToString(), TableNameFRC))

                            Return SQL.SQLDisconectedSchema.ExecuteDatatable(sqlQuery.ToString(), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                        Else
                            ' Reached when the first code has no ID for this hotel in the
                            ' configuration table.
                            Throw New Exception("Hotel a no existe para el Codigo de Actividad Ingresado Usuario NO tiene definido algoun Hotel")
                        End If

                    Else
                        Throw New Exception("No Existe la Tabla Necesaria para Generar la Consulta")
                    End If
                Else
                    Throw New Exception("No Existe la Tabla Necesaria para Generar la Consulta")
                End If
            Else
                Throw New Exception("No hay Datos en la Configuracion General")
            End If

        Catch ex As Exception
            Dim eMessage As String = String.Format("Error al Obtener el Elemento GetListOfPerson: {0}", ex.Message)
            Console.WriteLine(eMessage)
            Throw New Exception(eMessage)
        End Try

    End Function

End Class

End Namespace
