' Lets the user swap the books a report query refers to for other books of the same template, and
' rewrites the query text to match. On first activation the form hides itself, loads the book
' table (idBook, bookName) from CLS_BLOQUE, parses the key string into rows of two grid tables
' (single books into DtDetHD, book lists into TbBook), and asks a prompt dialog for new name
' parts. Accepted new names go into each row's dynmicValue column. Button1_Click then swaps each
' changed book's TAB_ENC and TAB_DET text in the query for the chosen book's, sets SeleccionOk and
' closes, after which callers read QueryResult. F4 in a dynmicValue cell opens a book selector as
' a manual alternative.
Namespace eBook
Public Class frmRemplaceBooksinWS
    ''' <summary>
    ''' True until the first Activated event runs the setup; it is cleared there so later
    ''' activations do not parse keys again, add rows twice or wire the grid handlers a second time.
    ''' </summary>
    Private eh As Boolean = True
    ''' <summary>
    ''' Keeps the query as passed in; _QueryResult starts with the same text and is the value
    ''' replaceStringQuery edits.
    ''' </summary>
    Dim strQuery As String = String.Empty
    Dim strCadena As String = String.Empty
    ''' <summary>
    ''' Filled in the Activated handler before CreateDataSets, because CreateDataSets,
    ''' replaceStringQuery and getIdBook all filter it by idBook or bookName.
    ''' </summary>
    Dim tbBookTypeKeys As DataTable
    ''' <summary>
    ''' Set only at the end of Button1_Click, so it stays False when the form closes from the
    ''' book-not-found branch or in any other way.
    ''' </summary>
    Private _SeleccionOK As Boolean = False
    Private _QueryResult As String = String.Empty
    ''' <summary>
    ''' Only the idReport value of the first row is read, to load the report prompts.
    ''' </summary>
    Private _data As System.Data.DataTable

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Cadena is the "|"-separated key string parsed by CreateDataSets; dtReport needs an idReport
    ''' column in its first row or no prompt dialog is shown.
    ''' </summary>
    Public Sub New(ByVal Query As String, ByVal Cadena As String, ByVal dtReport As System.Data.DataTable)
        MyBase.New()

        'Como llamada requerida por el Diseñador de Windows Forms
        InitializeComponent()

        strQuery = Query
        strCadena = Cadena
        _QueryResult = Query
        _data = dtReport
    End Sub

#Region "       IMPLEMENTATION  -   Properties   "
    Public ReadOnly Property QueryResult As String
        Get
            Return _QueryResult
        End Get
    End Property
    Public ReadOnly Property SeleccionOk As Boolean
        Get
            Return _SeleccionOK
        End Get
    End Property
#End Region

#Region "       IMPLEMENTATION  -   Event Handling   "

    ''' <summary>
    ''' The order matters: tbBookTypeKeys must be loaded before CreateDataSets, which disposes the
    ''' form when that table is empty, and FillTablesBooks accepts the parsed rows before
    ''' remplazeBook edits them, so that only those edits count as modified.
    ''' </summary>
    Private Sub ConfiguracionImportaciones_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            Me.Cursor = Cursors.WaitCursor
            If eh = True Then
                eh = False
                ' Hidden so the user only sees the prompt dialog; the form then closes through
                ' remplazeBook, either via Button1_Click or through its not-found branch.
                Me.Hide()
                '** Select de master de contratos
                tbBookTypeKeys = CLS_BLOQUE.GetAllDescBloques()
                Call CreateDataSets()
                Call FillTablesBooks()
                Call remplazeBook()
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR IN [" & ex.TargetSite.Name & "]: " & ex.Message, "eBook", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' ModifiedCurrent returns only rows changed since the AcceptChanges in
            ' FillTablesBooks, that is, rows whose dynmicValue was set by remplazeBook or through
            ' the grid. DtDetHD rows are applied first, then TbBook rows, all into the same
            ' _QueryResult.
            Dim changes As DataRow() = DtDetHD.Select(String.Empty, String.Empty, DataViewRowState.ModifiedCurrent)
            Call replaceStringQuery(changes)
            Dim changesTbBook As DataRow() = TbBook.Select(String.Empty, String.Empty, DataViewRowState.ModifiedCurrent)
            Call replaceStringQuery(changesTbBook)

            _SeleccionOK = True

            Me.Close()
        Catch ex As Exception
            MessageBox.Show("ERROR IN [" & ex.TargetSite.Name & "]: " & ex.Message, "eBook", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles BtnHelpSQL.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Runs the whole prompt-and-replace cycle again; because remplazeBook ends by calling
            ' Button1_Click, a run that finds every book closes the form.
            Call remplazeBook()
        Catch ex As Exception
            MessageBox.Show("ERROR IN [" & ex.TargetSite.Name & "]: " & ex.Message, "eBook", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shows the report's prompt dialog, builds a new book name for every grid row whose idBook
    ''' matches a prompt control, and stores it in dynmicValue only when that book exists and shares
    ''' the old book's template.
    ''' </summary>
    Private Sub remplazeBook()
        Dim _idBookName As Integer = 0
        Dim dr As DataRow
        Try
            Me.Cursor = Cursors.WaitCursor

            If _data IsNot Nothing AndAlso _data.Rows.Count > 0 Then
                ' Without report rows, or with no prompts for the report, no row is touched and
                ' the query comes back unchanged through the Button1_Click call below.
                Dim dataInf As DataTable = CLS_CONFIGIMPORTEXCEL.getReportPrompts(CInt(_data.Rows(0)("idReport")))

                If dataInf IsNot Nothing Then
                    If dataInf.Rows.Count > 0 Then
                        ' The dialog is used after ShowDialog returns, because its prompt controls
                        ' are read while the rows are processed; Using disposes it afterwards.
                        Using FORM As New frmInputRepPrompts(dataInf, tbBookTypeKeys)
                        FORM.ShowDialog()
                        If FORM.SELECCIONOK = True Then
                            If FORM.pnlAreaTrabajo.Controls.Count > 0 Then
                                For Each dr In DtDetHD.Rows
                                    ' Rows without a positive idBook are skipped. Each row is
                                    ' compared with every prompt control, so when several controls
                                    ' carry the same idBook, a later accepted name overwrites an
                                    ' earlier one.
                                    If Not IsDBNull(dr("idBook")) AndAlso dr("idBook") > 0 Then
                                        For Each Ctrl As CTRL_REPPROMPT In FORM.pnlAreaTrabajo.Controls
                                            If dr("idBook") = Ctrl.idBook Then
                                                ' An empty result (book without partialName1, or an
                                                ' error) leaves the row alone.
                                                Dim newBookID As String = replaceBookCoreName(CInt(dr("idBook")), Ctrl)
                                                If newBookID.Trim <> String.Empty Then
                                                    'actualizacion de query
                                                    If dr("bookName").ToString.Trim.ToUpper <> newBookID.Trim.ToUpper Then
                                                        _idBookName = CLS_BLOQUE.getBookIdFromName(newBookID)
                                                        If _idBookName > 0 Then
                                                            ' A book with a different template is refused with a
                                                            ' message and the row keeps its old value; the loop
                                                            ' goes on with the other rows.
                                                            If CLS_BLOQUE.getTemplateFromBook(_idBookName) = CLS_BLOQUE.getTemplateFromBook(CInt(dr("idBook"))) Then
                                                                dr("dynmicValue") = newBookID
                                                            Else
                                                                MessageBox.Show("[" & newBookID & "] is different of [" & dr("bookName").ToString.Trim, "Information Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                            End If
                                                        Else
                                                            MessageBox.Show("BOOK [" & newBookID & "] NOT FOUND IN DATABASE... " & vbCrLf & "This report will be not executed", "replace Book Prompt", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                            ' Closing here skips the Button1_Click call:
                                                            ' SeleccionOk stays False, QueryResult keeps the
                                                            ' original query, and the remaining rows are not
                                                            ' processed.
                                                            Me.Close()
                                                            Exit Sub
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next
                                    End If
                                Next


                                ' TbBook rows follow the same rules as DtDetHD rows above.
                                For Each dr In TbBook.Rows
                                    If Not IsDBNull(dr("idBook")) AndAlso dr("idBook") > 0 Then
                                        For Each Ctrl As CTRL_REPPROMPT In FORM.pnlAreaTrabajo.Controls
                                            If dr("idBook") = Ctrl.idBook Then
                                                Dim newBookID As String = replaceBookCoreName(CInt(dr("idBook")), Ctrl)
                                                If newBookID.Trim <> String.Empty Then
                                                    'actualizacion de query
                                                    If dr("bookName").ToString.Trim.ToUpper <> newBookID.Trim.ToUpper Then
                                                        _idBookName = CLS_BLOQUE.getBookIdFromName(newBookID)
                                                        If _idBookName > 0 Then
                                                            If CLS_BLOQUE.getTemplateFromBook(_idBookName) = CLS_BLOQUE.getTemplateFromBook(CInt(dr("idBook"))) Then
                                                                dr("dynmicValue") = newBookID
                                                            Else
                                                                MessageBox.Show("[" & newBookID & "] is different of [" & dr("bookName").ToString.Trim, "Information Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                            End If
                                                        Else
                                                            MessageBox.Show("BOOK [" & newBookID & "] NOT FOUND IN DATABASE... " & vbCrLf & "This report will be not executed", "replace Book Prompt", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                            ' Any DtDetHD rows set above are not applied either,
                                                            ' since replaceStringQuery never runs on this path.
                                                            Me.Close()
                                                            Exit Sub
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next
                                    End If
                                Next
                            End If
                        End If
                        End Using
                    End If
                End If
            End If
            ' Every pass that finds all new books ends as if Aceptar were pressed: the query is rewritten, SeleccionOk
            ' becomes True and the form closes. This happens even when there is no report data or
            ' no prompt.
            Me.Button1_Click(sender:=Me.Button1, e:=New EventArgs)


        Catch ex As Exception
            MessageBox.Show("ERROR IN [" & ex.TargetSite.Name & "]: " & ex.Message, "eBook", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Forces a name part to exactly four characters so every part has a fixed place in the joined
    ''' name: "AB" becomes "AB  ", "ABCDEF" becomes "ABCD", and "ABCD" stays the same.
    ''' </summary>
    Private Function checkValueSize(ByVal phrase As String) As String
        Dim checkvalue As String
        Dim valueSize As Integer = 4

        valueSize = 4

        If phrase.Length > valueSize Then
            checkvalue = phrase.Substring(0, valueSize)
        ElseIf phrase.Length < valueSize Then
            checkvalue = phrase.PadRight(valueSize)
        Else
            checkvalue = phrase
        End If

        Return checkvalue

    End Function

    ''' <summary>
    ''' Builds the new name from five slots, each cut or padded to four characters by
    ''' checkValueSize. Slot i takes the text of the prompt control with idCtrl = i when that text
    ''' is not blank, and otherwise the book's own partialName i. Example: parts "ABCD", "EF",
    ''' "GHIJ", "KLMN", "OPQR" with "XY" typed for slot 2 give "ABCDXY  GHIJKLMNOPQR".
    ''' </summary>
    Private Function replaceBookCoreName(ByVal idBook As Integer, ByVal ctl As CTRL_REPPROMPT) As String

        Try
            Dim strValue As String = String.Empty

            If idBook > 0 Then
                Dim oBook As New CLS_BLOQUE(idBook)

                ' A book whose partialName1 is blank is treated as having no parts, and the method
                ' returns an empty string.
                If oBook.partialName1.Trim <> String.Empty Then
                    Dim found As Boolean = False
                    For i As Integer = 1 To 5 Step 1
                        found = False
                        Select Case i
                            Case 1
                                ' Every control in Panel1 is taken as a CTRL_SELPROMPT; only the
                                ' first one with this slot's idCtrl and non-blank text is used.
                                For Each ctlDetail As CTRL_SELPROMPT In ctl.Panel1.Controls
                                    If (ctlDetail.idCtrl = i) AndAlso ctlDetail.txtValue.Text.Trim <> String.Empty Then
                                        strValue = strValue & checkValueSize(ctlDetail.txtValue.Text.Trim)
                                        found = True
                                        Exit For
                                    End If
                                Next

                                ' An empty later part still adds four spaces, so the name keeps
                                ' its length; callers compare trimmed values.
                                If found = False Then strValue = strValue & checkValueSize(oBook.partialName1.Trim)

                            Case 2
                                For Each ctlDetail As CTRL_SELPROMPT In ctl.Panel1.Controls
                                    If (ctlDetail.idCtrl = i) AndAlso ctlDetail.txtValue.Text.Trim <> String.Empty Then
                                        strValue = strValue & checkValueSize(ctlDetail.txtValue.Text.Trim)
                                        found = True
                                        Exit For
                                    End If
                                Next

                                If found = False Then strValue = strValue & checkValueSize(oBook.partialName2.Trim)

                            Case 3
                                For Each ctlDetail As CTRL_SELPROMPT In ctl.Panel1.Controls
                                    If (ctlDetail.idCtrl = i) AndAlso ctlDetail.txtValue.Text.Trim <> String.Empty Then
                                        strValue = strValue & checkValueSize(ctlDetail.txtValue.Text.Trim)
                                        found = True
                                        Exit For
                                    End If
                                Next

                                If found = False Then strValue = strValue & checkValueSize(oBook.partialName3.Trim)

                            Case 4
                                For Each ctlDetail As CTRL_SELPROMPT In ctl.Panel1.Controls
                                    If (ctlDetail.idCtrl = i) AndAlso ctlDetail.txtValue.Text.Trim <> String.Empty Then
                                        strValue = strValue & checkValueSize(ctlDetail.txtValue.Text.Trim)
                                        found = True
                                        Exit For
                                    End If
                                Next

                                If found = False Then strValue = strValue & checkValueSize(oBook.partialName4.Trim)

                            Case 5
                                For Each ctlDetail As CTRL_SELPROMPT In ctl.Panel1.Controls
                                    If (ctlDetail.idCtrl = i) AndAlso ctlDetail.txtValue.Text.Trim <> String.Empty Then
                                        strValue = strValue & checkValueSize(ctlDetail.txtValue.Text.Trim)
                                        found = True
                                        Exit For
                                    End If
                                Next

                                If found = False Then strValue = strValue & checkValueSize(oBook.partialName5.Trim)
                        End Select
                    Next
                End If
            End If

            Return strValue
        Catch ex As Exception
            MessageBox.Show("ERROR IN [" & ex.TargetSite.Name & "]: " & ex.Message, "eBook", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The empty string makes remplazeBook skip the row instead of failing.
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' For each changed row, looks up the texts that identify the row's current book (TAB_ENC and
    ''' TAB_DET, upper-cased) and the texts of the book named in dynmicValue, and swaps them in
    ''' _QueryResult. Example: a row whose book has TAB_ENC "ENC_A" and a new book with "ENC_B"
    ''' turns every "ENC_A" in the query into "ENC_B". Rows are applied in turn, each one working on
    ''' the result of the previous.
    ''' </summary>
    Private Sub replaceStringQuery(ByVal changes As DataRow())
        Dim r As DataRow
        Dim TAB_ENC As String = String.Empty
        Dim TAB_DET As String = String.Empty
        Dim TAB_ENC_NEW_BOOK As String = String.Empty
        Dim TAB_DET_NEW_BOOK As String = String.Empty
        Try

            If changes.Length > 0 Then
                For i As Integer = 0 To changes.Length - 1 Step 1
                    r = changes(i)

                    ' Rows with a blank dynmicValue or an idBook that is blank, non-numeric or not
                    ' above zero are skipped.
                    If r("dynmicValue").ToString.Trim <> String.Empty AndAlso r("idBook").ToString.Trim <> String.Empty Then
                        If IsNumeric(r("idBook").ToString.Trim) Then
                            If CInt(r("idBook").ToString.Trim) > 0 Then

                                Dim oBook As New CLS_BLOQUE(CInt(r("idBook")))

                                ' Despite the _NEW_BOOK names, these come from the row's current
                                ' idBook and are the texts searched for in the query.
                                TAB_ENC_NEW_BOOK = oBook.TAB_ENC.Trim.ToUpper
                                TAB_DET_NEW_BOOK = oBook.TAB_DET.Trim.ToUpper

                                TAB_ENC = String.Empty
                                TAB_DET = String.Empty
                                ' Only the first catalogue row with this bookName supplies the
                                ' replacement texts; with no match both stay empty and the query
                                ' is left as it is for this row.
                                Dim ary() As DataRow = tbBookTypeKeys.Select("bookName='" & r("dynmicValue").ToString.Trim & "'")

                                If ary.Length > 0 Then
                                    Dim oBook_New = New CLS_BLOQUE(CInt(ary(0)("idBook")))
                                    TAB_ENC = oBook_New.TAB_ENC.Trim.ToUpper
                                    TAB_DET = oBook_New.TAB_DET.Trim.ToUpper
                                End If

                                If TAB_ENC_NEW_BOOK.Trim <> String.Empty And TAB_ENC.Trim <> String.Empty Then
                                    ' Replace swaps every occurrence, including inside longer
                                    ' words, and by default compares case-sensitively, so text
                                    ' that differs in case from the upper-cased search value is
                                    ' not changed.
                                    _QueryResult = Replace(_QueryResult, TAB_ENC_NEW_BOOK.Trim, TAB_ENC.Trim)
                                End If

                                If TAB_DET_NEW_BOOK.Trim <> String.Empty AndAlso TAB_DET.Trim <> String.Empty Then
                                    _QueryResult = Replace(_QueryResult, TAB_DET_NEW_BOOK.Trim, TAB_DET.Trim)
                                End If

                            End If
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            ' Rethrown so that Button1_Click shows the error and neither sets SeleccionOk nor
            ' closes.
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Splits strCadena on "|" and turns each token into grid rows: a "§idBook" token adds one
    ''' DtDetHD row and a "§idBooks" token adds one TbBook row per id. Ids missing from
    ''' tbBookTypeKeys add nothing. Returns True after parsing or after disposing the form, and the
    ''' default False on an error.
    ''' </summary>
    Private Function CreateDataSets() As Boolean
        Try
            If strCadena.Trim <> String.Empty AndAlso Not tbBookTypeKeys Is Nothing AndAlso tbBookTypeKeys.Rows.Count > 0 Then
                Dim llaves() As String = Split(strCadena, "|")

                If llaves.Length > 0 Then
                    Dim llave() As String
                    Dim dr As DataRow
                    Dim drr As DataRow()
                    Dim ll As String
                    Dim newBookID As Integer
                    Dim lp As Integer
                    Dim idBook As String

                    For i As Integer = 0 To llaves.Length - 1 Step 1
                        ll = llaves(i)
                        If Not ll Is Nothing Then
                            If ll.Trim <> String.Empty Then
                                ' The id is the text from the sixth character on, which must be
                                ' numeric. A "§idBooks" token also contains "§idBook", so it
                                ' reaches the branch below only when this numeric test fails.
                                If InStr(ll.Trim, "§idBook") > 0 AndAlso ll.Length > 5 AndAlso Mid(ll, 6).Trim <> String.Empty AndAlso IsNumeric(Mid(ll, 6)) Then
                                    lp = CInt(Mid(ll, 6))
                                    drr = tbBookTypeKeys.Select("idBook=" & lp)
                                    If drr.Length > 0 Then
                                        dr = DtDetHD.NewRow
                                        dr("idBook") = lp
                                        dr("bookName") = drr(0)("bookName")
                                        DtDetHD.Rows.Add(dr)
                                    End If
                                ElseIf InStr(ll.Trim, "§idBooks") > 0 AndAlso ll.Length > 5 AndAlso Mid(ll, 6).Trim <> String.Empty Then
                                    ' The text from the sixth character on is split on ";"; blank
                                    ' and non-numeric entries are skipped.
                                    llave = Split(Mid(ll, 6), ";")
                                    If llave.Length > 0 Then
                                        For Each idBook In llave
                                            If Not idBook Is Nothing AndAlso idBook.Trim <> String.Empty Then
                                                If IsNumeric(idBook) Then
                                                    newBookID = CInt(idBook)
                                                    drr = tbBookTypeKeys.Select("idBook=" & newBookID)
                                                    If drr.Length > 0 Then
                                                        dr = TbBook.NewRow
                                                        dr("idBook") = newBookID
                                                        dr("bookName") = drr(0)("bookName")
                                                        TbBook.Rows.Add(dr)
                                                    End If
                                                End If
                                            End If
                                        Next
                                    End If
                                End If
                            End If

                        End If
                    Next
                Else
                    MyBase.Dispose()
                End If

            Else
                ' With no key string or an empty book table the form is disposed, but the method
                ' still returns True.
                MyBase.Dispose()
            End If


            Return True
        Catch ex As Exception
            MessageBox.Show("ERROR IN [" & ex.TargetSite.Name & "]: " & ex.Message, "eBook", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' AcceptChanges marks the parsed rows Unchanged, which is the baseline Button1_Click uses to
    ''' find rows edited later. The handlers then attach to the editing text box of the dynmicValue
    ''' column in each grid's first table style; both grids share the key filter and status-bar
    ''' handlers, and only the F4 handler differs per grid. It runs once per form because of the eh
    ''' guard.
    ''' </summary>
    Private Sub FillTablesBooks()
        Try

            DtDetHD.AcceptChanges()
            TbBook.AcceptChanges()

            AddHandler CType(Me.DataGrid1.TableStyles(0).GridColumnStyles("dynmicValue"), DataGridTextBoxColumn).TextBox.KeyDown, AddressOf Dg_KeyDown 'assign the event to the textbox
            AddHandler CType(Me.DataGrid1.TableStyles(0).GridColumnStyles("dynmicValue"), DataGridTextBoxColumn).TextBox.KeyPress, AddressOf ValueTapping 'assign the event to the textbox
            AddHandler CType(Me.DataGrid1.TableStyles(0).GridColumnStyles("dynmicValue"), DataGridTextBoxColumn).TextBox.GotFocus, AddressOf Dg_GotFocus 'assign the event to the textbox
            AddHandler CType(Me.DataGrid1.TableStyles(0).GridColumnStyles("dynmicValue"), DataGridTextBoxColumn).TextBox.Leave, AddressOf Dg_KeyLeave 'assign the event to the textbox

            AddHandler CType(Me.DataGrid.TableStyles(0).GridColumnStyles("dynmicValue"), DataGridTextBoxColumn).TextBox.KeyDown, AddressOf Dg_KeyDown1 'assign the event to the textbox
            AddHandler CType(Me.DataGrid.TableStyles(0).GridColumnStyles("dynmicValue"), DataGridTextBoxColumn).TextBox.KeyPress, AddressOf ValueTapping 'assign the event to the textbox
            AddHandler CType(Me.DataGrid.TableStyles(0).GridColumnStyles("dynmicValue"), DataGridTextBoxColumn).TextBox.GotFocus, AddressOf Dg_GotFocus 'assign the event to the textbox
            AddHandler CType(Me.DataGrid.TableStyles(0).GridColumnStyles("dynmicValue"), DataGridTextBoxColumn).TextBox.Leave, AddressOf Dg_KeyLeave 'assign the event to the textbox

        Catch ex As Exception
            MessageBox.Show("ERROR IN [" & ex.TargetSite.Name & "]: " & ex.Message, "eBook", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ValueTapping(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        With e
            ' Letters and digits are marked handled so they never reach the cell, leaving the F4
            ' selector to supply the value; other keys such as Backspace still pass through.
            If Char.IsLetterOrDigit(.KeyChar) = True Then
                e.Handled = True
            End If
        End With
    End Sub

    Private Sub Dg_GotFocus(sender As Object, e As EventArgs)
        With Me
            ' The hint shows while a dynmicValue cell is being edited and is cleared in
            ' Dg_KeyLeave.
            .StaBar.Panels(1).Text = "Press F4 to search a book"
        End With
    End Sub

    Private Sub Dg_KeyLeave(sender As Object, e As EventArgs)
        With Me
            .StaBar.Panels(1).Text = String.Empty
        End With
    End Sub

    ''' <summary>
    ''' Capture F4 key to search a book
    ''' </summary>
    ''' <param name="sender">Datagrid</param>
    ''' <param name="e">Control keys</param>
    ''' <remarks></remarks>
    Private Sub Dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.F4 Then
                ' The sender is the cell's editing text box, passed on so getIdBook can write the
                ' chosen name into it.
                getIdBook(sender, Me.DataGrid1)
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR IN [" & ex.TargetSite.Name & "]: " & ex.Message, "eBook", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Capture F4 key to search a book
    ''' </summary>
    ''' <param name="sender">Datagrid</param>
    ''' <param name="e">Control keys</param>
    ''' <remarks></remarks>
    Private Sub Dg_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.F4 Then
                ' Same as Dg_KeyDown, but for the second grid.
                getIdBook(sender, Me.DataGrid)
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR IN [" & ex.TargetSite.Name & "]: " & ex.Message, "eBook", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region


#Region "       IMPLEMENTATION  -   Methods   "
    ''' <summary>
    ''' Reads the first column of the grid's current row as a book name, loads that book, and offers
    ''' the books that CLS_BLOQUE.getBooksInfo_from_CveDoc returns for its CVE_DOC in a selector
    ''' keyed on bookName. The chosen name is written into the editing text box and into the current
    ''' cell.
    ''' </summary>
    Private Sub getIdBook(ByVal sender As Object, ByVal dg As System.Windows.Forms.DataGrid)
        Dim ARY() As DataRow
        Dim dtResult As DataTable = Nothing

        Try
            ' When the name is not in tbBookTypeKeys, dtResult stays Nothing and the "no book"
            ' message is shown.
            ARY = tbBookTypeKeys.Select("bookName='" & dg(dg.CurrentRowIndex, 0).ToString.Trim & "'")
            If ARY.Length > 0 Then
                Dim oBook As New CLS_BLOQUE(CInt(ARY(0)("idBook")))

                Dim dt As DataTable = CLS_BLOQUE.getBooksInfo_from_CveDoc(oBook.CVE_DOC)
                dtResult = dt
            End If


            If Not dtResult Is Nothing AndAlso dtResult.Rows.Count > 0 Then

                Dim resultadoAyuda As DataRow = LORVAVEX.EVRERA.Funciones.ayudaF4x_(dtResult,
                                                          String.Empty,
                                                          "Book Selector",
                                                          "bookName",
                                                          "DsResult",
                                                          String.Empty,
                                                          String.Empty,
                                                          String.Empty,
                                                          String.Empty,
                                                          String.Empty,
                                                          String.Empty)

                If Not resultadoAyuda Is Nothing Then
                    ' Setting both the text box and the cell keeps the visible text and the bound
                    ' row in step; the cell write changes the row, so Button1_Click treats it as
                    ' modified.
                    sender.text = resultadoAyuda("bookName").ToString.Trim
                    dg(dg.CurrentRowIndex, dg.CurrentCell.ColumnNumber) = resultadoAyuda("bookName").ToString.Trim
                End If
            Else
                ' Also shown when the looked-up book returns no related books.
                MessageBox.Show("This document dows not have any book... ", "Information Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR IN [" & ex.TargetSite.Name & "]: " & ex.Message, "eBook", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
End Namespace
