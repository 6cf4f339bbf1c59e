' Manages a user's working copy of a block's header table for a report. The constructor loads the
' block and its report, and if a per-user table named TAB_ENC_<initials> already exists it also
' loads the saved session for that report. refresh and ModifyTables collect filter values through
' dialogs, build the report SQL and rebuild the per-user table through reconstructEnc. They then
' save the SQL and a readable filter summary into the session record, creating it on first use.
' ModifyTables can also rewrite table tokens in the SQL through convertSqlInputs, which first
' fills three token properties through the string overload of getWSSession and then resolves the
' master, detail and result table names with getCve_Bloq.
Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook
Public Class CLS_WORKSPACE
#Region " Public Properties "
    ''' <summary>
    ''' Starts as the block's TAB_ENC and is switched to the per-user name TAB_ENC_&lt;initials&gt;
    ''' once that table exists or has just been rebuilt; getTableStruct reads whichever name is
    ''' current.
    ''' </summary>
    Public Property TableName As String = String.Empty
    Public ReadOnly Property Book As CLS_BLOQUE
    Public ReadOnly Property objReport As CLS_Reportes
    ''' <summary>
    ''' Nothing until a saved session is found for the report, or until refresh or ModifyTables
    ''' creates one just before saving.
    ''' </summary>
    Public ReadOnly Property objSessWS As CLS_SESS_WS

    ''' <summary>
    ''' These three search tokens are filled by the string overload of getWSSession from the block
    ''' descriptions in its config XML. convertSqlInputs replaces them in the report SQL with the
    ''' result (coltv, "R"), detail (coltem, "D") and master (coltl, "M") table names.
    ''' </summary>
    Private Property coltv As String = String.Empty
    Private Property coltem As String = String.Empty
    Private Property coltl As String = String.Empty
#End Region

#Region " Private Varables "
    ''' <summary>
    ''' Block key passed to the constructor; zero or negative skips all loading, leaving Book,
    ''' objReport and objSessWS as Nothing.
    ''' </summary>
    Private bo As Integer
#End Region

#Region " Constructors "
    ' We need a constructor passing the id_bloque to book
    Public Sub New(cve_bloq As Integer)
        bo = cve_bloq
        ' Runs the parameterless overload; a failure there is shown in a message box and the
        ' object is still constructed, possibly with only some properties set.
        Me.getWSSession()
    End Sub
#End Region

