Imports System.Text
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA

Namespace eBook.DataLayer

Public Class CLS_EFCONF20

    Public Const BaseStoredProcedurePrefix As String = "usp_DASHBOARD_"

    ''' <summary>
    ''' Filled from the MastId column by LoadDash. FindBy also treats any nonzero value here as a
    ''' MastId search condition.
    ''' </summary>
    Public Property Id As Integer
    Public Property Depto20 As Integer
    ''' <summary>
    ''' The String.Empty defaults on the text properties matter to FindBy, which calls Trim and
    ''' ToUpper on a freshly built instance; a Nothing default there would throw.
    ''' </summary>
    Public Property Nombre20 As String = String.Empty
    ''' <summary>
    ''' No initializer here, so Prompt20 is Nothing on an instance built with the parameterless
    ''' constructor. LoadDash fills it from a column named Prompt, not Prompt20.
    ''' </summary>
    Public Property Prompt20 As String
    Public Property NomRep20 As String = String.Empty
    Public Property NumEmp20 As Integer
    Public Property CveTin20 As Integer
    Public Property Menu20 As Integer
    ''' <summary>
    ''' Compared by FindBy after Trim and ToUpper, so a value made only of spaces is treated as not
    ''' set.
    ''' </summary>
    Public Property Estatus As String = String.Empty
    Public Property ForRep20 As String = String.Empty
    Public Property Cvebloq20 As Integer
    Public Property RutaXls20 As String = String.Empty
    Public Property XlsFormateado20 As String = String.Empty
    ''' <summary>
    ''' Like Prompt20, this starts as Nothing until LoadDash assigns it. FindBy never uses it as a
    ''' search condition.
    ''' </summary>
    Public Property crystalReports As String
    ''' <summary>
    ''' These two keep their False and 0 defaults when LoadDash finds the matching columns null.
    ''' </summary>
    Public Property maximoDetalleCaroneERP As Boolean = False
    Public Property idReportCaroneERP As Integer = 0
    Public Property AttachFormateado20 As Boolean
    Public Property Procedure20 As String = String.Empty
    Public Property BloqDet20 As Integer
    Public Property VistaDet20 As Integer
    Public Property ColNumDoc20 As String = String.Empty
    ''' <summary>
    ''' Filled by LoadDash only when the column is not null. FindBy never uses it as a search
    ''' condition.
    ''' </summary>
    Public Property AllowZeros As Boolean

    ''' <summary>
    ''' Leaves every property at its initializer value. FindBy builds one of these as the baseline
    ''' that tells which search fields the caller actually set.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Loads the full record for the given id at construction, so a missing id or a failed query
    ''' surfaces as an exception from New.
    ''' </summary>
    Public Sub New(Id As Integer)
        LoadDash(Id)
    End Sub

    ''' <summary>
    ''' Reads the dashboard's master record through usp_masterdash with the id concatenated into the
    ''' call text, and copies the first row onto this instance. Nullable numeric and boolean columns
    ''' are guarded with IsDBNull, so a null keeps the property's default. String columns go through
    ''' ToString.Trim, so a DBNull becomes an empty string rather than Nothing. Every column named
    ''' below must exist in the result set, because indexing a missing column throws and ends in the
    ''' catch.
    ''' </summary>
    Private Sub LoadDash(ByVal idTablero As Integer)
        Try
            ' The result is a disconnected DataTable read from the system connection string, not
            ' the CONN_STRING_BOOK connection used later when a generated procedure is executed.
            Dim dt As DataTable = SQLDisconectedSchema.ExecuteDatatable("CALL usp_masterdash(" & idTablero, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            ' Both a Nothing table and an empty one end in the exception below, which the catch
            ' then wraps a second time.
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                ' Only the first row is read; any further rows the procedure returns are ignored.
                Dim row As DataRow = dt.Rows(0)
                ' These assignments convert from Object implicitly, so a column whose value cannot
                ' convert to the property type raises an exception that the catch reports.
                If Not IsDBNull(row("MastId")) Then Id = row("MastId")
                If Not IsDBNull(row("Depto20")) Then Depto20 = row("Depto20")
                Nombre20 = row("Nombre20").ToString.Trim
                NomRep20 = row("NomRep20").ToString.Trim
                If Not IsDBNull(row("NumEmp20")) Then NumEmp20 = row("NumEmp20")
                If Not IsDBNull(row("CveTin20")) Then CveTin20 = row("CveTin20")
                If Not IsDBNull(row("Menu20")) Then Menu20 = row("Menu20")
                Estatus = row("Estatus").ToString.Trim
                ForRep20 = row("ForRep20").ToString.Trim
                If Not IsDBNull(row("Cvebloq20")) Then Cvebloq20 = row("Cvebloq20")
                RutaXls20 = row("RutaXls20").ToString.Trim
                XlsFormateado20 = row("XlsFormateado20").ToString.Trim
                If Not IsDBNull(row("AttachFormateado20")) Then AttachFormateado20 = row("AttachFormateado20")
                Procedure20 = row("Procedure20").ToString.Trim
                If Not IsDBNull(row("BloqDet20")) Then BloqDet20 = row("BloqDet20")
                If Not IsDBNull(row("VistaDet20")) Then VistaDet20 = row("VistaDet20")
                ColNumDoc20 = row("ColNumDoc20").ToString.Trim
                If Not IsDBNull(row("AllowZeros")) Then AllowZeros = row("AllowZeros")
                ' The source column is Prompt without the 20 suffix that the other fields carry.
                Prompt20 = row("Prompt").ToString.Trim
                crystalReports = row("crystalReports").ToString.Trim
                If Not IsDBNull(row("idReportCaroneERP")) Then idReportCaroneERP = row("idReportCaroneERP")
                If Not IsDBNull(row("maximoDetalleCaroneERP")) Then maximoDetalleCaroneERP = row("maximoDetalleCaroneERP")
            Else
                ' Raised inside the Try, so the caller receives it prefixed with
                ' CLS_EFCONF20.LoadDash() ->.
                Throw New Exception("No existe el Reporte solicitado")
            End If
        Catch ex As Exception
            ' Only the message is carried forward. The new Exception has no inner exception, so
            ' the original type and stack trace are lost to callers.
            Dim mensaje As String = "CLS_EFCONF20.LoadDash() -> " & ex.Message
            Console.WriteLine(mensaje)
            Throw New Exception(mensaje)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the per-row operation settings for this dashboard from a procedure whose name is built
    ''' from NomRep20. For example, NomRep20 = VENTAS calls usp_DASHBOARD_VENTAS_Init_Config. The
    ''' method returns Nothing, never an empty list, when NomRep20 is empty, when the table is
    ''' Nothing, or when it has no rows. Callers must therefore test for Nothing before iterating.
    ''' </summary>
    Public Function GetOperationConfig() As List(Of CLS_DashBoardOperationConfig)
        Dim result As List(Of CLS_DashBoardOperationConfig) = Nothing
        Try
            ' NomRep20 is only set by LoadDash or by the caller, so on an instance built with the
            ' parameterless constructor this check skips the query entirely.
            If Not String.IsNullOrEmpty(Me.NomRep20) Then
                Dim table As DataTable = SQLDisconectedSchema.ExecuteDatatable("CALL usp_DASHBOARD_" & Me.NomRep20 & "_Init_Config", LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If Not table Is Nothing Then
                    If table.Rows.Count > 0 Then
                        Dim table3 As List(Of CLS_DashBoardOperationConfig) = New List(Of CLS_DashBoardOperationConfig)()

                        For Each row As DataRow In table.Rows
                            ' These six text columns are read without a column-existence check, so
                            ' every Init_Config procedure must return all of them. A null in any
                            ' of them becomes an empty string.
                            Dim clsDashBoardOperationConfig As CLS_DashBoardOperationConfig = New CLS_DashBoardOperationConfig() With {
                                .Anexo = row("Anexo").ToString.Trim,
                                .C100 = row("C100").ToString.Trim,
                                .CNivelD = row("CNivelD").ToString.Trim,
                                .D100 = row("D100").ToString.Trim,
                                .Departamento = row("Departamento").ToString.Trim,
                                .Encabezado = row("Encabezado").ToString.Trim
                            }
                            ' Numeric fields keep the configuration object's own defaults when the
                            ' column is null.
                            If Not IsDBNull(row("MastId")) Then clsDashBoardOperationConfig.Id = row("MastId")
                            If Not IsDBNull(row("nVar")) Then clsDashBoardOperationConfig.nVar = row("nVar")
                            If Not IsDBNull(row("Oper1")) Then clsDashBoardOperationConfig.Oper1 = row("Oper1")
                            If Not IsDBNull(row("Oper2")) Then clsDashBoardOperationConfig.Oper2 = row("Oper2")
                            If Not IsDBNull(row("Oper3")) Then clsDashBoardOperationConfig.Oper3 = row("Oper3")
                            clsDashBoardOperationConfig.Print_Row = row("Print_Row")
                            If Not IsDBNull(row("Renglon")) Then clsDashBoardOperationConfig.Renglon = row("Renglon")
                            ' The Crystal fields and CuentaContable are optional: the
                            ' Columns.Contains test lets procedures that omit these columns still
                            ' load, leaving those properties at their defaults.
                            If table.Columns.Contains("CampoCrystal1") AndAlso Not IsDBNull(row("CampoCrystal1")) Then clsDashBoardOperationConfig.CampoCrystal1 = row("CampoCrystal1").ToString.Trim
                            If table.Columns.Contains("CampoCrystal2") AndAlso Not IsDBNull(row("CampoCrystal2")) Then clsDashBoardOperationConfig.CampoCrystal2 = row("CampoCrystal2").ToString.Trim
                            If table.Columns.Contains("CampoCrystal3") AndAlso Not IsDBNull(row("CampoCrystal3")) Then clsDashBoardOperationConfig.CampoCrystal3 = row("CampoCrystal3").ToString.Trim
                            If table.Columns.Contains("CuentaContable") AndAlso Not IsDBNull(row("CuentaContable")) Then clsDashBoardOperationConfig.CuentaContable = row("CuentaContable").ToString.Trim
                            table3.Add(clsDashBoardOperationConfig)
                        Next
                        ' The list is published only after every row has converted, so a failure
                        ' on any row returns no partial list; the exception goes to the catch
                        ' instead.
                        result = table3
                    End If
                End If
            End If
        Catch ex As Exception
            ' The alias is appended so a failure can be traced to the specific Init_Config
            ' procedure that was called.
            Dim mensaje As String = "CLS_EFCONF20.GetOperationConfig() -> " & ex.Message & " ALIAS: " & Me.NomRep20
            Console.WriteLine(mensaje)
            Throw New Exception(mensaje)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Chooses between a per-user generated procedure and the configured Procedure20. It first
    ''' reads fUsausu from p1vers for this dashboard's Cvebloq20 and appends the current user's
    ''' Iniciales to form a work-table name. If that table exists, the procedure is regenerated for
    ''' it and then run; otherwise Procedure20 is run directly. For example, fUsausu = WSDASH,
    ''' Iniciales = JP and Id = 15 give table WSDASHJP and procedure usp_DASHBOARD_15JP.
    ''' </summary>
    Public Function LoadSummatoriesFromStoredProcedure(Levels As List(Of CLS_CONF_NIVEL)) As DataTable
        Dim dt As DataTable = Nothing
        Dim sb As New StringBuilder()
        Dim seUsaUsuario As String
        Try
            ' Cvebloq20 is an Integer, so the formatted value is always a plain number in the
            ' query text.
            sb.AppendFormat("SELECT fUsausu FROM p1vers WHERE flogi={0}", Me.Cvebloq20)
            ' If the scalar call yields Nothing, the ToString call throws and the catch reports it
            ' with this method's prefix.
            seUsaUsuario = SQLDisconectedSchema.ExecuteScalar(sb.ToString(), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString).ToString().Trim()
            ' An empty fUsausu value is treated as a missing user table and raised as an error
            ' rather than falling back to Procedure20.
            If Not String.IsNullOrEmpty(seUsaUsuario) Then
                If SQLDisconectedSchema.TableExists(seUsaUsuario & "" & LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                    ' The Integer returned by the generator is discarded. If generation fails, it
                    ' shows a message box and returns 0, and the call on the next line still runs
                    ' the procedure under that name.
                    CreateBaseStoredProcedure(Levels, seUsaUsuario & "" & LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales, Me.NomRep20, "usp_DASHBOARD_" & Me.Id & "" & LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales)
                    dt = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.GetTableFromStoredProcedure("usp_DASHBOARD_" & Me.Id & "" & LORVAVEX.EVRERA.GLOBAL.gUsuario.Iniciales, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                Else
                    ' This fallback runs the dashboard's own configured procedure, with no
                    ' per-user table involved.
                    dt = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.GetTableFromStoredProcedure(Me.Procedure20, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                End If
            Else
                Throw New Exception("No se encontro la tabla USUARIO")
            End If
        Catch ex As Exception
            Dim errorMessage As String = "CLS_EFCONF20.LoadSummatoriesFromStoredProcedure() -> " & ex.Message
            Console.WriteLine(errorMessage)
            Throw New Exception(errorMessage)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Builds the text of a MySQL procedure named SPName from a level table and executes it. The
    ''' table needs the columns columna, tipo, orden and ocultar. Visible rows, sorted by orden,
    ''' supply the column list; the first GRP row supplies an optional grouping fragment; rows whose
    ''' tipo starts with N_ each add one level. Errors are shown in message boxes and never thrown,
    ''' so the return value is 0 whenever the method stops early or fails, and otherwise the value
    ''' ExecuteNonQuery returns.
    ''' </summary>
    Public Function CreateBaseStoredProcedure(dtNiveles As DataTable, WSTable As String, ConfigTable As String, SPName As String) As Integer
        '* ESTA FUNCION CREA EL HEADER DINAMICO PARA EL SP DEL DASHBOARD
        Dim ColsIn As New StringBuilder
        Dim ColsInSummary As New StringBuilder
        Dim SumColsInSummary As New StringBuilder
        Dim encabezado As New StringBuilder
        Dim wsActivos As New StringBuilder
        Dim sumaryViews As New StringBuilder
        Dim groupByData As New StringBuilder
        Dim myBuilder As New StringBuilder
        Dim existeBuilder As New StringBuilder
        Dim selectActivos As String
        Dim selectSumary As String
        Dim arrRows As DataRow()
        Dim nvl_i As Integer
        Dim resultadoEjecucion As Integer
        Try
            If Not dtNiveles Is Nothing Then
                ' Hidden rows are dropped, and sorting by orden fixes the column order in the
                ' generated lists.
                arrRows = dtNiveles.Select("ocultar = false", "orden", DataViewRowState.CurrentRows)
                If arrRows.Length > 0 Then
                    For Each row As DataRow In arrRows
                        ' The empty-builder test leaves the comma off the first item only. For
                        ' example, visible columns ENE then FEB give `ENE` VARCHAR(200),`FEB`
                        ' VARCHAR(200), and the sum list becomes SUM(`ENE`),SUM(`FEB`). ColsIn and
                        ' ColsInSummary always end up with identical text.
                        ColsIn.Append(IIf(ColsIn.ToString.Trim = String.Empty, "`" & row("columna").ToString.Trim & "` VARCHAR(200)", ",`" & row("columna").ToString.Trim & "` VARCHAR(200)"))
                        ColsInSummary.Append(IIf(ColsInSummary.ToString.Trim = String.Empty, "`" & row("columna").ToString.Trim & "` VARCHAR(200)", ",`" & row("columna").ToString.Trim & "` VARCHAR(200)"))
                        SumColsInSummary.Append(IIf(SumColsInSummary.ToString.Trim = String.Empty, "SUM(`" & row("columna").ToString.Trim & "`)", ",SUM(`" & row("columna").ToString.Trim & "`)"))
                    Next
                Else
                    ' Exit Try skips everything below, including execution, so the method returns
                    ' 0.
                    MessageBox.Show("Es necesario asignar las columas al dashboard")
                    Exit Try
                End If
                ' Only the first GRP row by orden is used. Its fragment goes into both encabezado
                ' and groupByData, and a non-empty encabezado switches each level to the
                ' two-statement layout below.
                arrRows = dtNiveles.Select("tipo LIKE 'GRP'", "orden", DataViewRowState.CurrentRows)
                If arrRows.Length > 0 Then
                    encabezado.Append("COALESCE(`" & arrRows(0)("columna").ToString.Trim & "`,'') AS `")
                    groupByData.Append("COALESCE(`" & arrRows(0)("columna").ToString.Trim & "`,'') AS `")
                End If
                ' In a DataTable filter expression the underscore is not a wildcard, so this
                ' matches tipo values that begin with the literal text N_.
                arrRows = dtNiveles.Select("tipo LIKE 'N_%'", "orden", DataViewRowState.CurrentRows)
                If arrRows.Length > 0 Then
                    ' Both select prefixes are the same concatenation of the summary column list,
                    ' the sum list and WSTable.
                    selectActivos = "" & ColsInSummary.ToString & "" & SumColsInSummary.ToString & "" & WSTable & ""
                    selectSumary = "" & ColsInSummary.ToString & "" & SumColsInSummary.ToString & "" & WSTable & ""
                    For nvl_i = 0 To arrRows.Length - 1
                        ' myBuilder is never cleared, so level k carries the fragments for CTA_1
                        ' through CTA_k. For example, with N_ columns C1 and C2, level 1 holds
                        ' `C1`,'') AS CTA_1, and level 2 is that text followed directly by
                        ' COALESCE(`C2`,'') AS CTA_2.
                        myBuilder.Append(IIf(nvl_i = 0, "`" & arrRows(nvl_i)("columna").ToString.Trim & "`,'') AS CTA_" & (nvl_i + 1), "COALESCE(`" & arrRows(nvl_i)("columna").ToString.Trim & "`,'') AS CTA_" & (nvl_i + 1)))
                        ' With a GRP row, each level emits a second statement that adds the
                        ' grouping fragment. The worksheet block appends groupByData and the
                        ' summary block appends encabezado; both builders hold the same text.
                        If encabezado.ToString.Trim <> String.Empty Then
                            wsActivos.AppendLine("" & (nvl_i + 1))
                            wsActivos.AppendLine("")
                            wsActivos.AppendLine("")
                            wsActivos.AppendLine(selectActivos & myBuilder.ToString)
                            wsActivos.AppendLine("")
                            wsActivos.AppendLine(selectActivos & myBuilder.ToString & groupByData.ToString)
                            wsActivos.AppendLine("")
                            wsActivos.AppendLine()
                            sumaryViews.AppendLine("" & (nvl_i + 1))
                            sumaryViews.AppendLine("")
                            sumaryViews.AppendLine("")
                            sumaryViews.AppendLine(selectSumary & myBuilder.ToString)
                            sumaryViews.AppendLine("")
                            sumaryViews.AppendLine(selectSumary & myBuilder.ToString & encabezado.ToString)
                            sumaryViews.AppendLine("")
                            sumaryViews.AppendLine()
                        Else
                            ' Without a GRP row, each level gets a single statement in each block.
                            wsActivos.AppendLine("" & (nvl_i + 1))
                            wsActivos.AppendLine(selectActivos & myBuilder.ToString)
                            wsActivos.AppendLine()
                            sumaryViews.AppendLine("" & (nvl_i + 1))
                            sumaryViews.AppendLine(selectSumary & myBuilder.ToString)
                            sumaryViews.AppendLine()
                        End If
                    Next
                Else
                    ' Having no N_ rows stops generation after the message, and the method returns
                    ' 0.
                    MessageBox.Show("Aparentemente las columnas de totallizacion no estan bien configuradas", "Dashboard", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Try
                End If
                ' The CREATE PROCEDURE header, including the iMes VARCHAR(2) parameter and SQL
                ' SECURITY INVOKER, is built here first. It is then run through ExecuteScalar on
                ' the system connection.
                existeBuilder.AppendLine("CREATE PROCEDURE " & SPName & "(IN iMes VARCHAR(2))")
                existeBuilder.AppendLine("SQL SECURITY INVOKER")
                Dim dropOrCreate As String
                ' CInt turns a Nothing scalar into 0. A result above zero writes the drop line as
                ' a SQL comment, and anything else emits an active DROP PROCEDURE IF EXISTS ahead
                ' of the new body.
                If CInt(SQLDisconectedSchema.ExecuteScalar(existeBuilder.ToString(), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)) > 0 Then
                    dropOrCreate = "-- DROP PROCEDURE IF EXISTS `" & SPName & "`"
                Else
                    dropOrCreate = "DROP PROCEDURE IF EXISTS `" & SPName & "`"
                End If
                Dim sqlBuilder As New StringBuilder()
                ' The script is assembled in a fixed order: delimiter, drop line, the ColsIn
                ' column list, the select from ConfigTable, the summary-level statements and then
                ' the worksheet-level statements.
                sqlBuilder.AppendLine("DELIMITER //")
                ' Now is stamped into a SQL comment, so the generated text differs on every run
                ' even when the configuration is unchanged.
                sqlBuilder.AppendLine("-- Dynamic Shell Function " & Now)
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("-- Drop the procedure if it already exists")
                sqlBuilder.AppendLine(dropOrCreate)
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("-- Now put together the body of the new procedure")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                ' This inserts the comma-separated column definitions built from the visible,
                ' orden-sorted rows.
                sqlBuilder.AppendLine(ColsIn.ToString)
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                ' ConfigTable is inserted between backticks as given; in the per-user path it is
                ' NomRep20.
                sqlBuilder.AppendLine("SELECT	`A`.`" & ConfigTable & "`.*")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                ' These are the summary-level statements, one group per N_ level.
                sqlBuilder.AppendLine(sumaryViews.ToString)
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                ' These are the worksheet-level statements, built in step with the summary ones.
                sqlBuilder.AppendLine(wsActivos.ToString)
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine("")
                sqlBuilder.AppendLine()
                sqlBuilder.AppendLine("")
                ' The script runs on CONN_STRING_BOOK, while the existence check above used
                ' SystemConnectionString.
                resultadoEjecucion = SQLDisconectedSchema.ExecuteNonQuery(sqlBuilder.ToString(), LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
            Else
                MessageBox.Show("Es necesario asignar las columas al dashboard", "Dashboard", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' The error is reported only in a message box and not rethrown, so the caller sees the
            ' method's normal return value.
            MessageBox.Show("CreateBaseStoredProcedure Function Fail: " & ex.TargetSite.Name & ">" & ex.Message, "Create Stored Procedure", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return resultadoEjecucion
    End Function

    ''' <summary>
    ''' Adapts a list of CLS_CONF_NIVEL objects into the DataTable shape the other overload filters
    ''' on, then delegates to it. Nothing entries are skipped. An empty list produces an empty
    ''' table, and the other overload then shows its message and returns 0.
    ''' </summary>
    Public Function CreateBaseStoredProcedure(Levels As List(Of CLS_CONF_NIVEL), WSTable As String, ConfigTable As String, SPName As String) As Integer
        Dim myTable As DataTable
        Dim myRow As DataRow
        Dim dtoOne As CLS_CONF_NIVEL
        Dim resultadoEjecucion As Integer
        Try
            If Not Levels Is Nothing Then
                myTable = New DataTable("CLS_CONF_NIVEL")
                myTable.Columns.Add("columna", GetType(System.String))
                myTable.Columns.Add("col_des", GetType(System.String))
                myTable.Columns.Add("tipo", GetType(System.String))
                myTable.Columns.Add("orden", GetType(System.Int32))
                ' The column is named Ocultar, while the other overload filters on ocultar.
                ' DataTable column lookup ignores case when there is no conflicting name, so the
                ' filter still resolves.
                myTable.Columns.Add("Ocultar", GetType(System.Boolean))
                myTable.Columns.Add("ShowPercentage", GetType(System.Boolean))
                For Each dtoOne In Levels
                    If Not dtoOne Is Nothing Then
                        myRow = myTable.NewRow()
                        With dtoOne
                            myRow("columna") = .Columna
                            myRow("col_des") = .Col_Descri
                            myRow("tipo") = .Tipo
                            myRow("orden") = .Orden
                            myRow("Ocultar") = .Ocultar
                            myRow("ShowPercentage") = .ShowPercentage
                        End With
                        myTable.Rows.Add(myRow)
                    End If
                Next
                ' Because myTable is a DataTable, overload resolution sends this call to the
                ' DataTable version rather than recursing into this method.
                resultadoEjecucion = CreateBaseStoredProcedure(myTable, WSTable, ConfigTable, SPName)
            Else
                MessageBox.Show("Es necesario asignar las columas al dashboard", "Dashboard", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' As in the other overload, failures end in a message box, and resultadoEjecucion is
            ' returned unchanged, which is 0 if the delegate call never completed.
            MessageBox.Show("CreateBaseStoredProcedure Function Fail: " & ex.TargetSite.Name & ">" & ex.Message, "Create Stored Procedure", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return resultadoEjecucion
    End Function

    ''' <summary>
    ''' Performs a query-by-example over CoreBook20. Each searchable property of Tablero is compared
    ''' with a freshly built default instance, and every property that differs adds one condition,
    ''' joined with AND in code order. Each matching MastId is then loaded in full through the Id
    ''' constructor, which costs one extra query per match. The method returns Nothing when nothing
    ''' matches, and a Nothing Tablero raises an error.
    ''' </summary>
    Public Shared Function FindBy(Tablero As CLS_EFCONF20) As List(Of CLS_EFCONF20)
        Dim filter As String = String.Empty
        Dim dr As DataTable
        Dim T1 As CLS_EFCONF20
        Dim T2 As CLS_EFCONF20
        Dim result As List(Of CLS_EFCONF20) = Nothing

        Try
            If Tablero Is Nothing Then
                Throw New Exception("No se ha agregado ningún tablero para realizar la consulta")
            End If

            ' Because the baseline is a default instance, a property deliberately set to its
            ' default value, such as 0 or an empty string, cannot be searched for. Changing any
            ' initializer also changes which values count as set.
            T2 = New CLS_EFCONF20()
            T1 = Tablero

            'Buscando el detalle espejo  del bloquedet20
            If T1.BloqDet20 <> T2.BloqDet20 Then
                ' The first condition gets no AND prefix. For example, Estatus = A with NumEmp20 =
                ' 3 builds estatus = <escaped A> AND NumEmp20 = 3, because Estatus is tested
                ' first.
                If filter.Trim = String.Empty Then
                    filter &= " BloqDet20 = " & T1.BloqDet20
                Else
                    filter &= " AND BloqDet20 = " & T1.BloqDet20
                End If
            End If
            'Buscando los tableros producidos por el mismo documento impuesto
            If T1.ColNumDoc20.Trim.ToUpper <> T2.ColNumDoc20.Trim.ToUpper Then
                If filter.Trim = String.Empty Then
                    ' Text values pass through Funciones.sqlEscape before being placed in the
                    ' filter text; numeric values are concatenated directly.
                    filter &= " ColNumDoc20 = " & Funciones.sqlEscape(T1.ColNumDoc20) & ""
                Else
                    filter &= " AND ColNumDoc20 = " & Funciones.sqlEscape(T1.ColNumDoc20) & ""
                End If
            End If
            ' Este es el detalle
            If T1.Cvebloq20 <> T2.Cvebloq20 Then
                If filter.Trim = String.Empty Then
                    filter &= " Cvebloq20 = " & T1.Cvebloq20
                Else
                    filter &= " AND Cvebloq20 = " & T1.Cvebloq20
                End If
            End If
            'Buscando el tin
            If T1.CveTin20 <> T2.CveTin20 Then
                If filter.Trim = String.Empty Then
                    filter &= " TIN " & T1.CveTin20
                Else
                    filter &= " AND TIN " & T1.CveTin20
                End If
            End If
            'Buscando el id del padre
            If T1.Depto20 <> T2.Depto20 Then
                If filter.Trim = String.Empty Then
                    filter &= " IDP " & T1.Depto20 'padre es = a depto20
                Else
                    filter &= " AND IDP " & T1.Depto20 'padre es = a depto20
                End If
            End If
            'estatus mes a mes
            If T1.Estatus.Trim.ToUpper <> T2.Estatus.Trim.ToUpper Then
                If filter.Trim = String.Empty Then
                    filter &= " estatus = " & Funciones.sqlEscape(T1.Estatus) & ""
                Else
                    filter &= " AND estatus = " & Funciones.sqlEscape(T1.Estatus) & ""
                End If
            End If
            'Que sea el tablero visible o no para el reporte diario
            If T1.ForRep20.Trim.ToUpper <> T2.ForRep20.Trim.ToUpper Then
                If filter.Trim = String.Empty Then
                    filter &= " ForRep20 = " & Funciones.sqlEscape(T1.ForRep20) & ""
                Else
                    filter &= " AND ForRep20 = " & Funciones.sqlEscape(T1.ForRep20) & ""
                End If
            End If
            ' Buscar por id
            If T1.Id <> T2.Id Then
                ' A nonzero Id narrows the search to that single MastId, in addition to any other
                ' conditions that are set.
                If filter.Trim = String.Empty Then
                    filter &= " MastId = " & T1.Id
                Else
                    filter &= " AND MastId = " & T1.Id
                End If
            End If
            'Buscando por el id del menu
            If T1.Menu20 <> T2.Menu20 Then
                If filter.Trim = String.Empty Then
                    filter &= " MENU " & T1.Menu20
                Else
                    filter &= " AND MENU " & T1.Menu20
                End If
            End If
            'Buscando el nombre
            If T1.Nombre20.Trim.ToUpper <> T2.Nombre20.Trim.ToUpper Then
                If filter.Trim = String.Empty Then
                    filter &= " Nombre20 = " & Funciones.sqlEscape(T1.Nombre20) & ""
                Else
                    filter &= " AND Nombre20 = " & Funciones.sqlEscape(T1.Nombre20) & ""
                End If
            End If
            'Buscando el reporte  que ejecuta(form)
            If T1.NomRep20.Trim.ToUpper <> T2.NomRep20.Trim.ToUpper Then
                If filter.Trim = String.Empty Then
                    filter &= " NomRep20 = " & Funciones.sqlEscape(T1.NomRep20) & ""
                Else
                    filter &= " AND NomRep20 = " & Funciones.sqlEscape(T1.NomRep20) & ""
                End If
            End If
            'Buscando el numero de empresa
            If T1.NumEmp20 <> T2.NumEmp20 Then
                If filter.Trim = String.Empty Then
                    filter &= " NumEmp20 = " & T1.NumEmp20
                Else
                    filter &= " AND NumEmp20 = " & T1.NumEmp20
                End If
            End If
            'Buscando el procedimento de consulta al servidor
            If T1.Procedure20.Trim.ToUpper <> T2.Procedure20.Trim.ToUpper Then
                If filter.Trim = String.Empty Then
                    filter &= " Procedure20 = " & Funciones.sqlEscape(T1.Procedure20) & ""
                Else
                    filter &= " AND Procedure20 = " & Funciones.sqlEscape(T1.Procedure20) & ""
                End If
            End If
            'Buscando el archivo de salida con formato extendido
            If T1.RutaXls20.Trim.ToUpper <> T2.RutaXls20.Trim.ToUpper Then
                If filter.Trim = String.Empty Then
                    filter &= " RutaXls20 = " & Funciones.sqlEscape(T1.RutaXls20) & ""
                Else
                    filter &= " AND RutaXls20 = " & Funciones.sqlEscape(T1.RutaXls20) & ""
                End If
            End If
            'Buscando el tablero por el modo de vista
            If T1.VistaDet20 <> T2.VistaDet20 Then
                If filter.Trim = String.Empty Then
                    filter &= " VistaDet20 = " & T1.VistaDet20
                Else
                    filter &= " AND VistaDet20 = " & T1.VistaDet20
                End If
            End If
            ' Buscando el nombre de archivo
            If T1.XlsFormateado20.Trim.ToUpper <> T2.XlsFormateado20.Trim.ToUpper Then
                If filter.Trim = String.Empty Then
                    filter &= " XlsFormateado20 = " & Funciones.sqlEscape(T1.XlsFormateado20) & ""
                Else
                    filter &= " AND XlsFormateado20 = " & Funciones.sqlEscape(T1.XlsFormateado20) & ""
                End If
            End If

            ' When no property differs from the defaults, no WHERE clause is added and every
            ' MastId in CoreBook20 is returned.
            If filter.Trim <> String.Empty Then
                filter = "WHERE (" & filter & ")"
            End If

            ' Only ids are read here; the full records come from the constructor calls below.
            dr = SQLDisconectedSchema.ExecuteDatatable("SELECT MastId FROM CoreBook20 " & filter, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

            If Not dr Is Nothing AndAlso dr.Rows.Count > 0 Then
                Dim resultado As New List(Of CLS_EFCONF20)
                For Each row As DataRow In dr.Rows
                    ' Rows with a null MastId are skipped rather than raising an error.
                    If Not IsDBNull(row("MastId")) Then
                        ' Each constructor runs LoadDash. One record that fails to load aborts the
                        ' whole search through the catch, and no partial list is returned.
                        resultado.Add(New CLS_EFCONF20(row("MastId")))
                    End If
                Next
                result = resultado
            End If
        Catch ex As Exception
            ' Console logging is the only local handling; the exception still reaches the caller.
            Console.WriteLine("Find By Function Fail: " & ex.Message)
            ' Throw ex rethrows the same exception object, but its stack trace restarts at this
            ' method.
            Throw ex
        End Try
        Return result
    End Function

End Class
End Namespace
