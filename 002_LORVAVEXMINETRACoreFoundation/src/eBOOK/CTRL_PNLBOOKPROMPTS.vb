' Builds a panel of report prompt groups and, when run, rewrites the report query so that its
' table names point at the books that the user's prompt values select. addControl loads the
' report's prompt rows and creates one CTRL_REPPROMPT per row inside PaAreaTrabajo, linking child
' rows to the most recent top-level row. It then sizes itself to fit those groups and stacks
' itself below the controls already in the host panel. ExecuteBookTableReplacements checks and
' propagates prompt values, composes a book name for each group, swaps header and detail table
' names in MODIFYQUERY, raises Mi_UpdateBooks and gathers readable prompt descriptions into
' PROMPTSSELECTED and the AditionalInfo properties. _bookList carries the book ids found by
' validateTables to getPromptValues, which clears the list, so the two must run in that order.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace eBook
Public Class CTRL_PNLBOOKPROMPTS
    Inherits System.Windows.Forms.UserControl


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Only stores its arguments; no prompt controls exist until addControl is called, and that
    ''' call needs a non-null panel because it reads the panel's width and child controls.
    ''' </summary>
    Public Sub New(ByVal dtBooks As DataTable, ByVal pnlAreaTrabajo As Panel, ByVal idReport As Integer, ByVal ReportQuery As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        _DTBOOKS = dtBooks
        _PNLAREATRABAJO = pnlAreaTrabajo
        _idReport = idReport
        _REPORTQUERY = ReportQuery
        ' MODIFYQUERY starts as a copy of the query and collects every table swap. REPORTQUERY
        ' keeps the text as passed in, and validateTables resets MODIFYQUERY from it, so each run
        ' starts from the original text.
        _MODIFYQUERY = ReportQuery

    End Sub

#End Region

#Region "PROPIEDADES, VARIABLES Y CONSTANTES"
    Private _DTBOOKS As DataTable
    Private _PNLAREATRABAJO As Panel
    ''' <summary>
    ''' Read by addControl to fetch the prompt rows; setting it through idReport after addControl
    ''' has run does not rebuild the prompts.
    ''' </summary>
    Private _idReport As Integer
    Private _REPORTQUERY As String = String.Empty
    Private _MODIFYQUERY As String = String.Empty
    ''' <summary>
    ''' Rebuilt on each getPromptValues run, with one block of text per visible prompt group and the
    ''' blocks separated by CRLF.
    ''' </summary>
    Private _PROMPTSSELECTED As String = String.Empty
    Private _AditionalInfo1 As String = String.Empty
    Private _AditionalInfo2 As String = String.Empty
    Private _AditionalInfo3 As String = String.Empty
    ''' <summary>
    ''' Prompt definition rows for the report, loaded in addControl; each row becomes one
    ''' CTRL_REPPROMPT.
    ''' </summary>
    Private _dtPrompts As DataTable
    ''' <summary>
    ''' Ids of the books chosen by the last validateTables run; getPromptValues turns them into book
    ''' descriptions and then clears the list, so each run's ids are read once.
    ''' </summary>
    Private _bookList As New List(Of Integer)

    Public Property DTBOOKS() As DataTable
        Get
            Return _DTBOOKS
        End Get
        Set(ByVal Value As DataTable)
            _DTBOOKS = Value
        End Set
    End Property

    Public Property PNLAREATRABAJO() As Panel
        Get
            Return _PNLAREATRABAJO
        End Get
        Set(ByVal Value As Panel)
            _PNLAREATRABAJO = Value
        End Set
    End Property

    Public WriteOnly Property idReport() As Integer
        Set(ByVal Value As Integer)
            _idReport = Value
        End Set
    End Property

    ''' <summary>
    ''' A new query takes effect on the next validateTables run, which restarts MODIFYQUERY from
    ''' this value.
    ''' </summary>
    Public Property REPORTQUERY() As String
        Get
            Return _REPORTQUERY
        End Get
        Set(ByVal Value As String)
            _REPORTQUERY = Value
        End Set
    End Property

    ''' <summary>
    ''' The query after the last run's table swaps; it equals REPORTQUERY until a validateTables run
    ''' performs a swap.
    ''' </summary>
    Public ReadOnly Property MODIFYQUERY() As String
        Get
            Return _MODIFYQUERY
        End Get
    End Property

    Public ReadOnly Property PROMPTSSELECTED() As String
        Get
            Return _PROMPTSSELECTED
        End Get
    End Property

    Public ReadOnly Property AditionalInfo1() As String
        Get
            Return _AditionalInfo1
        End Get
    End Property

    Public ReadOnly Property AditionalInfo2() As String
        Get
            Return _AditionalInfo2
        End Get
    End Property

    Public ReadOnly Property AditionalInfo3() As String
        Get
            Return _AditionalInfo3
        End Get
    End Property

    ''' <summary>
    ''' Raised only after both validation steps pass and before getPromptValues, so handlers see the
    ''' new MODIFYQUERY but still the previous PROMPTSSELECTED and AditionalInfo values.
    ''' </summary>
    Public Event Mi_UpdateBooks(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region

#Region "PROCEDIMIENTOS Y FUNCIONES"
    ''' <summary>
    ''' The order matters: the child prompt groups must exist before setHeight sums their heights.
    ''' getUpperLocation also runs before Me is added to the panel, so its sum covers only the
    ''' controls already there and this control lands beneath them.
    ''' </summary>
    Public Sub addControl()
        Try
            _dtPrompts = CLS_CONFIGIMPORTEXCEL.getReportPrompts(_idReport)
            Me.Width = _PNLAREATRABAJO.Width
            generateReportQuery()
            setHeight()
            Me.Location = New Point(0, getUpperLocation())
            _PNLAREATRABAJO.Controls.Add(Me)

        Catch ex As Exception
            MessageBox.Show("Procedimiento: " & ex.TargetSite.Name & " Error: " & ex.Message, "Error en el sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BtExecuteBooks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtExecuteBooks.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ExecuteBookTableReplacements(True)

        Catch ex As Exception
            MessageBox.Show("Procedimiento: " & ex.TargetSite.Name & " Error: " & ex.Message, "Error en el sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btFillInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFillInfo.Click
        ' Enables the consult button without running validation or table swaps; FindForm must
        ' return a frmInputReportQuestions, or the assignment fails at run time.
        Dim FrmReport As frmInputReportQuestions = Me.FindForm()
        FrmReport.CmdConsult.Enabled = True
    End Sub

    ''' <summary>
    ''' Code can call this with InteractiveMode False to run the same steps without the success
    ''' message; validation and error messages still appear.
    ''' </summary>
    Public Sub ExecuteBookTableReplacements(ByVal InteractiveMode As Boolean)
        Try
            If validateMyControls() Then
                If validateTables() Then
                    RaiseEvent Mi_UpdateBooks(Me, New EventArgs())
                    Me.getPromptValues()
                    If InteractiveMode Then
                        MessageBox.Show("Se ejecutaron exitosamente todos los reemplazos y se actualizó el query")
                    End If
                End If
                ' Reached whenever validateMyControls passes, so the consult button is enabled
                ' even when validateTables has returned False.
                Dim FrmReport As frmInputReportQuestions = Me.FindForm()
                FrmReport.CmdConsult.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show("Se presento un error al ejecutar los reemplazos: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds MODIFYQUERY from REPORTQUERY. For each prompt group it composes a book name from
    ''' the user's values, and if no row of the books table has that Description, it checks that the
    ''' named book exists and shares the template of the group's book, then replaces the old header
    ''' and detail table names. It shows a message and returns False at the first book that is
    ''' missing or on another template, leaving MODIFYQUERY with the swaps made up to that point.
    ''' </summary>
    Private Function validateTables() As Boolean
        Dim rowAux As DataRow
        Dim idBook As Integer

        Try
            ' Working copy of the books table; this is what the book info panel receives at the
            ' end.
            Dim dtModBooks As DataTable = _DTBOOKS.Copy()
            _MODIFYQUERY = _REPORTQUERY
            _bookList.Clear()
            Dim CtrlRep As CTRL_REPPROMPT
            Dim rowsAux() As DataRow

            For Each ctrlPum As Control In Me.PaAreaTrabajo.Controls
                If GetType(CTRL_REPPROMPT).Equals(ctrlPum.GetType) Then
                    CtrlRep = ctrlPum
                    ' The group's idBook is matched against the ID column; a group with no
                    ' matching row is skipped without error.
                    rowsAux = dtModBooks.Select("ID = " & CtrlRep.idBook, String.Empty, DataViewRowState.CurrentRows)
                    If rowsAux.Length > 0 Then
                        rowAux = rowsAux(0)
                        ' An empty name, which getBookName returns when the book has no first
                        ' partial name or when it fails, leaves the group out of the swap.
                        Dim tbName As String = getBookName(rowAux("ID"), CtrlRep)
                        If tbName.Trim() <> String.Empty Then
                            ' Compares against this UserControl's own Name property, so a book row
                            ' whose Name equals it is never swapped.
                            If rowAux("Name").ToString().Trim().ToUpper <> Me.Name.Trim.ToUpper Then
                                ' If the composed name already matches a Description in the books
                                ' table, no table swap is made and only that book's id is recorded
                                ' for getPromptValues.
                                If dtModBooks.Select("Description = '" & tbName.Trim().Replace("'", "''") & "'", String.Empty, DataViewRowState.CurrentRows).Length = 0 Then
                                    Dim idNewBook As Integer = CLS_BLOQUE.getBookIdFromName(tbName)
                                    If idNewBook > 0 Then
                                        ' Both books must return the same value from
                                        ' getTemplateFromBook; otherwise the swap is refused and
                                        ' the whole run stops.
                                        If CLS_BLOQUE.getTemplateFromBook(idNewBook) = CLS_BLOQUE.getTemplateFromBook(rowAux("ID")) Then
                                            Dim blqNuevo As New CLS_BLOQUE(idNewBook)

                                            Dim FrFilters As frmInputReportQuestions = Me.FindForm()
                                            If Not FrFilters.CTRL_FILTERS Is Nothing Then
                                                ' The filter panel retargets its own table reference
                                                ' to the new block before the query text changes.
                                                FrFilters.CTRL_FILTERS.ModifyTable(rowAux("bloque"), blqNuevo)
                                            End If
                                            ' Table names are matched ignoring case; for example,
                                            ' a TAB_ENC of "t1_enc" matches both "FROM T1_ENC"
                                            ' and "from t1_enc" in the query text.
                                            _MODIFYQUERY = Replace(_MODIFYQUERY, CType(rowAux("bloque"), CLS_BLOQUE).TAB_ENC.Trim.ToUpper, blqNuevo.TAB_ENC.Trim.ToUpper, 1, -1, CompareMethod.Text)
                                            ' The detail table is swapped the same way after the
                                            ' header; the new names are always written in upper
                                            ' case.
                                            _MODIFYQUERY = Replace(_MODIFYQUERY, CType(rowAux("bloque"), CLS_BLOQUE).TAB_DET.Trim.ToUpper, blqNuevo.TAB_DET.Trim.ToUpper, 1, -1, CompareMethod.Text)
                                            _bookList.Add(idNewBook)
                                        Else
                                            MessageBox.Show("El libro : " & tbName & " asociado a la tabla: " & rowAux("titulo").ToString.Trim & " no pertenece a la misma plantilla, por favor corregir la definición de las tablas", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                            Return False
                                        End If
                                    Else
                                        MessageBox.Show("No se encuentra definido el libro " & tbName & " por favor crearlo e intentar de nuevo...", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Return False
                                    End If
                                Else
                                    idBook = CLS_BLOQUE.getBookIdFromName(tbName)
                                    _bookList.Add(idBook)
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            ' The books panel receives a separate copy, so later changes there do not touch
            ' dtModBooks.
            Dim FrmReport As frmInputReportQuestions = Me.FindForm()
            If Not FrmReport.CTRL_PNLBOOKINFO Is Nothing Then
                FrmReport.CTRL_PNLBOOKINFO.MODBOOKS = dtModBooks.Copy
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("Procedimiento: " & ex.TargetSite.Name & "Error: " & ex.Message, "Error en el sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached only after an exception, whose message has already been shown.
        Return False
    End Function

    ''' <summary>
    ''' Composes a 24-character book name from the block's CVE_DOC as four digits, followed by five
    ''' four-character parts. Each part comes from the group's prompt with the matching idCtrl when
    ''' that prompt has text, and otherwise from the block's matching partial name. For example,
    ''' CVE_DOC 12, prompt 1 "PRJ01", no other prompt values and partial names 2 to 5 "AB", "NORTE",
    ''' "X", "ZONE" give "0012PRJ0AB  NORTX   ZONE".
    ''' </summary>
    Private Function getBookName(ByVal idBloque As Integer, ByVal ctrlRep As CTRL_REPPROMPT) As String
        Dim nameAux As String = String.Empty
        Dim bloqueAux As CLS_BLOQUE
        Dim ok As Boolean = False
        Dim ctrlPromtAux As CTRL_SELPROMPT
        Try
            ' An id of zero or below, or a block with an empty first partial name, gives an empty
            ' result, which validateTables treats as nothing to swap.
            If idBloque > 0 Then
                bloqueAux = New CLS_BLOQUE(idBloque)
                If Not bloqueAux.partialName1.Trim() = String.Empty Then
                    nameAux &= Format(bloqueAux.CVE_DOC, "0000")
                    For index As Integer = 1 To 5
                        ok = False
                        ' Every control in PnlPrompts is cast to CTRL_SELPROMPT; any other type
                        ' throws, and the catch below turns that into an empty name.
                        For Each ctrlPromtAux In ctrlRep.PnlPrompts.Controls
                            ' The first prompt at this position with non-empty text wins; later
                            ' prompts with the same idCtrl are ignored.
                            If ctrlPromtAux.idCtrl = index AndAlso Not ctrlPromtAux.TxtPrompt.Text.Trim() = String.Empty Then
                                nameAux &= Me.formatPartialName(ctrlPromtAux.TxtPrompt.Text.Trim())
                                ok = True
                                Exit For
                            End If
                        Next
                        If Not ok Then
                            Select Case index
                                Case 1
                                    nameAux &= formatPartialName(bloqueAux.partialName1.Trim())
                                Case 2
                                    nameAux &= formatPartialName(bloqueAux.partialName2.Trim())
                                Case 3
                                    nameAux &= formatPartialName(bloqueAux.partialName3.Trim())
                                Case 4
                                    nameAux &= formatPartialName(bloqueAux.partialName4.Trim())
                                Case 5
                                    nameAux &= formatPartialName(bloqueAux.partialName5.Trim())
                            End Select
                        End If
                    Next
                End If
            End If

            Return nameAux

        Catch ex As Exception
            MessageBox.Show("Procedimiento: " & ex.TargetSite.Name & "Error: " & ex.Message, "Error en el sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Forces every part to exactly four characters so that each part keeps a fixed position in the
    ''' name; "ABCDEF" becomes "ABCD".
    ''' </summary>
    Private Function formatPartialName(ByVal cadena As String) As String
        Dim tamano As Integer = 4
        If cadena.Length > tamano Then
            Return cadena.Substring(0, tamano)
        ElseIf cadena.Length < tamano Then 'Si son de menor tamano se completan con espacios, sin generar error...
            Return cadena.PadRight(tamano)
        Else
            Return cadena
        End If
    End Function

    ''' <summary>
    ''' Runs two passes over the prompt groups. In the first, every visible prompt in every visible
    ''' group must have text, and the first empty one gets focus and stops the run. In the second,
    ''' each visible, filled prompt of a group is copied into the hidden prompt with the same idCtrl
    ''' in each hidden group whose CtrlPadre equals that group's Id, so hidden child groups can
    ''' compose their book names in validateTables. An exception leaves the function's default
    ''' result, False.
    ''' </summary>
    Private Function validateMyControls() As Boolean
        Try
            'Se validan los controles vacíos de condiciones padres que se muestran visibles..
            For Each ctrlPum As Control In Me.PaAreaTrabajo.Controls
                If GetType(CTRL_REPPROMPT).Equals(ctrlPum.GetType) Then
                    Dim ctrl As CTRL_REPPROMPT = ctrlPum
                    If ctrl.Visible Then
                        Dim puntemp As CTRL_SELPROMPT
                        ' Every child of PnlPrompts is cast to CTRL_SELPROMPT here too; a control
                        ' of another type throws and ends in the catch.
                        For Each puntemp In ctrl.PnlPrompts.Controls
                            If puntemp.Visible Then
                                If puntemp.TxtPrompt.Text.Trim = String.Empty Then
                                    MessageBox.Show("Debe ingresar o seleccionar un valor para esta condiciones.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    puntemp.TxtPrompt.Focus()
                                    Return False
                                End If
                            End If
                        Next puntemp
                    End If
                End If
            Next ctrlPum
            'Se "copian" los valores ingresados por el usuario a controles no visibles que son condiciones hijas...
            For Each ctrlPum As Control In Me.PaAreaTrabajo.Controls
                If GetType(CTRL_REPPROMPT).Equals(ctrlPum.GetType) Then
                    Dim reppromp As CTRL_REPPROMPT = ctrlPum
                    For Each ctrlHijo As Control In Me.PaAreaTrabajo.Controls
                        If GetType(CTRL_REPPROMPT).Equals(ctrlHijo.GetType) Then
                            Dim ctrl As CTRL_REPPROMPT = ctrlHijo
                            ' Only hidden child groups receive values; a visible child keeps what
                            ' the user typed.
                            If ctrl.CtrlPadre = reppromp.Id AndAlso Not ctrl.Visible Then
                                Dim puntemp As CTRL_SELPROMPT
                                For Each ctrlPum2 As Control In reppromp.PnlPrompts.Controls
                                    If GetType(CTRL_SELPROMPT).Equals(ctrlPum2.GetType) Then
                                        puntemp = ctrlPum2
                                        If puntemp.Visible Then
                                            If puntemp.TxtPrompt.Text.Trim() <> String.Empty Then
                                                'El prompt esta visible pero con información, buscamos el prompt del mismo tipo pero oculto...
                                                Dim ctrlPromptAux As CTRL_SELPROMPT
                                                Dim controlAux As Control
                                                For Each ctrlPum3 As Control In ctrl.PnlPrompts.Controls
                                                    If GetType(CTRL_SELPROMPT).Equals(ctrlPum3.GetType) Then
                                                        controlAux = ctrlPum3
                                                        ctrlPromptAux = controlAux
                                                        ' Only the first hidden prompt with that idCtrl is
                                                        ' filled.
                                                        If ctrlPromptAux.idCtrl = puntemp.idCtrl AndAlso Not ctrlPromptAux.Visible Then
                                                            ctrlPromptAux.TxtPrompt.Text = puntemp.TxtPrompt.Text
                                                            Exit For
                                                        End If
                                                    End If
                                                Next ctrlPum3
                                            End If
                                        End If
                                    End If

                                Next ctrlPum2
                            End If
                        End If
                    Next ctrlHijo
                End If
            Next ctrlPum
            Return True

        Catch ex As Exception
            MessageBox.Show("Procedimiento: " & ex.TargetSite.Name & "Error: " & ex.Message, "Error en el sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' For each visible group, turns each filled prompt that has a HELP lookup into display text.
    ''' It queries the lookup table for the row whose CAMPO1 equals the typed value and joins CAMPO1
    ''' to CAMPO4 with spaces. The group's lines, plus any related book lines, become one block of
    ''' PROMPTSSELECTED, and the first three such prompts across all groups also set AditionalInfo1
    ''' to 3.
    ''' </summary>
    Private Sub getPromptValues()
        Try
            ' Only PROMPTSSELECTED and AditionalInfo3 are cleared; AditionalInfo1 and 2 keep
            ' earlier values unless this run reads at least one or two prompts.
            _PROMPTSSELECTED = String.Empty
            Me._AditionalInfo3 = String.Empty
            Dim ctrlAux As CTRL_SELPROMPT
            Dim myHelp As CLS_TAB_EST

            Dim rsAux As DataTable
            Dim sqlQuery As String
            Dim sqlConditions As String = String.Empty

            Dim columnValue As String = String.Empty
            ' Declared outside the group loop, so the count runs across every group and only the
            ' first three qualifying prompts overall set AditionalInfo values.
            Dim count As Integer = 0

            Dim dtVal As DataTable
            Dim dsBook As DataTable

            Dim auxStr As String = String.Empty
            For Each ctrlPum As Control In Me.PaAreaTrabajo.Controls
                If GetType(CTRL_REPPROMPT).Equals(ctrlPum.GetType) Then
                    Dim ctrl As CTRL_REPPROMPT = ctrlPum
                    If ctrl.Visible Then
                        Dim bookNameList2 As String = String.Empty
                        For Each ctrlAux In ctrl.PnlPrompts.Controls
                            If ctrlAux.Visible Then
                                If ctrlAux.TxtPrompt.Text.Trim <> String.Empty AndAlso ctrlAux.HELP IsNot Nothing Then
                                    myHelp = ctrlAux.HELP
                                    columnValue = String.Empty
                                    sqlConditions = String.Empty
                                    If Not myHelp.CAMPO1.Trim = String.Empty AndAlso Not myHelp.TABNOM.Trim = String.Empty Then 'si el prompt tiene seleccionada una tabla..
                                        'se consilda el query de la consulta 
                                        '"Select " & CAMPO1 & (CAMPO2,CAMPO3,CAMPO4 si hay mas campos) from " & Tabla
                                        sqlQuery = "Select " & myHelp.CAMPO1 & IIf(myHelp.CAMPO2.Trim <> String.Empty, "," & myHelp.CAMPO2, String.Empty) & _
                                                   IIf(myHelp.CAMPO3.Trim <> String.Empty, "," & myHelp.CAMPO3, String.Empty) & _
                                                   IIf(myHelp.CAMPO4.Trim <> String.Empty, "," & myHelp.CAMPO4, String.Empty) & _
                                                   " from " & myHelp.TABNOM


                                        ' Fetches at most one row, using Oracle's rownum, only to
                                        ' read the data type of CAMPO1, which decides whether the
                                        ' typed value is quoted.
                                        dtVal = SqlHelper.ExecuteDatatable(sqlQuery & " where rownum <= 1", CONFIG.CONN_STRING_BOOK)
                                        If Not dtVal Is Nothing AndAlso dtVal.Columns.Count > 0 Then
                                            ' Text and date columns get a quoted literal with
                                            ' single quotes doubled, so O'Neil becomes 'O''Neil'.
                                            If GetType(String).Equals(dtVal.Columns(myHelp.CAMPO1).DataType) OrElse GetType(Date).Equals(dtVal.Columns(myHelp.CAMPO1).DataType) Then
                                                sqlConditions = " where " & myHelp.CAMPO1 & " = '" & ctrlAux.TxtPrompt.Text.Trim.Replace("'", "''") & "'"
                                            Else
                                                Dim valorNum As String = ctrlAux.TxtPrompt.Text.Trim
                                                ' A non-numeric value for a numeric column is sent
                                                ' as a quoted literal instead of bare text.
                                                If Not IsNumeric(valorNum) Then valorNum = "'" & valorNum.Replace("'", "''") & "'"
                                                sqlConditions = " where " & myHelp.CAMPO1 & " = " & valorNum
                                            End If
                                        End If
                                        rsAux = Nothing
                                        ' Without column information no condition is built, the
                                        ' lookup is skipped and columnValue stays empty.
                                        If sqlConditions <> String.Empty Then rsAux = SqlHelper.ExecuteDatatable(sqlQuery & sqlConditions, CONFIG.CONN_STRING_BOOK)
                                        If Not rsAux Is Nothing AndAlso rsAux.Rows.Count > 0 Then
                                            columnValue = String.Empty
                                            columnValue &= rsAux.Rows(0)(myHelp.CAMPO1)
                                            If myHelp.CAMPO2 <> String.Empty AndAlso rsAux.Columns.Contains(myHelp.CAMPO2) Then columnValue &= " " & rsAux.Rows(0)(myHelp.CAMPO2)
                                            If myHelp.CAMPO3 <> String.Empty AndAlso rsAux.Columns.Contains(myHelp.CAMPO3) Then columnValue &= " " & rsAux.Rows(0)(myHelp.CAMPO3)
                                            If myHelp.CAMPO4 <> String.Empty AndAlso rsAux.Columns.Contains(myHelp.CAMPO4) Then columnValue &= " " & rsAux.Rows(0)(myHelp.CAMPO4)

                                        End If
                                    End If
                                    myHelp = Nothing
                                    ' A prompt whose lookup found nothing still counts, and it
                                    ' adds an empty line once the list already has text.
                                    bookNameList2 &= IIf(bookNameList2 <> String.Empty, vbCrLf & columnValue.Trim, columnValue.Trim)
                                    count += 1
                                    Select Case count
                                        Case 1 'El primer prompt es asumido como el nombre del Proyecto...
                                            Me._AditionalInfo1 = ctrlAux.TxtPrompt.Text.Trim
                                            ' Keeps the text from the sixth character on, so "0012
                                            ' Tower A" gives "Tower A".
                                            Me._AditionalInfo1 = Mid(columnValue.Trim, 6)
                                        Case 2
                                            Me._AditionalInfo2 = ctrlAux.TxtPrompt.Text.Trim
                                            ' Keeps the text from the fourth character on, so "A1
                                            ' North" gives "North".
                                            Me._AditionalInfo2 = Mid(columnValue.Trim, 4)
                                        Case 3
                                            Me._AditionalInfo3 = ctrlAux.TxtPrompt.Text.Trim
                                            Me._AditionalInfo3 = columnValue.Trim
                                    End Select
                                End If
                            End If
                        Next ctrlAux
                        ' Related books are listed only when the third prompt did not set
                        ' AditionalInfo3 and validateTables recorded book ids. The list is cleared
                        ' afterwards, so only the first visible group that reaches this point gets
                        ' these lines.
                        If Me._AditionalInfo3 = String.Empty AndAlso Not _bookList Is Nothing AndAlso _bookList.Count > 0 Then
                            Me._AditionalInfo3 = String.Empty
                            Dim bookName As String
                            Dim bookNameFather As String = String.Empty
                            Dim tablename As String
                            'Se obtienen los nombres de los libros relacionados..
                            For Each id As Integer In _bookList
                                Dim blqHermano As CLS_BLOQUE = New CLS_BLOQUE(id)
                                tablename = blqHermano.TAB_ENC
                                ' Runs the text "delibrosense" followed by the header table name
                                ' against the system connection; the DESCRIPCION of the first row
                                ' names the book, with fallback text when that column is null or
                                ' no row comes back.
                                dsBook = SqlHelper.ExecuteDatatable("delibrosense " & tablename, CONFIG.SystemConnectionString)
                                If Not dsBook Is Nothing AndAlso dsBook.Rows.Count > 0 Then
                                    bookName = IIf(Not IsDBNull(dsBook.Rows(0).Item("DESCRIPCION")), dsBook.Rows(0).Item("DESCRIPCION"), "nombre no establecido")
                                Else
                                    bookName = "Descripción no establecida"
                                End If
                                Dim templateBook As String = blqHermano.DES_BLOQ
                                ' The fourth character of DES_BLOQ is compared with two General
                                ' constants; a book that matches neither is left out of the list.
                                If Mid(templateBook, 4, 1) = General.LIBRO_PADRE Then
                                    auxStr = "Libro Padre : " & bookName
                                    bookNameFather &= IIf(bookNameFather <> String.Empty, vbCrLf & auxStr.Trim, auxStr.Trim)
                                End If
                                If Mid(templateBook, 4, 1) = General.LIBRO_HERMANO Then
                                    auxStr = "Libro Hermano 1: " & bookName
                                    bookNameFather &= IIf(bookNameFather <> String.Empty, vbCrLf & auxStr.Trim, auxStr.Trim)
                                End If
                            Next id
                            Me._AditionalInfo3 = bookNameFather
                            bookNameList2 &= IIf(bookNameList2 <> String.Empty, vbCrLf & bookNameFather.Trim, bookNameFather.Trim)
                            _bookList.Clear()
                        End If
                        If bookNameList2.Trim() <> String.Empty Then
                            ' Groups are separated by CRLF, and a group with no text adds nothing.
                            Me._PROMPTSSELECTED &= IIf(Me._PROMPTSSELECTED.Trim() <> String.Empty, vbCrLf & bookNameList2, bookNameList2)
                        End If
                    End If
                End If
            Next ctrlPum

        Catch ex As Exception
            MessageBox.Show("Procedimiento: " & ex.TargetSite.Name & "Error: " & ex.Message, "Error en el sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Creates one CTRL_REPPROMPT per prompt row inside PaAreaTrabajo, numbering them from 1 in row
    ''' order. When validReportPromps passes and there are several rows, a row with idFather 0
    ''' starts a top-level group and each following row is tied to the number of the most recent
    ''' such row. Otherwise every group is top level with parent 0.
    ''' </summary>
    Private Sub generateReportQuery()
        Dim ctrlReport As CTRL_REPPROMPT
        Dim rowAux As DataRow
        Dim i As Integer = 1
        Dim idBook As Integer = 0

        Try
            If Not _dtPrompts Is Nothing AndAlso _dtPrompts.Rows.Count > 0 Then
                If validReportPromps() Then 'Si Se trata del reporte COMPLEJO...
                    If _dtPrompts.Rows.Count = 1 Then 'Si se trata de un reporte del tipo mono libro...
                        ctrlReport = New CTRL_REPPROMPT(Me.PaAreaTrabajo, _dtPrompts.Rows(0), _DTBOOKS, 1, 0)
                        ctrlReport.addControl()
                    Else
                        For Each rowAux In _dtPrompts.Rows
                            ' Children must follow their parent in row order. A child before any
                            ' parent, or a row with a null idFather, gets the last parent number
                            ' seen, or 0 if none. Example: idFather values 0, 5, 5, 0, 7 give
                            ' numbers 1 to 5 with parents 0, 1, 1, 0, 4.
                            If Not IsDBNull(rowAux("idFather")) AndAlso rowAux("idFather") = 0 Then
                                ctrlReport = New CTRL_REPPROMPT(Me.PaAreaTrabajo, rowAux, _DTBOOKS, i, 0)
                                idBook = i
                            Else
                                ctrlReport = New CTRL_REPPROMPT(Me.PaAreaTrabajo, rowAux, _DTBOOKS, i, idBook)
                            End If
                            ctrlReport.addControl()
                            i += 1
                        Next rowAux
                    End If
                Else 'Si es el reporte mas simple...
                    For Each rowAux In _dtPrompts.Rows
                        ctrlReport = New CTRL_REPPROMPT(Me.PaAreaTrabajo, rowAux, _DTBOOKS, i, 0)
                        ctrlReport.addControl()
                        i += 1
                    Next rowAux
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Procedimiento: " & ex.TargetSite.Name & "Error: " & ex.Message, "Error en el sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when every row with idFather above 0 maps to the same template from
    ''' getTemplateFromBook, including when no row has one. It returns False on the first mismatch,
    ''' for an empty or missing table and after an exception. The first template found becomes the
    ''' baseline, but a baseline of 0 lets the next row's template replace it.
    ''' </summary>
    Private Function validReportPromps() As Boolean
        Dim count As Integer = 0
        Try
            If Not _dtPrompts Is Nothing AndAlso _dtPrompts.Rows.Count > 0 Then
                For Each row As DataRow In _dtPrompts.Rows
                    If Not IsDBNull(row("idFather")) AndAlso row("idFather") > 0 Then
                        If count = 0 Then
                            count = CLS_BLOQUE.getTemplateFromBook(row("idFather"))
                        ElseIf count <> CLS_BLOQUE.getTemplateFromBook(row("idFather")) Then
                            Return False
                        End If
                    End If
                Next row
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show("Procedimiento: " & ex.TargetSite.Name & "Error: " & ex.Message, "Error en el sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Adds 60 pixels to the summed heights of the prompt groups, so three groups of 80 give a
    ''' height of 300.
    ''' </summary>
    Private Sub setHeight()
        Dim heightAux As Integer = 0
        Try
            For Each ctrlPum As Control In Me.PaAreaTrabajo.Controls
                If GetType(CTRL_REPPROMPT).Equals(ctrlPum.GetType) Then
                    Dim ctrl As CTRL_REPPROMPT = ctrlPum
                    heightAux += ctrl.Height
                End If
            Next ctrlPum

            Me.Height = heightAux + 60
        Catch ex As Exception
            MessageBox.Show("Procedimiento: " & ex.TargetSite.Name & "Error: " & ex.Message, "Error en el sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sums the heights of every control already in the host panel; the result equals their bottom
    ''' edge only if they are stacked edge to edge from y 0. Two controls of 120 and 200 put this
    ''' one at y 320, and an exception returns 0.
    ''' </summary>
    Private Function getUpperLocation() As Integer
        Try
            Dim alturaAux As Integer = 0
            For Each ctrlPum As Control In _PNLAREATRABAJO.Controls
                alturaAux += ctrlPum.Height
            Next ctrlPum
            Return alturaAux
        Catch ex As Exception
            MessageBox.Show("Procedimiento: " & ex.TargetSite.Name & "Error: " & ex.Message, "Error en el sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

End Class
End Namespace
