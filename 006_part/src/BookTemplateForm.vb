Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Forms
Imports LORVAVEX.EVRERA.Forms.Generic
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL.Estructuras
Imports LORVAVEX.EVRERA.GLOBAL.Funciones
Imports LORVAVEX.MINETRA
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

''' <summary>
''' Runs a book template's calculations against the book's header and detail tables, either silently
''' at load from session values or when the user picks a template and presses the accept button.
''' LoadSessionVars fills the book id and nine filter fields from the session. UpdateTitleBlock then
''' copies the book's table names and template id into fields that the loading, processing and
''' filter methods all read, so it must run before them. ProcessCpr runs one batch built from the
''' template's block list. ProcessFts then rewrites each template formula, replacing its variable
''' names with definition text, and runs a second batch prefixed by the session filter.
''' </summary>
Public NotInheritable Class BookTemplateForm
    Inherits FRM_EBook_Grl1

#Region "Declaraciones"

#Region "Cabecera"
    ''' <summary>
    ''' Set by UpdateTitleBlock from the selected book; ProcessCpr, ProcessFts and GetSessionFilter
    ''' read this and the next three fields, so they hold stale values until UpdateTitleBlock runs.
    ''' </summary>
    Private strHeaderTableName As String = String.Empty
    Private strDetailTableName As String = String.Empty
    Private strTitleProperties As String = String.Empty
    Private intCurrentBook As Int32 = 0
    Private intTemplateId As Int32 = 0
    ''' <summary>
    ''' Filled by LoadSessionVars from the session; the Load handler treats Nothing or blank as "no
    ''' book to process silently".
    ''' </summary>
    Public _sessionBookId As String
    ''' <summary>
    ''' Must be assigned before the form loads, because LoadSessionVars opens the session object
    ''' with this key during Load.
    ''' </summary>
    Public _sessionKey As String
#End Region

#End Region

    ''' <summary>
    ''' Optional filter values read from the session; GetSessionFilter joins the non-empty ones in
    ''' this declaration order.
    ''' </summary>
    Private strTitleFormatBlockTitle As String = String.Empty
    Private strCodGroup As String = String.Empty
    Private strCodFundaments As String = String.Empty
    Private strCodAreaHor As String = String.Empty
    Private strCodAreaVert As String = String.Empty
    Private strCodExternalSupport As String = String.Empty
    Private strCodConstitutionTypes As String = String.Empty
    Private strCodFinFinalities As String = String.Empty
    Private strCodFinUnities As String = String.Empty

#Region "Inicialización"

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub BookTemplateForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intBookId As Integer
        ' Session values must be loaded first, since both the book id test and the later filter
        ' depend on them.
        Call LoadSessionVars()
        If Not _sessionBookId Is Nothing Then
            If _sessionBookId.ToString.Trim.Length > 0 Then
                Try
                    ' A non-numeric id leaves the form open for manual use instead of running the
                    ' silent path.
                    intBookId = CInt(_sessionBookId)
                Catch ex As Exception
                    Exit Sub
                End Try
                ' An id of zero means there is nothing to process, so the form is disposed
                ' straight away.
                If intBookId = 0 Then
                    MyBase.Dispose()
                    Exit Sub
                End If
                Dim objBook As CLS_BookInfo = New CLS_Book().GetBook(intBookId)
                ' Only a book with a header table name is processed silently; otherwise the form
                ' stays open for the user.
                If objBook.HeaderTableName.ToString.Trim.Length <> 0 Then
                    txfTemplate.Tag = intBookId
                    txfTemplate.Text = objBook.Name
                    ' Processes pending window messages so the template text is shown before the
                    ' update blocks the UI thread.
                    Application.DoEvents()
                    ' True suppresses the confirmation boxes in ProcessFts, and the form is then
                    ' disposed without user interaction.
                    Call UpdateTitleBlock(True)
                    MyBase.Dispose()
                End If
            End If
        End If
    End Sub

    Private Sub LoadSessionVars()
        Dim strValue As String
        Dim objSession As LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_SESS_VARS
        Dim strBookId As String
        Dim blnFound As Boolean
        Try
            objSession = New LORVAVEX.MINETRA.CoreFoundation.eBook.CLS_SESS_VARS(_sessionKey)
            ' Values are read only when the session id converts to a non-zero number; a
            ' non-numeric id raises an exception that is reported by the Catch below.
            If CDbl(objSession.getSessionId()) <> 0 Then
                ' The variables are read in a fixed sequence, and each one overwrites its field
                ' only when it is non-empty, so a field keeps String.Empty when the session gives
                ' nothing.
                strBookId = objSession.getVar("", blnFound)
                If strBookId.Length > 0 Then
                    _sessionBookId = strBookId
                End If
                strValue = objSession.getVar("", blnFound)
                If strValue.Length > 0 Then
                    strTitleFormatBlockTitle = strValue
                End If
                strValue = objSession.getVar("", blnFound)
                If strValue.Length > 0 Then
                    strCodGroup = strValue
                End If
                strValue = objSession.getVar("", blnFound)
                If strValue.Length > 0 Then
                    strCodFundaments = strValue
                End If
                strValue = objSession.getVar("", blnFound)
                If strValue.Length > 0 Then
                    strCodAreaHor = strValue
                End If
                strValue = objSession.getVar("", blnFound)
                If strValue.Length > 0 Then
                    strCodAreaVert = strValue
                End If
                strValue = objSession.getVar("", blnFound)
                If strValue.Length > 0 Then
                    strCodExternalSupport = strValue
                End If
                strValue = objSession.getVar("", blnFound)
                If strValue.Length > 0 Then
                    strCodConstitutionTypes = strValue
                End If
                strValue = objSession.getVar("", blnFound)
                If strValue.Length > 0 Then
                    strCodFinFinalities = strValue
                End If
                strValue = objSession.getVar("", blnFound)
                If strValue.Length > 0 Then
                    strCodFinUnities = strValue
                End If
            End If
        Catch ex As Exception
            ' Shows the name of the method that failed (TargetSite) together with the message.
            MessageBox.Show("" & ex.TargetSite.Name & "" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Manejo Forma"

#Region "Manejo Barra"

#Region "Botones"

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' False keeps the result boxes shown by ProcessFts, unlike the silent run from Load.
        Call UpdateTitleBlock(False)
    End Sub

#End Region

#End Region

#Region "Tool Bar"

#Region "Botones"

    Private Sub txfTemplate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txfTemplate.DoubleClick
        Call AyudaBloque(sender)
    End Sub

    Private Sub txfTemplate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txfTemplate.GotFocus
        ' Status bar panel 1 is cleared both on focus and on leave.
        Me.StaBar.Panels(1).Text = ""
    End Sub

    Private Sub txfTemplate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txfTemplate.KeyDown
        If e.KeyCode = Keys.F4 Then
            Call AyudaBloque(sender)
        End If
    End Sub

    Private Sub txfTemplate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txfTemplate.Leave
        Me.StaBar.Panels(1).Text = String.Empty
    End Sub

    Private Sub AyudaBloque(ByVal sender As Object)
        Dim strDescripcion As String
        ' The current code is taken from the box's Tag, not its text, and is passed by reference
        ' so the lookup can replace it.
        Dim strCodigo As String = CStr(sender.Tag)
        strDescripcion = BuscarBloque(strCodigo)
        ' If the code is empty after the lookup (for example after the error path in
        ' BuscarBloque), the box is left unchanged. If no row was chosen, the old code is kept and
        ' the text is set to the empty description.
        If Not String.IsNullOrEmpty(strCodigo) Then
            sender.Tag = strCodigo
            sender.Text = strDescripcion
        End If
    End Sub

    Private Function BuscarBloque(ByRef strCodigo As String) As String
        Dim dtrBloque As DataRow
        Dim strDescripcion As String = String.Empty
        Try
            ' A returned row supplies both the new code and its description; when the result is
            ' Nothing, strCodigo keeps the caller's value and the description stays empty.
            dtrBloque = ayudaF4x_(CLS_BLOQUE.GetAllDescBloques(), strCodigo, "", "", "", "", "", String.Empty, String.Empty, String.Empty, String.Empty)
            If Not dtrBloque Is Nothing Then
                strCodigo = dtrBloque("").ToString.Trim
                strDescripcion = dtrBloque("").ToString.Trim
            End If
            Return strDescripcion
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message)
            ' Clearing the ByRef code tells AyudaBloque not to touch the text box.
            strCodigo = String.Empty
            Return String.Empty
        Finally
            ' Always restores the cursor, whether or not the lookup failed.
            Me.Cursor = Cursors.Default
        End Try
    End Function

#End Region

#End Region

#Region "Status Bar"
#End Region

#End Region

#Region "Transacciones Cabecera"
    Private Sub UpdateTitleBlock(ByVal ExecuteUpdate As Boolean)
        Dim objBookInfo As CLS_BookInfo
        Dim dtrFthSelection As DataTable = Nothing
        Dim dtrCodBloques As DataTable = Nothing

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The book id is read from the Tag, but emptiness is checked on the visible text.
            If txfTemplate.Text = String.Empty Then
                MessageBox.Show("Codigo de plantilla requerido")
                txfTemplate.Focus()
                Exit Sub
            End If

            ' The Tag holds either the integer set by the Load handler or the code written by the
            ' lookup; CInt fails if it is not numeric, and the Catch below reports that.
            objBookInfo = New CLS_Book().GetBook(CInt(txfTemplate.Tag))
            strHeaderTableName = objBookInfo.HeaderTableName
            strDetailTableName = objBookInfo.DetailTableName
            ' These fields feed the SQL built in the methods called below, so they must be set
            ' before those calls.
            intCurrentBook = CInt(txfTemplate.Tag)
            intTemplateId = objBookInfo.TemplateId
            ' The block-list batch runs before the formula batch. If a load fails, its table stays
            ' Nothing and the matching Process method does nothing.
            Call LoadCprBlocks(dtrCodBloques)
            Call ProcessCpr(dtrCodBloques, ExecuteUpdate)
            Call LoadFtsBlocks(dtrFthSelection)
            Call ProcessFts(dtrFthSelection, ExecuteUpdate)
        Catch ex As Exception
            MessageBox.Show("ERROR: " + ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub LoadFtsBlocks(ByRef dtrBlockList As DataTable)
        ' The query depends only on intTemplateId, so UpdateTitleBlock must have set it first.
        Dim strSql As String = "" & CStr(intTemplateId) & ""
        Try
            ' On failure the ByRef table is left as it was (Nothing from the caller), which
            ' ProcessFts treats as nothing to do.
            dtrBlockList = SqlHelper.ExecuteDatatable(strSql, CONFIG.SystemConnectionString)
        Catch ex As Exception
            MessageBox.Show("" & ex.Message)
        End Try
    End Sub

    Private Sub LoadCprBlocks(ByRef dtrBlockList As DataTable)
        Dim strSql As String = "" & CStr(intTemplateId) & ""
        Try
            ' Same pattern as LoadFtsBlocks: an error leaves the table Nothing, which makes
            ' ProcessCpr a no-op.
            dtrBlockList = SqlHelper.ExecuteDatatable(strSql, CONFIG.SystemConnectionString)
        Catch ex As Exception
            MessageBox.Show("" & ex.Message)
        End Try
    End Sub

    Private Sub ProcessFts(ByRef dtrBlockList As DataTable, ByVal ExecuteUpdate As Boolean)
        Dim intCount As Integer
        Dim exparse As Bestcode.MathParser.MathParser
        If Not dtrBlockList Is Nothing Then
            Dim i, j As Integer
            Dim strSqlUpd As String
            ' All row statements are collected into one BEGIN … END block and run in a single
            ' call. The session filter, if any, comes first.
            strSqlUpd = "BEGIN "
            strSqlUpd &= GetSessionFilter()
            'Creando las variables calculadas'
            Dim strFtId, strFemId, strFth As String
            Dim oRow, olRow() As DataRow
            Dim strFtiId As String
            Dim aParserVars() As String
            ' Agregando las filas a insertar'
            Dim SqlFth As String
            SqlFth = "" & CStr(intTemplateId) & ""
            Try
                Dim BloquesDef = SqlHelper.ExecuteDatatable(SqlFth, CONFIG.SystemConnectionString)
                Dim parser = New Bestcode.MathParser.MathParser
                exparse = parser
                ' Every definition name of the template is registered as a parser variable with
                ' value 0, so Parse can tell variable names apart from other text; earlier
                ' variables are cleared first.
                exparse.DeleteAllVars()
                For intCount = 1 To BloquesDef.Rows.Count
                    exparse.CreateVar(CStr(BloquesDef.Rows(intCount - 1)("")), 0, Nothing)
                Next

                Dim strElement As String
                Dim aVars() As String
                Dim intPos, intPos1 As Integer
                ' Each row supplies a formula, a target and a third value. That third value
                ' decides both how the variables are replaced and which form of statement is
                ' appended.
                For intCount = 1 To dtrBlockList.Rows.Count
                    intPos = 0
                    ReDim aVars(0)
                    strFtId = dtrBlockList.Rows(intCount - 1)("").ToString.Trim
                    strFemId = dtrBlockList.Rows(intCount - 1)("").ToString.Trim
                    strFtiId = dtrBlockList.Rows(intCount - 1)("").ToString.Trim
                    strFth = strFtId
                    exparse.Expression = strFtId
                    exparse.Parse()
                    ' Se extraen las variables en el calculo'
                    aParserVars = exparse.GetVariables
                    ' Only variables the parsed formula actually uses are kept in aVars. Its first
                    ' slot is reused when at least one is found.
                    For i = 1 To aParserVars.Length
                        If exparse.IsVariableUsed(aParserVars(i - 1)) = True Then
                            ReDim Preserve aVars(intPos)
                            aVars(intPos) = aParserVars(i - 1)
                            intPos += 1
                        End If
                    Next
                    'Buscando las variables en el calculo'
                    intPos = 1
                    ' Counts the occurrences recorded in aFact. aFact is rebuilt for every formula
                    ' row and holds one row (name, 1-based position) for each whole-name
                    ' occurrence.
                    intPos1 = 0
                    Dim aFact As New DataTable
                    Dim col As New DataColumn("")
                    aFact.Columns.Add(col)
                    col = New DataColumn("")
                    aFact.Columns.Add(col)
                    For i = 1 To aVars.Length
                        intPos = 1
                        Do While True
                            ' InStr is 1-based and returns 0 when nothing is found, so the j >=
                            ' intPos tests below fail and the loop ends.
                            j = InStr(intPos, strFtId, aVars(i - 1))
                            ' A match inside a longer identifier is skipped by moving one
                            ' character on. For example, "B" in "AB+B" is first found at 2,
                            ' rejected, then accepted at 4.
                            If j >= intPos AndAlso Not IsWholeName(strFtId, j, aVars(i - 1).Length) Then
                                intPos = j + 1
                            ElseIf j >= intPos Then
                                oRow = aFact.NewRow
                                oRow("") = aVars(i - 1)
                                oRow("") = j
                                aFact.Rows.Add(oRow)
                                intPos1 += 1
                                ' Moving past the whole occurrence stops the same match from being
                                ' recorded twice.
                                intPos = j + (aVars(i - 1).Length)
                            Else
                                Exit Do
                            End If
                        Loop
                    Next
                    olRow = aFact.Select("", "")
                    For i = 1 To olRow.Length
                        strElement = CStr(olRow(i - 1)(""))
                        intPos = CInt(olRow(i - 1)(""))
                        ' busco el texto para el calculo y edicion para poder hacer el reemplazo correspondiente'
                        Dim aBlock() As DataRow
                        Dim strNewValue As String
                        ' Finds the definition row for this variable name, which supplies the
                        ' replacement text.
                        aBlock = BloquesDef.Select("" & strElement & "")
                        If strFtiId = "" Then
                            strNewValue = aBlock(0)("")
                        Else
                            strNewValue = aBlock(0)("") & "." & aBlock(0)("")
                        End If
                        ' Splices the replacement over the name at its 1-based position. For
                        ' example, "A+B" with A at 1 replaced by "X1" gives "" + "X1" + "+B" =
                        ' "X1+B".
                        strFth = strFth.Substring(0, intPos - 1) + strNewValue + strFth.Substring(intPos + strElement.Length - 1)
                        ' reajuste de la posicion de los elementos del calculo'
                        For j = i + 1 To olRow.Length
                            olRow(j - 1)("") =
                                olRow(j - 1)("") + strNewValue.Length - strElement.Length
                        Next
                    Next
                    ' One statement is appended per formula row. One form names only the header
                    ' table; the other names both the detail and the header tables.
                    If strFtiId = "" Then
                        strSqlUpd &= "" & strHeaderTableName & "" & strFemId & "" & strFth & ""
                    Else
                        strSqlUpd &= "" & strFemId & "" & strFth & "" & strDetailTableName & "" & strHeaderTableName & ""
                    End If
                Next
                strSqlUpd &= " END;"

                Try
                    Dim intAfect As Integer
                    ' The whole block runs at once, so a failing statement is reported through the
                    ' inner Catch for the batch as a whole.
                    intAfect = SqlHelper.ExecuteNonQuery(strSqlUpd, CONFIG.SystemConnectionString)
                    ' The silent run from Load returns here without any message box.
                    If ExecuteUpdate Then
                        Return
                    End If
                    ' The reported success depends only on whether the returned affected count is
                    ' above zero.
                    If intAfect > 0 Then
                        MessageBox.Show("Los calculos se actualizaron satisfactoriamente!", "Confirmación", MessageBoxButtons.OK, MessageBoxIcon.None)
                    Else
                        MessageBox.Show("Los calculos no se actualizaron !", "Confirmación", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Catch ex As Exception
                    MessageBox.Show("ERROR: " & ex.Message)
                End Try
            Catch ex As Exception
                ' Includes the statement text built so far, to help find the row that failed.
                MessageBox.Show("ERROR: " & ex.Message & " : " & strSqlUpd)
            End Try
        End If
    End Sub

    Private Sub ProcessCpr(ByRef dtrBlockList As DataTable, ByVal ExecuteUpdate As Boolean)
        Dim i As Integer
        Dim strFtiId As String
        Dim strSqlUpd As String
        Dim blnExito As Boolean = False
        If Not dtrBlockList Is Nothing Then
            strSqlUpd = "BEGIN "
            Try
                ' Agregando las filas a insertar'
                For i = 1 To dtrBlockList.Rows.Count
                    strFtiId = dtrBlockList.Rows(i - 1)("").ToString.Trim
                    ' Rows that fail this column check add nothing. The others set blnExito and
                    ' append a statement naming strFtiId, the detail table and the header table.
                    If dtrBlockList.Rows(i - 1)("").ToString.Trim = "" Then
                        ' Nada por cambiar
                    Else
                        blnExito = True
                        strSqlUpd &= "" & strFtiId & ""
                        strSqlUpd &= "" & strDetailTableName & ""
                        strSqlUpd &= ""
                        strSqlUpd &= ""
                        strSqlUpd &= "" & strHeaderTableName & "" & strFtiId & ""
                        strSqlUpd &= ""
                    End If
                Next i
                ' When no row qualified, nothing is run. This avoids executing an empty BEGIN …
                ' END block.
                If Not blnExito Then
                    Return
                End If
                strSqlUpd &= " END;"
                Try
                    SqlHelper.ExecuteNonQuery(strSqlUpd, CONFIG.SystemConnectionString)
                Catch ex As Exception
                    MessageBox.Show("ERROR: " & ex.Message)
                End Try
            Catch ex As Exception
                MessageBox.Show("ERROR: " & ex.Message & " : " & strSqlUpd)
            End Try
        End If
    End Sub

    Private Function GetSessionFilter() As String
        Dim strFilter As String = String.Empty
        Dim blnSeparador As Boolean = False
        ' With all nine filter fields empty, the result is empty and ProcessFts adds no filter to
        ' its batch.
        If strTitleFormatBlockTitle.Length = 0 And strCodGroup.Length = 0 And strCodFundaments.Length = 0 And strCodAreaHor.Length = 0 And strCodAreaVert.Length = 0 And strCodExternalSupport.Length = 0 And strCodConstitutionTypes.Length = 0 And strCodFinFinalities.Length = 0 And strCodFinUnities.Length = 0 Then
            Return strFilter
        Else
            ' The prefix names the header table, so strHeaderTableName must already have been set
            ' by UpdateTitleBlock.
            strFilter = "" & strHeaderTableName & ""
            If strTitleFormatBlockTitle.Length > 0 Then
                strFilter &= strTitleFormatBlockTitle
                blnSeparador = True
            End If
            If strCodGroup.Length > 0 Then
                ' A separator is written only before a value that follows an earlier one. With
                ' only strCodGroup and strCodAreaVert set, the result is prefix, group, separator,
                ' area, suffix.
                If blnSeparador Then
                    strFilter &= ""
                End If
                strFilter &= strCodGroup
                blnSeparador = True
            End If
            If strCodFundaments.Length > 0 Then
                If blnSeparador Then
                    strFilter &= ""
                End If
                strFilter &= strCodFundaments
                blnSeparador = True
            End If
            If strCodAreaHor.Length > 0 Then
                If blnSeparador Then
                    strFilter &= ""
                End If
                strFilter &= strCodAreaHor
                blnSeparador = True
            End If
            If strCodAreaVert.Length > 0 Then
                If blnSeparador Then
                    strFilter &= ""
                End If
                strFilter &= strCodAreaVert
                blnSeparador = True
            End If
            If strCodExternalSupport.Length > 0 Then
                If blnSeparador Then
                    strFilter &= ""
                End If
                strFilter &= strCodExternalSupport
                blnSeparador = True
            End If
            If strCodConstitutionTypes.Length > 0 Then
                If blnSeparador Then
                    strFilter &= ""
                End If
                strFilter &= strCodConstitutionTypes
                blnSeparador = True
            End If
            If strCodFinFinalities.Length > 0 Then
                If blnSeparador Then
                    strFilter &= ""
                End If
                strFilter &= strCodFinFinalities
                blnSeparador = True
            End If
            If strCodFinUnities.Length > 0 Then
                If blnSeparador Then
                    strFilter &= ""
                End If
                strFilter &= strCodFinUnities
                blnSeparador = True
            End If
            strFilter &= ""
            Return strFilter
        End If
    End Function

    ''' <summary>
    ''' intStart is the 1-based InStr result, so intStart - 2 and intStart + intLength - 1 are the
    ''' 0-based indexes of the characters just before and just after the match. For "AB+B" with "B"
    ''' at 4, the character before is '+' and the one after is past the end, so the match counts as
    ''' a whole name.
    ''' </summary>
    Private Function IsWholeName(ByVal strText As String, ByVal intStart As Integer, ByVal intLength As Integer) As Boolean
        Dim intBefore As Integer = intStart - 2
        Dim intAfter As Integer = intStart + intLength - 1
        ' A letter, digit or underscore on either side means the match is part of a longer name;
        ' the string's start and end count as boundaries.
        If intBefore >= 0 AndAlso (Char.IsLetterOrDigit(strText(intBefore)) OrElse strText(intBefore) = "_"c) Then Return False
        If intAfter < strText.Length AndAlso (Char.IsLetterOrDigit(strText(intAfter)) OrElse strText(intAfter) = "_"c) Then Return False
        Return True
    End Function
#End Region

End Class
