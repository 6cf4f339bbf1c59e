Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBOOK.DataLayer
Partial Public Class CLS_Report
    Inherits CLS_CONF_REPORTES

    ''' <summary>
    ''' Prefix that is joined with the trimmed, upper-cased report name to form the procedure name
    ''' looked up in sys.procedures by UpdateBaseStoredProcedure; the other methods here write the
    ''' same prefix inline inside a bracketed literal.
    ''' </summary>
    Public Const SPBaseName As String = "usp_RPT_"

    ''' <summary>
    ''' Verifica que el reporte tenga nombre y que no exista
    ''' </summary>
    Private Function ReportExists() As Boolean
        ' The function never returns False: it either returns True or throws, so Insert reaches
        ' the base insert only when the name is non-blank and not already registered.
        Try
            ' A Nothing name makes Trim raise a NullReferenceException, which the Catch below
            ' wraps like any other failure.
            If Me.Nombre.Trim = String.Empty Then
                Throw New Exception("INVALID REPORT NAME. THE REPORTS MUST HAVE A NAME DEFINED")
            Else
                'Si el reporte ya ha sido definido, lanzar una excepcion
                If CInt(DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(String.Format("SELECT count(*) from CONF_REPORTES WHERE Reporte=N'{0}'", Replace(Me.Nombre, "'", "''")), CONFIG.SystemConnectionString)) = 1 Then
                    ' Only a count of exactly 1 raises this error. Single quotes in the name are
                    ' doubled in the query, so a name such as A'B is sent as N'A''B' and compared
                    ' against the stored text.
                    Throw New Exception("INVALID REPORT NAME. THE REPORT HAS BEEN DEFINED ALREADY.")
                Else
                    'Si el nombre del reporte reporta que no ha sido definido anteriormente, realizar la insercion en la tabla de reportes (INSERT METHOD)
                    Return True
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("ERROR WHEN CHECKING FOR REPORT EXISTENCE" & vbCrLf & ex.Message)
            ' Both the validation errors thrown above and any database error come back to the
            ' caller as a new Exception whose message nests the original one; the original
            ' exception is not attached as an inner exception.
            Throw New Exception("ERROR WHEN CHECKING FOR REPORT EXISTENCE" & vbCrLf & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Delegates to the inherited insert only after ReportExists has passed, so a blank or
    ''' duplicate name surfaces as an exception from that check.
    ''' </summary>
    Public Overrides Function Insert() As Integer
        If Me.ReportExists Then
            Return MyBase.Insert()
        End If
    End Function

    ''' <summary>
    ''' Regenerates the report's stored procedure from its CONF_REPORTES_PARAMETROS rows and its
    ''' SentenciaSql text. It chooses CREATE or ALTER from sys.procedures, runs the script in a
    ''' transaction, and commits only if OBJECT_ID then finds the procedure.
    ''' </summary>
    Public Sub UpdateBaseStoredProcedure()
        ' SentenciaCorregida collects the comma-separated parameter declarations; Sentencia_SP
        ' holds the full script that is executed.
        Dim SentenciaCorregida As New Text.StringBuilder
        Dim Sentencia_SP As New Text.StringBuilder
        Try
            Dim SentenciaSQL As String
            Dim Parameters As DataTable
            ' The parameter rows are selected by this report's Id, so the report must already
            ' carry its Id before this method is called.
            SentenciaSQL = String.Format("SELECT * FROM CONF_REPORTES_PARAMETROS WHERE IDReporte={0}", Me.Id)
            Dim row As DataRow
            Dim strParameter As String
            Parameters = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(SentenciaSQL, CONFIG.SystemConnectionString)

            If Not Parameters Is Nothing Then
                If Parameters.Rows.Count > 0 Then
                    For Each row In Parameters.Rows
                        ' Rows with a blank Parametro are skipped. The type code is trimmed and
                        ' upper-cased before it is matched against the four QueryParameterType
                        ' cases, and a code matching none of them adds nothing.
                        If row("Parametro").ToString.Trim <> String.Empty Then
                            strParameter = row("Parametro").ToString.Trim.ToUpper
                            Select Case strParameter
                                Case QueryParameterType.Number
                                    ' The IIf prefixes a comma only when something has already
                                    ' been appended. For example, rows X (Number) then Y (Decimal)
                                    ' give " X INT, Y DECIMAL(18,2)".
                                    SentenciaCorregida.AppendFormat("{0} {1} INT", IIf(SentenciaCorregida.ToString.Trim <> String.Empty, ",", String.Empty), row("NombreParametro").ToString.Trim)
                                Case QueryParameterType.Decimal
                                    SentenciaCorregida.AppendFormat("{0} {1} DECIMAL(18,2)", IIf(SentenciaCorregida.ToString.Trim <> String.Empty, ",", String.Empty), row("NombreParametro").ToString.Trim)
                                Case QueryParameterType.Datetime
                                    SentenciaCorregida.AppendFormat("{0} {1} DATETIME", IIf(SentenciaCorregida.ToString.Trim <> String.Empty, ",", String.Empty), row("NombreParametro").ToString.Trim)
                                Case QueryParameterType.Varchar
                                    SentenciaCorregida.AppendFormat("{0} {1} VARCHAR (255)", IIf(SentenciaCorregida.ToString.Trim <> String.Empty, ",", String.Empty), row("NombreParametro").ToString.Trim)
                            End Select
                        End If
                    Next
                End If
            End If
            ' Quotes in the name are doubled for the N'' literal. A count of 1 selects ALTER
            ' below, and anything else selects CREATE.
            SentenciaSQL = "SELECT COUNT(*) FROM sys.procedures WHERE [Name]=N'" & Replace(SPBaseName & Me.Nombre.Trim.ToUpper, "'", "''") & "'"
            Dim Existe As Integer = CInt(DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(SentenciaSQL, CONFIG.SystemConnectionString))
            Dim SentenciaAplicar As String
            If Existe = 1 Then
                ' The header wraps the literal prefix and the upper-cased name in one more pair of
                ' brackets, with any ] in the name doubled. For example, report "ventas" gives
                ' ALTER PROCEDURE [[Minetra]dbo].[usp_RPT_VENTAS].
                SentenciaAplicar = String.Format("ALTER PROCEDURE [{0}{1}]", "[Minetra]" & "dbo].[usp_RPT_", Replace(Me.Nombre.Trim.ToUpper, "]", "]]"))
            Else
                SentenciaAplicar = String.Format("CREATE PROCEDURE [{0}{1}]", "[Minetra]" & "dbo].[usp_RPT_", Replace(Me.Nombre.Trim.ToUpper, "]", "]]"))
            End If
            ' The script order is: a comment with the current time, the CREATE/ALTER header, the
            ' optional parameter list, AS, SET NOCOUNT ON, the report query, then SET NOCOUNT OFF.
            ' The parameters must sit between the header and AS for the T-SQL to parse.
            Sentencia_SP.AppendLine("/*")
            Sentencia_SP.AppendLine(String.Format("Modificado el: {0}", Now))
            Sentencia_SP.AppendLine("*/")
            Sentencia_SP.AppendLine("")
            Sentencia_SP.AppendLine(SentenciaAplicar)
            ' With no parameter rows the list line is left out, so the header is followed directly
            ' by AS.
            If SentenciaCorregida.ToString.Trim <> String.Empty Then
                Sentencia_SP.AppendLine(SentenciaCorregida.ToString)
            End If
            Sentencia_SP.AppendLine("AS")
            Sentencia_SP.AppendLine("SET NOCOUNT ON")
            ' The report's own query is inserted unchanged. The AppendLine after it keeps SET
            ' NOCOUNT OFF on its own line even when the query has no trailing line break.
            Sentencia_SP.Append(Me.SentenciaSql)
            Sentencia_SP.AppendLine()
            Sentencia_SP.AppendLine("SET NOCOUNT OFF")

            ' A dedicated connection is opened here, rather than the helper used above, so that
            ' the DDL and the existence check share one transaction.
            Using oConn As New System.Data.SqlClient.SqlConnection(CONFIG.SystemConnectionString)
                oConn.Open()
                Dim oTrans As System.Data.SqlClient.SqlTransaction = oConn.BeginTransaction(IsolationLevel.ReadCommitted)
                ' -1 is the rollback sentinel. If ExecuteNonQuery throws, or OBJECT_ID returns
                ' NULL (CInt of DBNull throws InvalidCastException), Existe is never assigned, and
                ' the Finally block rolls back.
                Existe = -1
                Try

                    Using SPCommand As New SqlClient.SqlCommand(Sentencia_SP.ToString, oConn, oTrans)
                        SPCommand.ExecuteNonQuery()
                    End Using
                    ' OBJECT_ID with type 'P' returns the procedure's id when a procedure by that
                    ' name exists, otherwise NULL.
                    SentenciaSQL = String.Format("SELECT  OBJECT_ID(N'{0}{1}',N'P');", "[Minetra]" & "dbo].[usp_RPT_", Replace(Me.Nombre, "'", "''"), Me.Id)
                    Using ExistsSPCommand As New SqlClient.SqlCommand(SentenciaSQL, oConn, oTrans)
                        Existe = CInt(ExistsSPCommand.ExecuteScalar)
                    End Using

                Finally
                    ' Any assigned id is non-negative, so the commit runs only when the check
                    ' succeeded. An exception thrown in the Try still propagates after this block,
                    ' to the outer Catch.
                    If Existe >= 0 Then
                        oTrans.Commit()
                    Else
                        oTrans.Rollback()
                    End If
                    If Not oConn Is Nothing Then oConn.Close()
                End Try
            End Using

        Catch ex As Exception
            ' SQL errors from the generated script also arrive here and are rethrown with this
            ' prefix, so callers see a single message format.
            Dim Err As String = "ERROR WHEN CREATING or UPDATING STORED PROCEDURE" & vbCrLf & ex.Message
            Console.WriteLine(Err)
            Throw New Exception(Err)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a WHERE clause from the fields of the probe report that differ from a freshly
    ''' constructed CLS_Report. It returns one CLS_Report per matching row, or Nothing when nothing
    ''' matches, and throws on a Nothing probe.
    ''' </summary>
    Public Shared Function FindBy(Reporte As CLS_Report) As CLS_Report()
        Dim SentenciaFind As String = String.Empty
        Try
            If Not Reporte Is Nothing Then
                Dim oReporteTmp As New CLS_Report
                ' Basico is always the first candidate, so it opens the clause; each later filter
                ' is joined with OR. For example, Basico True and Id 7 give "(Basico=1 OR
                ' IDReporte=7) AND Estatus=N'…'".
                If Reporte.Basico <> oReporteTmp.Basico Then
                    If SentenciaFind.Trim = String.Empty Then
                        SentenciaFind = SentenciaFind & ("Basico=" & IIf(Reporte.Basico, 1, 0))
                    Else
                        SentenciaFind = SentenciaFind & (" AND Basico=" & IIf(Reporte.Basico, 1, 0))
                    End If
                End If
                If Reporte.Common_Template <> oReporteTmp.Common_Template Then
                    If SentenciaFind.Trim = String.Empty Then
                        SentenciaFind = SentenciaFind & "Common_Template=" & Reporte.Common_Template
                    Else
                        SentenciaFind = SentenciaFind & " OR Common_Template=" & Reporte.Common_Template
                    End If
                End If
                If Reporte.Id <> oReporteTmp.Id Then
                    If SentenciaFind.Trim = String.Empty Then
                        SentenciaFind = SentenciaFind & "IDReporte=" & Reporte.Id
                    Else
                        SentenciaFind = SentenciaFind & " OR IDReporte=" & Reporte.Id
                    End If
                End If
                ' The name is compared trimmed and case-insensitively against the default. As the
                ' first filter it is matched with equality; after another filter it becomes LIKE
                ' N'%name', which matches names ending with it.
                If Reporte.Nombre.Trim.ToUpper <> oReporteTmp.Nombre.Trim.ToUpper Then
                    If SentenciaFind.Trim = String.Empty Then
                        SentenciaFind = SentenciaFind & "Reporte " & "=N'" & Replace(Reporte.Nombre, "'", "''") & "'"
                    Else
                        SentenciaFind = SentenciaFind & " OR Reporte LIKE N'%" & Replace(Reporte.Nombre, "'", "''") & "'"
                    End If
                End If
                If Reporte.ReporteX <> oReporteTmp.ReporteX Then
                    If SentenciaFind.Trim = String.Empty Then
                        SentenciaFind = SentenciaFind & "ReporteX" & "=" & Reporte.ReporteX
                    Else
                        SentenciaFind = SentenciaFind & " OR ReporteX=" & Reporte.ReporteX
                    End If
                End If
                ' Same pattern as the name: equality when first, otherwise a suffix LIKE. Quotes
                ' are doubled in both forms.
                If Reporte.StoredProc.Trim.ToUpper <> oReporteTmp.StoredProc.Trim.ToUpper Then
                    If SentenciaFind.Trim = String.Empty Then
                        SentenciaFind = SentenciaFind & "StoredProc" & "=N'" & Replace(Reporte.StoredProc, "'", "''") & "'"
                    Else
                        SentenciaFind = SentenciaFind & " OR StoredProc LIKE N'%" & Replace(Reporte.StoredProc, "'", "''") & "'"
                    End If
                End If
                ' The parentheses group the OR chain, so the Estatus condition applies to every
                ' alternative.
                If SentenciaFind.Trim <> String.Empty Then
                    SentenciaFind = "(" & SentenciaFind & ") AND "
                End If
                ' Estatus is always appended, so a probe left entirely at its defaults still
                ' filters by the probe's status.
                SentenciaFind = SentenciaFind & "Estatus=N'" & Replace(Reporte.Estatus, "'", "''") & "'"
                Dim FindQuery As DataTable
                FindQuery = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(String.Format("SELECT * FROM CONF_REPORTES WHERE {0}", SentenciaFind), CONFIG.SystemConnectionString)

                If Not FindQuery Is Nothing Then
                    If FindQuery.Rows.Count > 0 Then
                        Dim ThisReports As CLS_Report()
                        ThisReports = New CLS_Report() {}
                        Dim row As DataRow
                        For Each row In FindQuery.Rows
                            ' The array grows by one slot per row. Each element is built through
                            ' the constructor that takes the IDReporte value.
                            ReDim Preserve ThisReports(ThisReports.Length)
                            ThisReports(ThisReports.Length - 1) = New CLS_Report(CInt(row("IDReporte")))
                        Next
                        Return ThisReports
                    End If
                End If
            Else
                ' A Nothing probe is reported through the Catch, which rewraps this message with
                ' the function prefix.
                Throw New Exception("INVALID QUERY FILTERS FOR FINDING REPORTS")
            End If
        Catch ex As Exception
            Dim error_msg As String = String.Format("ERROR IN FUNCTION FindBy" & vbCrLf & "{0}", ex.Message)
            Console.WriteLine(error_msg)
            Throw New Exception(error_msg)
        End Try
        ' Reached when the query returns Nothing or no rows.
        Return Nothing
    End Function

    ''' <summary>
    ''' Uses the same filter-building rules as FindBy, but reads only IDReporte and Reporte into
    ''' objects with just Id and Nombre set. Errors are written to the console and Nothing is
    ''' returned, as for no match.
    ''' </summary>
    Public Shared Function SimpleHelp_findBy(Report As CLS_Report) As CLS_Report()
        Dim SentenciaFind As String = String.Empty
        Try
            If Not Report Is Nothing Then
                Dim oReporteTmp As New CLS_Report
                If Report.Basico <> oReporteTmp.Basico Then
                    If SentenciaFind.Trim = String.Empty Then
                        SentenciaFind = SentenciaFind & ("Basico=" & IIf(Report.Basico, 1, 0))
                    Else
                        SentenciaFind = SentenciaFind & (" AND Basico=" & IIf(Report.Basico, 1, 0))
                    End If
                End If
                If Report.Common_Template <> oReporteTmp.Common_Template Then
                    If SentenciaFind.Trim = String.Empty Then
                        SentenciaFind = SentenciaFind & "Common_Template=" & Report.Common_Template
                    Else
                        SentenciaFind = SentenciaFind & " OR Common_Template=" & Report.Common_Template
                    End If
                End If
                If Report.Id <> oReporteTmp.Id Then
                    If SentenciaFind.Trim = String.Empty Then
                        SentenciaFind = SentenciaFind & "IDReporte=" & Report.Id
                    Else
                        SentenciaFind = SentenciaFind & " OR IDReporte=" & Report.Id
                    End If
                End If
                If Report.Nombre.Trim.ToUpper <> oReporteTmp.Nombre.Trim.ToUpper Then
                    If SentenciaFind.Trim = String.Empty Then
                        SentenciaFind = SentenciaFind & "Reporte " & "=N'" & Replace(Report.Nombre, "'", "''") & "'"
                    Else
                        SentenciaFind = SentenciaFind & " OR Reporte LIKE N'%" & Replace(Report.Nombre, "'", "''") & "'"
                    End If
                End If
                If Report.ReporteX <> oReporteTmp.ReporteX Then
                    If SentenciaFind.Trim = String.Empty Then
                        SentenciaFind = SentenciaFind & "ReporteX" & "=" & Report.ReporteX
                    Else
                        SentenciaFind = SentenciaFind & " OR ReporteX=" & Report.ReporteX
                    End If
                End If
                If Report.StoredProc.Trim.ToUpper <> oReporteTmp.StoredProc.Trim.ToUpper Then
                    If SentenciaFind.Trim = String.Empty Then
                        SentenciaFind = SentenciaFind & "StoredProc" & "=N'" & Replace(Report.StoredProc, "'", "''") & "'"
                    Else
                        SentenciaFind = SentenciaFind & " OR StoredProc LIKE N'%" & Replace(Report.StoredProc, "'", "''") & "'"
                    End If
                End If
                If SentenciaFind.Trim <> String.Empty Then
                    SentenciaFind = "(" & SentenciaFind & ") AND "
                End If
                SentenciaFind = SentenciaFind & "Estatus=N'" & Replace(Report.Estatus, "'", "''") & "'"
                Dim FindQuery As DataTable
                ' Runs the query through SqlHelper instead of SQLDisconectedSchema.
                FindQuery = SqlHelper.ExecuteDatatable("SELECT IDReporte, Reporte FROM CONF_REPORTES WHERE " & SentenciaFind, CONFIG.SystemConnectionString)

                If Not FindQuery Is Nothing Then
                    If FindQuery.Rows.Count > 0 Then
                        Dim ThisReports As CLS_Report()
                        ThisReports = New CLS_Report() {}
                        Dim row As DataRow
                        For Each row In FindQuery.Rows
                            ReDim Preserve ThisReports(ThisReports.Length)
                            ' Uses the parameterless constructor; only the two selected columns
                            ' are copied in.
                            ThisReports(ThisReports.Length - 1) = New CLS_Report
                            ThisReports(ThisReports.Length - 1).Id = CInt(row("IDReporte"))
                            ThisReports(ThisReports.Length - 1).Nombre = row("Reporte").ToString.Trim
                        Next
                        Return ThisReports
                    End If
                End If
            Else
                ' Unlike FindBy, a Nothing probe is only logged and falls through to return
                ' Nothing.
                Console.WriteLine("INVALID QUERY FILTERS FOR FINDING REPORTS")
            End If
        Catch ex As Exception
            ' TargetSite.Name gives the name of the method in which the exception was raised.
            Console.WriteLine("ERROR IN FUNCTION " & ex.TargetSite.Name & vbCrLf & ex.Message)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Creates or alters a procedure named after the report and the current user's initials, with
    ''' no parameter list. It returns that name on success, or an empty string after showing an
    ''' error dialog.
    ''' </summary>
    Public Shared Function CreateStoredProcedure(ReportName As String, ReportQuery As String) As String
        Dim StoredProcedure As String
        Dim Exists As DataTable
        Dim StoredProcedureName As String
        StoredProcedure = String.Empty
        Try
            ' Only the report name is trimmed and upper-cased, and the ] doubling covers the name
            ' and the initials. For example, " ventas " with initials "ab" gives
            ' "[Minetra]dbo].[usp_RPT_VENTAS_ab".
            StoredProcedureName = "[Minetra]" & "dbo].[usp_RPT_" & Replace(ReportName.Trim.ToUpper & "_" & gUsuario.Iniciales, "]", "]]")
            ' Existence is tested through sysobjects with OBJECT_ID and the IsProcedure property,
            ' with quotes in the name doubled.
            Exists = SqlHelper.ExecuteDatatable( _
                    String.Concat( _
                             "SELECT  * FROM dbo.sysobjects WHERE ID = OBJECT_ID(N'" & Replace(StoredProcedureName, "'", "''") & "')", _
                             " AND OBJECTPROPERTY(ID, N'IsProcedure') = 1" _
                             ), CONFIG.SystemConnectionString)
            Dim ProcedureExistsSentence As String
            If Not Exists Is Nothing AndAlso Exists.Rows.Count > 0 Then
                ProcedureExistsSentence = "ALTER PROCEDURE [" & StoredProcedureName & "]"
            Else
                ProcedureExistsSentence = "CREATE PROCEDURE [" & StoredProcedureName & "]"
            End If
            ' The nested concatenations produce the same layout as UpdateBaseStoredProcedure: a
            ' timestamp comment, the header, AS, SET NOCOUNT ON, the query followed by two line
            ' breaks, then SET NOCOUNT OFF.
            SqlHelper.ExecuteNonQuery(String.Concat( _
                                 String.Concat(String.Concat( _
                                    String.Concat(String.Concat( _
                                    String.Concat(String.Concat( _
                                    String.Concat(String.Concat( _
                                    "/*" & vbCrLf & _
                                    "Modificado el: " & Now & vbCrLf, _
                                    "*/"), vbCrLf), vbCrLf), _
                                    ProcedureExistsSentence), _
                                    vbCrLf & "AS" & vbCrLf), _
                                    "SET NOCOUNT ON" & vbCrLf), _
                                    ReportQuery, vbCrLf), vbCrLf), _
                                    "SET NOCOUNT OFF"), _
                                 CONFIG.SystemConnectionString)
            ' Assigned only after the script ran without an exception, so an empty return value
            ' means failure.
            StoredProcedure = StoredProcedureName
        Catch ex As Exception
            ' The error is shown in a modal dialog instead of being thrown, and the call blocks
            ' until the user dismisses it.
            MessageBox.Show(
                "ERROR in function " & ex.TargetSite.Name & vbCrLf & ex.Message,
                "ATTENTION!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return StoredProcedure
    End Function

    ''' <summary>
    ''' Returns the Id and Reporte columns for every row of CONF_REPORTES, with no status filter.
    ''' DISTINCT applies to the pair of columns.
    ''' </summary>
    Public Shared Function GetSimpleHelpTable() As DataTable
        Dim Result As DataTable = Nothing
        Try
            Dim myTable As DataTable = SqlHelper.ExecuteDatatable( _
                "SELECT DISTINCT IDReporte Id, CONF_REPORTES.Reporte " & _
                "FROM CONF_REPORTES", CONFIG.SystemConnectionString)
            Result = myTable
        Catch ex As Exception
            Console.WriteLine("ERROR in function GetSimpleHelpTable" & vbCrLf & ex.Message)
            ' The error is logged, and then the same exception object is rethrown to the caller.
            Throw ex
        End Try
        Return Result
    End Function

End Class
End Namespace
