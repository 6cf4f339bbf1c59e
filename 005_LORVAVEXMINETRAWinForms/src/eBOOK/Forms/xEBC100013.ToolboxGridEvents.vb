' Event handlers for the form's field toolbox, tab-page controls and bibliography grid. Dragging
' from the toolbox starts a copy drag of the focused item, and several dialogs show properties,
' tab order or field order. A mouse-down on the grid records the clicked column, and the
' double-click handler uses that column later. Right-click, double-click and column-move handlers
' all end by calling NumerosdeRow. NumerosdeRow gathers fields from tab-page controls and grid
' columns, lets the user edit their order, and writes letters, calculation order and formulas
' back. The shared bEnableEvents flag stops NumerosdeRow from re-entering while its dialog is
' open.
Imports System.Windows
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports LORVAVEX.MINETRA.Core, System.Xml
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.Forms
    Partial Public Class xEBC100013
        Inherits eBookGeneralRibbonForm

#Region "Variables"

        Private ToolBarButton1 As System.Windows.Forms.ToolBarButton
        Private TextBox1 As System.Windows.Forms.TextBox
        Private ToolBarButton2 As System.Windows.Forms.ToolBarButton
        Private MenuItem1 As System.Windows.Forms.MenuItem
        ''' <summary>
        ''' Holds the toolbox item that ListView1_MouseDown last started dragging.
        ''' </summary>
        Private ControlSeleccionado As CLS_ListViewItem
        ''' <summary>
        ''' Grid column index recorded by DataGrid1_MouseDown, or -1 when the click hit no column;
        ''' bDataGrid1_DoubleClick reads it later.
        ''' </summary>
        Private ColumnaSeleccionada As Integer
        ''' <summary>
        ''' Starts False and is set back to True by the Finally of bDataGrid1_DoubleClick; it is
        ''' False only while that handler's body runs.
        ''' </summary>
        Private esDobleClick As Boolean
        ''' <summary>
        ''' Rotation state toggled by VerMateria and passed to each complementary label.
        ''' </summary>
        Private RotationCheck As Boolean

#End Region

