' Grid templates are deleted and generated here. DeleteLogic removes the template whose id is
' typed in eTextBoxIntControl1, but only when no book refers to it; the removal itself acts on
' SelectedTemplate. Generar scans the tab pages and the grid's column styles for multi-value
' fields and sends each one either to DoGrilla or to GetDefinicionColumnas, depending on BLQMULTI.
' DoGrilla loads field metadata into one DataTable and registers a new template with up to four
' columns. It then saves an internal book and stores that book's id back into BLQMULTI.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.Forms
Partial Public Class xEBC100013
    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' DoGrilla casts this to CLS_SQL_DATA, so it must hold that type before generation runs. Each
    ''' query replaces the text of the adapter's SelectCommand, so whatever command it held before
    ''' is overwritten.
    ''' </summary>
    Private loadData As CLS_DATA
    ''' <summary>
    ''' The record that DeleteLogic actually deletes. The id in the text box is used only for the
    ''' "is it still referenced" check, so this must already point at the matching template.
    ''' </summary>
    Private SelectedTemplate As BusinessLayer.CLS_Template

    Private Sub DeleteLogic()
        Try


            Dim _EntityFilter As CLS_BookInfo
            Dim _TemplateList As List(Of CLS_BookInfo)
            ' The id must be non-blank, numeric and positive. For example, "0", "-3" and "abc" all
            ' fall to the warning in the Else branch. AndAlso short-circuits, so CInt only runs
            ' after IsNumeric has passed.
            If Me.eTextBoxIntControl1.Text.Trim <> String.Empty AndAlso IsNumeric(Me.eTextBoxIntControl1.Text.Trim) AndAlso CInt(Me.eTextBoxIntControl1.Text.Trim) > 0 Then
                Dim result As DialogResult = MessageBox.Show("¿Desea eliminar la plantilla de grillas?", "Confirme la selección", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = Windows.Forms.DialogResult.Yes Then
                    _EntityFilter = New CLS_BookInfo
                    _EntityFilter.TemplateId = Me.eTextBoxIntControl1.Text.Trim
                    ' Finds the books whose TemplateId equals the typed id. Any match blocks the
                    ' deletion.
                    _TemplateList = New CLS_Book().FindBy(_EntityFilter)

                    ' A Nothing result is treated the same as an empty list, meaning no book uses
                    ' the template.
                    If _TemplateList Is Nothing OrElse _TemplateList.Count = 0 Then
                        If Me.SelectedTemplate IsNot Nothing Then
                            Me.SelectedTemplate.DeleteLogic()
                            MessageBox.Show("Se ha eliminado la plantilla de grillas de forma satisfactoria.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.eTextBoxIntControl1.Text = String.Empty
                            Me.eTextBoxX1.Text = String.Empty
                            ' Clears both text boxes and the remaining bound controls, then
                            ' reloads the list, so the deleted template no longer shows.
                            Me.ClearControlValues()
                            Me.eTextBoxIntControl1.Focus()
                            Me.RefreshTemplateList()
                        Else
                            MessageBox.Show("No se encontró la plantilla de grillas especificada.")
                        End If
                    Else
                        ' Only the first referencing book is named in the message, even when
                        ' several exist.
                        If _TemplateList IsNot Nothing AndAlso _TemplateList.Count > 0 Then
                            MessageBox.Show(String.Format("No se pueden eliminar la plantilla de grillas ""{0}"" porque posee registros asociados.", _TemplateList(0).Name.Trim), "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If

                End If
            Else
                MessageBox.Show("El código de identificación de la plantilla es obligatorio y debe ser un valor numérico.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.eTextBoxIntControl1.Focus()
            End If
        Catch ex As Exception
            ' Any failure, including a failed delete, ends up here as a message box. Nothing is
            ' rethrown to the caller.
            MessageBox.Show("Se produjo el siguiente error " & ex.TargetSite.Name & " " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Only controls placed directly on each TabPage are inspected, not controls nested inside
    ''' containers. Any exception ends the whole scan, so items after the failing one are not
    ''' processed.
    ''' </summary>
    Private Sub Generar()
        Try
            Dim _Tab As CLS_TAB_EST
            For Each tab As TabPage In Me.TabControl1.TabPages
                Dim obj As Control

                For Each obj In tab.Controls
                    ' Comparing exact types means a subclass of CLS_Controles is skipped. A TypeOf
                    ' check would accept subclasses too.
                    If GetType(CLS_Controles).Equals(obj.GetType) Then ' instanceof equivalente
                        ' The item qualifies only when Multiple is "T" and Configuracion is a
                        ' positive id. Configuracion is then used to load the CLS_TAB_EST record.
                        If (CType(obj, CLS_Controles).Multiple = "T" AndAlso CType(obj, CLS_Controles).Configuracion > 0) Then
                            _Tab = New CLS_TAB_EST(CType(obj, CLS_Controles).Configuracion)
                            ' A BLQMULTI of 0 means no book has been generated for this
                            ' configuration yet, so a grid template is built. Any other value
                            ' sends it to the column-definition path instead.
                            If _Tab.BLQMULTI = 0 Then
                                Me.DoGrilla(_Tab)
                            Else
                                Me.GetDefinicionColumnas(_Tab)
                            End If
                        End If
                    End If
                Next
            Next
            Dim col As DataGridColumnStyle
            For Each col In Me.TableStyle1.GridColumnStyles
                ' Applies the same rule to the data grid's column styles, again requiring the
                ' exact CLS_TextBoxColumn type.
                If GetType(CLS_TextBoxColumn).Equals(col.GetType) AndAlso CType(col, CLS_TextBoxColumn).Multiple = "T" AndAlso CType(col, CLS_TextBoxColumn).Configuracion > 0 Then
                    _Tab = New CLS_TAB_EST(CType(col, CLS_TextBoxColumn).Configuracion)

                    If _Tab.BLQMULTI = 0 Then
                        Me.DoGrilla(_Tab)
                    Else
                        Me.GetDefinicionColumnas(_Tab)
                    End If
                End If

            Next

        Catch ex As Exception
            MessageBox.Show(String.Format("Se produjo el siguiente error {0}:{1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Nothing happens when no book matches the tab's TABNOM. After that, the steps are: insert the
    ''' new template, read field metadata for the source book's template, add one column per
    ''' non-empty CAMPO1..CAMPO4, and save a book if at least one field had a recognised type.
    ''' </summary>
    Private Sub DoGrilla(ByVal _Tab As CLS_TAB_EST)
        Dim CampoOrden As DataRow()
        Dim Clausula As String
        Dim Template As New CLS_BookInfo
        Dim ID_IDS As Integer
        Dim dtCampos As New DataTable
        Dim TabIndex As Integer = 0
        Try
            Dim sql As New CLS_Book
            Dim ID_Plantilla As New Integer
            ' Resolves the book from the trimmed TABNOM. A result of 0 or less skips everything
            ' without showing any message.
            ID_Plantilla = sql.GetBookId(_Tab.TABNOM.Trim)

            If ID_Plantilla > 0 Then
                Template = sql.GetBook(ID_Plantilla)

                ' Inserts the new template header with a panel height of 4. The id it returns,
                ' ID_IDS, becomes the owner of every column inserted below. Records inserted
                ' before a later exception are not removed here.
                ID_IDS = (New CLS_PLANTILLA With {.DESC_DOC = _Tab.DESCRIP, .ALTO_PNLENC = 4}).insert

                If ID_IDS > 0 Then

                    dtCampos.Clear()

                    Clausula = String.Empty

                    ' All six queries fill the same DataTable and are filtered by the source
                    ' book's TemplateId, not by ID_IDS. Rows from different queries therefore sit
                    ' side by side, and a column that a query does not return is empty in that
                    ' query's rows.
                    CType(Me.loadData, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("SELECT COI.ID,COI.ID_TAB,COI.ROW_POS,COI.COL_POS,COI.CAMPO,COI.ID_IDS,COI.ORDEN,COI.TAB_CODE,COI.CLAVE_GRUPO,COI.CLAVE_ORDEN,COI.LNK_PADRE,COI.COL_ORDEN,COI.DESCRIP FROM IDS_COLUMNAS COI WHERE COI.ID_IDS={0}", Template.TemplateId)
                    CType(Me.loadData, CLS_SQL_DATA).DataAdapter.Fill(dtCampos)

                    CType(Me.loadData, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("SELECT CAM.ID,CAM.CAMPO,TAB.PREFIJO,TAC.NOMBRE,TAC.TIPO FROM TAB_EST TAB,TAB_CAMPOS TAC, ABA_TABS CAM WHERE TAB.TAB_CODE=CAM.TAB_CODE AND CAM.ID_TAB=TAC.ID_TAC AND  CAM.ID   IN (SELECT COI.CAMPO FROM IDS_COLUMNAS COI WHERE COI.ID_IDS={0}) ORDER BY CAM.ID_MAESTRO", Template.TemplateId)
                    CType(Me.loadData, CLS_SQL_DATA).DataAdapter.Fill(dtCampos)

                    CType(Me.loadData, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("SELECT COI.ID, TCN.IDN_CONFIGURACION,TCN.PREFIJO,TAE.SECUENCIA,ABT.CAMPO,TAC.NOMBRE,TAC.ID_TAC,TAC.TIPO,TAE.ID_ARCHIVO FROM IDS_COLUMNAS COI,TAB_CONFIGURACION TCN, ABA_TABS ABT,TAB_CAMPOS TAC, TAB_EST TAE WHERE COI.ID_IDS={0} AND COI.CAMPO=ABT.ID AND ABT.TAB_CODE=TAE.TAB_CODE AND ABT.ID_TAB=TAC.ID_TAC AND TCN.ID_CONFIGURACION=COI.ID_TAB ORDER BY ABT.ID_MAESTRO", Template.TemplateId)
                    CType(Me.loadData, CLS_SQL_DATA).DataAdapter.Fill(dtCampos)

                    CType(Me.loadData, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = String.Format("SELECT COI.CAMPO,TAC.NOMBRE,TAC.TIPO,TAC.FORMATO FROM IDS_COLUMNAS COI, ABA_TABS ABT,TAB_CAMPOS TAC WHERE COI.ID_IDS={0} AND COI.CAMPO=ABT.ID AND ABT.ID_TAB=TAC.ID_TAC", Template.TemplateId)
                    CType(Me.loadData, CLS_SQL_DATA).DataAdapter.Fill(dtCampos)

                    CType(Me.loadData, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "SELECT COI.ID,COI.ID_TAB,COI.ROW_POS,COI.COL_POS,COI.CAMPO,COI.ID_IDS,COI.ORDEN,COI.TAB_CODE,COI.CLAVE_GRUPO,COI.CLAVE_ORDEN,COI.LNK_PADRE,COI.COL_ORDEN ,COI.DESCRIP FROM IDS_COLUMNAS COI WHERE COI.ID_IDS =" & Template.TemplateId
                    CType(Me.loadData, CLS_SQL_DATA).DataAdapter.Fill(dtCampos)

                    CType(Me.loadData, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "SELECT COI.ID, TCN.IDN_CONFIGURACION,TCN.PREFIJO,TAE.SECUENCIA,ABT.CAMPO,TAC.NOMBRE,TAC.ID_TAC,TAC.TIPO FROM IDS_COLUMNAS COI,TAB_CONFIGURACION TCN, ABA_TABS ABT,TAB_CAMPOS TAC, TAB_EST TAE WHERE COI.ID_IDS = " & Template.TemplateId & " AND COI.CAMPO=ABT.ID AND ABT.TAB_CODE=TAE.TAB_CODE AND ABT.ID_TAB=TAC.ID_TAC AND TCN.ID_CONFIGURACION=COI.ID_TAB ORDER BY ABT.ID_MAESTRO"
                    CType(Me.loadData, CLS_SQL_DATA).DataAdapter.Fill(dtCampos)

                    ' An empty CAMPO1 jumps past the first field. The other three fields use an If
                    ' block instead.
                    If _Tab.CAMPO1 = String.Empty Then GoTo sgte

                    ' The field id is pasted straight into the filter expression, for example
                    ' "CAMPO=15 AND TIPO IS NOT NULL". Requiring TIPO keeps only rows from queries
                    ' that return the field type, and the first of those rows is used.
                    CampoOrden = dtCampos.Select("CAMPO=" & _Tab.CAMPO1 & " AND TIPO IS NOT NULL", String.Empty, DataViewRowState.CurrentRows)

                    If CampoOrden.Length > 0 Then

                        ' Builds an Oracle TO_CHAR fragment that depends on the type. Dates use
                        ' the row's FORMATO, Hora uses 'HH24:MI', and Texto, Numerico and Decimal
                        ' use plain TO_CHAR. Any other type adds nothing, yet the column below is
                        ' still inserted.
                        If CampoOrden(0).Item("TIPO").ToString.Trim = "FechaCorta" OrElse CampoOrden(0).Item("TIPO").ToString.Trim = "Fecha" Then
                            Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ",'" & CampoOrden(0).Item("FORMATO") & "')"
                        ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Texto" Then
                            Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ")"
                        ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Numerico" Then
                            Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ")"
                        ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Decimal" Then
                            Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ")"
                        ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Hora" Then
                            Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ", 'HH24:MI')"
                        End If

                        ' Each recognised field becomes one column of the new template, ID_IDS.
                        ' The column's position comes from the running TabIndex.
                        With New CLS_GridColumnBase
                            .TipoCampo = CampoOrden(0).Item("TIPO").ToString.Trim
                            .ID_Plantilla = ID_IDS
                            ' The description comes from a row of a query that returns ID_IDS and
                            ' DESCRIP. If there is no such row, indexing (0) throws, and the outer
                            ' Catch reports it after the earlier inserts have already happened.
                            .Descripcion = dtCampos.Select("CAMPO=" & _Tab.CAMPO1 & " AND ID_IDS IS NOT NULL")(0).Item("DESCRIP").ToString.Trim
                            .TabIndex = TabIndex
                            .Nombre = CampoOrden(0).Item("NOMBRE").ToString.Trim
                            If CampoOrden(0).Item("TIPO").ToString.Trim.ToUpper = "HORA" Then
                                ' TabIndex only grows in steps of 4, so TabIndex / 4 is a whole
                                ' number. For example, 0 gives "A", 4 gives "B" and 12 gives "D".
                                .Letra = Chr(65 + (TabIndex / 4))
                            End If
                            .NombreColumna = CampoOrden(0).Item("NOMBRE").ToString.Trim
                            ' TabIndex advances only when the insert reports success. If the
                            ' insert fails, the next field reuses the same position and letter.
                            If .Insert_() > 0 Then
                                TabIndex += 4
                            End If
                        End With

                    End If

sgte:

                    ' Repeats the lookup, fragment and column insert for the second field. It runs
                    ' whether or not the first field produced a column.
                    If Not _Tab.CAMPO2 = String.Empty Then


                        CampoOrden = dtCampos.Select("CAMPO=" & _Tab.CAMPO2 & " AND TIPO IS NOT NULL", String.Empty, DataViewRowState.CurrentRows)

                        If CampoOrden.Length > 0 Then

                            If CampoOrden(0).Item("TIPO").ToString.Trim = "FechaCorta" OrElse CampoOrden(0).Item("TIPO").ToString.Trim = "Fecha" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ",'" & CampoOrden(0).Item("FORMATO") & "')"
                            ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Texto" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ")"
                            ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Numerico" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ")"
                            ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Decimal" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ")"
                            ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Hora" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ", 'HH24:MI')"
                            End If

                            With New CLS_GridColumnBase
                                .TipoCampo = CampoOrden(0).Item("TIPO").ToString.Trim
                                .ID_Plantilla = ID_IDS
                                .Descripcion = dtCampos.Select("CAMPO=" & _Tab.CAMPO2 & " AND ID_IDS IS NOT NULL")(0).Item("DESCRIP").ToString.Trim
                                .TabIndex = TabIndex
                                .Nombre = CampoOrden(0).Item("NOMBRE").ToString.Trim
                                If CampoOrden(0).Item("TIPO").ToString.Trim.ToUpper = "HORA" Then
                                    .Letra = Chr(65 + (TabIndex / 4))
                                End If
                                .NombreColumna = CampoOrden(0).Item("NOMBRE").ToString.Trim

                                If .Insert_() > 0 Then
                                    TabIndex += 4
                                End If
                            End With

                        End If
                    End If

                    ' Third field: the same steps, continuing from whatever TabIndex the earlier
                    ' fields left.
                    If Not _Tab.CAMPO3 = String.Empty Then

                        CampoOrden = dtCampos.Select("CAMPO=" & _Tab.CAMPO3 & " AND TIPO IS NOT NULL", String.Empty, DataViewRowState.CurrentRows)

                        If CampoOrden.Length > 0 Then

                            If CampoOrden(0).Item("TIPO").ToString.Trim = "FechaCorta" OrElse CampoOrden(0).Item("TIPO").ToString.Trim = "Fecha" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ",'" & CampoOrden(0).Item("FORMATO") & "')"
                            ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Texto" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ")"
                            ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Numerico" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ")"
                            ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Decimal" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ")"
                            ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Hora" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ", 'HH24:MI')"
                            End If


                            With New CLS_GridColumnBase
                                .TipoCampo = CampoOrden(0).Item("TIPO").ToString.Trim
                                .ID_Plantilla = ID_IDS
                                .Descripcion = dtCampos.Select("CAMPO=" & _Tab.CAMPO3 & " AND ID_IDS IS NOT NULL")(0).Item("DESCRIP").ToString.Trim
                                .TabIndex = TabIndex
                                .Nombre = CampoOrden(0).Item("NOMBRE").ToString.Trim
                                If CampoOrden(0).Item("TIPO").ToString.Trim.ToUpper = "HORA" Then
                                    .Letra = Chr(65 + (TabIndex / 4))
                                End If
                                .NombreColumna = CampoOrden(0).Item("NOMBRE").ToString.Trim

                                If .Insert_() > 0 Then
                                    TabIndex += 4
                                End If
                            End With

                        End If
                    End If


                    ' Fourth and last field. Four fields that are all inserted use positions 0, 4,
                    ' 8 and 12.
                    If Not _Tab.CAMPO4 = String.Empty Then


                        CampoOrden = dtCampos.Select("CAMPO=" & _Tab.CAMPO4 & " AND TIPO IS NOT NULL", String.Empty, DataViewRowState.CurrentRows)

                        If CampoOrden.Length > 0 Then

                            If CampoOrden(0).Item("TIPO").ToString.Trim = "FechaCorta" OrElse CampoOrden(0).Item("TIPO").ToString.Trim = "Fecha" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ",'" & CampoOrden(0).Item("FORMATO") & "')"
                            ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Texto" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ")"
                            ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Numerico" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ")"
                            ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Decimal" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ")"
                            ElseIf CampoOrden(0).Item("TIPO").ToString.Trim = "Hora" Then
                                Clausula &= ",TO_CHAR(" & CampoOrden(0).Item("NOMBRE").ToString.Trim & ", 'HH24:MI')"
                            End If


                            With New CLS_GridColumnBase
                                .TipoCampo = CampoOrden(0).Item("TIPO").ToString.Trim
                                .ID_Plantilla = ID_IDS
                                .Descripcion = dtCampos.Select("CAMPO=" & _Tab.CAMPO4 & " AND ID_IDS IS NOT NULL")(0).Item("DESCRIP").ToString.Trim
                                .TabIndex = TabIndex
                                .Nombre = CampoOrden(0).Item("NOMBRE").ToString.Trim
                                If CampoOrden(0).Item("TIPO").ToString.Trim.ToUpper = "HORA" Then
                                    .Letra = Chr(65 + (TabIndex / 4))
                                End If
                                .NombreColumna = CampoOrden(0).Item("NOMBRE").ToString.Trim

                                If .Insert_() > 0 Then
                                    TabIndex += 4
                                End If
                            End With

                        End If
                    End If

                    ' Clausula is used here only as a flag. It is non-empty once any field of a
                    ' recognised type was found, and only then is a book created.
                    If Clausula <> String.Empty Then
                        Template = New CLS_BookInfo

                        Template.Description = _Tab.DESCRIP
                        Template.TemplateId = ID_IDS
                        ' The new book points at the new template, ID_IDS, and is flagged as
                        ' internal.
                        Template.IsInternalBook = True
                        ' Save returns the new book id. A value of zero or less aborts the run
                        ' before any tables are created or BLQMULTI is changed.
                        Dim returnVal As Integer = sql.Save(Template)

                        If returnVal <= 0 Then
                            MessageBox.Show("Ocurrió un error creando la plantilla.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                        sql.CreateNormalBookTables(Template)
                        ' Marking BLQMULTI with the new book id is what makes Generar send this
                        ' tab to GetDefinicionColumnas next time instead of building another grid
                        ' template. It is set only after the book is saved and its tables are
                        ' created.
                        _Tab.BLQMULTI = returnVal
                        _Tab.update()
                    End If

                Else
                    ' Reached when the template header insert returned no id. No columns or book
                    ' are created in that case.
                    MessageBox.Show("No se pudo registrar la plantilla de grillas.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

            End If


        Catch ex As Exception
            ' Exceptions from the queries, the row selections or the inserts all end here. Records
            ' that were already inserted stay in place.
            MessageBox.Show("Ocurrió el siguiente error " & ex.TargetSite.Name & " " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
End Namespace
