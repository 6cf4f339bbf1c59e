' Manages prompt configuration rows for an E-book import. Each instance writes one prompt (help
' id, text, order, template) into the header table of the block whose description is 'Consulta'.
' Shared methods delete, replace, read and render these rows and link them to reports. Table names
' are read at run time from PRB_BLOQUE and prb_reportes using BOOK_CODE and REPORT_CODE, so every
' lookup first needs CONFIG with a non-empty CONN_STRING_BOOK. Errors are shown in a message box
' and turned into -1, 0, an empty string or Nothing instead of being raised, so callers must check
' return values.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Namespace eBook
Public Class CLS_CONFIGIMPORTEXCEL
    Public Const KEY_ALLOWED_LENGTH As Integer = 4
    Dim _prompt As String = String.Empty
    Dim _helpId As String = String.Empty
    Dim _orderBy As Integer
    Dim _TemplateId As Integer
    ''' <summary>
    ''' Block id from getBookId, resolved once per instance in the constructor. It is 0 when the
    ''' lookup fails or finds nothing, and insert writes it into I_BLOQUE.
    ''' </summary>
    Dim _bookId As Integer
    ''' <summary>
    ''' Header table name taken from the block's TAB_ENC. It is only set when _bookId is positive,
    ''' and insert uses it as both the INSERT target and the table it reads MAX(ID) from.
    ''' </summary>
    Dim _tabla As String
    Dim _CamposEnc As String
    ''' <summary>
    ''' Each construction runs a database query through getBookId, plus the CLS_BLOQUE lookup when a
    ''' block is found. Creating one instance per row therefore costs one or more round trips per
    ''' row.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _bookId = getBookId()
        If _bookId > 0 Then
            Dim oBook As New CLS_BLOQUE(_bookId)
            _tabla = oBook.TAB_ENC
            _CamposEnc = oBook.sqlCamposENC
        End If
    End Sub
    Public Property prompt() As String
        Get
            Return _prompt
        End Get
        Set(ByVal value As String)
            _prompt = value
        End Set
    End Property
    Public Property HelpId() As String
        Get
            Return _helpId
        End Get
        Set(ByVal value As String)
            _helpId = value
        End Set
    End Property
    Public Property ListOrder() As Integer
        Get
            Return _orderBy
        End Get
        Set(ByVal value As Integer)
            _orderBy = value
        End Set
    End Property
    Public Property TemplateId() As Integer
        Get
            Return _TemplateId
        End Get
        Set(ByVal value As Integer)
            _TemplateId = value
        End Set
    End Property
    ''' <summary>
    ''' Adds this prompt to the block's header table and returns the row id, or -1 after showing the
    ''' error. The SELECT in the same batch is the only result set, so ExecuteScalar yields the
    ''' current MAX(ID). That value is the new row's id only if no other insert lands between the
    ''' two statements.
    ''' </summary>
    Public Function insert() As Integer
        ' User initials, prompt and help id have single quotes doubled so that text such as O'Neil
        ' stays inside its SQL literal. Order and template id are numbers and are written in
        ' quotes as they are.
        Try
            ''Insertamos los datos 
            Dim sql As String = "Insert into " & _tabla & " (I_BLOQUE,USUARIO,ORDEN,GlosasIMPORT,HELPID, Id_Template)" &
            " VALUES(" & _bookId & ",'" & Replace(gUsuario.Iniciales, "'", "''") & "','" & _orderBy & "','" & Replace(Me._prompt, "'", "''") & "','" & Replace(Me._helpId, "'", "''") & "','" & Me._TemplateId & "') " &
            " Select Max(ID) From " & _tabla
            Return CInt(SqlHelper.ExecuteScalar(sql, CONFIG.CONN_STRING_BOOK))
        Catch ex As Exception
            MessageBox.Show("Ocurrió el siguiente error" & ex.Message)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Replaces every prompt of a template with the rows of dt, which must have helpid, prompt and
    ''' ListOrder columns. Returns 0 on success and -1 on a null table, an exception or the first
    ''' failed insert. The delete is not undone on failure, so rows inserted before the failure
    ''' stay.
    ''' </summary>
    Public Shared Function replaceConfigInfo(ByVal templateId As Integer, ByVal dt As DataTable) As Integer
        Try
            If (IsNothing(dt)) Then Return -1
            ' deleteConfig returns the deleted count or 0, and -1 only after an exception. Only a
            ' negative result stops the replace, so a template with no previous rows still gets
            ' its new ones.
            Dim result As Integer = deleteConfig(templateId)
            If (result < 0) Then Return result
            Dim oConfig As CLS_CONFIGIMPORTEXCEL
            ' The loop runs from 1 to Count and reads row i - 1. For 3 rows it reads rows 0, 1 and
            ' 2, and an empty table inserts nothing and returns 0.
            For i As Integer = 1 To dt.Rows.Count
                oConfig = New CLS_CONFIGIMPORTEXCEL
                oConfig.TemplateId = templateId
                oConfig.HelpId = dt.Rows(i - 1)("helpid").ToString.Trim
                oConfig.prompt = dt.Rows(i - 1)("prompt").ToString.Trim
                ' The trimmed text is converted to Integer on assignment. A non-numeric value such
                ' as "a" throws, and the Catch turns that into -1.
                oConfig.ListOrder = dt.Rows(i - 1)("ListOrder").ToString.Trim
                If (oConfig.insert() < 0) Then Return -1
            Next
            Return 0
        Catch ex As Exception
            MessageBox.Show("Ocurrió el siguiente error " & ex.Message, "E-Book DEBUG")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Deletes the rows of the 'Consulta' block's header table that have this template id. When the
    ''' book id is not positive or no row matches, execution reaches End Function and the Integer
    ''' default 0 is returned. Only an exception gives -1.
    ''' </summary>
    Public Shared Function deleteConfig(ByVal templateId As Integer) As Integer
        Try
            Dim intBookId As Integer = CLS_CONFIGIMPORTEXCEL.getBookId
            If (intBookId > 0) Then
                Dim oBook As New CLS_BLOQUE(intBookId)
                Dim nameTableEnc As String = oBook.TAB_ENC.Trim
                Dim sqlDel As String = "Delete From " & nameTableEnc & " Where Id_Template= " & CStr(templateId)
                Dim result As Integer = SqlHelper.ExecuteNonQuery(sqlDel, CONFIG.CONN_STRING_BOOK)
                ' The Integer count is used as a Boolean, so any nonzero count returns here and 0
                ' falls through to the default return value 0.
                If (result) Then Return result
            End If
        Catch ex As Exception
            MessageBox.Show("Ocurrió el siguiente error " & ex.Message)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Removes the report-variable rows of a report. It returns the deleted count, 0 when the table
    ''' name is empty or nothing matched, and -1 on an exception.
    ''' </summary>
    Public Shared Function deletePrompts(ByVal ReportId As Integer) As Integer
        Try
            Dim tablaNameReportVar As String = CLS_CONFIGIMPORTEXCEL.getConfigReportVarTableName()
            If (tablaNameReportVar.Trim <> String.Empty) Then
                Dim sqlDelPrompts As String = "Delete From " & tablaNameReportVar & " Where ReportId= " & CStr(ReportId)
                Dim result As Integer = SqlHelper.ExecuteNonQuery(sqlDelPrompts, CONFIG.CONN_STRING_BOOK)
                If (result) Then Return result
            Else
                Return 0
            End If
        Catch ex As Exception
            MessageBox.Show("Ocurrió el siguiente error " & ex.Message)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Returns the I_BLOQUE of the block described as 'Consulta', or 0. CInt of the Nothing that
    ''' ExecuteScalar gives for no matching row is 0, so "not found", "no connection" and "error"
    ''' all give 0 and callers test for &gt; 0.
    ''' </summary>
    Public Shared Function getBookId() As Integer
        Try
            If (Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty) Then
                Return CInt(SqlHelper.ExecuteScalar("Select I_BLOQUE from PRB_BLOQUE where Desc_Bloque = 'Consulta'", CONFIG.CONN_STRING_BOOK))
            Else
                MessageBox.Show("Falla: No se han encontrado los parámetros de conexión", "Prompt Importer Config", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return 0
            End If
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido el siguiente error en" & CStr(ex.TargetSite.Name) + vbCrLf + ex.Message, "BIP", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Returns a template's prompts in ListOrder order, or Nothing after a message when the
    ''' connection or table name is missing or a query fails. The ID column is a ROW_NUMBER
    ''' position, not a stored key: ListOrder values 5, 2 and 9 get IDs 2, 1 and 3.
    ''' </summary>
    Public Shared Function getConfigTable2(ByVal templateId As Integer) As DataTable
        Try
            If (Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty) Then
                ' The table name is tiptablas with its last three characters cut. The length comes
                ' from LEN of the trimmed text minus 3, so a 10-character value gives its first 7
                ' characters.
                Dim dtbookInfo As DataTable = SqlHelper.ExecuteDatatable("SELECT SUBSTRING(tiptablas, 1, LEN(RTRIM(LTRIM(tiptablas))) - 3) AS tiptablas  FROM PRB_BLOQUE Where codigo=" & BOOK_CODE, CONFIG.CONN_STRING_BOOK)
                If (Not dtbookInfo Is Nothing) AndAlso (dtbookInfo.Rows.Count > 0 AndAlso dtbookInfo.Rows(0)("tiptablas").ToString.Trim <> String.Empty) Then
                    Dim dt = SqlHelper.ExecuteDatatable("Select CAST(ROW_NUMBER() OVER (ORDER BY ListOrder Asc) AS INT) as ID,helpid,Prompt,ListOrder From " & dtbookInfo.Rows(0)("tiptablas").ToString.Trim & " Where id_template=" & CStr(templateId) & " Order By ListOrder Asc", CONFIG.CONN_STRING_BOOK)
                    Return dt
                Else
                    MessageBox.Show("No hay preguntas cargadas/Cargue las variables generales", "BIP", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show("Falla: No se han encontrado los parámetros de conexión", "Prompt Importer Config", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido el siguiente error en" & CStr(ex.TargetSite.Name) + vbCrLf + ex.Message, "BIP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Same query as getConfigTable2 but over every template's rows. A ListOrder shared by several
    ''' templates therefore appears once per template, each with its own position ID.
    ''' </summary>
    Public Shared Function getConfigTable() As DataTable
        Try
            If (Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty) Then
                Dim dtbookInfo As DataTable = SqlHelper.ExecuteDatatable("SELECT SUBSTRING(tiptablas, 1, LEN(RTRIM(LTRIM(tiptablas))) - 3) AS tiptablas  FROM PRB_BLOQUE Where codigo=" & BOOK_CODE, CONFIG.CONN_STRING_BOOK)
                If (Not dtbookInfo Is Nothing) AndAlso (dtbookInfo.Rows.Count > 0 AndAlso dtbookInfo.Rows(0)("tiptablas").ToString.Trim <> String.Empty) Then
                    Dim dt = SqlHelper.ExecuteDatatable("Select CAST(ROW_NUMBER() OVER (ORDER BY ListOrder Asc) AS INT) as ID,helpid,Prompt,ListOrder From " & dtbookInfo.Rows(0)("tiptablas").ToString.Trim & " Order By ListOrder Asc", CONFIG.CONN_STRING_BOOK)
                    Return dt
                Else
                    MessageBox.Show("No hay preguntas cargadas/Cargue las variables generales", "BIP", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show("Falla: No se han encontrado los parámetros de conexión", "Prompt Importer Config", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido el siguiente error en" & CStr(ex.TargetSite.Name) + vbCrLf + ex.Message, "BIP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Adds one control to the panel for each prompt row whose generated id and helpid are not
    ''' null, in ListOrder order. Each control gets the row and the trimmed prompt text before
    ''' addControl is called.
    ''' </summary>
    Public Shared Sub loadReportConfig(ByVal pnlAreatrabajo As Panel)
        Try
            If (Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty) Then
                Dim dtbookInfo As DataTable = SqlHelper.ExecuteDatatable("SELECT SUBSTRING(tiptablas, 1, LEN(RTRIM(LTRIM(tiptablas))) - 3) AS tiptablas  FROM PRB_BLOQUE Where codigo=" & BOOK_CODE, CONFIG.CONN_STRING_BOOK)
                If (Not dtbookInfo Is Nothing) AndAlso (dtbookInfo.Rows.Count > 0 AndAlso dtbookInfo.Rows(0)("tiptablas").ToString.Trim <> String.Empty) Then
                    Dim dt = SqlHelper.ExecuteDatatable("Select CAST(ROW_NUMBER() OVER (ORDER BY ListOrder Asc) AS INT) as ID,helpid,Prompt,ListOrder From " & dtbookInfo.Rows(0)("tiptablas").ToString.Trim & " Order By ListOrder Asc", CONFIG.CONN_STRING_BOOK)
                    If Not dt Is Nothing Then
                        If (dt.Rows.Count > 0) Then
                            For Each dr As DataRow In dt.Rows
                                If Not IsDBNull(dr("id")) Then
                                    If Not IsDBNull(dr("helpid")) Then
                                        Dim ctrl As New CTRL_PARTBOOK(pnlAreatrabajo, dr)
                                        ctrl.lblPrompt.Text = dr("Prompt").ToString.Trim
                                        ctrl.addControl()
                                    End If
                                End If
                            Next
                        End If
                    End If
                Else
                    MessageBox.Show("No hay preguntas cargadas/Cargue las variables generales", "BIP", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show("Falla: No se han encontrado los parámetros de conexión", "Prompt Importer Config", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido el siguiente error en" & CStr(ex.TargetSite.Name) + vbCrLf + ex.Message, "BIP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the I_BLOQUE of the block described as 'Reportes'. When the connection is missing or
    ''' an error occurs, it falls through to the Integer default 0.
    ''' </summary>
    Public Shared Function getConfigReportBookId() As Integer
        Try
            If (Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty) Then
                Return CInt(SqlHelper.ExecuteScalar("Select I_BLOQUE from PRB_BLOQUE where Desc_Bloque = 'Reportes'", CONFIG.CONN_STRING_BOOK))
            Else
                MessageBox.Show("Falla: No se han encontrado los parámetros de conexión", "Prompt Importer Config", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido el siguiente error en" & CStr(ex.TargetSite.Name) + vbCrLf + ex.Message, "BIP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Links one prompt to one report with a bare ReportId/promptId row. When no report-variable
    ''' table is configured, it only shows a message.
    ''' </summary>
    Public Shared Sub insertPreguntainReport(ByVal idReport As Integer, ByVal idPrompt As Integer)
        Try
            Dim tablaNameReportVar As String = CLS_CONFIGIMPORTEXCEL.getConfigReportVarTableName()
            If (tablaNameReportVar.Trim <> String.Empty) Then
                Dim sqlinsert As String = "Insert into " & tablaNameReportVar & "(ReportId, promptId) Values (" & idReport & "," & idPrompt & ")"
                SqlHelper.ExecuteNonQuery(sqlinsert, CONFIG.CONN_STRING_BOOK)
            Else
                MessageBox.Show("Para configurar los prompts E-book debe tener Abierto un reporte asociado a un bloque E-book.", "BIP", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido el siguiente error en" & CStr(ex.TargetSite.Name) + vbCrLf + ex.Message, "BIP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes one report-variable row per row of dtRepPrompts, in listorder order. Besides
    ''' listorder, the table needs the columns promptId, Prompt and PR_MEMOEXCEL_ALLOWMULTES, plus a
    ''' column Prompt1..PromptN for each of the template's first five prompts. An empty or null
    ''' table writes nothing and shows no message.
    ''' </summary>
    Public Shared Sub insertPromptsinReport(ByVal idReport As Integer, ByVal dtRepPrompts As DataTable, ByVal templateId As Integer)
        Try
            Dim promptsWhere As String = String.Empty
            ' Five slots, one for each PR_MEMOEXCEL_Prm_1..5 column. A slot left empty means the
            ' template has no prompt at that position.
            Dim valueVariables() As String = {String.Empty, String.Empty, String.Empty, String.Empty, String.Empty}
            If (Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty) Then
                If (Not dtRepPrompts Is Nothing AndAlso dtRepPrompts.Rows.Count > 0) Then
                    Dim reportvarName As String = CLS_CONFIGIMPORTEXCEL.getConfigReportVarTableName()
                    If (reportvarName.Trim <> String.Empty) Then
                        Dim dtTablesVariables As DataTable = CLS_CONFIGIMPORTEXCEL.getConfigTable2(templateId)
                        ' The template's position IDs 1, 2, 3 become the column names Prompt1,
                        ' Prompt2 and Prompt3. Min keeps at most five, so a sixth prompt and any
                        ' later ones are ignored.
                        For i As Integer = 0 To Math.Min(dtTablesVariables.Rows.Count, valueVariables.Length) - 1
                            valueVariables(i) = "Prompt" & dtTablesVariables.Rows(i)("id")
                        Next
                        Dim rowsfiltered As DataRow() = dtRepPrompts.[Select]("", " listorder Asc", DataViewRowState.CurrentRows)
                        Dim roww As DataRow
                        For i As Integer = 0 To rowsfiltered.Length - 1
                            roww = rowsfiltered(i)
                            Dim strValuePrompt As String = String.Empty
                            ' Builds exactly five comma-separated SQL values. With two template
                            ' prompts where Prompt1 is True and Prompt2 is DBNull, the result is
                            ' TRUE,FALSE,NULL,NULL,NULL. With no template prompts it is
                            ' FALSE,NULL,NULL,NULL,NULL, because an empty first slot adds FALSE
                            ' with no comma.
                            For j As Integer = 0 To valueVariables.Length - 1
                                If (valueVariables(j).Trim <> String.Empty) Then
                                    ' A mapped slot gives TRUE only when the row's value is not
                                    ' null and equals True. Null or False gives FALSE, and the
                                    ' comma is left off only for the first value.
                                    strValuePrompt &= IIf(strValuePrompt.Trim = String.Empty, IIf(IsDBNull(roww(valueVariables(j))) = False AndAlso roww(valueVariables(j)) = True, "TRUE", "FALSE"), "," & IIf(IsDBNull(roww(valueVariables(j))) = False AndAlso roww(valueVariables(j)) = True, "TRUE", "FALSE"))
                                Else
                                    strValuePrompt &= IIf(strValuePrompt.Trim = String.Empty, "FALSE", ",NULL")
                                End If
                            Next
                            ' The prompt text has single quotes doubled. The multiple-selection
                            ' flag follows the same null-or-True rule as the prompt slots.
                            SqlHelper.ExecuteNonQuery("Insert into " & reportvarName & " (ReportId, promptId, 
                                            PR_MEMOEXCEL_DESCRIPTION, 
                                            PR_MEMOEXCEL_Prm_1,
                                            PR_MEMOEXCEL_Prm_2,
                                            PR_MEMOEXCEL_Prm_3,
                                            PR_MEMOEXCEL_Prm_4,
                                            PR_MEMOEXCEL_Prm_5,
                                            PR_MEMOEXCEL_ALLOWMULTES) 
                                        Values (" & idReport & "," & roww("promptId") & ",'" & roww("Prompt").ToString.Trim.Replace("'", "''") & "'," & strValuePrompt & "," & IIf(IsDBNull(roww("PR_MEMOEXCEL_ALLOWMULTES")) = False AndAlso roww("PR_MEMOEXCEL_ALLOWMULTES") = True, "TRUE", "FALSE") & ")", CONFIG.CONN_STRING_BOOK)
                        Next
                    Else
                        MessageBox.Show("Para configurar los prompts E-book debe tener Abierto un reporte asociado a un bloque E-book.", "BIP", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Else
                MessageBox.Show("Falla: No se han encontrado los parámetros de conexión", "Prompt Importer Config", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido el siguiente error en" & CStr(ex.TargetSite.Name) + vbCrLf + ex.Message, "BIP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the report-variable table name stored in tiptablas for REPORT_CODE, untrimmed of
    ''' characters unlike the block lookups. Every failure path gives an empty string, which callers
    ''' read as "no E-book report open".
    ''' </summary>
    Public Shared Function getConfigReportVarTableName() As String
        Dim reportvarName As String = String.Empty
        Try
            If (Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty) Then
                Dim dtbookInforeportvar As DataTable = SqlHelper.ExecuteDatatable("SELECT tiptablas FROM prb_reportes WHERE codigo=" & REPORT_CODE, CONFIG.CONN_STRING_BOOK)
                If (Not dtbookInforeportvar Is Nothing) Then
                    If (dtbookInforeportvar.Rows.Count > 0 AndAlso dtbookInforeportvar.Rows(0)("tiptablas").ToString.Trim <> String.Empty) Then
                        Dim tableRepVar As String = dtbookInforeportvar.Rows(0)("tiptablas").ToString.Trim
                        Return tableRepVar
                    Else
                        Return String.Empty
                    End If
                End If
            Else
                MessageBox.Show("Falla: No se han encontrado los parámetros de conexión", "BIP", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido el siguiente error en" & CStr(ex.TargetSite.Name) + vbCrLf + ex.Message, "BIP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return reportvarName
    End Function
    ''' <summary>
    ''' Looks up the structured data definition for helpId, then returns the rows of its TABNOM
    ''' table whose CAMPO1 column equals key, with key's single quotes doubled. Returns Nothing when
    ''' the definition has an empty DESCRIP, when the connection is missing or on an error.
    ''' </summary>
    Public Shared Function getRecordByKey(ByVal helpId As Integer, ByVal key As String) As DataTable
        Try
            Dim datoEstructurado As CLS_TAB_EST = New CLS_TAB_EST(helpId) 'Obtenemos el dato estructurado a través del helpid
            ' A nonzero trimmed length counts as True, so any description text at all enables the
            ' lookup.
            If datoEstructurado.DESCRIP.Trim.Length Then
                Dim nomTabEstruct As String = datoEstructurado.TABNOM 'tabla
                Dim fieldReturn As String = datoEstructurado.CAMPO1
                If Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty Then
                    Return SqlHelper.ExecuteDatatable("select * FROM " & nomTabEstruct &
                                                                         " WHERE " & fieldReturn & "='" & Replace(key, "'", "''") & "'", CONFIG.CONN_STRING_BOOK)
                Else
                    MessageBox.Show("Falla: No se han encontrado los parámetros de conexión", _
                                    "BIP", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return Nothing
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido el siguiente error en" & CStr(ex.TargetSite.Name) + vbCrLf + ex.Message, _
                                "BIP", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns a report's prompt links joined to TAB_PROMPTS for the Prompt text, ordered by that
    ''' table's ListOrder. A link whose PromptId has no TAB_PROMPTS row is left out by the inner
    ''' join. Returns Nothing after a message on every failure path.
    ''' </summary>
    Public Shared Function getReportPrompts(ByVal Reportid As Integer) As DataTable
        Try
            If (Not CONFIG Is Nothing AndAlso CONFIG.CONN_STRING_BOOK <> String.Empty) Then
                Dim tablaNameReportVar As String = CLS_CONFIGIMPORTEXCEL.getConfigReportVarTableName()
                If (tablaNameReportVar.Trim <> String.Empty) Then
                    Dim dt = SqlHelper.ExecuteDatatable("Select RV.*,TAB_PROMPTS.Prompt From " & tablaNameReportVar & " RV INNER JOIN TAB_PROMPTS ON RV.PromptId=TAB_PROMPTS.ID Where ReportId =" & CStr(Reportid) & " Order by TAB_PROMPTS.ListOrder Asc", CONFIG.CONN_STRING_BOOK)
                    Return dt
                Else
                    MessageBox.Show("Para configurar los prompts E-book debe tener Abierto un reporte asociado a un bloque E-book.", "BIP", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show("Falla: No se han encontrado los parámetros de conexión", "Prompt Importer Config", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido el siguiente error en" & CStr(ex.TargetSite.Name) + vbCrLf + ex.Message, "BIP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Nothing
    End Function
End Class
End Namespace
