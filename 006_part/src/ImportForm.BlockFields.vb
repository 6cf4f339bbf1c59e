' Holds the block-field part of the import form: it sets up to five label/text-box pairs from a
' group's import configuration, fills a box from a lookup record, and checks the entries before an
' import. LoadBlockFields writes each field's description into a label and its ID_COLUNA_BLOQUE
' into the matching text box's Tag, and shows only the boxes that got a description.
' ValidateInputs then reads those Tags and that visibility to check each shown box against the
' configuration, so LoadBlockFields must run for the current group first. PopulateFromRecord,
' reached through F4 or a click, also keys its lookup on the sender's Tag. The remaining handlers
' manage hints, key filtering, the OK button state, grid checks and opening the help page.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Partial Public NotInheritable Class ImportForm
    Inherits System.Windows.Forms.Form

#Region "Variaveis"

#End Region

    ''' <summary>
    ''' Carrega Descricao Campos, a partir do ID_TIPO_BOOK
    ''' </summary>
    Private Sub LoadBlockFields(ByVal ID_TIPO_BOOK As Integer, ByVal ID_GRUPO As Integer)
        Dim c As New CLS_BLOQUE(ID_TIPO_BOOK)
        Dim dtbAux As New DataTable
        ' Every label and every box Tag is cleared first, so a field missing from the new group's
        ' configuration ends up blank and is hidden below rather than keeping the last group's
        ' values.
        GetTitleLabel().Text = String.Empty
        GetTextBoxSlot39().Tag = String.Empty
        GetTextBoxSlot39().Text = String.Empty
        GetLabelSlot43().Text = String.Empty
        GetTextBoxSlot38().Tag = String.Empty
        GetTextBoxSlot38().Text = String.Empty
        GetLabelSlot42().Text = String.Empty
        GetTextBoxSlot37().Tag = String.Empty
        GetTextBoxSlot37().Text = String.Empty
        GetLabelSlot41().Text = String.Empty
        GetTextBoxSlot36().Tag = String.Empty
        GetTextBoxSlot36().Text = String.Empty
        GetLabelSlot40().Text = String.Empty
        GetTextBoxSlot35().Tag = String.Empty
        GetTextBoxSlot35().Text = String.Empty
        ' The condition holds for every call, because c was just created with New, so the
        ' configuration is always read for ID_GRUPO.
        If Not c Is Nothing Then
            dtbAux = CLS_CONFIGIMPORTEXCEL.getConfigTable2(ID_GRUPO)
            Try
                Me.Cursor = Cursors.WaitCursor
                ' The loop runs from 1 to Count and reads row I - 1, so it visits each row once;
                ' an empty table skips the loop and leaves every field blank and hidden.
                For I As Integer = 1 To dtbAux.Rows.Count
                    ' ID_CAMPO_BLOQUE picks the slot: a row with value 3, for example, puts its
                    ' DESCRICAO on LabelSlot42 and its ID_COLUNA_BLOQUE in TextBoxSlot37's Tag.
                    ' Values outside 1 to 5 are ignored, and a later row with the same value
                    ' overwrites an earlier one.
                    If dtbAux.Rows(I - 1)("ID_CAMPO_BLOQUE") = 1 Then
                        GetTitleLabel().Text = dtbAux.Rows(I - 1)("DESCRICAO") : GetTextBoxSlot39().Tag = dtbAux.Rows(I - 1)("ID_COLUNA_BLOQUE")
                    End If
                    If dtbAux.Rows(I - 1)("ID_CAMPO_BLOQUE") = 2 Then
                        GetLabelSlot43().Text = dtbAux.Rows(I - 1)("DESCRICAO") : GetTextBoxSlot38().Tag = dtbAux.Rows(I - 1)("ID_COLUNA_BLOQUE")
                    End If
                    If dtbAux.Rows(I - 1)("ID_CAMPO_BLOQUE") = 3 Then
                        GetLabelSlot42().Text = dtbAux.Rows(I - 1)("DESCRICAO") : GetTextBoxSlot37().Tag = dtbAux.Rows(I - 1)("ID_COLUNA_BLOQUE")
                    End If
                    If dtbAux.Rows(I - 1)("ID_CAMPO_BLOQUE") = 4 Then
                        GetLabelSlot41().Text = dtbAux.Rows(I - 1)("DESCRICAO") : GetTextBoxSlot36().Tag = dtbAux.Rows(I - 1)("ID_COLUNA_BLOQUE")
                    End If
                    If dtbAux.Rows(I - 1)("ID_CAMPO_BLOQUE") = 5 Then
                        GetLabelSlot40().Text = dtbAux.Rows(I - 1)("DESCRICAO") : GetTextBoxSlot35().Tag = dtbAux.Rows(I - 1)("ID_COLUNA_BLOQUE")
                    End If
                Next
                ' A field with no description is hidden. ValidateInputs checks only visible boxes,
                ' so hiding a field also skips it there. A field with a description is shown
                ' again.
                GetTextBoxSlot39().Visible = GetTitleLabel().Text.Length > 0
                GetTextBoxSlot38().Visible = GetLabelSlot43().Text.Length > 0
                GetTextBoxSlot37().Visible = GetLabelSlot42().Text.Length > 0
                GetTextBoxSlot36().Visible = GetLabelSlot41().Text.Length > 0
                GetTextBoxSlot35().Visible = GetLabelSlot40().Text.Length > 0
                ' The group box is hidden only when all five descriptions are empty; one described
                ' field keeps it visible.
                GetInputGroup().Visible = Not (GetTitleLabel().Text.Length = 0 And GetLabelSlot43().Text.Length = 0 And GetLabelSlot42().Text.Length = 0 And GetLabelSlot41().Text.Length = 0 And GetLabelSlot40().Text.Length = 0)
            Catch ex As Exception
                MessageBox.Show("Erro: " & ex.Message, "Erro ")
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Fills the sender control's Text from the record that oTabEst.showSimpleHelp returns for the
    ''' sender's Tag. When no record comes back, the text is left unchanged. The column that is read
    ''' is named by CAMPO1.
    ''' </summary>
    Private Sub PopulateFromRecord(ByVal sender As Object, ByVal bShowHelp As Boolean)
        Dim dr As DataRow
        Dim oTabEst As CLS_TAB_EST
        Dim nomeCampo As String = String.Empty
        Try
            oTabEst = New CLS_TAB_EST(sender.Tag)
            dr = oTabEst.showSimpleHelp
            If Not dr Is Nothing Then
                nomeCampo = oTabEst.CAMPO1
                Dim t As Type = dr(nomeCampo).GetType
                ' String and DateTime values go through ToString. Any other type is assigned
                ' directly and converted late-bound, so a DBNull or unconvertible value throws and
                ' ends in the message below.
                If t.Equals(Type.GetType("System.String")) Or t.Equals(Type.GetType("System.DateTime")) Then
                    sender.Text = dr(nomeCampo).ToString
                    Dim str As String = dr("COD_EST")
                    Dim str2 As String = sender.Tag
                Else
                    sender.Text = dr(nomeCampo)
                End If
            End If
        Catch ex As Exception
            ' The message also shows the stack trace, and the exception is not passed on to the
            ' caller.
            MessageBox.Show("M.Erro: " & ex.Message & " em " & ex.StackTrace, "Erro ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Returns "DESCRICAO  --  NomeTabela" for the column-block id passed as text, for example
    ''' "Nome  --  42" for "42", or an empty string when no content row uses that id.
    ''' </summary>
    Function QueryLookupText(ByVal NomeTabela As String) As String
        Dim Dados As New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
        Dim dstDados As New DataSet("Tabela")
        Dim strTemp As String = String.Empty
        ' The parse uses invariant integer rules, so only a plain signed integer reaches the SQL
        ' text. Any other text throws a FormatException or OverflowException before a query runs,
        ' and this function does not catch it.
        Dim idColunaBloque As Long = Long.Parse(NomeTabela, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture)
        Dim strSQL As String = "SELECT COL.DESCRICAO FROM TELRILIA.CONTEUDO_BOOK CON, TELRILIA.COLUNA_BLOQUE COL WHERE COL.ID_COLUNA_BLOQUE = " & idColunaBloque.ToString(Globalization.CultureInfo.InvariantCulture) & " AND CON.ID_COLUNA_BLOQUE = COL.ID_COLUNA_BLOQUE"
        strSQL = strSQL & " Order by COD_EST"
        Dados.SetDataAdapter_(strSQL)
        Dados.DataAdapter.Fill(dstDados, "Tabela")
        ' Each row overwrites strTemp, so the result comes from the last row, which is the one
        ' with the highest COD_EST under the ascending order.
        For Each Item As DataRow In dstDados.Tables("Tabela").Rows
            strTemp = Item(0) & "  --  " & NomeTabela
        Next
        Return strTemp
    End Function

    Private Sub HandleKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        ' Only F4 opens the lookup, and every other key passes through unchanged.
        If e.KeyCode = Keys.F4 Then
            PopulateFromRecord(sender, True)
        End If
    End Sub

    Private Sub OnRefreshClick(ByVal sender As Object, ByVal e As System.EventArgs)
        PopulateFromRecord(sender, True)
    End Sub

    Private Sub ShowHint(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabelSlot16().Text = "Visualizar Dados do Blocos"
    End Sub

    ''' <summary>
    ''' Clears the hint that ShowHint writes to the same label.
    ''' </summary>
    Private Sub ClearHint(ByVal sender As Object, ByVal e As System.EventArgs)
        GetLabelSlot16().Text = String.Empty
    End Sub

    Private Sub OnKeyPressTextFilter(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Marks as handled every printable character and also backspace (Chr(8)), so only other
        ' control characters reach the box as key presses.
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(8) Then
                e.Handled = True
            End If
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Checks the five block boxes in order, then the file name, then whether the book already
    ''' exists. It stops at the first failure, shows a message, focuses the box where one applies,
    ''' and returns False. Hidden or disabled boxes are skipped.
    ''' </summary>
    Private Function ValidateInputs() As Boolean
        Dim dtbAux As DataTable

        Try
            Me.Cursor = Cursors.WaitCursor

            If GetTextBoxSlot39().Visible And GetTextBoxSlot39().Enabled Then
                If GetTextBoxSlot39().Text.Trim.Length = 0 Then
                    MessageBox.Show("Campo " & GetTitleLabel().Text & " é obrigatório.", MsgBoxCaption)
                    GetTextBoxSlot39().Focus()
                    Return False
                Else
                    ' The Tag holds the ID_COLUNA_BLOQUE that LoadBlockFields stored. The trimmed
                    ' text must match a configured record for that column.
                    dtbAux = CLS_CONFIGIMPORTEXCEL.getRecordByKey(GetTextBoxSlot39().Tag, GetTextBoxSlot39().Text.Trim)
                    If dtbAux Is Nothing Or dtbAux.Rows.Count = 0 Then
                        MessageBox.Show(" Campo " & GetTitleLabel().Text & " não existe ", MsgBoxCaption)
                        GetTextBoxSlot39().Focus()
                        Return False
                    End If
                End If
            End If

            If GetTextBoxSlot38().Visible And GetTextBoxSlot38().Enabled Then
                If GetTextBoxSlot38().Text.Trim.Length = 0 Then
                    MessageBox.Show("Campo " & GetLabelSlot43().Text & " é obrigatório.", MsgBoxCaption)
                    GetTextBoxSlot38().Focus()
                    Return False
                Else
                    dtbAux = CLS_CONFIGIMPORTEXCEL.getRecordByKey(GetTextBoxSlot38().Tag, GetTextBoxSlot38().Text.Trim)
                    If dtbAux Is Nothing Or dtbAux.Rows.Count = 0 Then
                        MessageBox.Show(" Campo " & GetLabelSlot43().Text & " não existe ", MsgBoxCaption)
                        GetTextBoxSlot38().Focus()
                        Return False
                    End If
                End If
            End If

            If GetTextBoxSlot37().Visible And GetTextBoxSlot37().Enabled Then
                If GetTextBoxSlot37().Text.Trim.Length = 0 Then
                    MessageBox.Show("Campo " & GetLabelSlot42().Text & " é obrigatório.", MsgBoxCaption)
                    GetTextBoxSlot37().Focus()
                    Return False
                Else
                    dtbAux = CLS_CONFIGIMPORTEXCEL.getRecordByKey(GetTextBoxSlot37().Tag, GetTextBoxSlot37().Text.Trim)
                    If dtbAux Is Nothing Or dtbAux.Rows.Count = 0 Then
                        MessageBox.Show(" Campo " & GetLabelSlot42().Text & " não existe ", MsgBoxCaption)
                        GetTextBoxSlot37().Focus()
                        Return False
                    End If
                End If
            End If

            If GetTextBoxSlot36().Visible And GetTextBoxSlot36().Enabled Then
                If GetTextBoxSlot36().Text.Trim.Length = 0 Then
                    MessageBox.Show("Campo " & GetLabelSlot41().Text & " é obrigatório.", MsgBoxCaption)
                    GetTextBoxSlot36().Focus()
                    Return False
                Else
                    dtbAux = CLS_CONFIGIMPORTEXCEL.getRecordByKey(GetTextBoxSlot36().Tag, GetTextBoxSlot36().Text.Trim)
                    If dtbAux Is Nothing Or dtbAux.Rows.Count = 0 Then
                        MessageBox.Show(" Campo " & GetLabelSlot41().Text & " não existe ", MsgBoxCaption)
                        GetTextBoxSlot36().Focus()
                        Return False
                    End If
                End If
            End If

            If GetTextBoxSlot35().Visible And GetTextBoxSlot35().Enabled Then
                If GetTextBoxSlot35().Text.Trim.Length = 0 Then
                    MessageBox.Show("Campo " & GetLabelSlot40().Text & " é obrigatório.", MsgBoxCaption)
                    GetTextBoxSlot35().Focus()
                    Return False
                Else
                    dtbAux = CLS_CONFIGIMPORTEXCEL.getRecordByKey(GetTextBoxSlot35().Tag, GetTextBoxSlot35().Text.Trim)
                    If dtbAux Is Nothing Or dtbAux.Rows.Count = 0 Then
                        MessageBox.Show(" Campo " & GetLabelSlot40().Text & " não existe ", MsgBoxCaption)
                        GetTextBoxSlot35().Focus()
                        Return False
                    End If
                End If
            End If

            '***********************************************************************************
            If GetTextBoxSlot13().Text.Trim.Length = 0 Then
                MessageBox.Show("Nome do Arquivo é obrigatório.", MsgBoxCaption)
                Return False
            End If

            ' The duplicate check runs only when the primary option is selected. Any other option
            ' lets an existing file name through so the book can be updated.
            If GetPrimaryRadio().Checked Then
                Dim objBook As New BusinessLayer.CLS_Book
                Dim id As Integer
                id = objBook.GetId(GetTextBoxSlot13().Text.Trim)
                ' GetId returns an id above zero for a book that already exists.
                If id > 0 Then
                    MessageBox.Show("Registro já existente, selecione a opção (Atualizar Bloco) para carregar as modificações.", MsgBoxCaption)
                    Return False
                End If
            End If
            '**********************************************************************************

            Return True
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message)
            Return False
        Finally
            ' The Finally block restores the cursor on every path out of the Try, including each
            ' early Return False.
            Me.Cursor = Cursors.Default
        End Try

    End Function

    Private Sub ClearTextProperty(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Sender is late-bound, so this works for any control with a Text property.
        sender.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Applies the same rule as OnKeyPressTextFilter: every printable key and backspace are
    ''' suppressed.
    ''' </summary>
    Private Sub OnKeyPressDigitFilter(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar = Chr(8) Then
                e.Handled = True
            End If
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Forces a fixed width of four: "ABCDEF" becomes "ABCD", "AB" becomes "AB" followed by two
    ''' spaces, and a four-character string is returned unchanged. A Nothing argument throws.
    ''' </summary>
    Private Function FitToFourChars(ByVal pStrTemp As String) As String
        Dim iTam As Integer = 4
        Dim strResult As String = String.Empty
        iTam = 4

        If pStrTemp.Length > iTam Then
            strResult = pStrTemp.Substring(0, iTam)
        ElseIf pStrTemp.Length < iTam Then
            strResult = pStrTemp.PadRight(iTam)
        Else
            strResult = pStrTemp
        End If

        Return strResult
    End Function

    Private Sub OnCheckCodeClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If GetTextBoxSlot30().Text.Trim.Length = 0 Then
            MessageBox.Show("Favor informar o código da Sigla do Bloco.")
            GetTextBoxSlot30().Focus()
            Return
        End If

        Dim ID_TIPO_BOOK As Long
        ' The success messages and LaunchFile run only when TryGetFileLength returns True. When it
        ' returns False, nothing is shown.
        If SheetUtilities.TryGetFileLength(GetTextBoxSlot30(), ID_TIPO_BOOK) Then
            If Not SheetUtilities.IsExcelFile(GetTextBoxSlot30().Text.Trim) Then
                MessageBox.Show("Sigla não encontrada.")
                Return
            End If
            MessageBox.Show("Sigla encontrada.", MsgBoxCaption)
            SheetUtilities.LaunchFile(GetTextBoxSlot30().Text.Trim)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the OK button enabled only while TextBoxSlot30 holds some non-whitespace text.
    ''' </summary>
    Private Sub UpdateButtonState(ByVal sender As Object, ByVal e As System.EventArgs)
        If GetTextBoxSlot30().Text.Trim.Length = 0 Then
            GetOkButton().Enabled = False
        Else
            GetOkButton().Enabled = True
        End If
    End Sub

    Private Sub OnReloadGridClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        ' The wait cursor covers the ValidateGridRows call on both grids.
        SheetUtilities.ValidateGridRows(GetDataGridSlot3(), GetDataGridSlot4())
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OnOpenWebsiteClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MyURL As String = String.Format("http://www.help.example/ebook/help/EbookAdmin_CHM/EbookAdminHelp.htm", AppResources.GetProductName(), Me.Name)
        ' Opens the fixed help page by passing it as the argument to iexplore.exe.
        Process.Start("iexplore.exe", MyURL)
    End Sub

End Class
