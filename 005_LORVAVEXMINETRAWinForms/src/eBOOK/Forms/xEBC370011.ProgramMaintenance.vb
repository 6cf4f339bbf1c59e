' Creates or edits a program record keyed by the code typed in txCodigoTablero, in a ribbon form
' that shows two panels in turn. A book template is picked first. Leaving the code box loads that
' template into _bookInfo, appends the template id and four random digits to txNombreTablero, and
' swaps the gcMethod panel for gcDetail; tsPrevious and tsNext swap the panels by hand.
' tsNew_Click then inserts a record, taking one of two paths by ro_key, or, when rn_identidad is
' positive, calls EditTemplateInfo. F4 in the code and template-number boxes opens ayudaF4x_ pick
' lists, and both need _bookInfo to be set first.
#Region "Option Statements"

Option Explicit On
Option Infer Off

#End Region

#Region "Imports Statements"

Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.[GLOBAL].CONFIG
Imports System.Drawing
Imports System.Data
Imports System.Windows.Forms
Imports System.Globalization

Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.BusinessEntities
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.Funciones
#End Region

Namespace eBook.Forms
Partial Public Class xEBC370011
    Inherits eBookGeneralRibbonForm

#Region "Properties"
    Private txAuxiliar As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Compared with LlaveDiccionario.ToKey and KeyDictionary.ToKey in tsNew_Click to choose the
    ''' insert path; any other value makes an insert do nothing.
    ''' </summary>
    Private ro_key As String
    ''' <summary>
    ''' Zero means insert, a positive value is the id sent to HistoricChange after EditTemplateInfo,
    ''' and a negative value makes tsNew_Click do nothing.
    ''' </summary>
    Private rn_identidad As Integer
    ''' <summary>
    ''' Set only by txCodigoTablero_Leave through CLS_Book.GetBook; while it is Nothing, both F4
    ''' handlers ignore the key.
    ''' </summary>
    Private _bookInfo As CLS_BookInfo
    ''' <summary>
    ''' Written as FORMULARIOGENERALID both in the InsertTemplateInfo call and in the in-memory row.
    ''' </summary>
    Private rn_tableroid_encabezado As Integer
    ''' <summary>
    ''' Must already hold an instance when F4 is pressed in the code box, because
    ''' txCodigoTablero_KeyUp calls SetDataAdapter_ on it directly.
    ''' </summary>
    Private da_data As CLS_DATA
    ''' <summary>
    ''' Holds the row built after a successful insert; on the KeyDictionary path it is reset to
    ''' Nothing when the follow-up xEBC310012 dialog is cancelled.
    ''' </summary>
    Private dr_data As DataRow
    Private rb_advanced_mode As Boolean

#End Region

    ''' <summary>
    ''' Adds a new program information.
    ''' </summary>
    Private Sub tsNew_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Saves the form: with an empty code it only warns, with rn_identidad 0 it inserts, and
        ' otherwise it edits.
        Dim dt_ As DataTable
        Dim dr_ As DataRow
        Dim new_id As Integer

        Try

            ' The panel is disabled and the status label shown, and DoEvents lets them repaint
            ' before the database calls; Finally restores both on every path, including
            ' exceptions.
            Me.Cursor = Cursors.WaitCursor
            tlToolStripStatusLabel.Visible = True
            pa_centro.Enabled = False
            Application.DoEvents()

            If txCodigoTablero.Text.Trim <> String.Empty Then
                ' Zero selects the insert branches; every other value reaches Case Else, which
                ' acts only when the value is positive.
                Select Case rn_identidad
                    Case 0
                        Select Case ro_key
                            Case LlaveDiccionario.ToKey
                                Dim data As New CLS_DATA(SystemConnectionString)
                                ' The whole plct_logic_validator table is loaded and then filtered
                                ' in memory with DataTable.Select. The code text goes unquoted
                                ' into the filter, so it must be numeric. Other text changes the
                                ' filter expression or makes Select throw, and the Catch block
                                ' reports that.
                                data.SetDataAdapter_("select * from plct_logic_validator")
                                dt_ = New DataTable(CoreFoundation.eBook.BusinessEntities.[GLOBAL].TABLES.eBOOK_PROGRAM_DESIGN)
                                data.DataAdapter.Fill(dt_)
                                Dim tablero_resultado_ As DataRow() = dt_.Select("TableroId = " & txCodigoTablero.Text.Trim & "")
                                If tablero_resultado_.Length = 0 Then
                                    ' These Tags hold ids chosen through the development-info and
                                    ' schedule lookups; a Tag of Nothing becomes 0 so the Integer
                                    ' conversions in the call cannot fail.
                                    If tbDevInfo.Tag Is Nothing Then tbDevInfo.Tag = 0
                                    If tsProjectSchedule.Tag Is Nothing Then tsProjectSchedule.Tag = 0
                                    ' On this path the book template id is passed as 0, and the
                                    ' new id is taken from InsertTemplateInfo's return value.
                                    new_id = InsertTemplateInfo(txCodigoTablero.Text.Trim, txNombreTablero.Text.Trim, 1, 1, rn_tableroid_encabezado _
                                                                     , txTemplateNumber.Text.Trim, 0, txRequestNumber.Text.Trim, txFormularioGeneralId.Text.Trim _
                                                                     , CType(tbDevInfo.Tag, Integer), CType(tsProjectSchedule.Tag, Integer), txAreaGeeId.Text.Trim, chIsCritic.Checked)

                                    ' A result of zero or less is reported as a duplicate insert,
                                    ' and the form stays open.
                                    If new_id > 0 Then
                                        ' The row goes only into the local dt_; it exposes the
                                        ' saved values through dr_data.
                                        dr_ = dt_.NewRow
                                        dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.TABLEROID) = new_id
                                        dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.TABLERONOMBRE) = txCodigoTablero.Text.Trim
                                        dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.TABLEROOBSERVACIONES) = txNombreTablero.Text.Trim
                                        dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.FUENTEID) = 1
                                        dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.PROYECTODESARROLLOID) = 1
                                        dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.FORMULARIOGENERALID) = rn_tableroid_encabezado
                                        dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.TEMPLATENUMBER) = txTemplateNumber.Text.Trim
                                        dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.Request_Number) = txRequestNumber.Text.Trim

                                        dt_.Rows.Add(dr_)

                                        dr_data = dr_

                                        MsgBox([GLOBAL].MESSAGE.INSERT_SUCCESS)

                                        ' Disposing closes the form after success; the Finally
                                        ' block still runs afterwards.
                                        Me.Dispose()
                                    Else
                                        MessageBox.Show([GLOBAL].MESSAGE.INSERT_DUPLICATED_ERROR, [GLOBAL].MESSAGE.DATABASE_ERROR_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    End If
                                Else
                                    MessageBox.Show([GLOBAL].MESSAGE.TABLERO_DB_EXISTE, [GLOBAL].MESSAGE.DATABASE_ERROR_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    txCodigoTablero.Focus()
                                End If
                            ' Unlike the LlaveDiccionario path, this one also checks
                            ' ProgramaEncabezado, passes the selected book template, records
                            ' history and opens xEBC310012.
                            Case KeyDictionary.ToKey
                                Dim data As New CLS_DATA(SystemConnectionString)
                                data.SetDataAdapter_("select * from plct_logic_validator")
                                dt_ = New DataTable(CoreFoundation.eBook.BusinessEntities.[GLOBAL].TABLES.eBOOK_PROGRAM_DESIGN)
                                data.DataAdapter.Fill(dt_)
                                Dim tablero_resultado_ As DataRow() = dt_.Select("TableroId = " & txCodigoTablero.Text.Trim & "")
                                If tablero_resultado_.Length = 0 Then
                                    ' Parsed with the invariant culture, so " 0042 " is trimmed to
                                    ' "0042" and becomes 42, and the query below uses "42". Text
                                    ' that is not an integer throws FormatException.
                                    Dim tablero_id_ As Long = Long.Parse(txCodigoTablero.Text.Trim, NumberStyles.Integer, CultureInfo.InvariantCulture)
                                    ' Counts ProgramaEncabezado rows for this TableroId with
                                    ' ESTADOID 1; any count above zero blocks the insert with
                                    ' PROGRAM_EXISTING_IN_DB.
                                    Dim program_count_ As Integer = CType(SqlHelper.ExecuteScalar("Select Count(*) as Conteo from ProgramaEncabezado Where TableroId = " & tablero_id_.ToString(CultureInfo.InvariantCulture) & " AND ESTADOID =1 ", SystemConnectionString), Integer)
                                    If program_count_ = 0 Then
                                        If tbDevInfo.Tag Is Nothing Then tbDevInfo.Tag = 0
                                        If tsProjectSchedule.Tag Is Nothing Then tsProjectSchedule.Tag = 0
                                        ' CType of a SelectedValue that is Nothing yields 0, so a
                                        ' missing template selection passes 0 here rather than
                                        ' throwing.
                                        new_id = InsertTemplateInfo(txCodigoTablero.Text.Trim, txNombreTablero.Text.Trim, 1, 1, rn_tableroid_encabezado _
                                                                         , txTemplateNumber.Text.Trim, CType(cbBookTemplateName.SelectedValue, Integer), txRequestNumber.Text.Trim, txFormularioGeneralId.Text.Trim _
                                                                         , CType(tbDevInfo.Tag, Integer), CType(tsProjectSchedule.Tag, Integer), txAreaGeeId.Text.Trim, chIsCritic.Checked)

                                        If new_id > 0 Then
                                            dr_ = dt_.NewRow
                                            dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.TABLEROID) = new_id
                                            dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.TABLERONOMBRE) = txCodigoTablero.Text.Trim
                                            dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.TABLEROOBSERVACIONES) = txNombreTablero.Text.Trim
                                            dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.FUENTEID) = 1
                                            dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.PROYECTODESARROLLOID) = 1
                                            dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.FORMULARIOGENERALID) = rn_tableroid_encabezado
                                            dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.TEMPLATENUMBER) = txTemplateNumber.Text.Trim
                                            dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.Request_Number) = txRequestNumber.Text.Trim
                                            ' The selected value is stored as is, so the in-memory
                                            ' row carries the same template id that was sent to
                                            ' InsertTemplateInfo.
                                            dr_.Item([GLOBAL].eBOOK_PROGRAM_DESIGN.BOOKTEMPLATEID) = cbBookTemplateName.SelectedValue


                                            dt_.Rows.Add(dr_)

                                            dr_data = dr_

                                            ' History is recorded for the new id before the
                                            ' success message, so it is written even if the
                                            ' follow-up dialog is later cancelled.
                                            Call NewHistoricChange(new_id)

                                            Call SetControlTextboxMessage(txCodigoTablero.Text.Trim)

                                            MsgBox([GLOBAL].MESSAGE.INSERT_SUCCESS)

                                            ' The follow-up dialog gets the new id and the current
                                            ' AdvancedMode. Cancelling it leaves dr_data as
                                            ' Nothing, although the insert and history calls have
                                            ' already run.
                                            Dim xform As New xEBC310012
                                            xform.IdTablero = new_id
                                            xform.AdvancedMode = AdvancedMode
                                            xform.ShowDialog()

                                            If xform.DialogResult <> DialogResult.Cancel Then

                                            Else
                                                dr_data = Nothing
                                            End If
                                            xform.Dispose()
                                            Me.Dispose()
                                        Else
                                            MessageBox.Show([GLOBAL].MESSAGE.INSERT_DUPLICATED_ERROR, [GLOBAL].MESSAGE.DATABASE_ERROR_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        End If
                                    Else
                                        MessageBox.Show([GLOBAL].MESSAGE_program.PROGRAM_EXISTING_IN_DB, [GLOBAL].MESSAGE_program.PROGRAM_EXISTING_IN_DB_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                    End If
                                Else
                                    MessageBox.Show([GLOBAL].MESSAGE.TABLERO_DB_EXISTE, [GLOBAL].MESSAGE.DATABASE_ERROR_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    txCodigoTablero.Focus()
                                End If
                        End Select
                    ' The edit path sends only the name, request number, both lookup Tag ids and
                    ' txAreaGeeId. The code, template number and template are not resent.
                    Case Else
                        If tbDevInfo.Tag Is Nothing Then tbDevInfo.Tag = 0
                        If tsProjectSchedule.Tag Is Nothing Then tsProjectSchedule.Tag = 0
                        If rn_identidad > 0 Then
                            ' A result of zero or less leaves the form open with no message.
                            If EditTemplateInfo(txNombreTablero.Text.Trim, txRequestNumber.Text.Trim, CType(tbDevInfo.Tag, Integer), CType(tsProjectSchedule.Tag, Integer), txAreaGeeId.Text.Trim) > 0 Then
                                Call HistoricChange(rn_identidad)
                                MessageBox.Show([GLOBAL].MESSAGE.UPDATE_SUCCESS)
                                Me.Dispose()
                            End If
                        End If
                End Select
            Else
                If ro_key = LlaveDiccionario.ToKey Then
                    MessageBox.Show([GLOBAL].MESSAGE.TABLERO_CODE_REQUIRED, [GLOBAL].MESSAGE.DATA_VALIDATION_ERROR_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show([GLOBAL].MESSAGE.TABLERO_CODE_REQUIRED, [GLOBAL].MESSAGE.DATA_VALIDATION_ERROR_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                txCodigoTablero.Focus()
            End If


        Catch ex As Exception
            ' The message names the failing method through ex.TargetSite.
            MessageBox.Show("Error al ejecutar el proceso " & ex.TargetSite.Name.Trim & ControlChars.NewLine & ControlChars.NewLine & "System Message:" & ControlChars.NewLine & ex.Message, "SAP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
            pa_centro.Enabled = True
            tlToolStripStatusLabel.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Starts search a board name
    ''' </summary>
    Private Sub txCodigoTablero_Leave(ByVal sender As Object, ByVal e As EventArgs)
        ' Runs when focus leaves the code box; it checks the chosen book template and prepares the
        ' detail panel.
        Dim rs_mensaje_ As String = String.Empty
        Dim mRandom As Random
        Dim mDateTime As DateTime

        Try
            Me.Cursor = Cursors.WaitCursor
            tbTableroInfo.Text = [GLOBAL].mensajes.TABLERO_SEARCH
            tbTableroInfo.Visible = True

            pa_centro.Enabled = False
            paInfo.Enabled = False
            Application.DoEvents()

            ' A template value of 0 warns and exits at once; the Finally block still hides the
            ' info box and re-enables both panels.
            If Not cbBookTemplateName.SelectedValue Is Nothing Then
                If cbBookTemplateName.SelectedValue = 0 Then
                    MessageBox.Show([GLOBAL].MESSAGE.TABLERO_BOOKTEMPLATE_REQUIRED, [GLOBAL].MESSAGE.DATABASE_ERROR_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If

            ' A selection that is Nothing, not numeric or not positive skips all the work with no
            ' message.
            If Not cbBookTemplateName.SelectedValue Is Nothing AndAlso IsNumeric(cbBookTemplateName.SelectedValue.ToString.Trim) _
            AndAlso CType(cbBookTemplateName.SelectedValue.ToString.Trim, Integer) > 0 Then

                ' A False result shows TABLERO_BOOKTEMPLATENAME_ERROR and leaves the panels as
                ' they are.
                If (GetBookTemplateInformationById(CType(cbBookTemplateName.SelectedValue, Integer))) Then

                    'Inicio del codigo de generacion
                    mDateTime = Now
                    ' The seed is the current millisecond, 0 to 999. Each of the four Next(0, 10)
                    ' calls adds one digit from 0 to 9, giving a string such as "0731".
                    mRandom = New Random(mDateTime.Millisecond)
                    Dim icounter As Integer
                    For icounter = 1 To 4
                        rs_mensaje_ = rs_mensaje_ + (mRandom.Next(0, 10)).ToString
                    Next
                    'Fin del codigo de generacion

                    _bookInfo = (New CLS_Book).GetBook(CType(cbBookTemplateName.SelectedValue, Integer))

                    ' With the name "ABC", template 5 and digits "0731", the result is "ABC50731".
                    ' The suffix is added to the current text, so each later successful leave adds
                    ' another suffix.
                    txNombreTablero.Text = txNombreTablero.Text & cbBookTemplateName.SelectedValue & rs_mensaje_
                    ' Same panel swap as tsNext_Click, done only after the template has been
                    ' confirmed.
                    gcMethod.SendToBack()
                    gcMethod.Enabled = False
                    gcDetail.BringToFront()
                    gcDetail.Enabled = True
                    txCodigoTablero.Focus()
                Else
                    MessageBox.Show([GLOBAL].MESSAGE.TABLERO_BOOKTEMPLATENAME_ERROR, [GLOBAL].MESSAGE.PROCESS_ABORT_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el proceso " & ex.TargetSite.Name & ControlChars.NewLine & ControlChars.NewLine & "System Message:" & ControlChars.NewLine & ex.Message, "SAP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            tbTableroInfo.Visible = False
            pa_centro.Enabled = True
            paInfo.Enabled = True
            Me.Cursor = Cursors.Default
            ' A final DoEvents repaints the restored controls before the handler returns.
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the lookup in an error box; the F4 route at DevelopmentInfo_KeyUp calls the same
    ''' method without a Try.
    ''' </summary>
    Private Sub DevelopmentInfoSearch_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Call SearchDevelopmentInfo()
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el proceso " & ex.TargetSite.Name.Trim & ControlChars.NewLine & ControlChars.NewLine & "System Message:" & ControlChars.NewLine & ex.Message, "SAP", MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub DevelopmentInfo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.F4 Then
            Call SearchDevelopmentInfo()
        End If
    End Sub

    ''' <summary>
    ''' F4 and the search button both go through SearchProjectSchedule; only the F4 key triggers it
    ''' here.
    ''' </summary>
    Private Sub ProjectSchedule_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.F4 Then
            Call SearchProjectSchedule()
        End If
    End Sub

    Private Sub ProjectScheduleSearch_Click(ByVal sender As Object, ByVal e As EventArgs)
        Call SearchProjectSchedule()
    End Sub

    Private Sub xEBC310011_Load(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Sets the program message shown for this form as soon as it loads.
            SetProgramMessage("Mantenimiento de Programas")
        Catch ex As Exception
            MessageBox.Show("Error al cargar la interface " & ex.TargetSite.Name & ControlChars.NewLine & ControlChars.NewLine & "System Message:" & ControlChars.NewLine & ex.Message, "SAP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reverses the tsNext swap and puts the focus in txAreaGeeId on the method panel.
    ''' </summary>
    Private Sub tsPrevious_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            gcDetail.SendToBack()
            gcDetail.Enabled = False
            gcMethod.Enabled = True
            gcMethod.BringToFront()
            txAreaGeeId.Focus()
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el proceso " & ex.TargetSite.Name & ControlChars.NewLine & ControlChars.NewLine & "System Message:" & ControlChars.NewLine & ex.Message, "SAP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same swap as the leave handler, but it needs no template check.
    ''' </summary>
    Private Sub tsNext_Click(ByVal sender As Object, ByVal e As EventArgs)
        gcMethod.SendToBack()
        gcMethod.Enabled = False
        gcDetail.Enabled = True
        gcDetail.BringToFront()
        txCodigoTablero.Focus()
    End Sub

    ''' <summary>
    ''' Works only for F4 once a book with a non-empty HeaderTableName has been loaded. This handler
    ''' has no Try, so a failing query propagates out of the event.
    ''' </summary>
    Private Sub txCodigoTablero_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.F4 AndAlso (Not _bookInfo Is Nothing AndAlso _bookInfo.HeaderTableName <> String.Empty) Then

            ' All rows of the header table are read, but only its column schema is used below.
            da_data.SetDataAdapter_("Select * from " & _bookInfo.HeaderTableName & " ")

            Dim key_table As New DataTable("***")

            da_data.DataAdapter.Fill(key_table)

            If key_table.Columns.Count > 0 Then


                Dim dt_new_table_ As DataTable
                dt_new_table_ = New DataTable
                dt_new_table_.Columns.Add([GLOBAL].COMMON.CP_KEYCD, GetType(String))

                Dim new_row_ As DataRow
                Dim dc_column_temp_ As DataColumn
                Dim column_type_str_ As String

                ' Columns typed String or Int32 are skipped, and every other column name becomes a
                ' row of the pick list. A table with Int32, String and DateTime columns yields a
                ' single row, the DateTime column's name.
                For Each dc_column_temp_ In key_table.Columns

                    column_type_str_ = (dc_column_temp_.DataType.ToString.Trim)
                    Select Case column_type_str_

                        Case "System.String", "System.Int32"

                        Case Else
                            new_row_ = dt_new_table_.NewRow
                            new_row_.Item([GLOBAL].COMMON.CP_KEYCD) = dc_column_temp_.ColumnName
                            dt_new_table_.Rows.Add(new_row_)
                    End Select

                Next

                ' If every column is String or Int32, no list is shown and
                ' SEARCH_TABLERO_TABLE_NOT_FIND appears.
                If dt_new_table_.Rows.Count > 0 Then
                    Dim w_table_result_row As DataRow

                    ' sender is used late-bound as a text box; its current text is passed along,
                    ' and any returned row carries the chosen column name in CP_KEYCD.
                    w_table_result_row = ayudaF4x_(dt_new_table_, sender.Text, "STRUCTURE", [GLOBAL].COMMON.CP_KEYCD, "Columna", String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)

                    If Not w_table_result_row Is Nothing Then
                        ' The name is accepted only if it is strictly shorter than the box's
                        ' MaxLength; a name of equal or greater length shows SEARCH_EPMTY and
                        ' leaves the text unchanged.
                        If w_table_result_row.Item([GLOBAL].COMMON.CP_KEYCD).ToString.Trim.Length < sender.MaxLength Then
                            sender.Text = w_table_result_row.Item([GLOBAL].COMMON.CP_KEYCD).ToString.Trim

                        Else
                            MessageBox.Show([GLOBAL].MESSAGE.SEARCH_EPMTY, [GLOBAL].MESSAGE.DATABASE_ERROR_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    End If
                Else
                    MessageBox.Show([GLOBAL].MESSAGE.SEARCH_TABLERO_TABLE_NOT_FIND, [GLOBAL].MESSAGE_program.PROGRAM_EXISTING_IN_DB_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' F4 here fills the template-number box from a simple help table, and only after a book has
    ''' been loaded.
    ''' </summary>
    Private Sub txTemplateNumber_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim dt_table_search_ As DataTable
        Dim dr_table_search_result_ As DataRow
        Try
            If e.KeyCode = Keys.F4 AndAlso Not _bookInfo Is Nothing Then
                'simple lookup
                dt_table_search_ = (New CLS_Book).GetSimpleHelpTable()

                If Not dt_table_search_ Is Nothing AndAlso dt_table_search_.Rows.Count > 0 Then
                    ' Column 1 is both the value searched and the value returned into Text, while
                    ' column 0 goes into Tag, so the help table needs at least two columns.
                    dr_table_search_result_ = ayudaF4x_(dt_table_search_, sender.Text, "BOOK_TEMPLATE_ID", dt_table_search_.Columns(1).ColumnName, "Plantilla", String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)

                    If Not dr_table_search_result_ Is Nothing Then
                        sender.Text = dr_table_search_result_.Item(dt_table_search_.Columns(1).ColumnName).ToString.Trim
                        sender.Tag = dr_table_search_result_.Item(dt_table_search_.Columns(0).ColumnName)
                        Return
                    End If
                Else
                    ' A help table that is Nothing or has no rows shows SEARCH_BOOKTEMPLATE_EMPTY.
                    MessageBox.Show([GLOBAL].mensajes.SEARCH_BOOKTEMPLATE_EMPTY, [GLOBAL].MESSAGE_program.PROGRAM_EXISTING_IN_DB_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            ' Errors from loading the help table or from the lookup are shown here, and the box
            ' keeps its previous text and Tag.
            MessageBox.Show("Error al buscar y consultar el template. " & ex.TargetSite.Name & ControlChars.NewLine & ControlChars.NewLine & "System Message:" & ControlChars.NewLine & ex.Message, "SAP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