#Region "Toolboox de Controles"

        ''' <summary>
        ''' Starts a copy drag of the focused toolbox item; it stores that item in
        ''' ControlSeleccionado first, before the drag begins.
        ''' </summary>
        Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            Try
                If (Me.ListView1.Items.Count > 0) Then
                    If (Me.ListView1.FocusedItem IsNot Nothing) Then
                        ' DirectCast throws if the focused item is not a CLS_ListViewItem; the
                        ' Catch then reports the error instead of starting a drag.
                        Me.ControlSeleccionado = DirectCast(Me.ListView1.FocusedItem, CLS_ListViewItem)
                        ' DoDragDrop does not return until the user drops or cancels.
                        Me.ListView1.DoDragDrop(Me.ListView1.FocusedItem, DragDropEffects.Copy)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(MESSAGE_ERROR_MOUSEDOWN_TOOLBOX, ex.TargetSite.Name, ex.Message), TITLE_MODULE, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Sub


        ''' <summary>
        ''' Toggles toolbox visibility and calls ChecaItemsyaExistan on the list each time it is
        ''' shown, not when it is hidden.
        ''' </summary>
        Private Sub MuestraOcultaToolBox(ByVal sender As Object, ByVal e As System.EventArgs)
            If (Me.ListView1.Visible = True) Then
                Me.ListView1.Visible = False
            Else
                Me.ListView1.Visible = True
                ChecaItemsyaExistan(Me.ListView1)
            End If
        End Sub


        Private Sub MuestraOrdenControles(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                ' The Using block disposes the order dialog after ShowDialog returns, even if an
                ' exception is thrown.
                Using frmOrden As New xEBC270011(Me.PageControlX, Me.DataGrid1)
                    frmOrden.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format(MESSAGE_ERROR_MOUSEDOWN_TOOLBOX, ex.TargetSite.Name, ex.Message), TITLE_MODULE, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub


        ''' <summary>
        ''' Stops the user from changing a check box: NewValue is reset from CurrentValue, so
        ''' Checked stays Checked and any other state becomes Unchecked.
        ''' </summary>
        Private Sub ImpideCambioCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
            Try
                If e.CurrentValue = CheckState.Checked Then
                    e.NewValue = CheckState.Checked
                Else
                    e.NewValue = CheckState.Unchecked
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(MESSAGE_ERROR_MOUSEDOWN_TOOLBOX, ex.TargetSite.Name, ex.Message), TITLE_MODULE, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub


        ''' <summary>
        ''' The sender must be a CLS_Controles, because the DirectCast and the late-bound calls on
        ''' it depend on its members.
        ''' </summary>
        Private Sub MuestraPropiedades(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim FrmPropiedades As New FrmPropiedades(DirectCast(sender, CLS_Controles), Me.PageControlX, Me.DataGrid1)
            ' Places the dialog at the current mouse position, converted into PageControlX client
            ' coordinates.
            FrmPropiedades.Location = Me.PageControlX.PointToClient(System.Windows.Forms.Control.MousePosition)
            FrmPropiedades.esVista = esVista
            If esVista Then
                FrmPropiedades.deshabilitaTodoslosCampos()
            End If
            ' In virtual mode, fields that are not variables can't have their name, titles,
            ' description, depth, position, type or width edited.
            If (esVirtual = True) AndAlso Not sender.esVariable Then
                FrmPropiedades.tetxxt_nombre.Properties.ReadOnly = True
                FrmPropiedades.txt_Subtitulo.ReadOnly = True
                FrmPropiedades.txt_Titulo.Properties.ReadOnly = True
                FrmPropiedades.txt_descripcion.Properties.ReadOnly = True
                FrmPropiedades.TtxtForecastDepth.Properties.ReadOnly = True
                FrmPropiedades.ti_X.Enabled = False
                FrmPropiedades.ti_Y.Enabled = False
                FrmPropiedades.cmb_FieldType.Enabled = False
                FrmPropiedades.ti_Ancho.Enabled = False
                FrmPropiedades.esVirtual = True
            End If
            FrmPropiedades.ShowDialog()
            FrmPropiedades.Dispose()
            ' Runs after the dialog is disposed, so the control's tab-order view reflects any
            ' property changes made in the dialog.
            sender.ModificaViewTabOrder()
        End Sub


        ''' <summary>
        ''' Flips RotationCheck and mirrors it on btnHorizontal2, then selects and shows each tab
        ''' page in turn and updates the tab-order view of its controls.
        ''' </summary>
        Private Sub VerMateria(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                Me.RotationCheck = Not Me.RotationCheck
                Me.btnHorizontal2.Checked = Me.RotationCheck
                Dim paginaActual As TabPage = Me.PageControlX.SelectedTab
                For Each pagina As TabPage In Me.PageControlX.TabPages
                    Me.PageControlX.SelectedTab = pagina
                    pagina.Show()
                    For Each objeto As Control In pagina.Controls
                        ' The exact-type comparison skips subclasses of CLS_Controles and of the
                        ' complementary label control.
                        If GetType(CLS_Controles).Equals(objeto.GetType()) Then
                            DirectCast(objeto, CLS_Controles).ModificaViewTabOrder()
                        ElseIf GetType(CTRL_ComplementaryLabelXtraUserControl).Equals(objeto.GetType()) Then
                            DirectCast(objeto, CTRL_ComplementaryLabelXtraUserControl).ModificaViewTabOrder(Me.RotationCheck)
                        End If
                    Next
                Next
                ' Restores the tab page that was selected before the loop walked through every
                ' page.
                Me.PageControlX.SelectedTab = paginaActual
                paginaActual.Show()
            Catch ex As Exception
                MessageBox.Show(String.Format(MSG_ERROR_VER_MATERIA, ex.TargetSite.Name, ex.Message), TITLE_MODULE, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub


        ''' <summary>
        ''' Builds one list of template fields and opens the field-order dialog. If the user
        ''' confirms, it copies Letter, CalculationOrder and Formula back onto matching controls and
        ''' columns. The parameters are optional, so code can call it directly as well as wire it to
        ''' events.
        ''' </summary>
        Private Sub NumerosdeRow(Optional ByVal sender As Object = Nothing, Optional ByVal e As System.EventArgs = Nothing)
            ' Re-entrancy guard: while bEnableEvents is False, further calls return at once, and
            ' the Finally restores it whatever the outcome.
            If Not bEnableEvents Then
                Exit Sub
            End If
            bEnableEvents = False
            Dim xTemplateFields As CLS_Template_Field_Collection
            Try
                SetProgramMessage(MSG_LOAD_TEMPLATE_FIELDS)
                xTemplateFields = New CLS_Template_Field_Collection
                Dim pagina As TabPage
                Dim objeto As Object
                For Each pagina In Me.PageControlX.TabPages
                    For Each objeto In pagina.Controls
                        If GetType(CLS_Controles).Equals(objeto.GetType()) Then
                            ' Page controls are added with section type "E"; objeto is late-bound,
                            ' so its members are resolved at run time.
                            xTemplateFields.Add(New CLS_Template_Fields With {.Description = objeto.Descripcion,
                                                                              .FieldName = objeto.Nombre,
                                                                              .FieldType = objeto.TipoCampo,
                                                                              .Formula = objeto.Formula,
                                                                              .Id = objeto.Id,
                                                                              .Letter = objeto.Letra,
                                                                              .TemplateId = objeto.ID_Plantilla,
                                                                              .SectionType = "E"c})
                        End If
                    Next
                Next

                Dim oDataGridTextBoxColumn As CLS_TextBoxColumn
                For Each oDataGridTextBoxColumn In TableStyle1.GridColumnStyles
                    ' Grid columns are added after the page controls with section type "D", so the
                    ' dialog receives header fields first and then detail fields.
                    xTemplateFields.Add(New CLS_Template_Fields With {.Description = oDataGridTextBoxColumn.Descripcion,
                                                                      .FieldName = oDataGridTextBoxColumn.Nombre,
                                                                      .FieldType = oDataGridTextBoxColumn.TipoCampo,
                                                                      .Formula = oDataGridTextBoxColumn.Formula,
                                                                      .Id = oDataGridTextBoxColumn.ID,
                                                                      .Letter = oDataGridTextBoxColumn.Letra,
                                                                      .TemplateId = oDataGridTextBoxColumn.ID_Plantilla,
                                                                      .SectionType = "D"c})
                Next

                Dim orowFieldOrder As New xEBC400012
                orowFieldOrder.Fields = xTemplateFields
                orowFieldOrder.Owner = Me
                If orowFieldOrder.ShowDialog() = Windows.Forms.DialogResult.OK Then


                    For Each xTemplateField As CLS_Template_Fields In orowFieldOrder.Fields
                        ' Section type is compared without case against SECTION_TYPE_EXTENDED; a
                        ' match means the field belongs to a page control, and any other value
                        ' means it belongs to a grid column.
                        If String.Compare(xTemplateField.SectionType, SECTION_TYPE_EXTENDED, True) = 0 Then
                            For Each pagina In Me.PageControlX.TabPages
                                For Each objeto In pagina.Controls
                                    If GetType(CLS_Controles).Equals(objeto.GetType) Then
                                        ' Only BIBTEXT fields take the edited values; a match
                                        ' needs both the type and the name to agree, ignoring
                                        ' case.
                                        If String.Compare(DirectCast(objeto, CLS_Controles).TipoCampo, TIPO_BIBTEXT, True) = 0 Then
                                            If String.Compare(DirectCast(objeto, CLS_Controles).Nombre, xTemplateField.FieldName, True) = 0 Then
                                                ' Every control whose name matches is updated, so
                                                ' duplicate names across pages all receive the same
                                                ' letter and formula.
                                                DirectCast(objeto, CLS_Controles).Letra = xTemplateField.Letter
                                                DirectCast(objeto, CLS_Controles).OrdenCalculo = xTemplateField.CalculationOrder
                                                DirectCast(objeto, CLS_Controles).Formula = xTemplateField.Formula
                                            End If
                                        End If
                                    End If
                                Next
                            Next
                        Else
                            ' Grid columns follow the same rule: only BIBTEXT columns whose name
                            ' matches, ignoring case, are updated.
                            For Each oDataGridTextBoxColumn In TableStyle1.GridColumnStyles
                                If String.Compare(oDataGridTextBoxColumn.TipoCampo, TIPO_BIBTEXT, True) = 0 Then
                                    If String.Compare(oDataGridTextBoxColumn.Nombre, xTemplateField.FieldName, True) = 0 Then
                                        oDataGridTextBoxColumn.Letra = xTemplateField.Letter
                                        oDataGridTextBoxColumn.OrdenCalculo = xTemplateField.CalculationOrder
                                        oDataGridTextBoxColumn.Formula = xTemplateField.Formula
                                    End If
                                End If
                            Next
                        End If
                    Next
                End If
            Catch ex As Exception
                ' Errors show only the message, and the Finally still clears the status text,
                ' resets the cursor and re-enables events.
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try

        End Sub


        Private Sub btnColumns_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Forwards the click to btng_Columnas, so both buttons run the same handler.
            btng_Columnas.PerformClick()
        End Sub

#End Region

#Region "Toolboox de Bibliografia"

        ''' <summary>
        ''' Records the column under the pointer for every mouse button. A right-click on a column
        ''' also opens that column's menu and then calls NumerosdeRow to refresh the field order.
        ''' </summary>
        Private Sub DataGrid1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            ' HitTest is late-bound on sender, which therefore has to be the DataGrid.
            Dim hitTest As DataGrid.HitTestInfo = sender.HitTest(e.X, e.Y)
            Me.ColumnaSeleccionada = hitTest.Column
            If Me.ColumnaSeleccionada <> -1 Then
                If e.Button = System.Windows.Forms.MouseButtons.Right Then
                    ' Gives the column the tab control before its menu opens.
                    DirectCast(Me.TableStyle1.GridColumnStyles(Me.ColumnaSeleccionada), CLS_TextBoxColumn).PnlNumero = Me.PageControlX
                    DirectCast(Me.TableStyle1.GridColumnStyles(Me.ColumnaSeleccionada), CLS_TextBoxColumn).ShowMenu(sender, sender.PointToClient(System.Windows.Forms.Control.MousePosition))
                    Me.NumerosdeRow()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Opens the properties of the column recorded by the last mouse-down. esDobleClick is
        ''' cleared while this runs, so a nested double-click inside the handler does nothing.
        ''' </summary>
        Private Sub bDataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If Me.esDobleClick Then
                    esDobleClick = False
                    Me.Cursor = Cursors.WaitCursor

                    ' A value of -1 means the last mouse-down was not on a column, so no
                    ' properties are shown.
                    If (Me.ColumnaSeleccionada <> -1) Then
                        DirectCast(Me.TableStyle1.GridColumnStyles(Me.ColumnaSeleccionada), CLS_TextBoxColumn).PnlNumero = Me.PageControlX
                        DirectCast(Me.TableStyle1.GridColumnStyles(Me.ColumnaSeleccionada), CLS_TextBoxColumn).MuestraPropiedades(sender.PointToClient(System.Windows.Forms.Control.MousePosition))
                        Me.NumerosdeRow()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(MENSAJE_ERROR_DOBLECLICK_GRID + ex.TargetSite.Name + MENUSAJE_ERROR_DOBLECLICK_GRID_DESCRIPCION + ex.Message, TITLE_MODULE, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                ' Set in Finally, so a failed properties dialog still lets later double-clicks
                ' through.
                esDobleClick = True
            End Try
        End Sub


        ''' <summary>
        ''' Numbers the CLS_TextBoxColumn columns in collection order in steps of four. For example,
        ''' the third such column gets TabIndex 8, and other column types are skipped without using
        ''' a slot.
        ''' </summary>
        Private Sub EnumeraColumnas()
            Dim tamano As Integer = 0
            Dim column As DataGridTextBoxColumn
            Try
                ' When the grid or the table style is missing, nothing is renumbered.
                If Not (Me.DataGrid1 Is Nothing) AndAlso Not (Me.TableStyle1 Is Nothing) Then
                    For Each column In Me.TableStyle1.GridColumnStyles
                        If GetType(CLS_TextBoxColumn).Equals(column.GetType()) Then
                            DirectCast(column, CLS_TextBoxColumn).TabIndex = tamano * 4
                            tamano += 1
                        End If
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(MESSAGE_ERROR_ENUMERATE_COLUMNS, ex.TargetSite.Name, ex.Message), TITLE_MODULE, MessageBoxButtons.OK)
            End Try
        End Sub


        ''' <summary>
        ''' Runs when a column is moved; a drop onto the same column changes nothing.
        ''' </summary>
        Private Sub DataGrid1_ColumnSequenceChanged(ByVal sender As Object, ByVal e As ECsoft.Windows.Forms.ColumnSequenceChangedEventArgs)
            Try
                If e.DestinationColumnName <> e.SourceColumnName Then
                    ' Gives the moved column a TabIndex one below the destination's. If the
                    ' destination has 8, the source gets 7, a value that fits between the steps of
                    ' four EnumeraColumnas leaves.
                    DirectCast(DirectCast(Me.DataGrid1, Windows.Forms.DataGrid).TableStyles(0).GridColumnStyles(e.SourceColumnName), CLS_TextBoxColumn).TabIndex = DirectCast(DirectCast(Me.DataGrid1, System.Windows.Forms.DataGrid).TableStyles(0).GridColumnStyles(e.DestinationColumnName), CLS_TextBoxColumn).TabIndex - 1
                    ' NumerosdeRow runs before renumbering, so it sees the moved column's new
                    ' TabIndex; EnumeraColumnas then reassigns every index in collection order.
                    Me.NumerosdeRow()
                    Me.EnumeraColumnas()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(MESSAGE_ERROR_COLUMN_SEQUENCE_CHANGE, ex.TargetSite.Name, ex.Message), TITLE_MODULE, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Sub

#End Region

    End Class
End Namespace
