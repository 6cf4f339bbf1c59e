' Lets the user choose three books (header output, detail output and input), show their template
' fields in panels, pair input fields with output fields, and save those pairings as one
' book-import setup. CargarLibros fills the three book combos from a single book query, and the
' two selection handlers load each chosen book and its fields into the ucHeader, ucSource,
' ucDetail and ucDetalleOrigen panels. OrdenarCampo and AdicionarRelacion build a pair through the
' Tag and Text of two text boxes and store it in dtColumnas. GuardarRelaciones validates, then
' copies the rows of dtHeader, dtDetail and dtColumnas into a CLS_HEADERDETAILBOOKIMPORT and saves
' it. The shared bContinua flag stops a guarded handler from running again while one is still
' running.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Partial Public Class EC540011
    Inherits frm_eBook_Grl2

    Private lblEtiqueta As System.Windows.Forms.Label

    ''' <summary>
    ''' Fills the second half of a pair from the row at Index in ucCampos.lsvCampos. Subitem 4 is
    ''' the key that is compared and stored in Tag, and subitem 3 is the text shown. If the first
    ''' text box already holds a string Tag, the key must match it, ignoring case and surrounding
    ''' spaces. Otherwise the user is told to pick the source field again and nothing changes.
    ''' </summary>
    Private Sub OrdenarCampo(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal Index As Integer)
        If Me.bContinua Then
            Try
                Me.bContinua = False
                Me.Cursor = Cursors.WaitCursor

                'Validar que no hayan cambio estos valores
                If txt_selected_column1.Tag IsNot Nothing Then
                    ' The key check runs only when the Tag is a String, so any other Tag type
                    ' skips it.
                    If GetType(String).Equals(txt_selected_column1.Tag.GetType) Then
                        If (txt_selected_column1.Tag.ToString.Trim.ToUpper <> Me.ucCampos.lsvCampos.Items(Index).SubItems(4).Text.Trim.ToUpper) Then
                            MessageBox.Show("El campo origen ha cambiado, por favor vuelva a seleccionarlo.")
                            ' Exit Sub inside the Try still runs the Finally block, so the cursor
                            ' and bContinua are restored on this path.
                            Exit Sub
                        End If
                    End If
                End If

                ' AdicionarRelacion only accepts the pair when the two Tags are equal, so this Tag
                ' must carry the same key that was checked above.
                txt_selected_column2.Tag = Me.ucCampos.lsvCampos.Items(Index).SubItems(4).Text
                txt_selected_column2.Text = Me.ucCampos.lsvCampos.Items(Index).SubItems(3).Text
            Catch ex As Exception
                MessageBox.Show("Se produjo el error: " & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Adds or replaces one pair in dtColumnas. It acts only when both text boxes have text and
    ''' both Tags are set and equal. If any of these checks fails, it returns without a message.
    ''' </summary>
    Private Sub AdicionarRelacion(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If txt_selected_column1.Text <> String.Empty AndAlso txt_selected_column2.Text <> String.Empty Then
                If (txt_selected_column1.Tag IsNot Nothing) AndAlso (txt_selected_column2.Tag IsNot Nothing) Then
                    If txt_selected_column1.Tag = txt_selected_column2.Tag Then
                        Dim dr As DataRow() = Nothing

                        'Buscarlas para saber si ya existe la relacion
                        dr = dtColumnas.Select("Column2 = '" & txt_selected_column2.Text.Replace("'", "''") & "'", vbNullString, DataViewRowState.CurrentRows)

                        ' A target field can hold one relation. On Yes, the matching rows get the
                        ' new source in Column1, and Column2 is rewritten with the same value. On
                        ' No, nothing is changed.
                        If dr.Length > 0 Then
                            If MessageBox.Show("El Campo """ & txt_selected_column2.Text & """ ya esta relacionado, desea cambiarlo?", "advertencia", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                For Each Item As DataRow In dr
                                    Item.Item("Column1") = txt_selected_column1.Text
                                    Item.Item("Column2") = txt_selected_column2.Text
                                Next Item
                            End If
                        Else
                            Dim drNew As DataRow = dtColumnas.NewRow
                            drNew("Column1") = txt_selected_column1.Text
                            drNew("Column2") = txt_selected_column2.Text
                            dtColumnas.Rows.Add(drNew)
                        End If

                        ' The boxes are cleared even when the overwrite was declined, so the next
                        ' pair always starts empty.
                        txt_selected_column1.Tag = Nothing
                        txt_selected_column1.Text = String.Empty
                        txt_selected_column2.Tag = Nothing
                        txt_selected_column2.Text = String.Empty

                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Se produjo el error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs under the bContinua guard. After Validar passes, each table's Column1 and Column2
    ''' become the trimmed SourceField and TargetField of one relation. dtHeader goes to
    ''' HeaderFieldRelations, dtDetail to DetailFieldRelations and dtColumnas to
    ''' SourceRelationships.
    ''' </summary>
    Private Sub GuardarRelaciones(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.bContinua Then
            Try
                Me.bContinua = False
                Me.Cursor = Cursors.WaitCursor

                If Validar() Then

                    ' The three selected book ids have already been checked as numeric and
                    ' positive by Validar.
                    Dim obj As New CLS_HEADERDETAILBOOKIMPORT With {.DetailBook = cmb_DetailBook.SelectedValue, _
                                                                    .HeaderBook = cmb_HeaderBook.SelectedValue, _
                                                                    .ImportBook = cbo_Registro_Ent.SelectedValue}

                    For Each dr As DataRow In dtHeader.Rows
                        Dim objFR As New CoreFoundation.eBook.BusinessLayer.CLS_FIELDRELATION
                        objFR.SourceField = dr.Item("Column1").ToString.Trim()
                        objFR.TargetField = dr.Item("Column2").ToString.Trim()
                        obj.HeaderFieldRelations.Add(objFR)
                    Next dr

                    For Each dr As DataRow In dtDetail.Rows
                        Dim objFR As New CoreFoundation.eBook.BusinessLayer.CLS_FIELDRELATION
                        objFR.SourceField = dr.Item("Column1").ToString.Trim()
                        objFR.TargetField = dr.Item("Column2").ToString.Trim()
                        obj.DetailFieldRelations.Add(objFR)
                    Next dr

                    For Each dr As DataRow In dtColumnas.Rows
                        Dim objFR As New CoreFoundation.eBook.BusinessLayer.CLS_FIELDRELATION
                        objFR.SourceField = dr.Item("Column1").ToString.Trim()
                        objFR.TargetField = dr.Item("Column2").ToString.Trim()
                        obj.SourceRelationships.Add(objFR)
                    Next dr

                    ' A failed Save only shows its message and leaves the form open, so the user
                    ' can retry. A successful Save returns OK and closes the form.
                    Try
                        obj.Save()
                        MessageBox.Show("Se guardo la relacion de Libros")
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                    obj = Nothing

                End If
            Catch ex As Exception
                MessageBox.Show("Se produjo el error: " & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads every book with a blank CLS_BookInfo as the search object and builds an
    ''' Id_Book/Name_Book table, skipping null entries. If the query returns nothing, dt stays
    ''' Nothing and the combos keep whatever source they already had.
    ''' </summary>
    Private Sub CargarLibros()
        Try
            Dim dt As DataTable = Nothing
            Dim lst As List(Of CoreFoundation.eBook.EntityObjects.CLS_BookInfo) = (New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().SimpleHelp_FindBy(New CoreFoundation.eBook.EntityObjects.CLS_BookInfo()))

            If lst IsNot Nothing AndAlso lst.Count > 0 Then
                dt = New DataTable("Libros")
                dt.Columns.Add("Id_Book", GetType(Integer))
                dt.Columns.Add("Name_Book")

                For Each item As CoreFoundation.eBook.EntityObjects.CLS_BookInfo In lst
                    If item IsNot Nothing Then
                        Dim dr As DataRow = dt.NewRow()
                        dr.Item("Id_Book") = item.Id
                        dr.Item("Name_Book") = item.Name
                        dt.Rows.Add(dr)
                    End If
                Next
            End If

            If dt IsNot Nothing Then
                cmb_HeaderBook.DataSource = dt
                ' The combo binds through the table's DefaultView, so setting the sort after
                ' DataSource still orders the list by name.
                dt.DefaultView.Sort = "Name_Book"
                cmb_HeaderBook.DisplayMember = "Name_Book"
                cmb_HeaderBook.ValueMember = "Id_Book"

                ' Each combo gets its own copy because controls bound to the same table in one
                ' BindingContext share a position. Without the copies, choosing a header book
                ' would also move the detail and input selections.
                cmb_DetailBook.DataSource = dt.Copy()
                DirectCast(cmb_DetailBook.DataSource, DataTable).DefaultView.Sort = "Name_Book"
                cmb_DetailBook.DisplayMember = cmb_HeaderBook.DisplayMember
                cmb_DetailBook.ValueMember = cmb_HeaderBook.ValueMember

                cbo_Registro_Ent.DataSource = dt.Copy()
                DirectCast(cbo_Registro_Ent.DataSource, DataTable).DefaultView.Sort = "Name_Book"
                cbo_Registro_Ent.DisplayMember = cmb_HeaderBook.DisplayMember
                cbo_Registro_Ent.ValueMember = cmb_HeaderBook.ValueMember
            End If

        Catch ex As Exception
            MessageBox.Show("Se produjo el error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns off the three option controls and deploy.
    ''' </summary>
    Private Sub ConfiguraEventosControles()
        ctlOpcion1.Enabled = False
        ctlOpcion2.Enabled = False
        ctlOpcion3.Enabled = False
        deploy.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads the chosen header book into ucHeader and its header-section fields, ordered by tab
    ''' index. It also reloads the input book's header-section fields into ucSource. A combo value
    ''' that is missing, not numeric or not above zero leaves that panel unchanged.
    ''' </summary>
    Private Sub cmb_HeaderBook_SelectedValueChanged()
        Try
            If cmb_HeaderBook.SelectedValue IsNot Nothing Then
                If IsNumeric(cmb_HeaderBook.SelectedValue) Then
                    If CInt(cmb_HeaderBook.SelectedValue) > 0 Then
                        Me.ucHeader.Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(cmb_HeaderBook.SelectedValue)
                        Me.ucHeader.GroupControl1.Text = Me.ucHeader.Book.Name

                        Me.ucHeader.Fields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(Me.ucHeader.Book.TemplateId, Constantes.CONST_ENCABEZADO))
                    End If
                End If
            End If

            If cbo_Registro_Ent.SelectedValue IsNot Nothing Then
                If IsNumeric(cbo_Registro_Ent.SelectedValue) Then
                    If CInt(cbo_Registro_Ent.SelectedValue) > 0 Then
                        Me.ucSource.Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(cbo_Registro_Ent.SelectedValue)
                        Me.ucSource.GroupControl1.Text = Me.ucSource.Book.Name

                        Me.ucSource.Fields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(Me.ucSource.Book.TemplateId, Constantes.CONST_ENCABEZADO))
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Se produjo el error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the chosen detail output book into ucDetail, fetching its fields with
    ''' CONST_ENCABEZADO. It also loads the input book into ucDetalleOrigen, using the CONST_DETALLE
    ''' fields. The same value checks as the header handler apply.
    ''' </summary>
    Private Sub cmb_DetailBook_SelectedValueChanged()
        Try
            If cmb_DetailBook.SelectedValue IsNot Nothing Then
                If IsNumeric(cmb_DetailBook.SelectedValue) Then
                    If CInt(cmb_DetailBook.SelectedValue) > 0 Then
                        Me.ucDetail.Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(cmb_DetailBook.SelectedValue)
                        Me.ucDetail.GroupControl1.Text = Me.ucDetail.Book.Name

                        Me.ucDetail.Fields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(Me.ucDetail.Book.TemplateId, Constantes.CONST_ENCABEZADO))
                    End If
                End If
            End If

            If cbo_Registro_Ent.SelectedValue IsNot Nothing Then
                If IsNumeric(cbo_Registro_Ent.SelectedValue) Then
                    If CInt(cbo_Registro_Ent.SelectedValue) > 0 Then
                        Me.ucDetalleOrigen.Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(cbo_Registro_Ent.SelectedValue)
                        Me.ucDetalleOrigen.GroupControl1.Text = Me.ucDetalleOrigen.Book.Name

                        Me.ucDetalleOrigen.Fields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(Me.ucDetalleOrigen.Book.TemplateId, Constantes.CONST_DETALLE))
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Se produjo el error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks in order the detail book, the header book, the input book, and then that dtHeader has
    ''' rows. The first failure shows its own message and returns False. dtDetail and dtColumnas are
    ''' allowed to be empty.
    ''' </summary>
    Private Function Validar() As Boolean
        Try
            ' OrElse stops at the first true test, so CInt only runs on a value that is present
            ' and numeric; e.g. a Nothing value fails at the first test.
            If cmb_DetailBook.SelectedValue Is Nothing OrElse Not IsNumeric(cmb_DetailBook.SelectedValue) OrElse CInt(cmb_DetailBook.SelectedValue) <= 0 Then
                MessageBox.Show("Seleccione el Libro de Salida de detalle del proceso de Importacion  ")
                Return False
            End If

            If cmb_HeaderBook.SelectedValue Is Nothing OrElse Not IsNumeric(cmb_HeaderBook.SelectedValue) OrElse CInt(cmb_HeaderBook.SelectedValue) <= 0 Then
                MessageBox.Show("Seleccione el Libro de Salida de encabezado del proceso de Importacion  ")
                Return False
            End If

            If cbo_Registro_Ent.SelectedValue Is Nothing OrElse Not IsNumeric(cbo_Registro_Ent.SelectedValue) OrElse CInt(cbo_Registro_Ent.SelectedValue) <= 0 Then
                MessageBox.Show("Seleccione el Libro de Entrada del proceso de Importacion  ")
                Return False
            End If

            If Me.dtHeader Is Nothing OrElse Me.dtHeader.Rows.Count <= 0 Then
                MessageBox.Show("Debe haber por lo menos una relacion de columnas  ")
                Return False
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("Se produjo la excepcion : " & ex.Message)
        End Try
        ' Reached only after an exception, which has already been shown, so a failed check never
        ' allows the save.
        Return False
    End Function

End Class
