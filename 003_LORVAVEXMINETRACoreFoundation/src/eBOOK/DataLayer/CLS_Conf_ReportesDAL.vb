Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.DataLayer
    Partial Public Class CLS_Conf_ReportesDAL
        Inherits CLS_BaseConf_ReportesDAL

        '//<summary>
        '//   Prefijo para los Reportes
        '//</summary>
        '//<remarks></remarks>
        Public Const SPBaseName As String = "usp_RPT_"

        ''' <summary>
        ''' Guards Insert by checking that the report name is not blank and that no stored procedure
        ''' named usp_RPT_ plus that name exists yet. It either returns True or throws, so it never
        ''' returns False. The blank check trims the name, but the lookup uses the untrimmed name,
        ''' so " Ventas" is checked as usp_RPT_ Ventas.
        ''' </summary>
        Private Function VerificaExisteSPs(ByVal ReportInfo As CLS_ReportInfo) As Boolean

            ' If Name is Nothing, the Trim call fails with a NullReferenceException before this
            ' check is reached.
            If ReportInfo.Name.Trim() = String.Empty Then
                Throw New Exception("El nombre del reporte no puede ser vacío")
            Else
                ' Single quotes are doubled so that a name like O'Brien stays inside the literal
                ' as usp_RPT_O''Brien. The literal prefix is the same text as SPBaseName.
                Dim spExist As Integer = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("SELECT COUNT(*) AS Existe FROM sys.procedures WHERE name='usp_RPT_{0}'", ReportInfo.Name.Replace("'", "''")), Me.ConnectionString))

                ' Only an exact count of 1 is treated as an existing procedure. Any other count
                ' falls through to True.
                If spExist = 1 Then
                    Throw New Exception(String.Format("El reporte nombre {0} ya existe", ReportInfo.Name.Trim()))
                Else
                    Return True
                End If
            End If

        End Function


        ''' <summary>
        ''' Runs usp_RPT_ClearQuestions with the report Id as its single argument. It returns the
        ''' first column of the first result row, converted to Integer.
        ''' </summary>
        Public Function ClearQuestions(ByVal ReportInfo As CLS_ReportInfo) As Integer
            Try
                Dim Result As Integer

                ' The Id is formatted straight into the command text, so it must be a numeric
                ' value the procedure accepts.
                Result = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("usp_RPT_ClearQuestions {0}", ReportInfo.Id), Me.ConnectionString))

                Return Result
            Catch ex As Exception
                ' The rethrown exception keeps only the message. The original exception type and
                ' inner details are not carried along.
                Throw New Exception(ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' VerificaExisteSPs throws on a blank or duplicate name, so the only path that completes
        ''' returns the base class insert result.
        ''' </summary>
        Public Overrides Function Insert(ReportInfo As CLS_ReportInfo) As Integer

            If VerificaExisteSPs(ReportInfo) Then
                Return MyBase.Insert(ReportInfo)
            End If

        End Function

        ''' <summary>
        ''' Generates the report's procedure dbo.usp_RPT_&lt;NAME in upper case&gt; and then
        ''' registers it. The parameter list comes from the rows that usp_GET_Execution_NumUsu
        ''' returns for the report Id, and the body is ReportInfo.SQLStatement. After the CREATE or
        ''' ALTER runs, usp_DBO_ExistsSP_Rep is called, and its scalar result decides whether a
        ''' transaction owned by this method is committed.
        ''' </summary>
        Public Function UpdateBaseStoredProcedure(ReportInfo As CLS_ReportInfo) As Boolean

            ' This variable is reused later for two other SQL texts: the existence query and the
            ' registration call.
            Dim Obtiene_Num_Usuario As String = String.Format("usp_GET_Execution_NumUsu {0}", ReportInfo.Id)
            Dim DT As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Obtiene_Num_Usuario, Me.ConnectionString)
            Dim sParam As New StringBuilder()
            Dim spCRUD As String = ""

            'Tomar en cuento los Paramteros del SP
            If (DT IsNot Nothing) Then
                If (DT.Rows.Count > 0) Then
                    ' Each row adds one parameter declaration, and a comma separator is added only
                    ' once the builder already holds text.
                    For Each Item As DataRow In DT.Rows

                        ' Rows with a blank type produce no parameter. Rows whose type matches
                        ' none of the cases below are also dropped silently.
                        If (Item(MODStoredProcedures.pars_Type).ToString().Trim() = String.Empty) Then
                            Continue For
                        End If

                        Dim Type As String = Item(MODStoredProcedures.pars_Type).ToString().Trim().ToUpper()
                        Select Case Type
                            Case ParameterType.Numeric.ToString

                                ' For example, rows (Numeric, IdCliente) and (Date, Fecha) build
                                ' "@IdCliente bigint , @Fecha datetime ". Numeric and List both
                                ' become bigint.
                                sParam.AppendFormat("{0}@{1} bigint ", IIf(sParam.ToString().Trim() <> String.Empty, ", ", String.Empty), Item(MODStoredProcedures.pars_Name).ToString().Trim())

                            Case ParameterType.Date.ToString

                                sParam.AppendFormat("{0}@{1} datetime ", IIf(sParam.ToString().Trim() <> String.Empty, ", ", String.Empty), Item(MODStoredProcedures.pars_Name).ToString().Trim())

                            Case ParameterType.List.ToString

                                sParam.AppendFormat("{0}@{1} bigint ", IIf(sParam.ToString().Trim() <> String.Empty, ", ", String.Empty), Item(MODStoredProcedures.pars_Name).ToString().Trim())

                            Case ParameterType.CaracterDndType.ToString

                                ' DNDType is declared as a table-valued parameter, and SQL Server
                                ' requires such parameters to be READONLY.
                                sParam.AppendFormat("{0}@{1} DNDType readonly ", IIf(sParam.ToString().Trim() <> String.Empty, ", ", String.Empty), Item(MODStoredProcedures.pars_Name).ToString().Trim())

                        End Select


                    Next Item
                End If
            End If

            ' Looks only in the dbo schema, using the same trimmed, upper-cased name that the
            ' procedure will be created under. Quotes are doubled to keep the name inside the
            ' literal.
            Obtiene_Num_Usuario = "SELECT COUNT(*) FROM INFORMATION_SCHEMA.ROUTINES WHERE ROUTINE_TYPE = 'PROCEDURE' AND SPECIFIC_SCHEMA = 'dbo' AND SPECIFIC_NAME = '" & SPBaseName & ReportInfo.Name.Trim().ToUpper().Replace("'", "''") & "'"

            ' An existing procedure is altered rather than created, so that running this again for
            ' the same report does not fail on a duplicate name.
            If (CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(Obtiene_Num_Usuario, Me.ConnectionString)) = 1) Then
                ' A closing bracket in the name is doubled so that the identifier stays inside [
                ' ].
                spCRUD = String.Format("ALTER PROCEDURE [dbo].[{0}{1}]", SPBaseName, ReportInfo.Name.Trim().ToUpper().Replace("]", "]]"))
            Else
                spCRUD = String.Format("CREATE PROCEDURE [dbo].[{0}{1}]", SPBaseName, ReportInfo.Name.Trim().ToUpper().Replace("]", "]]"))
            End If

            ' The generated text begins with comment lines only. T-SQL accepts this because CREATE
            ' or ALTER PROCEDURE must be the first statement of its batch, and comments do not
            ' count as statements.
            Dim sbBuilder As New StringBuilder("-----------------------------------------------------------------------------------" & _
                                                Chr(13) & _
                                                "-----------------------------------------------------------------------------------" & _
                                                Chr(13))
            sbBuilder.AppendLine()
            sbBuilder.AppendLine(String.Format("-- Archivo Reporte de {0} --------", Now()))
            sbBuilder.AppendLine(spCRUD)
            ' The parenthesized parameter block is emitted only when at least one parameter was
            ' built. A report without parameters gets a bare "AS".
            If (sParam.ToString().Trim <> String.Empty) Then
                sbBuilder.AppendLine("(")
                sbBuilder.AppendLine(sParam.ToString())
                sbBuilder.AppendLine(")")
            End If

            sbBuilder.AppendLine("AS")
            ' Append is followed by AppendLine so that the trailing marker comment starts on its
            ' own line, after the last line of the user's SQL.
            sbBuilder.Append(ReportInfo.SQLStatement)

            sbBuilder.AppendLine()
            sbBuilder.AppendLine("------- REPORTE GENERADO --------")

            'Si se encuetra dentro de un proceso de revision, no debe iniciar una transaccion
            'ni cerrar la conexion
            Dim cn As Data.SqlClient.SqlConnection = Nothing
            Dim tran As Data.SqlClient.SqlTransaction
            ' When SqlHelper already holds shared connections, the connection and transaction are
            ' taken from there. This method then neither commits nor closes them, and the Finally
            ' block checks the same condition. Otherwise the method opens its own connection and a
            ' ReadCommitted transaction.
            If LORVAVEX.EVRERA.DataAccess.SqlHelper.PRILAZAConnections IsNot Nothing Then
                Dim PRILAZAConnectionTran As Tuple(Of Data.SqlClient.SqlConnection, Data.SqlClient.SqlTransaction) = _
                   LORVAVEX.EVRERA.DataAccess.SqlHelper.GetPRILAZAConnections(Me.ConnectionString)
                cn = PRILAZAConnectionTran.Item1
                tran = PRILAZAConnectionTran.Item2
            Else
                cn = New Data.SqlClient.SqlConnection(Me.ConnectionString)
                cn.Open()
                tran = cn.BeginTransaction(IsolationLevel.ReadCommitted)
            End If
            Dim Result As Integer
            Try
                ' The DDL and the registration call both run on the same connection and
                ' transaction. When this method owns the transaction, they are committed or rolled
                ' back together.
                Using cmd As New Data.SqlClient.SqlCommand(sbBuilder.ToString(), cn, tran)
                    cmd.ExecuteNonQuery()
                End Using

                'Obtener Stores procedure                
                Obtiene_Num_Usuario = String.Format("usp_DBO_ExistsSP_Rep '{0}','{1}','{2}'", SPBaseName, Replace(ReportInfo.Name, "'", "''"), ReportInfo.Id)

                Using cmd As New Data.SqlClient.SqlCommand(Obtiene_Num_Usuario, cn, tran)
                    Result = CInt(cmd.ExecuteScalar())
                End Using
                ' StoredProcedure is set only after both commands succeed. It uses the same
                ' trimmed, upper-cased name the procedure was created with.
                ReportInfo.StoredProcedure = String.Format("{0}{1}", SPBaseName, ReportInfo.Name.Trim().ToUpper())
            Finally
                ' Commit or rollback happens only when this method opened the transaction itself.
                ' A Result of 0 or more commits, and a negative Result rolls back.
                If LORVAVEX.EVRERA.DataAccess.SqlHelper.PRILAZAConnections Is Nothing Then
                    'Hacer el Roll back Entity Object
                    If Result >= 0 Then
                        tran.Commit()
                    Else
                        tran.Rollback()
                    End If
                    ' Closes the connection this method opened. A shared connection is left open
                    ' for its owner.
                    If cn IsNot Nothing Then
                        cn.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' Builds a dynamic SELECT over app.Conf_Reportes. A field becomes a filter only when it
        ''' differs from the same field on a freshly constructed CLS_ReportInfo, so fields left at
        ''' their defaults mean "any value". "WHERE 1=1" lets every filter start with AND.
        ''' </summary>
        Public Overrides Function FindBy(ReportInfo As CLS_ReportInfo) As System.Collections.Generic.List(Of CLS_ReportInfo)

            Dim Report_findBy As String

            ' A missing criteria object throws instead of returning an empty list.
            If (ReportInfo Is Nothing) Then
                Throw New Exception("No se encontro el reporte con los parametros especificados")
            End If

            ' description and fullHTML are converted to nvarchar(max) because SQL Server cannot
            ' apply DISTINCT to text or ntext columns.
            Report_findBy = "SELECT DISTINCT(S.Id_Rep), S.name_Rep, Convert(nvarchar(max),S.description) description, S.ReportType, S.ReportX, S.SP, Convert(nvarchar(max),S.fullHTML) fullHTML FROM app.Conf_Reportes S WHERE 1=1 "

            Dim TmpOBJ As New CLS_ReportInfo
            If (ReportInfo.Id <> TmpOBJ.Id) Then
                Report_findBy = String.Concat(Report_findBy, String.Format(" AND S.Id_Rep={0}", ReportInfo.Id))
            End If
            ' The name is matched as a substring with LIKE, and its quotes are doubled.
            If ReportInfo.Name <> TmpOBJ.Name Then
                Report_findBy = String.Concat(Report_findBy, String.Format(" AND S.name_Rep LIKE '%{0}%' ", Replace(ReportInfo.Name, "'", "''")))
            End If

            ' The comparison ignores case, so a description that differs from the default only in
            ' letter case adds no filter.
            If (String.Compare(ReportInfo.Description, TmpOBJ.Description, True) <> 0) Then
                Report_findBy = String.Concat(Report_findBy, String.Format(" AND CONVERT(text,S.description) LIKE '%{0}%' ", LORVAVEX.EVRERA.Funciones.sqlEscape(ReportInfo.Description)))
            End If

            If (ReportInfo.ReportType <> TmpOBJ.ReportType) Then
                Report_findBy = String.Concat(Report_findBy, " AND S.ReportType=" & LORVAVEX.EVRERA.Funciones.sqlEscape(CStr(ReportInfo.ReportType)) & "%' ")
            End If

            If (ReportInfo.ReporteX <> TmpOBJ.ReporteX) Then
                Report_findBy = String.Concat(Report_findBy, String.Format(" AND S.ReportX={0}", ReportInfo.ReporteX))
            End If

            ' The procedure name is compared trimmed and upper-cased, so whitespace or case
            ' differences from the default add no filter. A Nothing value fails at Trim.
            If (ReportInfo.StoredProcedure.Trim().ToUpper() <> TmpOBJ.StoredProcedure.Trim().ToUpper()) Then
                Report_findBy = String.Concat(Report_findBy, String.Format(" AND S.SP LIKE '%{0}%' ", Replace(ReportInfo.StoredProcedure, "'", "''")))
            End If

            ' Each returned row is turned into a report by GetReport. A Nothing table or a table
            ' with no rows gives an empty list, never Nothing.
            Dim dt As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("{0}", Report_findBy), Me.ConnectionString)

            Dim reports As New List(Of CLS_ReportInfo)

            If (Not (dt Is Nothing)) Then
                If (dt.Rows.Count > 0) Then
                    For Each item As DataRow In dt.Rows
                        reports.Add(Me.GetReport(item))
                    Next item
                End If

            End If

            FindBy = reports
        End Function

        ''' <summary>
        ''' Looks up reports by the same kind of criteria as FindBy, but selects only Id_REP and
        ''' name_Rep. It returns Nothing when Report is Nothing, when no rows match, or when any
        ''' exception occurs. Errors are written to the console instead of being rethrown.
        ''' </summary>
        Public Function SimpleHelp_findBy(ByVal Report As CLS_ReportInfo) As CLS_ReportInfo()

            Dim Report_findBy As String = String.Empty
            Dim TmpOBJ As CLS_ReportInfo
            Dim Reports As CLS_ReportInfo()
            Dim dataTable As DataTable
            SimpleHelp_findBy = Nothing

            Try

                If (Not Report Is Nothing) Then
                    ' Creamos la instancia del objeto vacío
                    TmpOBJ = New CLS_ReportInfo()


                    ' The Id filter uses exact equality, while the name filter below uses a
                    ' substring LIKE.
                    If (Report.Id <> TmpOBJ.Id) Then

                        If (Report_findBy = String.Empty) Then
                            Report_findBy = String.Concat(Report_findBy, " and S.Id_REP = " & Report.Id)
                        Else
                            Report_findBy = String.Concat(Report_findBy, String.Format(" AND S.Id_REP={0}", Report.Id))
                        End If

                    End If

                    If Report.Name <> TmpOBJ.Name Then

                        If (Report_findBy = String.Empty) Then
                            Report_findBy = String.Concat(Report_findBy, " and S.name_Rep LIKE '%" & Replace(Report.Name, "'", "''") & "%' ")
                        Else
                            Report_findBy = String.Concat(Report_findBy, String.Format(" AND S.name_Rep LIKE '%{0}%' ", Replace(Report.Name, "'", "''")))
                        End If
                    End If

                    '/*
                    '* Ejemplo de una BUsqueda con LIKE en el modo general sin tomar en cuenta mayúsculas/minúsculas
                    '*/
                    If (String.Compare(Report.Description, TmpOBJ.Description, True) <> 0) Then
                        Report_findBy = String.Concat(Report_findBy, String.Format(" AND S.description LIKE '%{0}%' ", LORVAVEX.EVRERA.Funciones.sqlEscape(Report.Description)))
                    End If

                    If (Report.ReportType <> TmpOBJ.ReportType) Then
                        Report_findBy = String.Concat(Report_findBy, " AND S.ReportType=" & LORVAVEX.EVRERA.Funciones.sqlEscape(CStr(Report.ReportType)) & "%' ")
                    End If

                    If (Report.ReporteX <> TmpOBJ.ReporteX) Then
                        If (Report_findBy = String.Empty) Then
                            Report_findBy = String.Concat(Report_findBy, " and S.ReportX = " & Report.ReporteX)
                        Else
                            Report_findBy = String.Concat(Report_findBy, String.Format(" AND S.ReportX={0}", Report.ReporteX))
                        End If
                    End If

                    ' The procedure name is compared exactly here, without the trimming and LIKE
                    ' that FindBy uses.
                    If (Report.StoredProcedure <> TmpOBJ.StoredProcedure) Then
                        If (Report_findBy = String.Empty) Then
                            Report_findBy = String.Concat(Report_findBy, " and S.SP = '" & Replace(Report.StoredProcedure, "'", "''") & "'")
                        Else
                            Report_findBy = String.Concat(Report_findBy, String.Format(" AND S.SP='{0}'", Replace(Report.StoredProcedure, "'", "''")))
                        End If

                    End If


                    ' With no criteria the query becomes "Where 1 = 1", which returns every
                    ' report.
                    If (Report_findBy <> String.Empty) Then
                        Report_findBy = String.Format(" Where {0} ", Report_findBy)
                    Else
                        Report_findBy = " Where 1 = 1 "
                    End If

                    dataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("Select S.Id_REP,S.name_Rep from App.Conf_Reportes S " & Report_findBy, Me.ConnectionString)


                    If ((dataTable IsNot Nothing) AndAlso (dataTable.Rows.Count > 0)) Then
                        ' The array starts empty and grows by one element for each row. For
                        ' example, three rows give lengths 1, 2 and 3, and each new element is
                        ' written at Length - 1.
                        Reports = New CLS_ReportInfo(-1) {}


                        For Each dataRow As DataRow In dataTable.Rows

                            ReDim Preserve Reports(Reports.Length)
                            Reports(Reports.Length - 1) = New CLS_ReportInfo()

                            ' Only Id and Name are filled on each result. All other fields keep
                            ' their constructor defaults.
                            Reports(Reports.Length - 1).Id = CInt(dataRow("Id_REP"))
                            Reports(Reports.Length - 1).Name = dataRow("name_Rep").ToString().Trim()

                        Next dataRow

                        SimpleHelp_findBy = Reports
                    End If
                Else
                    ' A Nothing argument is only reported on the console, and the method returns
                    ' Nothing.
                    Console.WriteLine("No se encontro el Reporte con los parametros especificados")
                End If
            Catch err As Exception

                Console.WriteLine(String.Concat("Error Source: ", err.TargetSite.Name, " -  Error mesage: ", err.Message))
            End Try

            Return SimpleHelp_findBy
        End Function


        ''' <summary>
        ''' Builds a procedure name from the prefix, the trimmed upper-cased report name and the
        ''' current user's Iniciales. For example, " ventas " with initials JP gives
        ''' usp_RPT_VENTAS_JP. The method then creates or alters App.[name] with ReportQuery as its
        ''' body and returns the name, or returns an empty string after showing an error dialog.
        ''' </summary>
        Public Function CreateStoredProcedure(ByVal ReportName As String, ByVal ReportQuery As String) As String
            Dim Result As String = String.Empty
            Dim dtResult As DataTable
            Dim spName As String
            Dim text As String
            Try
                spName = SPBaseName & ReportName.Trim().ToUpper & "_" & LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales

                ' Any returned row at all counts as "exists", regardless of the row's content.
                dtResult = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Concat("usp_DBO_ExistsSP_Rep '" & Replace(spName, "'", "''") & "'", ""), Me.ConnectionString)

                If (Not dtResult Is Nothing) AndAlso (dtResult.Rows.Count > 0) Then
                    text = "Alter Procedure App.[" & spName.Replace("]", "]]") & "] "
                Else
                    text = "Create Procedure App.[" & spName.Replace("]", "]]") & "] "
                End If

                ' The text is assembled in this order: the date comment, two separator lines, a
                ' blank line, the CREATE or ALTER header, an empty parameter block holding only a
                ' comment, AS, the query, and a closing semicolon. Lines are separated by Chr(13).
                LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Concat(String.Concat(String.Concat(String.Concat(String.Concat(String.Concat(String.Concat(String.Concat(String.Concat("-- Archivo Reporte de " & CStr(Now()) & Chr(13), "-----------------------------------------------------------------------------------" & Chr(13)), "-----------------------------------------------------------------------------------" & Chr(13)), Chr(13)), text), "(" & Chr(13) & "-- Parametros del Filtro" & Chr(13)), ")" & Chr(13) & " AS "), ReportQuery, Chr(13)), Chr(13)), ";"), ConnectionString)
                Result = spName

            Catch err As Exception
                ' The error is shown in a modal Windows Forms dialog that blocks until it is
                ' dismissed. Result keeps its empty value.
                System.Windows.Forms.MessageBox.Show("Error Source: " + err.TargetSite.Name + " -  Error mesage: " + err.Message, " - NodeName", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End Try

            Return Result

        End Function

        ''' <summary>
        ''' Returns the usp_RPT_DirectorioReportes result unchanged.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("usp_RPT_DirectorioReportes", Me.ConnectionString)

        End Function

        ''' <summary>
        ''' Runs usp_DBO_clearReportFileAttach for the given report Id and returns its first column
        ''' as Integer. As in ClearQuestions, a failure is rethrown with only its message.
        ''' </summary>
        Public Function CleanReportFileAttach(ByVal IdReport As Integer) As Integer
            Try
                Dim Result As Integer

                Result = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("usp_DBO_clearReportFileAttach {0}", IdReport), Me.ConnectionString))

                Return Result
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' The incoming arguments are overwritten at once. Because they are passed ByVal, the
        ''' caller's variables are not changed, and only the returned DataSet carries the loaded
        ''' tables.
        ''' </summary>
        Public Function LoadRelationships(dsTabEst As System.Data.DataSet, dtTabEstNum As DataTable, dtTabEstDat As DataTable, dtTabEstCve As DataTable) As System.Data.DataSet
            Try

                dsTabEst = New DataSet("TabEst")
                dtTabEstNum = New DataTable("TabEst.Numericos")
                dtTabEstDat = New DataTable("TabEst.Textuales")
                dtTabEstCve = New DataTable("TabEst.Claves")

                ' The named tables created above are replaced by the tables returned here, so the
                ' names they carry in the DataSet come from ExecuteDatatable. All three tables are
                ' filled by separate calls to usp_RPT_ListadoArchivos.
                dtTabEstNum = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("usp_RPT_ListadoArchivos", Me.ConnectionString)
                dsTabEst.Tables.Add(dtTabEstNum)

                dtTabEstDat = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("usp_RPT_ListadoArchivos", Me.ConnectionString)
                dsTabEst.Tables.Add(dtTabEstDat)

                dtTabEstCve = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("usp_RPT_ListadoArchivos", Me.ConnectionString)
                dsTabEst.Tables.Add(dtTabEstCve)

                Return dsTabEst

            Catch ex As Exception
                ' Any failure, including one during the second or third load, discards the partly
                ' filled DataSet and propagates to the caller.
                Throw ex
            End Try
        End Function

    End Class
End Namespace
