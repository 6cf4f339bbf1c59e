' Holds the SQL text and database helpers for the book modules: constant fragments that data
' classes join with String.Format, key and text filters for input boxes, a grid focus test, a
' quote-doubling escaper, and routines that run statements against CONFIG.CONN_STRING_BOOK.
' inicializaConfig fills that connection string from CONFIG, so it has to run before any routine
' here touches the database. The person-list routines walk a DataTable and send one statement per
' row; the insert variants then write a count summary into the Books row of the given book code.
' Failures are shown in a message box, not thrown, so a caller only sees a default result (False,
' an empty string, or nothing done).
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient
Imports System.Windows.Forms

Namespace eBook
Public Module ModFunciones
    Public Property DesignMode() As Boolean
    Public Property REQUIRED_ADMINISTRATOR_PERMISSIONS As Boolean = False

#Region "SQL fragments of the client (CRM) book"
    ' Pieces that CLS_ClientDAL joins into its statements with String.Format. The client book
    ' (eClient, table alias C where a fragment names it) keys its rows on M43_ID and points at the
    ' other CRM books by their *_ID columns; those books are looked up by the book names below,
    ' and their rows are keyed on Num_Doc like every book header table (State and Country on Id).
    ' The caller escapes the text values it places into them (sqlEscape).

    ' Book names (and, for the fixed fragments, header table names) of the related books.
    Public Const comBOOKCONTACTOS As String = "eContact"
    Public Const comBOOKCOREBUSINESS As String = "eCoreBusiness"
    Public Const comBOOKEJECUTIVOS As String = "eExecutive"
    Public Const comBOOKSEGMENTOMERCADO As String = "eMarketSegment"
    Public Const comBOOKTIPOSTAT As String = "eClientStatus"
    Public Const comBOOKPAISES As String = "eCountry"
    Public Const comBOOKESTADOS As String = "eEstate"
    Public Const comBOOKCENDIST As String = "eCampainDetail"
    Public Const conAtributsAgentBook As String = "eAgentAttributes"

    ' Column names and prefixes in those books.
    Public Const comBOOKCONTACTOSField As String = "CNT_"
    ''' <summary>
    ''' The fragments comFieldContactName and comFieldContactPhone spell CNT_M43_ID and eContact
    ''' literally, so renaming this constant or comBOOKCONTACTOS does not change them.
    ''' </summary>
    Public Const comBOOKCONTACTOS_ForeignKey As String = "CNT_M43_ID"
    Public Const comBOOKCENDISTField As String = ""
    Public Const comBOOKClientesID As String = "CompanyId"
    Public Const comBoocKCampañasID As String = "CampainId"
    ''' <summary>
    ''' TAS_ID points a client at its parent client (another eClient row); conf_ImpNomTasa, the tree
    ''' report and the tree production all rely on it, with TAS_ID &gt; 0 marking clients that have
    ''' a parent.
    ''' </summary>
    Public Const comBOOKClientesTreeIdField As String = "TAS_ID"
    Public Const comBOOKConPadrefield As String = "M43_ID"
    Public Const comTreeRptEjecutivoKey As String = "Num_Doc"
    Public Const comTreeProdEjecutivoField As String = "PST_ID"
    Public Const conf_ImpCalle As String = "C.M43_calle"
    ''' <summary>
    ''' Correlated subquery that returns the commercial name of the row whose M43_ID equals this
    ''' client's TAS_ID; like conf_ImpCalle it only works where the outer client table is aliased C.
    ''' </summary>
    Public Const conf_ImpNomTasa As String = "(SELECT P.M43_nombre_comercial FROM eClient P WHERE P.M43_ID = C.TAS_ID)"

    ' Conditions.
    Public Const comAND As String = " AND "
    ''' <summary>
    ''' Example: String.Format(comFieldEqualString, "M43_clave", "A1") gives M43_clave = 'A1'; the
    ''' Number and Integer forms leave {1} unquoted, so the value must already be a numeric literal.
    ''' </summary>
    Public Const comFieldEqualString As String = "{0} = '{1}'"
    Public Const comFieldEqualNumber As String = "{0} = {1}"
    Public Const comFieldEqualInteger As String = "{0} = {1}"
    ''' <summary>
    ''' The value is wrapped in % on both sides, so it matches anywhere in the column; sqlEscape
    ''' only doubles quotes, so % or _ inside the value still act as wildcards.
    ''' </summary>
    Public Const comFieldLikeString As String = "{0} LIKE '%{1}%'"
    Public Const comIdEqualNumber As String = "M43_ID = {0}"
    Public Const comBookAvailableTrue As String = "M43_ENABLED = 1"
    ''' <summary>
    ''' {0} must be a numeric column (only values above 0 pass) and {1} any column that must be
    ''' filled; only enabled client rows are kept.
    ''' </summary>
    Public Const comBookAvailableTrueParams As String = "C.{0} > 0 AND C.{1} IS NOT NULL AND C.M43_ENABLED = 1"
    ''' <summary>
    ''' These three pieces form one EXISTS test and must be joined in order: comExist opens the
    ''' parenthesis, comFromExistWhere (placeholders {0} and {1}, so it needs two arguments) adds
    ''' the table, and the LIKE piece closes it. Example: comExist with "M43_ID" gives EXISTS
    ''' (SELECT C.M43_ID, and comFromExistWhere with comBOOKCONTACTOS_ForeignKey and
    ''' comBOOKCONTACTOS gives " FROM eContact CT WHERE CT.CNT_M43_ID = C.M43_ID".
    ''' </summary>
    Public Const comExist As String = "EXISTS (SELECT C.{0}"
    Public Const comFromExistWhere As String = " FROM {1} CT WHERE CT.{0} = C.M43_ID"
    Public Const comAndNameTabFieldLikeTabField As String = " AND CT.{0} LIKE '%{1}%')"
    ''' <summary>
    ''' Paired with comFromExistWhereAND, which closes the parenthesis: {2} is the related table,
    ''' {1} its column and {0} the client column it must equal, giving EXISTS (SELECT 1 FROM t CD
    ''' WHERE CD.b = C.a AND CD.x = y).
    ''' </summary>
    Public Const comExistFrom As String = "EXISTS (SELECT 1 FROM {2} CD WHERE CD.{1} = C.{0}"
    Public Const comFromExistWhereAND As String = " AND CD.{0} = {1})"

    ' Whole statements and their parts.
    Public Const comSelectFrom As String = "SELECT * FROM {0} WHERE {1}"
    Public Const comSelectFromWhere As String = "SELECT * FROM {0} WHERE {1} ORDER BY {2}"
    Public Const comSelect As String = "SELECT {0}, {1}"
    Public Const comFromTwoParams As String = ", {0} FROM {1}"
    Public Const comWhereTrue As String = " WHERE {0} > 0 AND {1} = 1"
    Public Const comSelectAllFromBOOKCLIENTES As String = "SELECT * FROM eClient"
    ''' <summary>
    ''' The escaped key goes between comWhereClave and comClaveBookAvailableTrue, which hold its
    ''' opening and closing quote. Example: key AB'C escapes to AB''C and yields WHERE M43_clave =
    ''' 'AB''C' AND M43_ENABLED = 1.
    ''' </summary>
    Public Const comWhereClave As String = " WHERE M43_clave = '"
    Public Const comClaveBookAvailableTrue As String = "' AND M43_ENABLED = 1"
    Public Const comSelectExistFromBOOKCLients As String = "SELECT CASE WHEN EXISTS (SELECT 1 FROM eClient WHERE M43_ENABLED = 1 AND M43_RFC = @RFC) THEN 1 ELSE 0 END"
    ''' <summary>
    ''' NULLIF turns an empty text into NULL instead of storing ''. The WHERE piece ends with a
    ''' semicolon, so several such updates can be concatenated into one batch.
    ''' </summary>
    Public Const comUpdateSET1Param As String = "UPDATE {0} SET {1} = NULLIF('{2}', '')"
    Public Const comUpdateSET1Param2 As String = " WHERE M43_ID = {0};"

    ' Simple search (GetSimpleSearchTable).
    Public Const comSelect2Params As String = "SELECT C.{0}, C.{1}"
    Public Const comSelectNombreComercial As String = ", C.{0}"
    Public Const comSelectRFCCalle As String = ", C.{0}, {1} AS Calle"
    Public Const comFieldEstadoName As String = ", ST.{0} AS Estado"
    Public Const comFieldPaisName As String = ", PA.{0} AS Pais"
    ''' <summary>
    ''' Returns one contact per client; with no ORDER BY, SQL Server does not fix which one when a
    ''' client has several contacts. The phone column likewise only takes contacts where column {0}
    ''' is not NULL.
    ''' </summary>
    Public Const comFieldContactName As String = ", (SELECT TOP 1 CT.{0} FROM eContact CT WHERE CT.CNT_M43_ID = C.M43_ID) AS Contacto"
    Public Const comFieldContactPhone As String = ", (SELECT TOP 1 CT.CNT_TELEFONO FROM eContact CT WHERE CT.CNT_M43_ID = C.M43_ID AND CT.{0} IS NOT NULL) AS TelefonoContacto"
    Public Const comFromTable As String = " FROM {0} C"
    ''' <summary>
    ''' LEFT joins keep clients that have no matching row in the related book; their columns from
    ''' that book come back as NULL.
    ''' </summary>
    Public Const comJoinCoreBusiness As String = " LEFT JOIN {0} CB ON CB.Num_Doc = C.{1}"
    Public Const comJoinEjecutivos As String = " LEFT JOIN {0} EJ ON EJ.Num_Doc = C.{1}"
    Public Const comWHERE2TabFieldOuter As String = " LEFT OUTER JOIN {0} SM ON SM.Num_Doc = C.{1}"
    Public Const comJoinTipoStat As String = " LEFT OUTER JOIN {0} TS ON TS.Num_Doc = C.{1}"
    Public Const comJoinPaises As String = " LEFT JOIN {0} PA ON PA.ID = C.{1}"
    Public Const comJoinEstados As String = " LEFT JOIN {0} ST ON ST.Id = C.{1}"
    Public Const comWhere1Param As String = " WHERE {0}"

    ' Client tree report (GetSimpleTreeReport).
    Public Const comTreeRptSelect As String = "SELECT C.{0},"
    Public Const comTreeRptTasa As String = "C.{0},"
    Public Const comTreeRptCode As String = "C.{0},"
    Public Const comTreeRptName As String = "C.{0},"
    Public Const comTreeRptNomTasa As String = "{0} AS NombreTasa,"
    Public Const comTreeRptRFC As String = "C.{0},"
    Public Const comTreeRptCalle As String = "{0} AS Calle,"
    Public Const comTreeRptEstado As String = "ST.{0} AS Estado"
    ''' <summary>
    ''' {2} is the executive book's key column (comTreeRptEjecutivoKey), so this join needs three
    ''' arguments, unlike the core-business and state joins.
    ''' </summary>
    Public Const comTreeRptEjecutivosJoin As String = "LEFT JOIN {0} EJ ON EJ.{2} = C.{1}"
    Public Const comTreeRptCoreBusinessJoin As String = "LEFT JOIN {0} CB ON CB.Num_Doc = C.{1}"
    Public Const comTreeRptEstadosJoin As String = "LEFT JOIN {0} ST ON ST.Id = C.{1}"
    ''' <summary>
    ''' Keeps clients with a parent (column {0} &gt; 0) and flag column {1} = 1, sorted by column
    ''' {2}.
    ''' </summary>
    Public Const comTreeRptWhereOrder As String = "WHERE C.{0} > 0 AND C.{1} = 1 ORDER BY C.{2}"

    ' Production of the client tree (GetClientTreeProduction): invoices (alias F) per client, and
    ' per parent company, added up by client.
    Public Const comOperDatosLibre As String = " AND F.HOTEL_ID = {0}"
    Public Const comOperFecha As String = " AND F.Fecha BETWEEN '{0}' AND '{1}'"
    ''' <summary>
    ''' The production statement is an outer SELECT over a derived table P made of two branches
    ''' joined by UNION ALL: each client with its own invoice total, and invoices grouped by parent
    ''' client. Each branch must return its columns in the same count and order, and the outer query
    ''' groups on TAS_ID, key and name and adds both branches' amounts.
    ''' </summary>
    Public Const comTreeProdSelect As String = "SELECT P.TAS_ID, P.M43_clave, P.M43_nombre_comercial, SUM(P.Importe) AS Importe FROM ("
    Public Const comTreeProdSelect2 As String = "SELECT"
    Public Const comTreeProdSeparator As String = " "
    ''' <summary>
    ''' Uses indexes {1} and {2} only, so String.Format still needs an argument at index 0.
    ''' </summary>
    Public Const comTreeProdClientFields As String = "C.{1}, C.{2},"
    ''' <summary>
    ''' ISNULL gives 0 to clients with no invoices, since the LEFT JOIN leaves FA.Importe NULL for
    ''' them.
    ''' </summary>
    Public Const comTreeProdNameField As String = "C.{0}, ISNULL(FA.Importe, 0) AS Importe"
    Public Const comTreeProdClientTable As String = "FROM {0} C"
    ''' <summary>
    ''' The invoices are summed per client column {1} in a derived table FA before the join, so each
    ''' client row appears once however many invoices it has; {2} takes the optional filters.
    ''' </summary>
    Public Const comTreeProdFacturas As String = "LEFT JOIN (SELECT F.{1}, SUM(F.Total) AS Importe FROM {0} F WHERE 1 = 1{2} GROUP BY F.{1}) FA ON FA.{1} = C.{1}"
    Public Const comTreeProdEjecutivos As String = "LEFT JOIN {0} EJ ON EJ.Num_Doc = C.{1}"
    Public Const comTreeProdUnion As String = "UNION ALL"
    Public Const comTreeProdUnionFields As String = "SELECT C.{0}, C.{1}, C.{2},"
    Public Const comTreeProdUnionSelect As String = "SUM(F.Total) AS Importe"
    Public Const comTreeProdUnionFrom As String = "FROM"
    Public Const comTreeProdFacturasFrom As String = "{0} F"
    Public Const comTreeProdClientJoin As String = "INNER JOIN {0} C ON C.{1} = F.{1}"
    Public Const comTreeProdFilter As String = "WHERE C.TAS_ID > 0{0}"
    Public Const comTreeProdGroupBy As String = "GROUP BY C.TAS_ID, C.M43_clave, C.M43_nombre_comercial"
    Public Const comTreeProdOrderBy As String = ") P GROUP BY P.TAS_ID, P.M43_clave, P.M43_nombre_comercial ORDER BY P.M43_nombre_comercial"

    ' Statistics of one closing date (GetStatisticReport): the invoice table (alias F) of that day.
    Public Const comUtilizaStatAdultos As String = "SELECT TOP 1 Num_Doc FROM {0} WHERE Clave = '{1}' AND HOTEL_ID = {2}"
    ''' <summary>
    ''' Example: formatted with 5 this gives CASE WHEN Estadistica = 5 THEN Cantidad ELSE 0 END,
    ''' which goes as {1} into comTotalTableStat or comUnionTable.
    ''' </summary>
    Public Const comTotalStatSelect As String = "CASE WHEN Estadistica = {0} THEN Cantidad ELSE 0 END"
    ''' <summary>
    ''' ISNULL makes the total 0 rather than NULL when the table has no matching rows; comUnionTable
    ''' adds one more such total per table as an extra UNION ALL row.
    ''' </summary>
    Public Const comTotalTableStat As String = "SELECT ISNULL(SUM({1}), 0) FROM {0}"
    Public Const comTotalStatAcom As String = "SELECT ({0}) AS Total"
    Public Const comUnion As String = " UNION ALL {0}"
    Public Const comUnionTable As String = " UNION ALL SELECT ISNULL(SUM({1}), 0) FROM {0}"
    Public Const comStatTransacAtributos As String = "SELECT (SELECT COUNT(*) FROM {0}) AS Transacciones, (SELECT COUNT(*) FROM {1}) AS Atributos,"
    Public Const comStatEjecutivos As String = "(SELECT COUNT(*) FROM {0}) AS Ejecutivos,"
    ''' <summary>
    ''' Each per-type sum counts F.Total only for rows with that TipoCargo on the given date and
    ''' adds 0 for all others, so one pass over F yields every column. These pieces use only {1}, so
    ''' String.Format still needs an argument at index 0.
    ''' </summary>
    Public Const comLocalFecha As String = "SUM(CASE WHEN F.TipoCargo = 'L' AND F.Fecha = '{1}' THEN F.Total ELSE 0 END) AS Local,"
    Public Const comAplicacionDirectaFecha As String = "SUM(CASE WHEN F.TipoCargo = 'D' AND F.Fecha = '{1}' THEN F.Total ELSE 0 END) AS AplicacionDirecta,"
    Public Const comAplicacionFecha As String = "SUM(CASE WHEN F.TipoCargo = 'A' AND F.Fecha = '{1}' THEN F.Total ELSE 0 END) AS Aplicacion,"
    Public Const comRoomFecha As String = "SUM(CASE WHEN F.TipoCargo = 'H' AND F.Fecha = '{1}' THEN F.Total ELSE 0 END) AS Habitacion,"
    Public Const comOtherFecha As String = "SUM(CASE WHEN F.TipoCargo = 'O' AND F.Fecha = '{1}' THEN F.Total ELSE 0 END) AS Otros,"
    Public Const comPreFactura As String = "SUM(CASE WHEN F.TipoDocto = 'P' THEN F.Total ELSE 0 END) AS PreFacturas,"
    Public Const comFacturas As String = "SUM(CASE WHEN F.TipoDocto = 'F' THEN F.Total ELSE 0 END) AS Facturas,"
    Public Const comRecibos As String = "SUM(CASE WHEN F.TipoDocto = 'R' THEN F.Total ELSE 0 END) AS Recibos,"
    Public Const comPuntosVenta As String = "SUM(CASE WHEN F.TipoDocto = 'V' THEN F.Total ELSE 0 END) AS PuntosVenta,"
    Public Const comPagosPMS As String = "SUM(CASE WHEN F.TipoDocto = 'G' THEN F.Total ELSE 0 END) AS PagosPMS,"
    Public Const comAcompinantesPMS As String = "SUM(ISNULL(F.Acompanantes, 0)) AS Acompanantes,"
    Public Const comTotalRooms As String = "(SELECT COUNT(*) FROM {0}) AS Registros,"
    ''' <summary>
    ''' {1} is a whole SELECT statement, which this piece filters by hotel {2} and wraps as a
    ''' subquery.
    ''' </summary>
    Public Const comTotalRoomsAcom As String = "({1} WHERE HOTEL_ID = {2}) AS TotalPersonas,"
    Public Const comPuntosVtaHotSeg As String = "SUM(CASE WHEN F.TipoDocto = 'V' AND F.AGE_ID IN (SELECT AGE_ID FROM {1}) THEN F.Total ELSE 0 END) AS PuntosVentaAgencias,"
    Public Const comCompAcomsQuery As String = "(SELECT COUNT(*) FROM {0} WHERE M43_ENABLED = 1) AS Clientes,"
    Public Const comHabOcupadasFecha As String = "(SELECT COUNT(*) FROM {0}) AS HabitacionesOcupadas,"
    Public Const comPagPMSFecha As String = "(SELECT COUNT(*) FROM {0}) AS EjecutivosConPagos,"
    Public Const comPersonsReportQuery As String = "(SELECT COUNT(*) FROM {0}) AS Personas,"
    ''' <summary>
    ''' Has no trailing comma, so it must close the select list that the comma-ended statistic
    ''' columns above open.
    ''' </summary>
    Public Const comStatLine As String = "COUNT(*) AS Movimientos"
    Public Const comSearchAtributosAgeFecha As String = "FROM {0} F WHERE F.Fecha = '{1}'"
    Public Const comHotelFilter As String = "AND F.HOTEL_ID = {1}"
    ''' <summary>
    ''' Invoices with no agency or no executive are kept; otherwise AGE_ID must appear in table {2}
    ''' and PST_ID among the Num_Doc values of table {1}.
    ''' </summary>
    Public Const comSearchAtributosAge3Params As String = "AND (F.AGE_ID IS NULL OR F.AGE_ID IN (SELECT AGE_ID FROM {2})) AND (F.PST_ID IS NULL OR F.PST_ID IN (SELECT Num_Doc FROM {1}))"
#End Region

    ''' <summary>Messages of the end-user employees' data class (CLS_EndUserEmployeeDAL).</summary>
    Public Class ErrorMessages
        ''' <summary>
        ''' {0} takes the detail text of the failure.
        ''' </summary>
        Public Const ErrorMessage As String = "Error en el libro de usuarios empleados: {0}"
        Public Const AnyObject As String = "No se encontró el libro {0}."
        Public Const GetReportUser As String = "No se pudo obtener el reporte de usuarios: no existe el libro de usuarios empleados."
    End Class

    ''' <summary>
    ''' Statements of the end-user employees' data class; the caller escapes the text values it
    ''' places into them (sqlEscape).
    ''' </summary>
    Public Class QueryMessages
        Public Const EBookAullButId As String = "SELECT * FROM {0} WHERE {1} = '{2}'"
        ''' <summary>
        ''' The N prefix makes the literal Unicode, so names outside the server code page compare
        ''' correctly.
        ''' </summary>
        Public Const EBookAullByUserName As String = "SELECT * FROM {0} WHERE {1} = N'{2}'"
        Public Const EBookAullByUserNameAndPassword As String = "SELECT * FROM {0} WHERE {1} = N'{2}' AND {3} = N'{4}'"
        ''' <summary>
        ''' {1} is a whole condition, not a single value, so the caller must build and escape it.
        ''' </summary>
        Public Const GetEmployeemberUser As String = "SELECT * FROM {0} WHERE {1}"
        ''' <summary>
        ''' Lists only active rows, ordered by the second column requested.
        ''' </summary>
        Public Const CLS_MonedaDAL_GetSimpleHelpTable As String = "SELECT {0}, {1} FROM {2} WHERE IsActive = 1 ORDER BY {1}"
        Public Const CLS_MonedaDAL_GetSimpleHelpTableByDirectoryCode As String = "SELECT * FROM {0} WHERE DirectoryCode = N'{1}' AND IsActive = 1"
    End Class
    ''' <summary>
    ''' Key filter for numeric input: returns the key code to keep it or 0 to drop it. Example: '5'
    ''' (53) is kept, 'a' gives 0, and '.' (46) is kept for "12" but gives 0 for "1.2".
    ''' </summary>
    Public Function SoloNumeros(ByVal Keyascii As Short, ByVal texto As String) As Short
        ' Control keys fail this digit test too; the Select Case below puts them back.
        If InStr("1234567890", Chr(Keyascii)) = 0 Then
            SoloNumeros = 0
        Else
            SoloNumeros = Keyascii
        End If
        ' Backspace (8) and Enter (13) always pass; a decimal point (46) passes only while texto
        ' has none yet.
        Select Case Keyascii
            Case 8
                SoloNumeros = Keyascii
            Case 13
                SoloNumeros = Keyascii
            Case 46
                If InStr(texto, ".") = 0 Then
                    SoloNumeros = Keyascii
                End If
        End Select
    End Function
    ''' <summary>
    ''' Keeps only characters found in lista, after trimming both ends; inner spaces stay, since {0}
    ''' adds a space to lista and {{}} puts literal braces in it. Example: "  Año~1 " gives "Ao1",
    ''' as ñ and ~ are not in the list. Nothing is not accepted, as texto.Trim throws.
    ''' </summary>
    Public Function CaracteresPermitidos(ByVal texto As String) As String
        Dim lista As String = String.Format("1234567890.-+:,;{0}¡!¿?!#$%&/\()>...<[]{{}}*+_aábcdeéfghiíjklmnoópqrstuúvwxyzAÁBCDEÉFGHIÍJKLMNOÓPQRSTUÚVWXYZ", Space(1))
        Dim Compuesto As String = String.Empty
        For x = 1 To texto.Trim.Length
            ' InStr returns a position above 0 when the character is in lista, which counts as
            ' True here.
            If InStr(lista, Mid(texto.Trim, x, 1)) Then Compuesto &= Mid(texto.Trim, x, 1)
        Next
        Return Compuesto
    End Function
    ''' <summary>True when the grid view has a data row focused (callers in 005 open or edit that row).</summary>
    Public Function IsRow(ByVal View As DevExpress.XtraGrid.Views.Base.ColumnView) As Boolean
        Return View IsNot Nothing AndAlso View.IsDataRow(View.FocusedRowHandle)
    End Function
    ''' <summary>
    ''' Case-insensitive, trimmed comparison of FieldName against each ModConfig.ReservedNames
    ''' entry. Example: " select " matches an entry "SELECT".
    ''' </summary>
    Public Function isReservedName(ByVal FieldName As String) As Boolean
        Try
            For i As Integer = 0 To ModConfig.ReservedNames.Length - 1
                If ModConfig.ReservedNames(i).Trim.ToUpper = FieldName.Trim.ToUpper Then Return True
            Next
            Return False
        Catch ex As Exception
            ' After an error (for instance a Nothing FieldName) the message is shown and the
            ' function ends without a Return, so the caller gets False.
            MessageBox.Show("Error (" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a '…' literal; Nothing comes back as
    ''' Nothing. Example: O'Brien finds a quote at index 1, becomes O''Brien, searches on from index
    ''' 3, finds none and stops.
    ''' </summary>
    Public Function sqlEscape(ByVal s As String) As String
        sqlEscape = Nothing
        If Not s Is Nothing Then
            Dim n As Integer = 0
            Dim r As String = s

            Do
                n = r.IndexOf("'", n)
                If n < 0 Then
                    Exit Do
                End If
                r = r.Insert(n, "'")
                ' Skips both the original and the inserted quote; advancing by 1 would find the
                ' inserted quote and loop forever.
                n = n + 2
            Loop
            sqlEscape = r
        End If
    End Function

    ''' <summary>
    ''' Wraps a name in brackets and doubles any closing bracket in it. Example: a]b becomes [a]]b].
    ''' </summary>
    Private Function QuoteIdentifier(ByVal name As String) As String
        Return "[" & name.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Counts tables with that name in the book database's sys.tables, whatever their schema. On
    ''' error the message is shown and the caller gets False.
    ''' </summary>
    Public Function chkifTableExists(ByVal table_name As String) As Boolean
        Try
            If CInt(SqlHelper.ExecuteScalar("SELECT COUNT(*) AS Expr1 FROM sys.tables WHERE name = '" & sqlEscape(table_name) & "'", CONFIG.CONN_STRING_BOOK)) > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            MessageBox.Show("Error (" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds a table from a statement in steps: backs it up into "__" + table_name, runs the
    ''' rewritten sqlstatement into the table, then uses the backup to adjust one column and finally
    ''' stamps the book code and user on every row. Each step runs only if the previous one did not
    ''' throw; any failure shows a message and returns False.
    ''' </summary>
    Public Function reconstructEnc(ByVal sqlstatement As String, ByVal table_name As String, Book As CLS_BLOQUE) As Boolean
        Dim Sql As String
        Dim cmdReconstruct As SqlClient.SqlCommand
        Dim dtReconstruct As New DataTable
        Try
            Dim tableIdentifier As String = QuoteIdentifier(table_name)

            ' SELECT INTO creates the backup table, so it must not exist yet.
            Sql = "SELECT * INTO " & QuoteIdentifier("__" & table_name) & " FROM " & tableIdentifier
            SqlHelper.ExecuteNonQuery(Sql, CONFIG.CONN_STRING_BOOK)
            ' Puts " INTO table" before the first WHERE of the upper-cased statement and appends
            ' the suffix. Example: "select a, b from t where x = 1" has WHERE at position 20 and
            ' becomes "SELECT A, B FROM T  INTO [tbl] WHERE X = 1 WITH CHECK AND OVERRIDE". A
            ' statement without WHERE makes InStr return 0 and Mid get length -1, which throws.
            Sql = Mid(sqlstatement.Trim.ToUpper, 1, InStr(sqlstatement.Trim.ToUpper, "WHERE") - 1) + " INTO " +
                tableIdentifier & " " + Mid(sqlstatement.Trim.ToUpper, InStr(sqlstatement.Trim.ToUpper, "WHERE")) + " WITH CHECK AND OVERRIDE"

            dtReconstruct.Clear()

            Try
                ' This connection stays open after the block, because cmdReconstruct reuses it for
                ' the ALTER TABLE with Book.sqlCamposENC; the Finally block disposes it.
                Dim SqlConnectionReconstruct As SqlConnection = New SqlConnection(CONFIG.CONN_STRING_BOOK)
                SqlConnectionReconstruct.Open()
                cmdReconstruct = New SqlClient.SqlCommand
                cmdReconstruct.Connection = SqlConnectionReconstruct
                ' Timeout is in seconds, for a statement that may move a whole table.
                cmdReconstruct.CommandTimeout = 999
                cmdReconstruct.CommandText = Sql
                Dim adaptador_reconstruct As New SqlClient.SqlDataAdapter(cmdReconstruct)
                adaptador_reconstruct.Fill(dtReconstruct)
            Catch ex As Exception
                MessageBox.Show("Error al intentar guardar la reconstrucción de la encriptación. Descripción del error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Returning here leaves the backup table created above in place.
                Return False
            End Try


            Sql = "SELECT * FROM " & QuoteIdentifier("__" & table_name)
            dtReconstruct = SqlHelper.ExecuteDatatable(Sql, CONFIG.CONN_STRING_BOOK)

            If Not dtReconstruct Is Nothing Then
                If dtReconstruct.Rows.Count > 0 Then
                    ' The first backup row must carry a COLUMN_NAME value; it names the column
                    ' that the four steps below widen to VARCHAR(200), convert, make nullable, and
                    ' clear of rows where it is NULL or empty.
                    Dim columnIdentifier As String = QuoteIdentifier(dtReconstruct.Rows(0).Item("COLUMN_NAME").ToString.Trim)
                    Sql = "ALTER TABLE " & tableIdentifier & " ALTER COLUMN " & columnIdentifier & " VARCHAR(200)"
                    SqlHelper.ExecuteNonQuery(Sql, CONFIG.CONN_STRING_BOOK)

                    Sql = "UPDATE " & tableIdentifier & " SET " & columnIdentifier & "= CONVERT(VARCHAR(200), " & columnIdentifier & ")"
                    SqlHelper.ExecuteNonQuery(Sql, CONFIG.CONN_STRING_BOOK)

                    Sql = "ALTER TABLE " & tableIdentifier & " ALTER COLUMN " & columnIdentifier & " VARCHAR(200) NULL"
                    SqlHelper.ExecuteNonQuery(Sql, CONFIG.CONN_STRING_BOOK)

                    Sql = "DELETE FROM " & tableIdentifier & " WHERE " & columnIdentifier & " Is NULL OR " &
                        columnIdentifier & " = ''"
                    SqlHelper.ExecuteNonQuery(Sql, CONFIG.CONN_STRING_BOOK)
                End If
            End If

            ' Book.sqlCamposENC must hold a column name followed by its new type, as it completes
            ' the ALTER COLUMN clause.
            Sql = "ALTER TABLE " & tableIdentifier & " ALTER COLUMN " & Book.sqlCamposENC & " "
            cmdReconstruct.CommandText = Sql
            Dim adaptador_retry As New SqlClient.SqlDataAdapter(cmdReconstruct)
            dtReconstruct.Clear()
            adaptador_retry.Fill(dtReconstruct)

            Dim license As String = CONFIG.LicenseCode
            Dim name As String = CONFIG.LicenseSerial

            ' And and Or do not short-circuit, so LicenseCode and ProjectCode are both converted
            ' with CDbl every time; a non-numeric value throws and the method returns False.
            If (CDbl(license) = 82202 And name = "online") Or (CDbl(CONFIG.ProjectCode) = 95230) Then
                ' Three statements joined by semicolons run as one batch: split CAMPO1 around the
                ' position dbo.INSTR returns for a space into ACHAR and SOBRENOMBRE (only where
                ' SOBRENOMBRE is empty), take NOMBRE from CAMPO9 after a comma, then drop the
                ' leading part of names starting with a space.
                Sql = "UPDATE " & tableIdentifier & " SET ACHAR = SUBSTRING(CAMPO1, 1, DBO.INSTR(CAMPO1 , ' ')-1), " +
                    "SOBRENOMBRE = SUBSTRING(CAMPO1, DBO.INSTR(CAMPO1 , ' ')+1, len(CAMPO1)-DBO.INSTR(CAMPO1 , ' ')), " +
                    "NOMBRE = COALESCE(SUBSTRING(CAMPO9, DBO.INSTR(CAMPO9 , ',')+1, len(CAMPO9)-DBO.INSTR(CAMPO9 , ',')),'') WHERE " & tableIdentifier &
                    ".SOBRENOMBRE IS NULL OR " & tableIdentifier & ".SOBRENOMBRE = ''; UPDATE " & tableIdentifier & " SET " & tableIdentifier &
                    ".NOMBRE = SUBSTRING(" & tableIdentifier & ".NOMBRE, DBO.INSTR(NOMBRE , ' ')+1, len(NOMBRE)-DBO.INSTR(NOMBRE , ' ')) WHERE " & tableIdentifier & ".NOMBRE LIKE ' %'"
                ' Any row still without a name gets 'N.N'.
                Sql = Sql & " ; UPDATE " & tableIdentifier & " SET NOMBRE = 'N.N'  WHERE NOMBRE IS NULL OR NOMBRE = ''"
                SqlHelper.ExecuteNonQuery(Sql, CONFIG.CONN_STRING_BOOK)
            End If
            ' No WHERE clause, so every row of the table gets this book code and the current
            ' user's initials; CVE_BLOQ is inserted unquoted as a number.
            Sql = "UPDATE " & tableIdentifier & " SET IDBook = " & Book.CVE_BLOQ & ", Usuario = '" & sqlEscape(gUsuario.Iniciales) & "'"
            SqlHelper.ExecuteNonQuery(Sql, CONFIG.CONN_STRING_BOOK)
            Return True

        Catch ex As Exception
            MessageBox.Show("Error al reconstruir la encriptación. Error (" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' cmdReconstruct is assigned only after the connection opened, so it is Nothing when
            ' the early steps failed.
            If cmdReconstruct IsNot Nothing AndAlso cmdReconstruct.Connection IsNot Nothing Then cmdReconstruct.Connection.Dispose()
        End Try


    End Function

    ''' <summary>
    ''' Reads the settings and copies three connection strings into the CONN_STRING_* fields that
    ''' the database routines read. If CONFIG.Read throws, the message is shown and the fields keep
    ''' their earlier values.
    ''' </summary>
    Public Sub inicializaConfig()
        Try


            CONFIG.Read()
            CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
            CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
            CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString


        Catch ex As Exception
            MessageBox.Show("Error (" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows frmRemplaceBooksinWS and returns the query it produced, or an empty string when the
    ''' report is not built by book, the user cancels, the form returns no text, or an error occurs.
    ''' The form is created before the Try, so Finally always disposes it, even when it was never
    ''' shown.
    ''' </summary>
    Public Function ModifyQuery(ByVal ReportQuery As String, ByVal ReportChain As String, ByVal dtReport As DataTable) As String
        Dim frm = New frmRemplaceBooksinWS(ReportQuery, ReportChain, dtReport)
        ModifyQuery = String.Empty
        Try
            ' The type check skips a DBNull or non-Boolean ConstructByBook, which would otherwise
            ' fail in the comparison below.
            If dtReport IsNot Nothing AndAlso dtReport.Rows.Count > 0 AndAlso GetType(Boolean).Equals(dtReport.Rows(0).Item("ConstructByBook").GetType) Then
                If dtReport.Rows(0).Item("ConstructByBook") = True Then
                    frm.ShowDialog()
                    If frm.SeleccionOk AndAlso frm.QueryResult <> String.Empty Then
                        Return frm.QueryResult
                    End If
                End If
            End If
            Return String.Empty
        Catch ex As Exception
            MessageBox.Show("Error (" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            frm.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Inserts one row per person, then sums them up in the Books row with CVE_BLOQ = bookCode.
    ''' VALUES is positional, so the table's columns must follow this order: type marker, book code,
    ''' user initials and the nine person fields. A failure mid-loop keeps the rows already inserted
    ''' and skips the summary.
    ''' </summary>
    Public Sub insertTabPassBook(dtTabPass As DataTable, tableName As String, bookCode As Integer)
        Dim NameType As String = "typTabPassBook"
        Try
            If dtTabPass.Rows.Count > 0 Then
                For i As Integer = 1 To dtTabPass.Rows.Count
                    Dim dataRow As DataRow = dtTabPass.Rows(i - 1)
                    SqlHelper.ExecuteNonQuery("INSERT INTO " & QuoteIdentifier(tableName) & " VALUES ('" & NameType & "'," & bookCode & ",'" & sqlEscape(gUsuario.Iniciales) & "','" &
                        sqlEscape(dataRow.Item("IDpersona").ToString.Trim) & "','" & sqlEscape(dataRow.Item("APELLIDOPADRE").ToString.Trim) & "','" &
                        sqlEscape(dataRow.Item("APELLIDOMADRE").ToString.Trim) & "','" & sqlEscape(dataRow.Item("APELLIDOHOMBRECASADA").ToString.Trim) & "','" &
                        sqlEscape(dataRow.Item("NOMBRES").ToString.Trim) & "','" & sqlEscape(dataRow.Item("APELLIDOMUJERCASADA").ToString.Trim) & "','" &
                        sqlEscape(dataRow.Item("FECHANAC").ToString.Trim) & "','" & sqlEscape(dataRow.Item("LUGARNAC").ToString.Trim) & "','" &
                        sqlEscape(dataRow.Item("IDPERSONAS").ToString.Trim) & "')", CONFIG.CONN_STRING_BOOK)
                Next
                ' Reads the marker back from a column named typTabPassBook, so the marker inserted
                ' first must land in that column. Example: three rows give "typTabPassBook
                ' personas: 3".
                SqlHelper.ExecuteNonQuery("UPDATE T SET T.[TabPassBook]=((Select top 1 typTabPassBook FROM " & QuoteIdentifier(tableName) &
                            " WHERE typTabPassBook='typTabPassBook') +'  personas: '+ '" & CStr(dtTabPass.Rows.Count) &
                            "' )FROM Books T WHERE T.CVE_BLOQ=" & bookCode & "", CONFIG.CONN_STRING_BOOK)
            End If
        Catch ex As Exception
            MessageBox.Show("A ocurrido el siguiente error '" & ex.Message, "Error")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as insertTabPassBook with a different marker and only four person fields, so the
    ''' target table has seven columns in this order.
    ''' </summary>
    Public Sub insertTabPuessBook(dtTabPass As DataTable, tableName As String, bookCode As Integer)
        Dim NameType As String = "typTabPuessBook"
        Try
            If dtTabPass.Rows.Count > 0 Then
                For i As Integer = 1 To dtTabPass.Rows.Count
                    Dim dataRow As DataRow = dtTabPass.Rows(i - 1)
                    SqlHelper.ExecuteNonQuery("INSERT INTO " & QuoteIdentifier(tableName) & " VALUES ('" & NameType & "'," & bookCode & ",'" & sqlEscape(gUsuario.Iniciales) & "','" &
                        sqlEscape(dataRow.Item("IDpersona").ToString.Trim) & "','" & sqlEscape(dataRow.Item("APELLIDOHOMBRECASADA").ToString.Trim) & "'," +
                        "'" & sqlEscape(dataRow.Item("APELLIDOMUJERCASADA").ToString.Trim) & "','" & sqlEscape(dataRow.Item("NOMBRES").ToString.Trim) & "')", CONFIG.CONN_STRING_BOOK)
                Next
                ' The marker filter uses NameType, so the summary reads back the row of this list
                ' type.
                SqlHelper.ExecuteNonQuery("UPDATE T SET T.[TabPassBook]=((Select top 1 typTabPassBook FROM " & QuoteIdentifier(tableName) &
                            " WHERE typTabPassBook='" & NameType & "') +'  personas: '+ '" & dtTabPass.Rows.Count &
                            "' )FROM Books T WHERE T.CVE_BLOQ=" & bookCode & "", CONFIG.CONN_STRING_BOOK)
            End If
        Catch ex As Exception
            MessageBox.Show("A ocurrido el siguiente error '" & ex.Message, "Error")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' For each person, one batch updates the row with that IDpersona if there is one, or inserts a
    ''' new row with ten person fields, then gives the book code to any row whose IDBook is still
    ''' NULL. The match is by IDpersona alone, not by book, and the Books summary is not touched.
    ''' </summary>
    Public Sub updateTabPassBook(dtTabPass As DataTable, tableName As String, bookCode As Integer)

        Dim NameType As String = "typTabPassBook"
        Try
            If dtTabPass.Rows.Count > 0 Then
                For i As Integer = 1 To dtTabPass.Rows.Count
                    Dim dataRowInsert As DataRow = dtTabPass.Rows(i - 1)
                    Dim SQLUpdate As String
                    ' Only the INSERT branch of the batch below; it runs when no row with this
                    ' IDpersona exists.
                    SQLUpdate = "INSERT INTO " & QuoteIdentifier(tableName) & " VALUES ('" & NameType & "'," & bookCode & ",'" & sqlEscape(gUsuario.Iniciales) & "','" &
                        sqlEscape(dataRowInsert.Item("IDpersona").ToString.Trim) & "','" & sqlEscape(dataRowInsert.Item("APELLIDOPADRE").ToString.Trim) & "','" &
                        sqlEscape(dataRowInsert.Item("APELLIDOMADRE").ToString.Trim) & "','" & sqlEscape(dataRowInsert.Item("APELLIDOHOMBRECASADA").ToString.Trim) & "','" &
                        sqlEscape(dataRowInsert.Item("NOMBRES").ToString.Trim) & "','" & sqlEscape(dataRowInsert.Item("APELLIDOMUJERCASADA").ToString.Trim) & "','" &
                        sqlEscape(dataRowInsert.Item("FECHANAC").ToString.Trim) & "','" & sqlEscape(dataRowInsert.Item("LUGARNAC").ToString.Trim) & "','" &
                        sqlEscape(dataRowInsert.Item("IDPERSONAS").ToString.Trim) & "','" & sqlEscape(dataRowInsert.Item("LinkOfficersToBook").ToString.Trim) & "')"

                    SqlHelper.ExecuteNonQuery("IF EXISTS (SELECT * FROM " & QuoteIdentifier(tableName) & " WHERE [IDpersona]='" & sqlEscape(dataRowInsert.Item("IDpersona").ToString.Trim) &
                        "') UPDATE " & QuoteIdentifier(tableName) & " SET [Usuario]='" & sqlEscape(gUsuario.Iniciales) &
                        "',[APELLIDOPADRE]='" & sqlEscape(dataRowInsert.Item("APELLIDOPADRE").ToString.Trim) &
                        "',[APELLIDOMADRE]='" & sqlEscape(dataRowInsert.Item("APELLIDOMADRE").ToString.Trim) &
                        "',[APELLIDOHOMBRECASADA]='" & sqlEscape(dataRowInsert.Item("APELLIDOHOMBRECASADA").ToString.Trim) &
                        "',[NOMBRES]='" & sqlEscape(dataRowInsert.Item("NOMBRES").ToString.Trim) &
                        "',[APELLIDOMUJERCASADA]='" & sqlEscape(dataRowInsert.Item("APELLIDOMUJERCASADA").ToString.Trim) &
                        "',[FECHANAC]='" & sqlEscape(dataRowInsert.Item("FECHANAC").ToString.Trim) &
                        "',[LUGARNAC]='" & sqlEscape(dataRowInsert.Item("LUGARNAC").ToString.Trim) &
                        "',[IDPERSONAS]='" & sqlEscape(dataRowInsert.Item("IDPERSONAS").ToString.Trim) &
                        "',[LinkOfficersToBook]='" & sqlEscape(dataRowInsert.Item("LinkOfficersToBook").ToString.Trim) &
                        "' WHERE [IDpersona]='" & sqlEscape(dataRowInsert.Item("IDpersona").ToString.Trim) &
                        "' IF NOT EXISTS (SELECT * FROM " & QuoteIdentifier(tableName) & " WHERE [IDpersona]='" & sqlEscape(dataRowInsert.Item("IDpersona").ToString.Trim) & "') " & SQLUpdate &
                        " ; UPDATE " & QuoteIdentifier(tableName) & " SET [IDBook]=" & bookCode & " WHERE [IDBook] IS NULL", CONFIG.CONN_STRING_BOOK)
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("A ocurrido el siguiente error '" & ex.Message, "Error")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same upsert as updateTabPassBook for the four-field list. The UPDATE also writes IDpersona
    ''' with the value it matched on, so it stays unchanged.
    ''' </summary>
    Public Sub updateTabPuessBook(dtTabPass As DataTable, tableName As String, bookCode As Integer)

        Dim NameType As String = "typTabPuessBook"
        Try
            If dtTabPass.Rows.Count > 0 Then
                For i As Integer = 1 To dtTabPass.Rows.Count
                    Dim dataRowInsert As DataRow = dtTabPass.Rows(i - 1)
                    Dim SQLUpdate As String
                    SQLUpdate = "INSERT INTO " & QuoteIdentifier(tableName) & " VALUES ('" & NameType & "'," & bookCode & ",'" & sqlEscape(gUsuario.Iniciales) & "','" &
                        sqlEscape(dataRowInsert.Item("IDpersona").ToString.Trim) & "','" & sqlEscape(dataRowInsert.Item("APELLIDOHOMBRECASADA").ToString.Trim) & "','" &
                        sqlEscape(dataRowInsert.Item("APELLIDOMUJERCASADA").ToString.Trim) & "','" & sqlEscape(dataRowInsert.Item("NOMBRES").ToString.Trim) & "')"

                    SqlHelper.ExecuteNonQuery("IF EXISTS (SELECT * FROM " & QuoteIdentifier(tableName) & " WHERE [IDpersona] = '" & sqlEscape(dataRowInsert.Item("IDpersona").ToString.Trim) &
                        "') UPDATE " & QuoteIdentifier(tableName) & " SET [Usuario]='" & sqlEscape(gUsuario.Iniciales) &
                        "',[IDpersona]='" & sqlEscape(dataRowInsert.Item("IDpersona").ToString.Trim) &
                        "',[APELLIDOHOMBRECASADA]='" & sqlEscape(dataRowInsert.Item("APELLIDOHOMBRECASADA").ToString.Trim) &
                        "',[APELLIDOMUJERCASADA]='" & sqlEscape(dataRowInsert.Item("APELLIDOMUJERCASADA").ToString.Trim) &
                        "',[NOMBRES]='" & sqlEscape(dataRowInsert.Item("NOMBRES").ToString.Trim) &
                        "' WHERE [IDpersona] = '" & sqlEscape(dataRowInsert.Item("IDpersona").ToString.Trim) &
                        "' IF NOT EXISTS (SELECT * FROM " & QuoteIdentifier(tableName) & " WHERE [IDpersona] = '" & sqlEscape(dataRowInsert.Item("IDpersona").ToString.Trim) & "') " & SQLUpdate &
                        " ; UPDATE " & QuoteIdentifier(tableName) & " SET [IDBook]=" & bookCode & " WHERE [IDBook] IS NULL", CONFIG.CONN_STRING_BOOK)
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("A ocurrido el siguiente error '" & ex.Message, "Error")
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Deletes every row with each listed IDpersona, whatever its marker or book; the Books summary
    ''' is not updated.
    ''' </summary>
    Public Sub DeleteTabPassBook(dtTabPass As DataTable, tableName As String)
        Try
            If dtTabPass.Rows.Count > 0 Then
                For i As Integer = 1 To dtTabPass.Rows.Count
                    Dim dataRow As DataRow = dtTabPass.Rows(i - 1)
                    SqlHelper.ExecuteNonQuery("DELETE FROM " & QuoteIdentifier(tableName) & " WHERE [IDpersona]='" & sqlEscape(dataRow.Item("IDpersona").ToString.Trim) & "'", CONFIG.CONN_STRING_BOOK)
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("A ocurrido el siguiente error '" & ex.Message, "Error")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as insertTabPassBook for group lists: marker, book code, user initials, IDpersona,
    ''' IDpasajeros, ID_VIAJE and NOMBRES, in that column order, then the count summary in Books.
    ''' </summary>
    Public Sub insertGroupsBook(dtTabPass As DataTable, tableName As String, bookCode As Integer)
        Dim NameType As String = "typGroupsPassBook"
        Try
            If dtTabPass.Rows.Count > 0 Then
                For i As Integer = 1 To dtTabPass.Rows.Count
                    Dim dataRow As DataRow = dtTabPass.Rows(i - 1)
                    SqlHelper.ExecuteNonQuery("INSERT INTO " & QuoteIdentifier(tableName) & " VALUES ('" & NameType & "'," & bookCode & ",'" & sqlEscape(gUsuario.Iniciales) & "','" &
                        sqlEscape(dataRow.Item("IDpersona").ToString.Trim) & "','" & sqlEscape(dataRow.Item("IDpasajeros").ToString.Trim) & "','" &
                        sqlEscape(dataRow.Item("ID_VIAJE").ToString.Trim) & "','" & sqlEscape(dataRow.Item("NOMBRES").ToString.Trim) & "')", CONFIG.CONN_STRING_BOOK)
                Next
                SqlHelper.ExecuteNonQuery("UPDATE T SET T.[TabPassBook]=((Select top 1 typTabPassBook FROM " & QuoteIdentifier(tableName) &
                            " WHERE typTabPassBook='" & NameType & "') +'  personas: '+ '" & dtTabPass.Rows.Count &
                            "' )FROM Books T WHERE T.CVE_BLOQ=" & bookCode & "", CONFIG.CONN_STRING_BOOK)
            End If

        Catch ex As Exception
            MessageBox.Show("A ocurrido el siguiente error '" & ex.Message, "Error")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Upsert for group lists: per person, update by IDpersona or insert the seven positional
    ''' values, then give bookCode to rows with no IDBook. As in the other update routines, no Books
    ''' summary is written.
    ''' </summary>
    Public Sub updateGroupsBook(dtTabPass As DataTable, tableName As String, bookCode As Integer)
        Dim NameType As String = "typGroupsPassBook"
        Try
            If dtTabPass.Rows.Count > 0 Then
                For i As Integer = 1 To dtTabPass.Rows.Count
                    Dim dataRowInsert As DataRow = dtTabPass.Rows(i - 1)
                    Dim SQLUpdate As String
                    SQLUpdate = "INSERT INTO " & QuoteIdentifier(tableName) & " VALUES ('" & NameType & "'," & bookCode & ",'" & sqlEscape(gUsuario.Iniciales) & "','" &
                        sqlEscape(dataRowInsert.Item("IDpersona").ToString.Trim) & "','" & sqlEscape(dataRowInsert.Item("IDpasajeros").ToString.Trim) & "','" &
                        sqlEscape(dataRowInsert.Item("ID_VIAJE").ToString.Trim) & "','" & sqlEscape(dataRowInsert.Item("NOMBRES").ToString.Trim) & "')"

                    SqlHelper.ExecuteNonQuery("IF EXISTS (SELECT * FROM " & QuoteIdentifier(tableName) & " WHERE [IDpersona]= '" & sqlEscape(dataRowInsert.Item("IDpersona").ToString.Trim) &
                        "') UPDATE " & QuoteIdentifier(tableName) & " SET [Usuario]='" & sqlEscape(gUsuario.Iniciales) &
                        "',[IDpersona]='" & sqlEscape(dataRowInsert.Item("IDpersona").ToString.Trim) &
                        "',[IDpasajeros]='" & sqlEscape(dataRowInsert.Item("IDpasajeros").ToString.Trim) &
                        "',[ID_VIAJE]='" & sqlEscape(dataRowInsert.Item("ID_VIAJE").ToString.Trim) &
                        "',[NOMBRES]='" & sqlEscape(dataRowInsert.Item("NOMBRES").ToString.Trim) &
                        "' WHERE [IDpersona]= '" & sqlEscape(dataRowInsert.Item("IDpersona").ToString.Trim) &
                        "' IF NOT EXISTS (SELECT * FROM " & QuoteIdentifier(tableName) & " WHERE [IDpersona]= '" & sqlEscape(dataRowInsert.Item("IDpersona").ToString.Trim) & "') " & SQLUpdate &
                        " ; UPDATE " & QuoteIdentifier(tableName) & " SET [IDBook]=" & bookCode & " WHERE [IDBook] IS NULL", CONFIG.CONN_STRING_BOOK)
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("A ocurrido el siguiente error '" & ex.Message, "Error")
            Exit Sub
        End Try
    End Sub
End Module
End Namespace
