' Pairs fields of one book with fields of a grouping book, and stores each pair as a NOMBRE/CAMPO
' row in mdtGrupo_Monto or mdtGrupo_CFD; a third panel picks a single key field. In each section a
' button checks the combo selections, enables and raises its panel, and loads both field lists
' through sbCargaCampos. Double-clicking a list entry copies that field's name (subitem 3) and its
' subitem 4 value into a text box, and the add button then writes the pair into the table. The
' bContinua flag blocks re-entry into any guarded handler while one runs, and each guarded handler
' restores it in Finally. The key panel copies the books and fields already loaded into
' ucCamposMontos and ucCamposPedido, so it shows whatever those controls hold at that moment.
Partial Public Class EC540011
    Inherits frm_eBook_Grl2

    Friend WithEvents Label6 As System.Windows.Forms.Label

#Region " Botones de la seccion PRECIOS UNITARIOS "

    Private Sub btn_Agrupacion_Monto_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Re-entry guard: a second click while this handler is still running is ignored. Clearing
        ' the flag inside the Try, with the reset in Finally, means an exception cannot leave the
        ' form locked.
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                If ComboBox_Agrupacion_Monto.SelectedValue IsNot Nothing Then
                    ' IsNumeric runs before CInt, so a non-numeric SelectedValue shows a message
                    ' instead of raising a cast exception. A missing value, 0, and a negative id
                    ' all give the same gc_strMsgAgrupaNulo message.
                    If IsNumeric(ComboBox_Agrupacion_Monto.SelectedValue) AndAlso CInt(ComboBox_Agrupacion_Monto.SelectedValue) > 0 Then
                        ' Checked only after the grouped book passes. For example, grouped id 7
                        ' with grouping id 0 shows gc_strMsgComboNulo and moves focus to the
                        ' grouping combo, and no panel changes.
                        If ComboBox_Agrupador_Monto.SelectedValue IsNot Nothing AndAlso IsNumeric(ComboBox_Agrupador_Monto.SelectedValue) AndAlso CInt(ComboBox_Agrupador_Monto.SelectedValue) > 0 Then
                            sbOcultaPaneles()
                            LSV_Monto.Enabled = True
                            LSV_Monto.BringToFront()
                            ' Runs after the panel is shown. It reloads both field lists from the
                            ' current combo values, replacing any fields that were listed before.
                            sbCargaAgrupacion_Monto()
                        Else
                            MessageBox.Show(gc_strMsgComboNulo)
                            ComboBox_Agrupador_Monto.Focus()
                        End If
                    Else
                        MessageBox.Show(gc_strMsgAgrupaNulo)
                        ComboBox_Agrupacion_Monto.Focus()
                    End If
                Else
                    MessageBox.Show(gc_strMsgAgrupaNulo)
                    ComboBox_Agrupacion_Monto.Focus()
                End If
            Catch ex As Exception
                MessageBox.Show(gc_strMsgError & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' index points into ucCamposMontos.lsvCampos. Subitem 3 supplies the text shown in
    ''' txtCampoMontos, and subitem 4 supplies its Tag, which the add button later compares.
    ''' </summary>
    Private Sub txtCampoAgrupacion_Monto_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal index As Integer)
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                ' If the other side of the pair already holds a string Tag, the chosen field must
                ' carry the same subitem 4 value, compared after Trim and ToUpper. So " abc"
                ' matches "ABC", but a different value is rejected. An empty other side accepts
                ' any field.
                If txtCampoAgrupacion_Monto.Tag IsNot Nothing AndAlso GetType(String).Equals(txtCampoAgrupacion_Monto.Tag.GetType) AndAlso txtCampoAgrupacion_Monto.Tag.ToString.Trim.ToUpper <> Me.ucCamposMontos.lsvCampos.Items(index).SubItems(4).Text.Trim.ToUpper Then
                    ' esta agrupacion fue modificada 
                    MessageBox.Show(gc_strMsgDobleAgrupacion)
                Else
                    Me.txtCampoMontos.Tag = Me.ucCamposMontos.lsvCampos.Items(index).SubItems(4).Text
                    Me.txtCampoMontos.Text = Me.ucCamposMontos.lsvCampos.Items(index).SubItems(3).Text
                End If
            Catch ex As Exception
                MessageBox.Show("ERROR AL ELEMENTO:" & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the handler above with the roles swapped. It reads from ucCamposAgrupacion_Monto,
    ''' checks against txtCampoMontos.Tag, and fills txtCampoAgrupacion_Monto.
    ''' </summary>
    Private Sub txtCampoMontos_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal index As Integer)
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                If txtCampoMontos.Tag IsNot Nothing AndAlso GetType(String).Equals(txtCampoMontos.Tag.GetType) AndAlso txtCampoMontos.Tag.ToString.Trim.ToUpper <> Me.ucCamposAgrupacion_Monto.lsvCampos.Items(index).SubItems(4).Text.Trim.ToUpper Then
                    ' esta agrupacion fue modificada 
                    MessageBox.Show(gc_strMsgDobleAgrupacion)
                Else
                    Me.txtCampoAgrupacion_Monto.Tag = Me.ucCamposAgrupacion_Monto.lsvCampos.Items(index).SubItems(4).Text
                    Me.txtCampoAgrupacion_Monto.Text = Me.ucCamposAgrupacion_Monto.lsvCampos.Items(index).SubItems(3).Text
                End If
            Catch ex As Exception
                MessageBox.Show("ERROR AL ELEMENTO:" & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Private Sub btnAgregarCampoAgrupacion_Monto_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim RowsFound() As DataRow
        Dim nRow As DataRow
        Try
            ' Adds only when both boxes have text and both Tags are set and equal, that is, both
            ' fields came from entries with the same subitem 4 value. Otherwise nothing happens
            ' and the boxes keep their contents.
            If Me.txtCampoMontos.Text <> String.Empty AndAlso Me.txtCampoAgrupacion_Monto.Text <> String.Empty AndAlso Me.txtCampoMontos.Tag IsNot Nothing AndAlso Me.txtCampoAgrupacion_Monto.Tag IsNot Nothing AndAlso Me.txtCampoMontos.Tag = Me.txtCampoAgrupacion_Monto.Tag Then
                ' Single quotes are doubled for the DataTable filter syntax, so a field named O'X
                ' becomes campo='O''X'. CurrentRows leaves out deleted rows, so a field whose row
                ' was deleted can be added again.
                RowsFound = Me.mdtGrupo_Monto.Select("campo='" & Me.txtCampoAgrupacion_Monto.Text.Replace("'", "''") & "'", Nothing, DataViewRowState.CurrentRows)

                ' No current row has this CAMPO, so a new pair is appended. Each grouping field
                ' therefore appears in at most one current row added through this path.
                If RowsFound.Length <= 0 Then
                    nRow = Me.mdtGrupo_Monto.NewRow()
                    nRow.Item("NOMBRE") = Me.txtCampoMontos.Text
                    nRow.Item("CAMPO") = Me.txtCampoAgrupacion_Monto.Text

                    Me.mdtGrupo_Monto.Rows.Add(nRow)
                Else
                    ' Pregunta si se reemplaza la agrupacion por una nueva
                    If MessageBox.Show(gc_strMsgAgrupacionReemplazo1 & Me.txtCampoAgrupacion_Monto.Text & gc_strMsgAgrupacionReemplazo2, gc_strMsgBoxCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' On Yes, the matched rows take the new NOMBRE. CAMPO is rewritten with
                        ' the value that was just matched, so in effect only NOMBRE changes.
                        For Each row As DataRow In RowsFound
                            row.Item("NOMBRE") = Me.txtCampoMontos.Text
                            row.Item("CAMPO") = Me.txtCampoAgrupacion_Monto.Text
                        Next
                    End If
                End If

                ' Both boxes and Tags are cleared whether the user answered Yes or No, ready for
                ' the next pair.
                Me.txtCampoMontos.Tag = Nothing
                Me.txtCampoMontos.Text = String.Empty

                Me.txtCampoAgrupacion_Monto.Tag = Nothing
                Me.txtCampoAgrupacion_Monto.Text = String.Empty
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR AL AGREGAR ELEMENTO:" & ex.Message)
        End Try
    End Sub

#End Region

#Region " Botones de la seccion PEDIDO "

    ''' <summary>
    ''' Same flow as the amounts section, but for the CFD pair. The grouping book is read from
    ''' ComboBox_Agrupador_Monto, the same combo used by the amounts section.
    ''' </summary>
    Private Sub btn_Agrupacion_CFD_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                If ComboBox_Agrupacion_CFD.SelectedValue IsNot Nothing Then
                    If IsNumeric(ComboBox_Agrupacion_CFD.SelectedValue) AndAlso CInt(ComboBox_Agrupacion_CFD.SelectedValue) > 0 Then
                        If ComboBox_Agrupador_Monto.SelectedValue IsNot Nothing AndAlso IsNumeric(ComboBox_Agrupador_Monto.SelectedValue) AndAlso CInt(ComboBox_Agrupador_Monto.SelectedValue) > 0 Then
                            sbOcultaPaneles()
                            LSV_CFD.Enabled = True
                            LSV_CFD.BringToFront()
                            sbCargaAgrupacion_CFD()
                        Else
                            MessageBox.Show(gc_strMsgComboNulo)
                            ComboBox_Agrupador_Monto.Focus()
                        End If
                    Else
                        MessageBox.Show(gc_strMsgAgrupaNulo)
                        ComboBox_Agrupacion_CFD.Focus()
                    End If
                Else
                    MessageBox.Show(gc_strMsgAgrupaNulo)
                    ComboBox_Agrupacion_CFD.Focus()
                End If
            Catch ex As Exception
                MessageBox.Show(gc_strMsgError & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Private Sub txtCampoAgrupacion_CFD_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal index As Integer)
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                ' Index into ucCamposPedido.lsvCampos. The entry is accepted only if its subitem 4
                ' value matches the Tag already in txtCampoAgrupacion_CFD, if that box has one.
                If txtCampoAgrupacion_CFD.Tag IsNot Nothing AndAlso GetType(String).Equals(txtCampoAgrupacion_CFD.Tag.GetType) AndAlso txtCampoAgrupacion_CFD.Tag.ToString.Trim.ToUpper <> Me.ucCamposPedido.lsvCampos.Items(index).SubItems(4).Text.Trim.ToUpper Then
                    ' esta agrupacion fue modificada 
                    MessageBox.Show(gc_strMsgDobleAgrupacion)
                Else
                    Me.txtCampoPedido.Tag = Me.ucCamposPedido.lsvCampos.Items(index).SubItems(4).Text
                    Me.txtCampoPedido.Text = Me.ucCamposPedido.lsvCampos.Items(index).SubItems(3).Text
                End If
            Catch ex As Exception
                MessageBox.Show("ERROR AL ELEMENTO:" & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Private Sub txtCampoPedido_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal index As Integer)
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                ' Fills txtCampoAgrupacion_CFD from ucCamposAgrupacion_CFD, after checking against
                ' txtCampoPedido.Tag, in the same way as the amounts pair.
                If txtCampoPedido.Tag IsNot Nothing AndAlso GetType(String).Equals(txtCampoPedido.Tag.GetType) AndAlso txtCampoPedido.Tag.ToString.Trim.ToUpper <> Me.ucCamposAgrupacion_CFD.lsvCampos.Items(index).SubItems(4).Text.Trim.ToUpper Then
                    ' esta agrupacion fue modificada 
                    MessageBox.Show(gc_strMsgDobleAgrupacion)
                Else
                    Me.txtCampoAgrupacion_CFD.Tag = Me.ucCamposAgrupacion_CFD.lsvCampos.Items(index).SubItems(4).Text
                    Me.txtCampoAgrupacion_CFD.Text = Me.ucCamposAgrupacion_CFD.lsvCampos.Items(index).SubItems(3).Text
                End If
            Catch ex As Exception
                MessageBox.Show("ERROR AL ELEMENTO ENVIADO A:" & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Private Sub btnAgregarCampoAgrupacion_CFD_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim RowsFound() As DataRow
        Dim nRow As DataRow
        Try
            ' Same rules as the amounts add. Text on both sides and equal Tags are required before
            ' mdtGrupo_CFD is touched, and quotes are escaped in the filter.
            If Me.txtCampoPedido.Text <> String.Empty AndAlso Me.txtCampoAgrupacion_CFD.Text <> String.Empty AndAlso Me.txtCampoPedido.Tag IsNot Nothing AndAlso Me.txtCampoAgrupacion_CFD.Tag IsNot Nothing AndAlso Me.txtCampoPedido.Tag = Me.txtCampoAgrupacion_CFD.Tag Then
                RowsFound = Me.mdtGrupo_CFD.Select("campo='" & Me.txtCampoAgrupacion_CFD.Text.Replace("'", "''") & "'", Nothing, DataViewRowState.CurrentRows)

                If RowsFound.Length <= 0 Then
                    nRow = Me.mdtGrupo_CFD.NewRow()
                    nRow.Item("NOMBRE") = Me.txtCampoPedido.Text
                    nRow.Item("CAMPO") = Me.txtCampoAgrupacion_CFD.Text

                    Me.mdtGrupo_CFD.Rows.Add(nRow)
                Else
                    ' Pregunta si se reemplaza la agrupacion por una nueva
                    If MessageBox.Show(gc_strMsgAgrupacionReemplazo1 & Me.txtCampoAgrupacion_CFD.Text & gc_strMsgAgrupacionReemplazo2, gc_strMsgBoxCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        For Each row As DataRow In RowsFound
                            row.Item("NOMBRE") = Me.txtCampoPedido.Text
                            row.Item("CAMPO") = Me.txtCampoAgrupacion_CFD.Text
                        Next
                    End If
                End If

                Me.txtCampoPedido.Tag = Nothing
                Me.txtCampoPedido.Text = String.Empty

                Me.txtCampoAgrupacion_CFD.Tag = Nothing
                Me.txtCampoAgrupacion_CFD.Text = String.Empty
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR AL AGREGAR ELEMENTO:" & ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' No combo check here. The key panel takes the caption, Book and Fields from ucCamposMontos
    ''' and ucCamposPedido, so it shows whatever those panels last loaded.
    ''' </summary>
    Private Sub btn_Llave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                sbOcultaPaneles()
                LSV_Llave.Enabled = True
                LSV_Llave.BringToFront()

                ' Book and Fields are assigned after the caption, matching the order used in
                ' sbCargaCampos.
                Me.ucCamposLlave_Monto.GroupControl1.Text = Me.ucCamposMontos.GroupControl1.Text
                Me.ucCamposLlave_Monto.Book = Me.ucCamposMontos.Book
                Me.ucCamposLlave_Monto.Fields = Me.ucCamposMontos.Fields

                Me.ucCamposLlave_Pedido.GroupControl1.Text = Me.ucCamposPedido.GroupControl1.Text
                Me.ucCamposLlave_Pedido.Book = Me.ucCamposPedido.Book
                Me.ucCamposLlave_Pedido.Fields = Me.ucCamposPedido.Fields
            Catch ex As Exception
                MessageBox.Show(gc_strMsgError & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Picks the key field from ucCamposLlave_Monto. It first applies the same subitem 4 check
    ''' against txtCampoAgrupacion_Llave, then accepts the field only if the uniqueness check on the
    ''' book's header table returns True.
    ''' </summary>
    Private Sub txtCampoAgrupacion_Llave_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal index As Integer)
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                If txtCampoAgrupacion_Llave.Tag IsNot Nothing AndAlso GetType(String).Equals(txtCampoAgrupacion_Llave.Tag.GetType) AndAlso txtCampoAgrupacion_Llave.Tag.ToString.Trim.ToUpper <> Me.ucCamposLlave_Monto.lsvCampos.Items(index).SubItems(4).Text.Trim.ToUpper Then
                    ' esta agrupacion fue modificada 
                    MessageBox.Show(gc_strMsgDobleAgrupacion)
                Else
                    ' The header table name, the field name from subitem 3, and the system
                    ' connection string are passed. On False the text box is left unchanged and a
                    ' message is shown.
                    If LORVAVEX.EVRERA.DataAccess.SqlHelper.ChechForUniqueColumn(Me.ucCamposLlave_Monto.Book.HeaderTableName, Me.ucCamposLlave_Monto.lsvCampos.Items(index).SubItems(3).Text, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                        Me.txtCampoLlave.Tag = Me.ucCamposLlave_Monto.lsvCampos.Items(index).SubItems(4).Text
                        Me.txtCampoLlave.Text = Me.ucCamposLlave_Monto.lsvCampos.Items(index).SubItems(3).Text
                    Else
                        MessageBox.Show("El campo seleccionado no es único")
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("ERROR AL ELEMENTO LLAVE:" & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

#Region " Mensajes y paneles "
    ''' <summary>
    ''' The two Reemplazo parts wrap the field name. For CAMPO "TOTAL" the prompt reads "El campo
    ''' TOTAL ya hace parte de la agrupación. ¿Desea reemplazarlo con la nueva selección?".
    ''' gc_strMsgError is prefixed to the exception message.
    ''' </summary>
    Private Const gc_strMsgBoxCaption As String = "Minetra"
    Private Const gc_strMsgError As String = "Se produjo el error: "
    Private Const gc_strMsgAgrupaNulo As String = "Debe seleccionar el libro de la agrupación"
    Private Const gc_strMsgComboNulo As String = "Debe seleccionar el libro agrupador"
    Private Const gc_strMsgDobleAgrupacion As String = "El campo seleccionado no corresponde a la tabla del otro campo"
    Private Const gc_strMsgAgrupacionReemplazo1 As String = "El campo "
    Private Const gc_strMsgAgrupacionReemplazo2 As String = " ya hace parte de la agrupación. ¿Desea reemplazarlo con la nueva selección?"

    ''' <summary>Desactiva los paneles de agrupación; el botón que llama activa y muestra el suyo.</summary>
    Private Sub sbOcultaPaneles()
        Me.LSV_Monto.Enabled = False
        Me.LSV_CFD.Enabled = False
        Me.LSV_Llave.Enabled = False
    End Sub

    ''' <summary>
    ''' Shared helper that fills one field-list control for a book id. The order matters: Book is
    ''' assigned first, because the next two lines read Name and TemplateId from Target.Book.
    ''' </summary>
    Private Shared Sub sbCargaCampos(ByVal Target As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl, ByVal BookId As Integer)
        Target.Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(BookId)
        Target.GroupControl1.Text = Target.Book.Name
        ' Only header template fields (CONST_ENCABEZADO) are listed, sorted by tab index, so the
        ' subitems read by the double-click handlers come from this list.
        Target.Fields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(Target.Book.TemplateId, Constantes.CONST_ENCABEZADO))
    End Sub

    ''' <summary>Campos del libro de montos y del libro agrupador.</summary>
    Private Sub sbCargaAgrupacion_Monto()
        ' Both values are converted with CInt without checks. The calling button has already
        ' confirmed both are numeric and greater than zero.
        sbCargaCampos(Me.ucCamposMontos, CInt(Me.ComboBox_Agrupacion_Monto.SelectedValue))
        sbCargaCampos(Me.ucCamposAgrupacion_Monto, CInt(Me.ComboBox_Agrupador_Monto.SelectedValue))
    End Sub

    ''' <summary>Campos del libro de pedidos y del libro agrupador.</summary>
    Private Sub sbCargaAgrupacion_CFD()
        ' The grouping side reuses ComboBox_Agrupador_Monto, the same value the CFD button
        ' validates.
        sbCargaCampos(Me.ucCamposPedido, CInt(Me.ComboBox_Agrupacion_CFD.SelectedValue))
        sbCargaCampos(Me.ucCamposAgrupacion_CFD, CInt(Me.ComboBox_Agrupador_Monto.SelectedValue))
    End Sub
#End Region

End Class
