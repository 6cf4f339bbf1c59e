' Handles the designer's drag-and-drop and field editing: dragging a toolbar item onto a page adds
' either a complementary label or a single full-page grid, depending on the item's position in its
' strip. Removing or editing a field control deletes its rows from the form's DataSet tables and
' from dttablasCambios. When the form is in edit mode but not editing, a new row for that control
' is appended to dtCambios. The key-field handlers toggle a control's key number, giving it the
' lowest number from 1 to 5 that no control of the same type on any tab page holds.
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls

Namespace eBook.Forms
Partial Public Class xEBC100013
    Inherits eBookGeneralRibbonForm
    Dim WithEvents bt As ToolBarButton
    Dim WithEvents bt2 As ToolBarButton
    Friend WithEvents C1Edicion As MenuItem
    Public TableStyle1 As DataGridTableStyle
    ''' <summary>
    ''' True only after a Label enters through one of the DragEnter handlers; any other accepted
    ''' drag type resets it to False.
    ''' </summary>
    Private esetiq As Boolean
    ''' <summary>
    ''' Set True for toolbar button, label and ToolStripButton drags and False for CLS_ListViewItem
    ''' drags; rejected drags leave it unchanged.
    ''' </summary>
    Private HayCambio As Boolean
    Private ModoEdicion_eb As Boolean
    Dim ds As DataSet
    ''' <summary>
    ''' Change log: the edit and remove handlers append one row per event with Es_Campo,
    ''' Codigo_campo, Accion_id, Campo_ID and Collection_ID.
    ''' </summary>
    Public dtCambios As DataTable
    Dim dttablasCambios As DataTable
    ''' <summary>
    ''' While True, the edit and remove handlers do not log to dtCambios, and bt_enter2 does not
    ''' show its message.
    ''' </summary>
    Dim EstaEditando_eb As Boolean


    ''' <summary>
    ''' Starts a Copy drag that carries the sender object itself as the data; the DragEnter handlers
    ''' test for its type. DoDragDrop does not return until the drop ends.
    ''' </summary>
    Private Sub xEBC100013_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim ts As ToolStrip = Me.ToolBarEB
        ts.DoDragDrop(sender, DragDropEffects.Copy)
    End Sub

    ''' <summary>
    ''' Accepts four payload types as Copy, and records per type whether a label is being dragged
    ''' and whether the drop counts as a change.
    ''' </summary>
    Private Sub ti_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(GetType(System.Windows.Forms.ToolBarButton)) Then
            e.Effect = DragDropEffects.Copy
            esetiq = False
            HayCambio = True
        ElseIf e.Data.GetDataPresent(GetType(System.Windows.Forms.Label)) Then
            e.Effect = DragDropEffects.Copy
            esetiq = True
            HayCambio = True
        ElseIf e.Data.GetDataPresent(GetType(CLS_ListViewItem)) Then
            ' List view items are accepted but, unlike the other types, are not flagged as a
            ' change.
            e.Effect = DragDropEffects.Copy
            esetiq = False
            HayCambio = False
        ElseIf e.Data.GetDataPresent(GetType(System.Windows.Forms.ToolStripButton)) Then
            e.Effect = DragDropEffects.Copy
            esetiq = False
            HayCambio = True
        Else
            ' Any other payload shows the no-drop cursor, and the flags keep their previous
            ' values.
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Builds the control chosen by the dropped button's index in its strip: index 0 adds a label
    ''' at the drop point and index 1 adds a grid; any other index adds nothing. uc is late-bound
    ''' and only needs a Controls collection.
    ''' </summary>
    Private Sub add_drgdrp_eb(ByVal tbc As ToolStripButton, ByVal uc As Object, ByVal Pt As Drawing.Point)
        Dim lblComp As CTRL_ComplementaryLabelXtraUserControl
        Dim u As CTRL_ComplementaryDataGridView
        Try
            ' A missing button or target means nothing is added and no message is shown.
            If tbc Is Nothing OrElse uc Is Nothing Then
                Return
            End If

            ' The choice depends on the button's position, so reordering the strip changes which
            ' control each button creates.
            If (tbc.GetCurrentParent.Items.IndexOf(tbc) = 0) Then
                lblComp = New CTRL_ComplementaryLabelXtraUserControl
                lblComp.Location = Pt
                lblComp.IsInEditMode = True
                ' CShort throws OverflowException for coordinates above 32767; the catch below
                ' reports it, and the label is not added.
                lblComp.ControlConfig = New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo With {
                                                                                                .CoordX = CShort(Pt.X),
                                                                                                .CoordY = CShort(Pt.Y),
                                                                                                .Caption = "Campo Complementario",
                                                                                                .ControlType = Global.LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.Label,
                                                                                                .Height = lblComp.Height,
                                                                                                .Width = lblComp.Width}

                uc.Controls.Add(lblComp)
            ElseIf (tbc.GetCurrentParent.Items.IndexOf(tbc) = 1) Then
                ' A grid is added only when the page has no child whose type is exactly
                ' CLS_Controles and no CTRL_ComplementaryDataGridView.
                If (add_grid_drgv_eb(uc) = 0) Then
                    ' Docked to Fill, the grid covers the whole page, which is why
                    ' add_grid_drgv_eb permits only one.
                    u = New CTRL_ComplementaryDataGridView(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo, True)
                    u.Dock = DockStyle.Fill
                    uc.Controls.Add(u)
                Else
                    MessageBox.Show("Esta página solo puede contener un control tipo grilla.")
                End If
            End If
        Catch ex As Exception
            ' Every failure ends here as a message box; no exception reaches the caller.
            MessageBox.Show("LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC100013.add_drgdrp_eb:" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the children of tpc that block a new grid: controls whose type is exactly
    ''' CLS_Controles, and any CTRL_ComplementaryDataGridView. Example: one grid and two labels give
    ''' 1.
    ''' </summary>
    Private Function add_grid_drgv_eb(ByVal tpc As Object) As Int16
        add_grid_drgv_eb = 0

        Try
            Dim cd As Object = tpc
            Dim largo As Int16 = 0

            For Each c As Control In CType(cd, Object).Controls
                ' This is an exact type match, so subclasses of CLS_Controles are not counted;
                ' a grid already on the page is counted too.
                If (Equals(GetType(CLS_Controles), c.GetType)) OrElse (TypeOf c Is CTRL_ComplementaryDataGridView) Then
                    largo = (largo + 1)
                End If
            Next
            ' Assigned only after the loop finishes, so if an exception occurs the function
            ' returns 0 and the caller adds a grid.
            add_grid_drgv_eb = largo

        Catch ex As Exception
            MessageBox.Show("LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC100013.add_grid_drgv_eb: " + ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' Same as ti_DragEnter except that it has no ToolStripButton branch, so a ToolStripButton gets
    ''' DragDropEffects.None here.
    ''' </summary>
    Private Sub ti_DragEnter2(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(GetType(System.Windows.Forms.ToolBarButton)) Then
            e.Effect = DragDropEffects.Copy
            esetiq = False
            HayCambio = True
        ElseIf e.Data.GetDataPresent(GetType(System.Windows.Forms.Label)) Then
            e.Effect = DragDropEffects.Copy
            esetiq = True
            HayCambio = True
        ElseIf e.Data.GetDataPresent(GetType(CLS_ListViewItem)) Then
            e.Effect = DragDropEffects.Copy
            esetiq = False
            HayCambio = False
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub


    ''' <summary>
    ''' Removes the sender's rows from the DataSet table that matches its name and from
    ''' dttablasCambios, then, in edit mode, logs an eaNO_CAMBIO row. sender is late-bound and must
    ''' expose Name, CodigoCampo and Campo_Id.
    ''' </summary>
    Private Sub C1Edicion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Recorremos todas las tablas que no sean recursos, en busca del nuevo campo eliminado.

        Dim drs() As DataRow
        ' The child and all three parent names share one table and filter column; any name not
        ' listed skips this cleanup.
        If sender.Name = "txtHIJO" OrElse sender.Name = "txtPADRE_1" OrElse sender.Name = "txtPADRE_2" OrElse sender.Name = "txtPADRE_3" Then
            drs = ds.Tables(edicionidasp).Select("EntONCAMPOXES_RELACION_HIJO_PADRE.CODIGOCAMPO_PADRE='" & sender.CodigoCampo & "'")
            If drs.Length > 0 Then
                'We've found it
                drs(0).Delete()
            End If
        ElseIf sender.Name = "txtENTIDAD_HIJO" Then
            drs = ds.Tables(edicionidasp1).Select("EntONCAMPOXES_CARPETA_ENTIDADES.CODIGOCAMPO='" & sender.CodigoCampo & "'")
            If drs.Length > 0 Then
                'We've found it
                drs(0).Delete()
            End If
        ElseIf sender.Name = "txtFUENTE" Then
            drs = ds.Tables(edicionidasp2).Select("EntONCAMPOXES_CARPETA_FUENTES.CODIGOCAMPO='" & sender.CodigoCampo & "'")
            If drs.Length > 0 Then
                'We've found it
                drs(0).Delete()
            End If
        End If

        Dim drCambios() As DataRow
        ' The filter compares the Codigo_campo column with the sender's Campo_Id. Only the first
        ' match is deleted, as in the table lookups above.
        drCambios = dttablasCambios.Select("Codigo_campo='" & sender.Campo_Id & "'")
        If drCambios.Length > 0 Then
            'We've found it
            drCambios(0).Delete()
        End If

        ' Logging needs edit mode on and EstaEditando_eb off; otherwise only the deletions above
        ' take effect.
        If ModoEdicion_eb AndAlso Not EstaEditando_eb Then
            Dim registro As DataRow = dtCambios.NewRow
            registro.Item("Es_Campo") = 0
            registro.Item("Codigo_campo") = sender.CodigoCampo
            registro.Item("Accion_id") = eaNO_CAMBIO
            registro.Item("Campo_ID") = sender.Campo_Id

            ' Collection_ID receives the control's own name; any other name leaves that column
            ' unset.
            If sender.Name = "txtHIJO" Then
                registro.Item("Collection_ID") = "txtHIJO"
            ElseIf sender.Name = "txtPADRE_1" Then
                registro.Item("Collection_ID") = "txtPADRE_1"
            ElseIf sender.Name = "txtENTIDAD_HIJO" Then
                registro.Item("Collection_ID") = "txtENTIDAD_HIJO"
            ElseIf sender.Name = "txtFUENTE" Then
                registro.Item("Collection_ID") = "txtFUENTE"
            ElseIf sender.Name = "txtPADRE_2" Then
                registro.Item("Collection_ID") = "txtPADRE_2"
            ElseIf sender.Name = "txtPADRE_3" Then
                registro.Item("Collection_ID") = "txtPADRE_3"
            End If

            dtCambios.Rows.Add(registro)
        End If


    End Sub

    ''' <summary>
    ''' Follows the same cleanup and logging path as C1Edicion_Click, but also removes the sender
    ''' from TableStyle1 and logs eaREMOVER_CAMPO_COLECCION.
    ''' </summary>
    Private Sub TabWork_ControlRemoved(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim drs() As DataRow
        If sender.Name = "txtHIJO" OrElse sender.Name = "txtPADRE_1" OrElse sender.Name = "txtPADRE_2" OrElse sender.Name = "txtPADRE_3" Then
            drs = ds.Tables(edicionidasp).Select("EntONCAMPOXES_RELACION_HIJO_PADRE.CODIGOCAMPO_PADRE='" & sender.CodigoCampo & "'")
            If drs.Length > 0 Then
                'We've found it
                drs(0).Delete()
            End If
        ElseIf sender.Name = "txtENTIDAD_HIJO" Then
            drs = ds.Tables(edicionidasp1).Select("EntONCAMPOXES_CARPETA_ENTIDADES.CODIGOCAMPO='" & sender.CodigoCampo & "'")
            If drs.Length > 0 Then
                'We've found it
                drs(0).Delete()
            End If
        ElseIf sender.Name = "txtFUENTE" Then
            drs = ds.Tables(edicionidasp2).Select("EntONCAMPOXES_CARPETA_FUENTES.CODIGOCAMPO='" & sender.CodigoCampo & "'")
            If drs.Length > 0 Then
                'We've found it
                drs(0).Delete()
            End If
        End If
        Dim drCambios() As DataRow
        drCambios = dttablasCambios.Select("Codigo_campo='" & sender.Campo_Id & "'")
        ' The cast requires sender to be a DataGridColumnStyle as well as to expose the late-bound
        ' field members used above.
        TableStyle1.GridColumnStyles.Remove(CType(sender, DataGridColumnStyle))

        If drCambios.Length > 0 Then
            'We've found it
            drCambios(0).Delete()
        End If


        If ModoEdicion_eb AndAlso Not EstaEditando_eb Then
            Dim registro As DataRow = dtCambios.NewRow
            registro.Item("Es_Campo") = 0
            registro.Item("Codigo_campo") = sender.CodigoCampo
            registro.Item("Accion_id") = eaREMOVER_CAMPO_COLECCION
            registro.Item("Campo_ID") = sender.Campo_Id


            If sender.Name = "txtHIJO" Then
                registro.Item("Collection_ID") = "txtHIJO"
            ElseIf sender.Name = "txtPADRE_1" Then
                registro.Item("Collection_ID") = "txtPADRE_1"
            ElseIf sender.Name = "txtENTIDAD_HIJO" Then
                registro.Item("Collection_ID") = "txtENTIDAD_HIJO"
            ElseIf sender.Name = "txtFUENTE" Then
                registro.Item("Collection_ID") = "txtFUENTE"
            ElseIf sender.Name = "txtPADRE_2" Then
                registro.Item("Collection_ID") = "txtPADRE_2"
            ElseIf sender.Name = "txtPADRE_3" Then
                registro.Item("Collection_ID") = "txtPADRE_3"
            End If

            dtCambios.Rows.Add(registro)
        End If
    End Sub

    ''' <summary>
    ''' Toggles the key field: a positive esCampoBase is cleared. Otherwise the sender gets the
    ''' lowest free number from 1 to 5, checked against controls of exactly its type on every tab
    ''' page.
    ''' </summary>
    Private Sub SentFromCTRLCOMPELEMENTOSENTIDADES(ByVal sender As Object, ByVal e As System.EventArgs)
        ' DBNull, non-numeric values and values of zero or less, such as -1, fall through to the
        ' search below.
        If Not IsDBNull(CType(sender, CLS_Controles).esCampoBase) Then
            If IsNumeric(CType(sender, CLS_Controles).esCampoBase) Then
                If CInt(CType(sender, CLS_Controles).esCampoBase) > 0 Then
                    CType(sender, CLS_Controles).DesMarcaCampoBase2()
                    CType(sender, CLS_Controles).ActualizaLabelLlave()
                    Return
                End If
            End If
        End If

        'Buscar en la CLS_Controles un código cod que no sea igual a los existentes, es 
        'decir un campo con la llave en -1


        For cod As Integer = 1 To 5
            Dim Encontro As Boolean = False
            ' Example: if other controls of this type hold "1" and "3", cod 1 is found in use, cod
            ' 2 is free, and the sender receives "2". If all five are taken, nothing changes.
            For Each tp As TabPage In Me.tabCONTROLES.TabPages
                For Each control1 As Object In tp.Controls
                    If Not control1.GetType.Name Is Nothing Then
                        ' Matching is by exact runtime type, so controls of other CLS_Controles
                        ' subclasses do not reserve a number.
                        If control1.GetType.Equals(sender.GetType) Then 'si es la misma clase
                            ' Exit For leaves only the controls loop; the remaining pages are
                            ' still scanned, but Encontro stays True.
                            If CType(control1, CLS_Controles).esCampoBase = cod.ToString Then
                                Encontro = True
                                Exit For
                            End If
                        End If
                    End If
                Next
            Next

            ' The first free number ends the search, so the lowest unused value is always the one
            ' assigned.
            If Not Encontro Then
                'Eure, ya encontre la llave
                sender.SeleccionaCampoBase(cod.ToString)
                CType(sender, CLS_Controles).ActualizaLabelLlave()
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same toggle and lowest-free-number search as SentFromCTRLCOMPELEMENTOSENTIDADES, for the
    ''' source controls.
    ''' </summary>
    Private Sub SentFromCTRLCOMPELEMENTOSFUENTES(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not IsDBNull(CType(sender, CLS_Controles).esCampoBase) Then
            If IsNumeric(CType(sender, CLS_Controles).esCampoBase) Then
                If CInt(CType(sender, CLS_Controles).esCampoBase) > 0 Then
                    CType(sender, CLS_Controles).DesMarcaCampoBase2()
                    CType(sender, CLS_Controles).ActualizaLabelLlave()
                    Return
                End If
            End If
        End If

        'Buscar en la CLS_Controles un código cod que no sea igual a los existentes, es 
        'decir un campo con la llave en -1


        For cod As Integer = 1 To 5
            Dim Encontro As Boolean = False
            For Each tp As TabPage In tabCONTROLES.TabPages
                For Each control1 As Object In tp.Controls
                    If Not control1.GetType.Name Is Nothing Then
                        If control1.GetType.Equals(sender.GetType) Then 'si es la misma clase
                            If CType(control1, CLS_Controles).esCampoBase = cod.ToString Then
                                Encontro = True
                                Exit For
                            End If
                        End If
                    End If
                Next
            Next

            If Not Encontro Then
                'Eure, ya encontre la llave
                sender.SeleccionaCampoBase(cod.ToString)
                CType(sender, CLS_Controles).ActualizaLabelLlave()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Passes the key and the box's current text to SoloNumeros; a zero result suppresses the
    ''' character.
    ''' </summary>
    Private Sub bt_keypress2(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' MUY IMPORTANTE - YA QUE LO SOLICITE CAMBIO MANUAL
        Dim keyAscii As Short = CShort(Asc(e.KeyChar))
        keyAscii = SoloNumeros(keyAscii, CType(sender, TextBox).Text)
        If keyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' On focus outside editing, the status message says editing is disabled; bt_leav2 clears it
    ''' when focus leaves.
    ''' </summary>
    Private Sub bt_enter2(ByVal sender As Object, ByVal e As System.EventArgs)
        If EstaEditando_eb = False Then
            SetProgramMessage("Está deshabilitado el modo de edición")
        End If
    End Sub

    Private Sub bt_leav2(ByVal sender As Object, ByVal e As System.EventArgs)
        SetProgramMessage(String.Empty)
    End Sub


End Class
End Namespace
