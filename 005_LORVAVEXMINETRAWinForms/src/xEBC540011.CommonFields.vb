' Lets the user pair fields across books for header and detail joins, and stores each pair in a
' DataTable shown in a grid. LoadInfoBook fills three book combo boxes. The SelectCampo handlers
' copy a clicked list item into a text box: sub-item 3 goes to Text and sub-item 4, which the
' messages call the field's table, goes to Tag. A pick is rejected when another box's Tag names a
' different table. cmdAdd_Click and cmdAdd2_Click add or replace one pair, keyed on its second
' field. SyncCamposEncabezadoDetalle copies books and fields into the detail lists, and the shared
' bEnableEvents flag keeps handlers from running inside each other.
Partial Public Class xEBC540011
    Inherits eBookGeneralRibbonForm

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

#Region "METODOS"

    ''' <summary>
    ''' Procesa el valor del control seleccionado para llenar el grupo de campos encabezado o detalle
    ''' </summary>
    Private Sub RadCampoEncabezadoDetalle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' bEnableEvents is set False while the handler runs, so control changes made here do not
        ' fire this or the other guarded handlers. The Finally block turns it back on even after
        ' an exception.
        If bEnableEvents Then
            Try
                Cursor = Cursors.WaitCursor
                bEnableEvents = False

                ' Each combo counts as selected only when its value is numeric and greater than
                ' zero. A non-numeric SelectedValue is treated as no selection, and IsNumeric runs
                ' before CInt so CInt never gets such a value.
                If Me.cmbLibroEncabezado1.SelectedValue IsNot Nothing AndAlso IsNumeric(Me.cmbLibroEncabezado1.SelectedValue) AndAlso CInt(Me.cmbLibroEncabezado1.SelectedValue) > 0 Then
                    'Libros seleccionados
                    If Me.cmbLibroEncabezadoDetalle1.SelectedValue IsNot Nothing AndAlso IsNumeric(Me.cmbLibroEncabezadoDetalle1.SelectedValue) AndAlso CInt(Me.cmbLibroEncabezadoDetalle1.SelectedValue) > 0 Then

                        ' This is reached only when both the base book and the book holding the
                        ' extra field are chosen.
                        LoadCamposComunesFromLibro()

                    Else
                        MessageBox.Show("Debe seleccionar el libro que contiene el campo últil angregar")
                        Me.cmbLibroEncabezadoDetalle1.Focus()
                    End If
                Else
                    MessageBox.Show("Debe seleccionar el libro Base de la consulta")
                    Me.cmbLibroEncabezado1.Focus()
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Finally
                bEnableEvents = True
                Cursor = Cursors.Default
                ' Clears the status message on every exit path, including after an error.
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Toma el campo seleccionado de la primera lista del encabezado
    ''' </summary>
    Private Sub SelectCampo1A(ByVal sender As Object, ByVal e As System.EventArgs, ByVal index As Integer)

        If bEnableEvents Then
            Try
                Cursor = Cursors.WaitCursor
                bEnableEvents = False

                ' A pick is refused only when txtCampoBase already holds a string Tag that differs
                ' from the item's sub-item 4. The compare trims and ignores case, so " Orders"
                ' matches "ORDERS". A null or non-string Tag allows any item. An index outside the
                ' list throws, and the Catch block shows the error.
                If Me.txtCampoBase.Tag IsNot Nothing AndAlso GetType(String).Equals(Me.txtCampoBase.Tag.GetType()) AndAlso _
                    Me.txtCampoBase.Tag.ToString.Trim.ToUpper <> Me.ucCampos1A.lsvCampos.Items(index).SubItems(4).Text.Trim.ToUpper Then
                    MessageBox.Show("El campo seleccionado no corresponde a la tabla del otro campo")
                Else
                    ' The Tag keeps the table name for later table checks and for the equality
                    ' test in cmdAdd_Click. Text shows the field name.
                    Me.txtCampo1A.Tag = Me.ucCampos1A.lsvCampos.Items(index).SubItems(4).Text
                    Me.txtCampo1A.Text = Me.ucCampos1A.lsvCampos.Items(index).SubItems(3).Text
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Finally
                bEnableEvents = True
                Cursor = Cursors.Default
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Toma el campo seleccionado de la segunda lista del encabezado
    ''' </summary>
    Private Sub SelectCampo1B(ByVal sender As Object, ByVal e As System.EventArgs, ByVal index As Integer)

        If bEnableEvents Then
            Try
                Cursor = Cursors.WaitCursor
                bEnableEvents = False

                ' The second header field is checked against the first field's table. If
                ' txtCampo1A is still empty, any table is accepted here.
                If Me.txtCampo1A.Tag IsNot Nothing AndAlso GetType(String).Equals(Me.txtCampo1A.Tag.GetType()) AndAlso _
                    Me.txtCampo1A.Tag.ToString.Trim.ToUpper <> Me.ucCampos1B.lsvCampos.Items(index).SubItems(4).Text.Trim.ToUpper Then
                    MessageBox.Show("El campo seleccionado no corresponde a la tabla del otro campo")
                Else
                    Me.txtCampo1B.Tag = Me.ucCampos1B.lsvCampos.Items(index).SubItems(4).Text
                    Me.txtCampo1B.Text = Me.ucCampos1B.lsvCampos.Items(index).SubItems(3).Text
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Finally
                bEnableEvents = True
                Cursor = Cursors.Default
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Llena los campos Comunes de Encabezado-Encabezado detalle
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' A pair is added only when both fields are filled and both Tags are equal, which
            ' means both fields come from the same table. Otherwise the click does nothing and the
            ' inputs are left as they are.
            If Me.txtCampo1A.Text <> String.Empty AndAlso Me.txtCampo1B.Text <> String.Empty AndAlso _
                Me.txtCampo1A.Tag IsNot Nothing AndAlso Me.txtCampo1B.Tag IsNot Nothing AndAlso _
                Me.txtCampo1A.Tag = Me.txtCampo1B.Tag Then

                ' Finds existing pairs by their second field. Single quotes are doubled so the
                ' filter expression stays valid, for example O'Neil becomes 'O''Neil'. CurrentRows
                ' leaves out deleted rows.
                Dim row As System.Data.DataRow() = Me.dtCamposComunes1.Select("CAMPO2='" & Me.txtCampo1B.Text.Replace("'", "''") & "'", Nothing, DataViewRowState.CurrentRows)

                ' This method never adds a second row with the same CAMPO2. A repeat selection
                ' turns into a replacement instead.
                If row.Length <= 0 Then
                    Dim newrow As DataRow = Me.dtCamposComunes1.NewRow
                    newrow("CAMPO1") = Me.txtCampo1A.Text
                    newrow("CAMPO2") = Me.txtCampo1B.Text

                    Me.dtCamposComunes1.Rows.Add(newrow)
                Else
                    ' On Yes, every matching row is overwritten. On No, the table is unchanged,
                    ' but the inputs below are still cleared.
                    If MessageBox.Show("El Campo " & Me.txtCampo1B.Text & " ya hace parte de los campos en Común. ¿Desea reemplazar las conexiones con la nueva selección?", "Confirme", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                        For i As Integer = 0 To row.Length - 1 Step 1
                            row(i)("CAMPO1") = Me.txtCampo1A.Text
                            row(i)("CAMPO2") = Me.txtCampo1B.Text
                        Next
                    End If
                End If

                ' Clearing txtCampo1A's Tag also removes the table restriction that SelectCampo1B
                ' applies to the next pick.
                Me.txtCampo1A.Tag = Nothing
                Me.txtCampo1A.Text = String.Empty
                Me.txtCampo1B.Tag = Nothing
                Me.txtCampo1B.Text = String.Empty

                ' The table is bound again, and focus moves to the last visible row so the pair
                ' just added or changed is on screen.
                Me.gcCamposComunes1.DataSource = Me.dtCamposComunes1

                CType(Me.gvCamposComunes1, DevExpress.XtraGrid.Views.Base.ColumnView).MoveLastVisible()

            End If

        Catch ex As Exception
            MessageBox.Show("Error al adicionar los campos en común: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Pasa los libros y campos seleccionados al grupo de campos del detalle
    ''' </summary>
    Private Sub SyncCamposEncabezadoDetalle(ByVal sender As Object, ByVal e As System.EventArgs)

        If bEnableEvents Then
            Try
                Cursor = Cursors.WaitCursor
                bEnableEvents = False

                ' The detail's first list takes the book and fields of ucCamposLibro. The second
                ' list takes those of ucCampos1A, so the detail join uses the same two books as
                ' the header side.
                Me.ucCampos2A.GroupControl1.Text = Me.ucCamposLibro.GroupControl1.Text
                Me.ucCampos2A.Book = Me.ucCamposLibro.Book
                Me.ucCampos2A.Fields = Me.ucCamposLibro.Fields
                Me.ucCampos2B.GroupControl1.Text = Me.ucCampos1A.GroupControl1.Text
                Me.ucCampos2B.Book = Me.ucCampos1A.Book
                Me.ucCampos2B.Fields = Me.ucCampos1A.Fields

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Finally
                bEnableEvents = True
                Cursor = Cursors.Default
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Toma el campo seleccionado de la primera lista del detalle, validando que sea una columna única
    ''' </summary>
    Private Sub SelectCampo2A(ByVal sender As Object, ByVal e As System.EventArgs, ByVal index As Integer)

        If bEnableEvents Then
            Try
                Cursor = Cursors.WaitCursor
                bEnableEvents = False

                ' Same table rule as the header lists, but checked against txtCampo2B's Tag.
                If Me.txtCampo2B.Tag IsNot Nothing AndAlso GetType(String).Equals(Me.txtCampo2B.Tag.GetType()) AndAlso _
                    Me.txtCampo2B.Tag.ToString.Trim.ToUpper <> Me.ucCampos2A.lsvCampos.Items(index).SubItems(4).Text.Trim.ToUpper Then
                    MessageBox.Show("El campo seleccionado no corresponde a la tabla del otro campo")
                Else
                    ' The field is also accepted only when ChechForUniqueColumn returns True for
                    ' this column name in the book's header table. This check queries the system
                    ' database on every pick.
                    If LORVAVEX.EVRERA.DataAccess.SqlHelper.ChechForUniqueColumn(Me.ucCampos2A.Book.HeaderTableName, Me.ucCampos2A.lsvCampos.Items(index).SubItems(3).Text, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) Then
                        Me.txtCampo2A.Tag = Me.ucCampos2A.lsvCampos.Items(index).SubItems(4).Text
                        Me.txtCampo2A.Text = Me.ucCampos2A.lsvCampos.Items(index).SubItems(3).Text
                    Else
                        ' When the column fails the uniqueness check, txtCampo2A keeps its
                        ' previous value and Tag.
                        MessageBox.Show("El campo seleccionado no es una columna única de la tabla")
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Finally
                bEnableEvents = True
                Cursor = Cursors.Default
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Toma el campo seleccionado de la segunda lista del detalle
    ''' </summary>
    Private Sub SelectCampo2B(ByVal sender As Object, ByVal e As System.EventArgs, ByVal index As Integer)

        If bEnableEvents Then
            Try
                Cursor = Cursors.WaitCursor
                bEnableEvents = False

                ' Since txtCampo2A's Tag is set only after the uniqueness check passes, this table
                ' check always compares against a field that passed it.
                If Me.txtCampo2A.Tag IsNot Nothing AndAlso GetType(String).Equals(Me.txtCampo2A.Tag.GetType()) AndAlso _
                    Me.txtCampo2A.Tag.ToString.Trim.ToUpper <> Me.ucCampos2B.lsvCampos.Items(index).SubItems(4).Text.Trim.ToUpper Then
                    MessageBox.Show("El campo seleccionado no corresponde a la tabla del otro campo")
                Else
                    Me.txtCampo2B.Tag = Me.ucCampos2B.lsvCampos.Items(index).SubItems(4).Text
                    Me.txtCampo2B.Text = Me.ucCampos2B.lsvCampos.Items(index).SubItems(3).Text
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Finally
                bEnableEvents = True
                Cursor = Cursors.Default
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Llena los campos Comunes del detalle
    ''' </summary>
    Private Sub cmdAdd2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Same validation as cmdAdd_Click, but applied to the detail pair and
            ' dtCamposComunes2.
            If Me.txtCampo2A.Text <> String.Empty AndAlso Me.txtCampo2B.Text <> String.Empty AndAlso _
                Me.txtCampo2A.Tag IsNot Nothing AndAlso Me.txtCampo2B.Tag IsNot Nothing AndAlso _
                Me.txtCampo2A.Tag = Me.txtCampo2B.Tag Then

                ' CAMPO4, the second detail field, is the lookup key here, with quotes doubled as
                ' in the header filter.
                Dim row As System.Data.DataRow() = Me.dtCamposComunes2.Select("CAMPO4='" & Me.txtCampo2B.Text.Replace("'", "''") & "'", Nothing, DataViewRowState.CurrentRows)

                ' When no row matches, a new row is added. A match instead leads to the replace
                ' prompt, so CAMPO4 stays unique through this method.
                If row.Length <= 0 Then
                    Dim newrow As DataRow = Me.dtCamposComunes2.NewRow
                    newrow("CAMPO3") = Me.txtCampo2A.Text
                    newrow("CAMPO4") = Me.txtCampo2B.Text

                    Me.dtCamposComunes2.Rows.Add(newrow)
                Else
                    If MessageBox.Show("El Campo " & Me.txtCampo2B.Text & " ya hace parte de los campos en Común. ¿Desea reemplazar las conexiones con la nueva selección?", "Confirme", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                        For i As Integer = 0 To row.Length - 1 Step 1
                            row(i)("CAMPO3") = Me.txtCampo2A.Text
                            row(i)("CAMPO4") = Me.txtCampo2B.Text
                        Next
                    End If
                End If

                ' Clearing both Tags lifts the cross-table restriction for the next pair of detail
                ' picks.
                Me.txtCampo2A.Tag = Nothing
                Me.txtCampo2A.Text = String.Empty
                Me.txtCampo2B.Tag = Nothing
                Me.txtCampo2B.Text = String.Empty

                Me.gcCamposComunes2.DataSource = Me.dtCamposComunes2

                CType(Me.gvCamposComunes2, DevExpress.XtraGrid.Views.Base.ColumnView).MoveLastVisible()

            End If

        Catch ex As Exception
            MessageBox.Show("Error al adicionar los campos en común del detalle: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Carga la información de los libros en los objetos ComboBox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadInfoBook()
        Try

            'Cargar DtLibros desde la BD
            Dim LBooks As List(Of CoreFoundation.eBook.EntityObjects.CLS_BookInfo) = (New CoreFoundation.eBOOK.BusinessLayer.CLS_Book).SimpleHelp_FindBy(New CoreFoundation.eBook.EntityObjects.CLS_BookInfo)
            Dim dtbooks As System.Data.DataTable = Nothing


            ' A null or empty result leaves dtbooks as Nothing, and then the combos keep whatever
            ' they were bound to before.
            If LBooks IsNot Nothing AndAlso LBooks.Count > 0 Then
                dtbooks = New DataTable("BOOKS")
                dtbooks.Columns.Add("bk_lvId", GetType(Integer))
                dtbooks.Columns.Add("bk_lvName", GetType(String))

                For Each item As CoreFoundation.eBook.EntityObjects.CLS_BookInfo In LBooks
                    ' Null entries in the list are skipped, so they never produce blank combo
                    ' rows.
                    If item Is Nothing = False Then
                        Dim _row As DataRow = dtbooks.NewRow
                        _row("bk_lvId") = item.Id
                        _row("bk_lvName") = item.Name

                        dtbooks.Rows.Add(_row)
                    End If
                Next
            End If

            If Not dtbooks Is Nothing Then
                'Libro de consulta
                Me.cmbLibro1.DataSource = dtbooks

                ' Binding a DataTable goes through its DefaultView, so this sort orders the
                ' combo's items by book name.
                dtbooks.DefaultView.Sort = "bk_lvName"
                Me.cmbLibro1.DisplayMember = "bk_lvName"
                Me.cmbLibro1.ValueMember = "bk_lvId"

                ' Each combo gets its own copy, because controls bound to the same source share
                ' one position and would change together. The copy's view does not carry over the
                ' sort, so the sort is set again.
                Me.cmbLibroEncabezado1.DataSource = dtbooks.Copy
                CType(Me.cmbLibroEncabezado1.DataSource, DataTable).DefaultView.Sort = "bk_lvName"
                Me.cmbLibroEncabezado1.DisplayMember = Me.cmbLibro1.DisplayMember
                Me.cmbLibroEncabezado1.ValueMember = Me.cmbLibro1.ValueMember

                Me.cmbLibroEncabezadoDetalle1.DataSource = dtbooks.Copy
                CType(Me.cmbLibroEncabezadoDetalle1.DataSource, DataTable).DefaultView.Sort = "bk_lvName"
                Me.cmbLibroEncabezadoDetalle1.DisplayMember = Me.cmbLibro1.DisplayMember
                Me.cmbLibroEncabezadoDetalle1.ValueMember = Me.cmbLibro1.ValueMember
            End If


        Catch ex As Exception
            ' Any failure while loading books is only reported. The combos are left as they were.
            MessageBox.Show("Error al obtener los libros para la consulta:" & ex.Message)
        End Try
    End Sub

#End Region

End Class