#Region " Private Methods "
    Private Sub getWSSession()
        Try
            If bo > 0 Then
                _Book = New CLS_BLOQUE(bo)
                Me.TableName = Me.Book.TAB_ENC
                _objReport = CLS_Reportes.findByWS(bo)
                ' The per-user copy is used only if it already exists; otherwise TableName stays
                ' on the shared TAB_ENC and no session is loaded, even when a report was found.
                If chkifTableExists(Me.Book.TAB_ENC + "_" + gUsuario.Iniciales) Then
                    Me.TableName = Me.Book.TAB_ENC + "_" + gUsuario.Iniciales
                    If Me.objReport IsNot Nothing Then
                        _objSessWS = CLS_SESS_WS.Find(Me.objReport.Id)
                    End If

                End If
            End If
        Catch ex As Exception
            ' ex.TargetSite names the method that raised the exception, which may be deeper than
            ' this one.
            MessageBox.Show("Imposible obtener la sesion del bloque " + ex.TargetSite.Name + vbCrLf + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region " Public Methods "
    ''' <summary>
    ''' Returns an empty DataTable carrying only the current table's columns, since WHERE 1 = 2
    ''' matches no rows. Returns Nothing when TableName is empty, the table does not exist or the
    ''' query fails.
    ''' </summary>
    Public Function getTableStruct() As DataTable
        Dim dt As DataTable = Nothing
        Try
            If Me.TableName <> String.Empty Then
                If chkifTableExists(Me.TableName) Then
                    Dim dttempo As DataTable = SqlHelper.ExecuteDatatable("SELECT * FROM " + Me.TableName + " WHERE 1 = 2 ", CONFIG.CONN_STRING_BOOK)
                    dt = dttempo
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Imposible obtener el esquema de la tabla " + ex.TargetSite.Name + vbCrLf + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Re-runs the report with fresh filter values and rebuilds the per-user and then the shared
    ''' header table from it. Returns True when the filter dialog is cancelled or the session is
    ''' saved. Returns False when reconstruction fails, an exception occurs or Save returns zero or
    ''' less; a missing objReport reaches the Catch through a null reference.
    ''' </summary>
    Public Function refresh() As Boolean
        Dim ActualFilters As String = String.Empty
        Dim ActualSqlS As String = String.Empty
        Dim fv As frmFiltros = Nothing
        Dim dt As DataTable
        Try
            ' The stored statement is the template in which filter names are replaced below; with
            ' no variables table, or an empty one, it is used unchanged.
            ActualSqlS = Me.objReport.SentenciaSql
            dt = Me.objReport.dtVariables()
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    fv = New frmFiltros(dt)
                    fv.ShowDialog()
                    If fv.SeleccionOK Then
                        Dim ctrsf As CTRL_SELFILTRO
                        ' The loop casts every control in the panel to CTRL_SELFILTRO, so the
                        ' panel must hold only those controls.
                        For Each ctrsf In fv.pnlAreaTrabajo.Controls
                            If ctrsf.tipoCampo = "F" Or ctrsf.tipoCampo = "T" Then
                                ' Matches are case-sensitive against the trimmed, upper-cased
                                ' filter name, so the template must spell it in upper case; every
                                ' occurrence is replaced. Dates are written as quoted short-date
                                ' strings in the current culture.
                                ActualSqlS = Replace(ActualSqlS, ctrsf.nomFiltro.Trim().ToUpper(), "'" + ctrsf.dtpFiltro.Value.ToShortDateString + "'", 1, -1)
                                ' Builds one summary line per filter, made of condition1,
                                ' condition2 and the value, joined by CRLF; the first line has no
                                ' leading break.
                                ActualFilters &= IIf(ActualFilters = "", ctrsf.cboCondicion1.Text.Trim & " " & ctrsf.cboCondicion2.Text.Trim & " " & ctrsf.dtpFiltro.Value.ToShortDateString, vbCrLf & ctrsf.cboCondicion1.Text.Trim & " " & ctrsf.cboCondicion2.Text.Trim & " " & ctrsf.dtpFiltro.Value.ToShortDateString)
                            ElseIf ctrsf.tipoCampo = "C" Or ctrsf.tipoCampo = "A" Then
                                ' Text values are quoted with embedded single quotes doubled, so
                                ' O'Brien becomes 'O''Brien'.
                                ActualSqlS = Replace(ActualSqlS, ctrsf.nomFiltro.Trim().ToUpper(), "'" + ctrsf.txtFiltro.Text.Trim().Replace("'", "''") + "'", 1, -1)
                                ActualFilters &= IIf(ActualFilters = "", ctrsf.cboCondicion1.Text.Trim & " " & ctrsf.cboCondicion2.Text.Trim & " " & ctrsf.txtFiltro.Text.Trim(), vbCrLf & ctrsf.cboCondicion1.Text.Trim & " " & ctrsf.cboCondicion2.Text.Trim & " " & ctrsf.txtFiltro.Text.Trim())
                            Else
                                ' Any other field type goes through toSqlNumberLiteral, which
                                ' leaves parseable numbers bare and quotes everything else.
                                ActualSqlS = Replace(ActualSqlS, ctrsf.nomFiltro.Trim().ToUpper(), toSqlNumberLiteral(ctrsf.txtFiltro.Text.Trim()), 1, -1)
                                ActualFilters &= IIf(ActualFilters = "", ctrsf.cboCondicion1.Text.Trim & " " & ctrsf.cboCondicion2.Text.Trim & " " & ctrsf.txtFiltro.Text.Trim(), vbCrLf & ctrsf.cboCondicion1.Text.Trim & " " & ctrsf.cboCondicion2.Text.Trim & " " & ctrsf.txtFiltro.Text.Trim())
                            End If

                        Next
                        ' Each remaining #ACTUAL DATE marker becomes a single quote character.
                        ActualSqlS = Replace(ActualSqlS, "#ACTUAL DATE", "'")
                    Else
                        ' Cancelling the dialog counts as success, with nothing rebuilt or saved.
                        Return True
                    End If
                End If

            End If
            ' The shared table is rebuilt with the same SQL only after the per-user table
            ' succeeds; the result of that second call is not checked.
            If reconstructEnc(ActualSqlS, Me.Book.TAB_ENC + "_" + gUsuario.Iniciales, Me.Book) Then
                reconstructEnc(ActualSqlS, Me.Book.TAB_ENC, Me.Book)
                Me.TableName = Me.Book.TAB_ENC + "_" + gUsuario.Iniciales

                ' The first refresh creates the session record here, so later calls update the
                ' same object.
                If Me.objSessWS Is Nothing Then
                    _objSessWS = New CLS_SESS_WS()
                End If
                With Me.objSessWS
                    .WSReport_Id = Me.objReport.Id
                    .Chain = Me.objReport.Cadena
                    .FilterSelection = ActualFilters
                    .SqlStatement = ActualSqlS
                    If .Save() > 0 Then
                        ' 1 converts to True for the Boolean result. If Save returns zero or less,
                        ' control leaves the With block and the function returns its default,
                        ' False.
                        Return 1
                    End If
                End With

            Else
                MessageBox.Show("La reconstruccion del encabezado fallo, verifique los datos ingresados", "Espera", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Se produjo un error al actualizar la información contenida en el reporte " + ex.TargetSite.Name + vbCrLf + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Calls the full overload without a session id and with empty arg1 and arg2, so
    ''' convertSqlInputs leaves the query exactly as the dialog built it.
    ''' </summary>
    Public Function ModifyTables(CtrlBookInfo As CTRL_REPORTBOOKSINFO) As Boolean
        Return ModifyTables(CtrlBookInfo, Nothing)
    End Function

    ''' <summary>
    ''' Lets the user answer the report's prompts in frmInputReportQuestions, which supplies the
    ''' final query in REPORTQUERY; filter values are only summarised here, not substituted. Returns
    ''' True after a successful save. Returns False when there is no report, the dialog is
    ''' cancelled, reconstruction fails, the save fails or an exception occurs. Unlike refresh, only
    ''' the per-user table is rebuilt.
    ''' </summary>
    Public Function ModifyTables(CtrlBookInfo As CTRL_REPORTBOOKSINFO, SessionId As String, Optional arg1 As String = "", Optional arg2 As String = "") As Boolean
        Dim ActualFilters As String = String.Empty
        Dim ActualSqlS As String = String.Empty
        Dim i As frmInputReportQuestions = Nothing
        Try
            If Me.objReport Is Nothing Then
                MessageBox.Show("Este WorkSheet no tiene fuentes de datos asociadas", "Espera", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            i = New frmInputReportQuestions(Me.objReport, Me.objReport.dtVariables())
            i.CTRL_PNLBOOKINFO = CtrlBookInfo
            If SessionId IsNot Nothing Then
                ' AndAlso stops before CInt when the text is blank or not numeric, so "12" is
                ' passed on while "0", " " or "abc" are not.
                If Not SessionId.Trim = String.Empty AndAlso IsNumeric(SessionId) AndAlso CInt(SessionId) > 0 Then
                    i.SessionId = SessionId
                End If
            End If
            i.arg1 = arg1
            i.arg2 = arg2
            i.ShowDialog()
            If i.SELECCIONOK Then
                ' When CTRL_FILTERS is Nothing the filter summary stays empty.
                If i.CTRL_FILTERS IsNot Nothing Then
                    Dim ctrsf As CTRL_SELFILTRO
                    For Each ctrsf In i.CTRL_FILTERS.pnlAreaTrabajo.Controls
                        If ctrsf.tipoCampo = "F" Or ctrsf.tipoCampo = "T" Then
                            ActualFilters &= IIf(ActualFilters = "", ctrsf.cboCondicion1.Text.Trim & " " & ctrsf.cboCondicion2.Text.Trim & " " & ctrsf.dtpFiltro.Value.ToShortDateString, vbCrLf & ctrsf.cboCondicion1.Text.Trim & " " & ctrsf.cboCondicion2.Text.Trim & " " & ctrsf.dtpFiltro.Value.ToShortDateString)
                        ElseIf ctrsf.tipoCampo = "C" Or ctrsf.tipoCampo = "A" Then
                            ActualFilters &= IIf(ActualFilters = "", ctrsf.cboCondicion1.Text.Trim & " " & ctrsf.cboCondicion2.Text.Trim & " " & ctrsf.txtFiltro.Text.Trim(), vbCrLf & ctrsf.cboCondicion1.Text.Trim & " " & ctrsf.cboCondicion2.Text.Trim & " " & ctrsf.txtFiltro.Text.Trim())
                        Else
                            ActualFilters &= IIf(ActualFilters = "", ctrsf.cboCondicion1.Text.Trim & " " & ctrsf.cboCondicion2.Text.Trim & " " & ctrsf.txtFiltro.Text.Trim(), vbCrLf & ctrsf.cboCondicion1.Text.Trim & " " & ctrsf.cboCondicion2.Text.Trim & " " & ctrsf.txtFiltro.Text.Trim())
                        End If
                    Next
                End If
                ActualSqlS = i.REPORTQUERY
                ' Table tokens are swapped only when both arg1 and arg2 are non-empty. The
                ' converted text is written back into the dialog's REPORTQUERY, which the steps
                ' below read.
                i.REPORTQUERY = convertSqlInputs(ActualSqlS, Me.objReport.Cadena, arg1, arg2)

                If reconstructEnc(i.REPORTQUERY, Me.Book.TAB_ENC + "_" + gUsuario.Iniciales, Me.Book) Then
                    Me.TableName = Me.Book.TAB_ENC + "_" + gUsuario.Iniciales
                    If Me.objSessWS Is Nothing Then
                        _objSessWS = New CLS_SESS_WS()
                    End If
                    With Me.objSessWS
                        .WSReport_Id = Me.objReport.Id
                        .Chain = Me.objReport.Cadena
                        .FilterSelection = ActualFilters
                        ' ActualPrompts is stored only here; refresh leaves the previous value in
                        ' place.
                        .ActualPrompts = i.CTRL_PNLBOOKPROMPTS.PROMPTSSELECTED
                        .SqlStatement = i.REPORTQUERY.Trim()
                        If .Save() > 0 Then
                            Return 1
                        End If
                    End With
                    ' Reached only when Save returns zero or less; the function then falls through
                    ' to its default, False.
                    MessageBox.Show("Se produjo un error al guardar el WorkSheet ", "Espera", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("La reconstruccion del encabezado fallo, verifique los datos ingresados", "Espera", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Se produjo un error al actualizar la información contenida en el reporte " + ex.TargetSite.Name + vbCrLf + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
#End Region

#Region " Secondary code "
    ''' <summary>
    ''' Leaves the text bare when it parses as a decimal under the invariant culture with
    ''' NumberStyles.Float, which allows a sign, a "." decimal point and an exponent but no
    ''' thousands separator. So 12.5 and -1e3 stay as they are, while 1,5 is returned quoted.
    ''' Anything that fails to parse, including an empty string, becomes a quoted string with single
    ''' quotes doubled.
    ''' </summary>
    Private Function toSqlNumberLiteral(value As String) As String
        Dim parsed As Decimal
        If Decimal.TryParse(value, NumberStyles.Float, CultureInfo.InvariantCulture, parsed) Then
            Return value
        End If
        Return "'" + value.Replace("'", "''") + "'"
    End Function

    ''' <summary>
    ''' Replaces the master, detail and result tokens, in that order, with the TAB_ENC names of the
    ''' blocks resolved by getCve_Bloq. Returns sqlCode unchanged when arg1 or arg2 is empty,
    ''' Nothing when a table name cannot be resolved, and the text replaced so far when an exception
    ''' is caught.
    ''' </summary>
    Private Function convertSqlInputs(ByVal sqlCode As String, chain As String, arg1 As String, arg2 As String) As String
        Dim BLOQUEMASTER As CLS_BLOQUE
        Dim reporteQuery As String = String.Empty
        Dim TAB_MASTER As String
        Dim TAB_DETAIL As String
        Dim TAB_RESULT As String
        Dim Cve_Bloq As Integer

        reporteQuery = sqlCode
        If Not String.IsNullOrEmpty(arg1) Then
            If Not String.IsNullOrEmpty(arg2) Then
                BLOQUEMASTER = New CLS_BLOQUE()
                Cve_Bloq = 0
                Try
                    ' Must run first, because it fills coltl, coltem and coltv, which the
                    ' replacements below search for; its Boolean result is not checked.
                    Me.getWSSession(chain)
                    ' arg2 is converted to Integer for getCve_Bloq's proceso parameter at this
                    ' call, so a non-numeric value raises an exception that lands in the Catch
                    ' below.
                    TAB_MASTER = getCve_Bloq("M", arg1, arg2)
                    If String.IsNullOrEmpty(TAB_MASTER) Then
                        MessageBox.Show("No se encontró la tabla master del reporte", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return Nothing
                    Else
                        ' The resolved name is looked up as a block key and the block is reloaded;
                        ' BLOQUEMASTER is reused for each of the three tables.
                        Cve_Bloq = BLOQUEMASTER.GetBloquebyNombre(TAB_MASTER)
                        BLOQUEMASTER = New CLS_BLOQUE(Cve_Bloq)
                        If BLOQUEMASTER Is Nothing Then
                            MessageBox.Show("Se produjo un error al obtener la tabla principal " + TAB_MASTER + " del reporte", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return Nothing
                        Else
                            ' CompareMethod.Binary makes the match case-sensitive, and the token
                            ' is upper-cased first, so only upper-case occurrences in the query
                            ' are replaced.
                            reporteQuery = Replace(reporteQuery, Me.ColTl.ToString.ToUpper, BLOQUEMASTER.TAB_ENC, 1, -1, CompareMethod.Binary)

                        End If
                    End If

                    TAB_DETAIL = getCve_Bloq("D", arg1, arg2)
                    If String.IsNullOrEmpty(TAB_DETAIL) Then
                        MessageBox.Show("No se encontró la tabla detalle del reporte", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return Nothing
                    Else
                        Cve_Bloq = BLOQUEMASTER.GetBloquebyNombre(TAB_DETAIL)
                        BLOQUEMASTER = New CLS_BLOQUE(Cve_Bloq)
                        If BLOQUEMASTER Is Nothing Then
                            MessageBox.Show("Se produjo un error al obtener la tabla detalle " + TAB_DETAIL + " del reporte", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return Nothing
                        Else
                            reporteQuery = Replace(reporteQuery, Me.ColTem.ToString.ToUpper, BLOQUEMASTER.TAB_ENC, 1, -1, CompareMethod.Binary)
                        End If
                    End If
                    TAB_RESULT = getCve_Bloq("R", arg1, arg2)
                    If String.IsNullOrEmpty(TAB_RESULT) Then
                        MessageBox.Show("No se encontró la tabla resultado del reporte", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return Nothing
                    Else
                        Cve_Bloq = BLOQUEMASTER.GetBloquebyNombre(TAB_RESULT)
                        BLOQUEMASTER = New CLS_BLOQUE(Cve_Bloq)
                        If BLOQUEMASTER Is Nothing Then
                            MessageBox.Show("Se produjo un error al obtener la tabla de resultados " + TAB_RESULT + " del reporte", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return Nothing
                        Else
                            reporteQuery = Replace(reporteQuery, Me.ColTv.ToString.ToUpper, BLOQUEMASTER.TAB_ENC, 1, -1, CompareMethod.Binary)
                        End If
                    End If

                Catch ex As Exception
                    MessageBox.Show("Se produjo un error al preparar el reporte " + ex.TargetSite.Name + vbCrLf + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
        Return reporteQuery
    End Function

    ''' <summary>
    ''' Reads DES_TABLA_DET from the first row of the CAT_UTILIDAD block's table, then appends the
    ''' table type, an underscore, the chain and the process number. With DES_TABLA_DET = TAB,
    ''' tablaType M, Cadena X and proceso 7, the result is TABM_X7. Returns an empty string when no
    ''' row is found or the query fails.
    ''' </summary>
    Private Function getCve_Bloq(tablaType As String, Cadena As String, proceso As Integer) As String
        Dim TAB_DETAIL As String = String.Empty
        Try
            Dim cve_bloqUTilidad As Integer = Book.GetBloquebyNombre("CAT_UTILIDAD")
            Dim BLOQUEUTILIDAD As New CLS_BLOQUE(cve_bloqUTilidad)
            Dim dtUtilityTable As DataTable = Nothing
            dtUtilityTable = SqlHelper.ExecuteDatatable("SELECT * FROM " + BLOQUEUTILIDAD.TAB_ENC & " WHERE DES_PROCESO = ", CONFIG.CONN_STRING_BOOK)
            If dtUtilityTable IsNot Nothing Then
                If dtUtilityTable.Rows.Count > 0 Then
                    TAB_DETAIL = CType(dtUtilityTable.Rows(0).Item("DES_TABLA_DET").ToString.Trim, String)

                End If
            End If
        Catch ex As Exception
            MessageBox.Show("No se pudo obtener la tabla del detalle " & ex.Message)
        End Try
        If Not TAB_DETAIL.ToString.Trim = String.Empty Then
            Try
                Dim TAB_FROM As String = String.Empty
                TAB_FROM = TAB_DETAIL + tablaType + "_" + Cadena + proceso.ToString.Trim()
                Return TAB_FROM
            Catch ex As Exception
                MessageBox.Show("No se pudo obtener la tabla del detalle " & ex.Message)
            End Try
        End If
        Return String.Empty
    End Function


    ''' <summary>
    ''' Writes args to ini_config.xml and reads it back as a DataSet. For each row of the conditions
    ''' table, it loads the block whose key is ColNum and takes a type letter from that block's
    ''' DES_BLOQ. Returns True on success and False after showing an error.
    ''' </summary>
    Private Function getWSSession(args As String) As Boolean
        Dim ds As DataSet
        Dim s_file As String
        Try
            ' The folder is relative to the process's current directory, not the executable's
            ' location, and is created when missing.
            Dim localDir = Path.Combine(Environment.CurrentDirectory, ".\configs")
            If Not Directory.Exists(localDir) Then
                Directory.CreateDirectory(localDir)
            End If
            Dim s_file_a As String = Path.Combine(localDir, String.Format("{0}_config.xml", "ini"))
            s_file = s_file_a
            ' Any earlier file is removed first so that ReadXml sees only what this call writes.
            If File.Exists(s_file) Then
                File.Delete(s_file)
            End If
            CLS_Xml.WriteXMLString(s_file, args)
            Dim objDs As DataSet = New DataSet
            ds = objDs
            ds.ReadXml(s_file)
            If ds IsNot Nothing Then
                Dim filtro As String = String.Empty
                If Not ds.Tables("config_table") Is Nothing AndAlso ds.Tables("config_table").Rows.Count > 0 Then
                    filtro = (ds.Tables("config_table").Rows(0).Item("filtro").ToString().Trim())
                End If
                If Not ds.Tables("conditions") Is Nothing AndAlso ds.Tables("conditions").Rows.Count > 0 Then
                    For Each row As DataRow In ds.Tables("conditions").Rows
                        Dim ColNum As String = row("ColNum").ToString.Trim()
                        Dim sqlCORE As String
                        ' ColNum must be an integer string; CInt throws otherwise and the Catch
                        ' reports it.
                        Dim BLOQUE As CLS_BLOQUE = New CLS_BLOQUE(CInt(ColNum))
                        Dim Tab_BLOQUECRITERIO As String = BLOQUE.DES_BLOQ
                        sqlCORE = String.Empty
                        ' The type letter sits at a fixed position: the 4th character of a
                        ' 13-character description and the 3rd of a 12-character one. Any other
                        ' length leaves sqlCORE empty, so the block is ignored. For example, a
                        ' 12-character DES_BLOQ whose 3rd character is D sets coltem.
                        If Tab_BLOQUECRITERIO.ToString.Trim.Length = 13 Then
                            sqlCORE = Mid(Tab_BLOQUECRITERIO, 4, 1)
                        End If
                        If Tab_BLOQUECRITERIO.ToString.Trim.Length = 12 Then
                            sqlCORE = Mid(Tab_BLOQUECRITERIO, 3, 1)
                        End If
                        ' When several rows give the same letter, the last one wins.
                        Select Case sqlCORE
                            Case "M"
                                Me.ColTl = BLOQUE.TAB_ENC
                            Case "D"
                                Me.ColTem = BLOQUE.TAB_ENC
                            Case "R"
                                Me.ColTv = BLOQUE.TAB_ENC
                        End Select
                    Next

                End If
            End If
            ' The temporary file is deleted after parsing; if an exception is thrown earlier, it
            ' stays until the next call deletes it before writing.
            File.Delete(s_file)

            Return 1
        Catch ex As Exception
            MessageBox.Show("Se produjo un error al cargar la información de la sesión " + ex.Message)
        End Try
    End Function

#End Region
End Class
End Namespace
