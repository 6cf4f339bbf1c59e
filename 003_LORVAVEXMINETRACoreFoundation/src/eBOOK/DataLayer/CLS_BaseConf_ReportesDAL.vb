Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.DataLayer
''' <summary>
''' Description:    Clase de acceso a Datos
'''                 de configuración de Reportes.
'''                 
''' Created:        31/03/2009
''' </summary>
Public Class CLS_BaseConf_ReportesDAL

    '<summary>
    'Description:       Cadena de conexión
    'Created:           04/10/2006
    '</summary>
    Public Overridable Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(ByVal Value As String)
            m_ConnectionString = Value
        End Set
    End Property
    ''' <summary>
    ''' Backing field for ConnectionString. It stays Nothing until the constructor finds a system
    ''' connection string or a caller sets the property, and every query below passes it unchanged
    ''' to SqlHelper.
    ''' </summary>
    Private m_ConnectionString As String

    ''' <summary>
    ''' Starts on the system database's connection string, as the report questions' data class does, so a
    ''' report business object created bare (New CLS_ReportBAL) reads and writes the reports of the system database.
    ''' </summary>
    Public Sub New()
        ' CONFIG may be Nothing, and its SystemConnectionString may be Nothing or empty; in those
        ' cases ConnectionString is left unset, so the caller has to assign it before any query
        ' method runs.
        If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
            End If
        End If
    End Sub


    '<summary>
    'Description:       Crea un nuevo Reporte
    'Created:           31/08/2006
    '</summary>
    Public Overridable Function Insert(ByVal ReportInfo As CLS_ReportInfo) As Integer
        ' The INSERT is built as plain text. Every value is wrapped in double-quote characters,
        ' and text fields pass through sqlEscape. Booleans become 1 or 0 through IIf, except
        ' IsActive, which is written as "y" or "n", the letters GetReport later reads back.
        ' Columns and values pair by position, so the fifth column, ISBASIC, takes the fifth
        ' value, IIf(IsBasic, 1, 0). Adding a column means adding a value at the same place.
        ' BookWorkSpaceId and IdMailHelp are concatenated directly.
        Dim insertSentence As String = "INSERT INTO BK_REPORT ( " _
                                    & "NAME,DESCRIPTION, REPORTTYPE, CONFIGURATION, ISBASIC," _
                                    & "SQLSTATEMENT, REPORTEX, BOOKWORKSPACEID, STOREDPROCEDURE, ISACTIVE," _
                                    & "ISCOMMONTEMPLATE, GENERATEXLS, GENERATEXML, IDMAILHELP, ActualizarPorPrilaza )" & vbCrLf _
                                    & " VALUES (" _
                                    & ControlChars.Quote & sqlEscape(ReportInfo.Name) & ControlChars.Quote & "," _
                                    & ControlChars.Quote & sqlEscape(ReportInfo.Description) & ControlChars.Quote & "," _
                                    & ControlChars.Quote & sqlEscape(ReportInfo.ReportType) & ControlChars.Quote & "," _
                                    & ControlChars.Quote & sqlEscape(ReportInfo.Configuration) & ControlChars.Quote & "," _
                                    & ControlChars.Quote & IIf(ReportInfo.IsBasic, 1, 0) & ControlChars.Quote & "," _
                                    & ControlChars.Quote & sqlEscape(ReportInfo.SQLStatement) & ControlChars.Quote & "," _
                                    & ControlChars.Quote & IIf(ReportInfo.ReporteX, 1, 0) & ControlChars.Quote & "," _
                                    & ControlChars.Quote & ReportInfo.BookWorkSpaceId & ControlChars.Quote & "," _
                                    & ControlChars.Quote & sqlEscape(ReportInfo.StoredProcedure) & ControlChars.Quote & "," _
                                    & ControlChars.Quote & IIf(ReportInfo.IsActive, "y", "n") & ControlChars.Quote & "," _
                                    & ControlChars.Quote & IIf(ReportInfo.IsCommonTemplate, 1, 0) & ControlChars.Quote & "," _
                                    & ControlChars.Quote & IIf(ReportInfo.GenerateXls, 1, 0) & ControlChars.Quote & "," _
                                    & ControlChars.Quote & IIf(ReportInfo.GenerateXml, 1, 0) & ControlChars.Quote & "," _
                                    & ControlChars.Quote & ReportInfo.IdMailHelp & ControlChars.Quote & "," _
                                    & ControlChars.Quote & IIf(ReportInfo.ActualizarPorPrilaza, 1, 0) & ControlChars.Quote & ")"

        ' Whatever SqlHelper.ExecuteScalar yields for this statement is assigned to an Integer and
        ' handed back to the caller as the new report's ID.
        Dim ID As Integer = SqlHelper.ExecuteScalar(insertSentence, ConnectionString)

        Return ID
    End Function

    '<summary>
    'Description:        Actualiza un nuevo Reporte
    'Created:           31/08/2006
    '</summary>
    Public Function Update(ByVal ReportInfo As CLS_ReportInfo) As Integer
        ' Writes the same fifteen columns as Insert with the same encodings, so a report saved by
        ' Insert and re-saved here keeps its formats. The WHERE matches on ReportInfo.Id, so an Id
        ' that matches no row changes nothing.
        Dim UpdateSentence As String = "UPDATE BK_REPORT SET " _
                                      & "NAME = " & ControlChars.Quote & sqlEscape(ReportInfo.Name) & ControlChars.Quote _
                                      & ",DESCRIPTION=" & ControlChars.Quote & sqlEscape(ReportInfo.Description) & ControlChars.Quote _
                                      & ",REPORTTYPE = " & ControlChars.Quote & sqlEscape(ReportInfo.ReportType) & ControlChars.Quote _
                                      & ",CONFIGURATION =" & ControlChars.Quote & sqlEscape(ReportInfo.Configuration) & ControlChars.Quote _
                                      & ",ISBASIC = " & ControlChars.Quote & IIf(ReportInfo.IsBasic, 1, 0) & ControlChars.Quote _
                                      & ",SQLSTATEMENT = " & ControlChars.Quote & sqlEscape(ReportInfo.SQLStatement) & ControlChars.Quote _
                                      & ",REPORTEX = " & ControlChars.Quote & IIf(ReportInfo.ReporteX, 1, 0) & ControlChars.Quote _
                                      & ",BOOKWORKSPACEID = " & ControlChars.Quote & ReportInfo.BookWorkSpaceId & ControlChars.Quote _
                                      & ",STOREDPROCEDURE = " & ControlChars.Quote & sqlEscape(ReportInfo.StoredProcedure) & ControlChars.Quote _
                                      & ",ISACTIVE = " & ControlChars.Quote & IIf(ReportInfo.IsActive, "y", "n") & ControlChars.Quote _
                                      & ",ISCOMMONTEMPLATE = " & ControlChars.Quote & IIf(ReportInfo.IsCommonTemplate, 1, 0) & ControlChars.Quote _
                                      & ",GENERATEXLS = " & ControlChars.Quote & IIf(ReportInfo.GenerateXls, 1, 0) & ControlChars.Quote _
                                      & ",GENERATEXML = " & ControlChars.Quote & IIf(ReportInfo.GenerateXml, 1, 0) & ControlChars.Quote _
                                      & ",IDMAILHELP = " & ControlChars.Quote & ReportInfo.IdMailHelp & ControlChars.Quote _
                                      & ",ActualizarPorPrilaza = " & ControlChars.Quote & IIf(ReportInfo.ActualizarPorPrilaza, 1, 0) & ControlChars.Quote _
                                      & " WHERE ID = " & ControlChars.Quote & ReportInfo.Id & ControlChars.Quote

        ' The Integer returned is whatever ExecuteScalar yields for the UPDATE text, passed
        ' through untouched.
        Dim ID As Integer = SqlHelper.ExecuteScalar(UpdateSentence, ConnectionString)

        Return ID
    End Function

    '<summary>
    'Description:        Borra un Reporte
    'Created:           31/08/2006
    'Modified:          19/11/2006
    '</summary>
    Public Function Delete(ByVal Id As Integer) As Integer

        ' Removes the row physically. The integer Id is placed inside quotes in the SQL text; for
        ' example, Id 42 gives DELETE FROM BK_REPORT WHERE ID='42'.
        Dim cmd As String = "DELETE FROM BK_REPORT WHERE ID='" & Id & "'"

        Dim NEW_ID As Integer = SqlHelper.ExecuteScalar(cmd, Me.ConnectionString)

        Return NEW_ID

    End Function

    '<summary>
    'Description:        Elimina logicamente el Reporte
    'Created:           19/11/2006
    '</summary>
    Public Function DeleteLogic(ByVal Id As Integer) As Integer

        ' Keeps the row but sets its ACTIVE column to '0'. Both GetReport overloads, FindBy,
        ' SimpleHelpFindBy and GetId filter on ACTIVE = '1', so a report changed here stops
        ' appearing in all of them. This column is separate from ISACTIVE, which Insert and Update
        ' write as y/n.
        Dim cmd As String = "UPDATE BK_REPORT SET ACTIVE = '0' WHERE ID='" & Id & "'"

        Dim NEW_ID As Integer = SqlHelper.ExecuteScalar(cmd, Me.ConnectionString)

        Return NEW_ID

    End Function


    '<summary>
    'Description:        Entrega un objeto de Reporte dependiendo del Datarow entrante
    'Created:           31/08/2006
    '</summary>
    Protected Function GetReport(ByVal Row As DataRow) As CLS_ReportInfo

        ' Maps one BK_REPORT row to a CLS_ReportInfo. Both public GetReport overloads and FindBy
        ' use it, so a new column needs mapping only here.
        Dim result As CLS_ReportInfo = Nothing

        ' A Nothing row raises an exception instead of returning Nothing; callers check that their
        ' table has rows before calling.
        If Not Row Is Nothing Then

            ' Properties not assigned below keep the defaults of a new CLS_ReportInfo, which is
            ' how NULL columns end up represented.
            Dim Report As New CLS_ReportInfo

            With Report
                ' Nullable columns are guarded with IsDBNull before their Object value is assigned
                ' to the typed property.
                If Not IsDBNull(Row.Item("ISBASIC")) Then
                    .IsBasic = Row.Item("ISBASIC")
                End If
                ' CONFIGURATION, DESCRIPTION and NAME have no DBNull guard. DBNull's ToString
                ' gives an empty string, so NULL becomes "" and stored padding is trimmed.
                .Configuration = Row.Item("CONFIGURATION").ToString.Trim
                .Description = Row.Item("DESCRIPTION").ToString.Trim

                If Not IsDBNull(Row.Item("ISCOMMONTEMPLATE")) Then
                    .IsCommonTemplate = Row.Item("ISCOMMONTEMPLATE")
                End If
                ' Only the exact letter "n" after trimming sets IsActive to False. "y", a NULL
                ' (which becomes "") or any other value leaves the default, and "n " trims to "n"
                ' and counts.
                If Row.Item("ISACTIVE").ToString.Trim = "n" Then
                    .IsActive = False
                End If

                If Not IsDBNull(Row.Item("GENERATEXLS")) Then
                    .GenerateXls = Row.Item("GENERATEXLS")
                End If
                If Not IsDBNull(Row.Item("GENERATEXML")) Then
                    .GenerateXml = Row.Item("GENERATEXML")
                End If

                If Not IsDBNull(Row.Item("ID")) Then
                    .Id = Row.Item("ID")
                End If
                If Not IsDBNull(Row.Item("IDMAILHELP")) Then
                    .IdMailHelp = Row.Item("IDMAILHELP")
                End If
                .Name = Row.Item("NAME").ToString.Trim

                If Not IsDBNull(Row.Item("REPORTEX")) Then
                    .ReporteX = Row.Item("REPORTEX")
                End If

                If Not IsDBNull(Row.Item("SQLSTATEMENT")) Then
                    ' SQLStatement and StoredProcedure are copied as stored, without the Trim
                    ' applied to Name.
                    .SQLStatement = Row.Item("SQLSTATEMENT")
                End If
                If Not IsDBNull(Row.Item("STOREDPROCEDURE")) Then
                    .StoredProcedure = Row.Item("STOREDPROCEDURE")
                End If
                If Not IsDBNull(Row.Item("BOOKWORKSPACEID")) Then
                    .BookWorkSpaceId = Row.Item("BOOKWORKSPACEID")
                End If
                If Not IsDBNull(Row.Item("REPORTTYPE")) Then
                    .ReportType = Row.Item("REPORTTYPE")
                End If

                If Not IsDBNull(Row.Item("ActualizarPorPrilaza")) Then
                    .ActualizarPorPrilaza = Row.Item("ActualizarPorPrilaza")
                End If

            End With

            result = Report


        Else

            Throw New Exception("No Report")

        End If

        Return result

    End Function

    '<summary>
    'Description:        Obtiene un Reporte por medio de su Id
    'Created:           31/08/2006
    '</summary>
    Public Function GetReport(ByVal ReportId As Integer) As CLS_ReportInfo

        ' Stays Nothing unless an active row with this ID is found, so callers must check for
        ' Nothing.
        Dim Report As CLS_ReportInfo = Nothing

        ' ReportId is an Integer, so it is concatenated as a bare number; the ACTIVE = '1' filter
        ' hides rows retired by DeleteLogic.
        Dim Datos As DataTable = SqlHelper.ExecuteDatatable("SELECT * FROM BK_REPORT WHERE ID = " & ReportId & " AND ACTIVE = '1'", ConnectionString)

        If Not Datos Is Nothing Then
            ' Only the first row is mapped; a Nothing table or an empty table both give Nothing.
            If Datos.Rows.Count > 0 Then
                Report = GetReport(Datos.Rows(0))
            End If
        End If

        Return Report

    End Function

    '<summary>
    'Description:        Obtiene un Reporte por medio de su nombre
    'Created:           31/08/2006
    '</summary>
    Public Function GetReport(ByVal ReportName As String) As CLS_ReportInfo

        Dim Report As CLS_ReportInfo = Nothing

        ' Matches the escaped name exactly. If several active rows share the name, the first row
        ' the database returns is used, and the query sets no order.
        Dim Datos As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM BK_REPORT WHERE NAME = '{0}' AND ACTIVE = '1'", sqlEscape(ReportName)), ConnectionString)

        If Not Datos Is Nothing Then
            If Datos.Rows.Count > 0 Then
                Report = GetReport(Datos.Rows(0))
            End If
        End If

        Return Report

    End Function

    Public Function HasQuestion(ByVal Id As Integer) As Boolean

        ' A new Boolean starts as False, so the method reports no questions unless the count below
        ' is positive.
        Dim Result As New Boolean

        ' Counts rows in BK_QUESTION linked to this report through IDREPORT. Here active questions
        ' are marked with 'y', while the report queries in this class test ACTIVE = '1'.
        Dim Conteo As Integer = SqlHelper.ExecuteScalar("SELECT COUNT(ID) FROM BK_QUESTION WHERE IDREPORT = " & Id & "AND ACTIVE = 'y'", ConnectionString)

        ' Any positive count gives True; for example, 3 linked questions give True and 0 gives
        ' False.
        If Conteo > 0 Then

            Result = True

        End If

        Return Result

    End Function


    '<summary>
    'Description:        Regresa los objetos de Reporte
    'Created:           31/08/2006
    '
    'Ejemplo:
    'Datos de Entrada - Reporte objeto CLS_ReportInfo con informacion a buscar
    'Datos de Salida - CLS_ReportInfo Lista de Reportes
    '</summary>
    Public Overridable Function FindBy(ByVal Reporte As CLS_ReportInfo) As List(Of CLS_ReportInfo)

        ' Query by example: each property of Reporte is compared with a fresh CLS_ReportInfo, and
        ' only properties that differ from those defaults add a filter. A Nothing argument throws.
        If Not Reporte Is Nothing Then

            Dim DefaultReport As New CLS_ReportInfo
            ' The clause always starts with ACTIVE='1', so each later filter can simply append "
            ' AND ...".
            Dim SelectSentence As String = "WHERE ACTIVE='1'"

            With Reporte
                If (.Id <> DefaultReport.Id) Then
                    SelectSentence &= " AND ID=" & .Id
                End If
                ' Name, Description, ReportType and StoredProcedure become prefix matches with
                ' LIKE 'text%'. UPPER is applied to the column, and the search text is used as
                ' passed after sqlEscape.
                If (.Name <> DefaultReport.Name) Then
                    SelectSentence &= " AND UPPER(NAME) LIKE '" & sqlEscape(.Name) & "%'"
                End If
                ' Description is compared with the default ignoring case, so a value differing
                ' from the default only by case adds no filter.
                If (String.Compare(.Description, DefaultReport.Description, True) <> 0) Then
                    SelectSentence &= " AND UPPER(DESCRIPTION) LIKE '" & sqlEscape(.Description) & "%'"
                End If
                If (.ReportType <> DefaultReport.ReportType) Then
                    SelectSentence &= " AND REPORTTYPE LIKE '" & sqlEscape(.ReportType) & "%'"
                End If
                If (.StoredProcedure <> DefaultReport.StoredProcedure) Then
                    SelectSentence &= " AND UPPER(STOREDPROCEDURE) LIKE '" & sqlEscape(.StoredProcedure) & "%'"
                End If
                ' BookWorkSpaceId is an exact numeric match, concatenated without quotes.
                If (.BookWorkSpaceId <> DefaultReport.BookWorkSpaceId) Then
                    SelectSentence &= " AND BOOKWORKSPACEID=" & .BookWorkSpaceId
                End If
            End With

            Dim ReportTable As DataTable

            ' Adds the fixed conditions. For example, a Name and a BookWorkSpaceId of 5 that both
            ' differ from the defaults give SELECT * From BK_REPORT WHERE ACTIVE='1' AND
            ' UPPER(NAME) LIKE '<escaped name>%' AND BOOKWORKSPACEID=5 AND STOREDPROCEDURE IS NOT
            ' NULL ORDER BY BOOKWORKSPACEID. Reports with no stored procedure never appear in this
            ' search.
            ReportTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * From BK_REPORT {0} AND STOREDPROCEDURE IS NOT NULL ORDER BY BOOKWORKSPACEID", SelectSentence), ConnectionString)

            ' With no matches the caller gets an empty list, not Nothing.
            Dim ListaReportes As New List(Of CLS_ReportInfo)

            If Not ReportTable Is Nothing Then
                If ReportTable.Rows.Count > 0 Then
                    For Each Report As DataRow In ReportTable.Rows
                        ' Each row goes through the full GetReport(DataRow) mapping, so the
                        ' results carry every property.
                        ListaReportes.Add(GetReport(Report))
                    Next
                End If
            End If

            Return ListaReportes
        Else
            Throw New Exception("Error Reporte No Instanciado")
        End If

    End Function

    '<summary>
    'Description:        Regresa los objetos de Reporte
    'Created:           31/08/2006
    '
    'Ejemplo:
    'Datos de Entrada - Reporte objeto CLS_ReportInfo con informacion a buscar
    'Datos de Salida - CLS_ReportInfo Lista de Reportes
    '</summary>
    Public Function SimpleHelpFindBy(ByVal Report As CLS_ReportInfo) As List(Of CLS_ReportInfo)

        ' Same filtering idea as FindBy, but without the BookWorkSpaceId filter, the
        ' stored-procedure condition or ordering. It returns only IDs and names, for lookup lists.
        If Not Report Is Nothing Then

            Dim WhereClause As String = "WHERE ACTIVE='1'"

            Dim cDefault As New CLS_ReportInfo

            If Not Report.Id = cDefault.Id Then
                WhereClause &= " AND ID=" & Report.Id
            End If
            ' Name is trimmed and upper-cased on both sides before comparing, so Name must not be
            ' Nothing here or Trim throws. A value differing from the default only by case or
            ' padding adds no filter.
            If Not Report.Name.Trim.ToUpper = cDefault.Name.Trim.ToUpper Then
                WhereClause &= " AND UPPER(NAME) LIKE '" & sqlEscape(Report.Name) & "%'"
            End If
            If Not String.Compare(Report.Description, cDefault.Description, True) = 0 Then
                WhereClause &= " AND UPPER(DESCRIPTION) LIKE '" & sqlEscape(Report.Description) & "%'"
            End If

            If Not Report.ReportType = cDefault.ReportType Then
                WhereClause &= " AND REPORTTYPE LIKE '" & sqlEscape(Report.ReportType) & "%'"
            End If


            ' Same trim and upper-case comparison as Name, with the same rule that StoredProcedure
            ' must not be Nothing on either object.
            If Not Report.StoredProcedure.Trim.ToUpper = cDefault.StoredProcedure.Trim.ToUpper Then
                WhereClause &= " AND UPPER(STOREDPROCEDURE) LIKE '" & sqlEscape(Report.StoredProcedure) & "%'"
            End If

            Dim Datos As DataTable

            ' Only ID and NAME are selected, and no ORDER BY is given, so the list order is
            ' whatever the database returns.
            Datos = SqlHelper.ExecuteDatatable("SELECT ID, NAME From BK_REPORT " & WhereClause, ConnectionString)

            Dim ListaReportes As New List(Of CLS_ReportInfo)

            If Not Datos Is Nothing Then
                If Datos.Rows.Count > 0 Then
                    For Each Row As DataRow In Datos.Rows
                        ' Each result is a light CLS_ReportInfo: only Id and Name are filled, and
                        ' everything else keeps its defaults. Do not pass these objects to Update,
                        ' which would write those defaults back.
                        Dim Rep As New CLS_ReportInfo

                        With Rep
                            ' ID is read without a DBNull check.
                            .Id = Row.Item("ID")
                            .Name = Row.Item("NAME").ToString.Trim
                        End With

                        ListaReportes.Add(Rep)

                    Next

                End If
            End If

            Return ListaReportes
        Else
            Throw New Exception("Error Reporte No Instanciado")
        End If

    End Function

    Public Function GetId(ByVal ReportName As String) As Integer

        Dim Result As Integer

        ' Returns the ID of an active report with exactly this escaped name. If several share the
        ' name, which ID comes back depends on the database's row order.
        Result = SqlHelper.ExecuteScalar(String.Format("SELECT ID FROM BK_REPORT WHERE NAME='{0}' AND ACTIVE='1'", sqlEscape(ReportName)), Me.ConnectionString)

        Return Result

    End Function


End Class
End Namespace
