' Lets the user define a parent-child relation between two books, pick the key field on each side,
' preview the resulting data subset in a filter grid, and manage that grid's columns and saved
' layout. The field buttons and editors first check the reference-type combo, then call a popup
' helper. The helper reads the book id from the matching textbox Tag and opens a field-help list
' for that book's template. The chosen field is written to Subset.RelationShipFieldEnc or
' RelationShipFieldDet, and once the child side is set, LoadSubset rebuilds the grid. LastSourceID
' caches the last loaded source, and callers set it to 0 to force a reload. bEnableEvents stops
' the grid-configuration handlers from re-entering while DoEvents runs.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports DevExpress.Utils.Menu
Imports LORVAVEX.MINETRA.WinForms.eBook.EventArgsObjects
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid.Views.Base
Imports LORVAVEX.MINETRA.WinForms.eBook.Enumerations
Imports DevExpress.XtraBars

Namespace eBook.Forms
    Partial Public Class xEBC580013
        Inherits eBookGeneralRibbonForm

        ''' <summary>
        ''' Id of the source last loaded completely by LoadSubset; a later call with the same id
        ''' does nothing. Because 0 is the reset value, a source id of 0 compares equal to it and
        ''' never loads.
        ''' </summary>
        Private LastSourceID As Integer
        ''' <summary>
        ''' Replaced with a new instance on every actual load, so no state carries over between
        ''' sources.
        ''' </summary>
        Private SubsetManager As CLS_Subset
        ''' <summary>
        ''' Updated in place by LoadSubset with the source type and id; its Id is passed to the
        ''' manager as SessionId.
        ''' </summary>
        Private Subset_Info As CLS_SubsetInfo

        ''' <summary>
        ''' The Tag of txtParentId must hold a positive number (the book id). For example, Tag "15"
        ''' leads to GetBook(15), whose TemplateId selects the fields offered. Tag "abc", "0" or
        ''' Nothing shows a message and moves focus back to the textbox. EditorObj is late-bound, so
        ''' it must expose EditValue and Value at run time.
        ''' </summary>
        Private Sub PopupButtonConfigurationParent(ByVal EditorObj As Object)
            Try
                If (Me.txtParentId.Tag IsNot Nothing) AndAlso IsNumeric(Me.txtParentId.Tag) AndAlso CInt(Me.txtParentId.Tag) > 0 Then
                    Dim BookInfo As CLS_BookInfo = (New CLS_Book).GetBook(CInt(Me.txtParentId.Tag))
                    ' The parent side also passes the ChildBook table type to the field help.
                    CLS_BasicHelps.FieldHelp(EditorObj, BookInfo.TemplateId, eTableType.ChildBook.ToString(), True)
                    If EditorObj.EditValue IsNot Nothing Then
                        ' Copies the picked value into Value so the editor keeps it.
                        EditorObj.Value = EditorObj.EditValue
                    End If
                Else
                    MessageBox.Show("Debe seleccionar primero el libro al que desea seleccionar el registro relacionado.")
                    Me.txtParentId.Focus()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al desplegar la búsqueda. Debido al siguiente error del sistema: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Same as the parent version, but the book id comes from the Tag of txtChildId.
        ''' </summary>
        Private Sub PopupButtonConfigurationChild(ByVal EditorObj As Object)
            Try
                If (Me.txtChildId.Tag IsNot Nothing) AndAlso IsNumeric(Me.txtChildId.Tag) AndAlso CInt(Me.txtChildId.Tag) > 0 Then
                    Dim BookInfo As CLS_BookInfo = (New CLS_Book).GetBook(CInt(Me.txtChildId.Tag))
                    CLS_BasicHelps.FieldHelp(EditorObj, BookInfo.TemplateId, eTableType.ChildBook.ToString(), True)
                    If EditorObj.EditValue IsNot Nothing Then
                        EditorObj.Value = EditorObj.EditValue
                    End If
                Else
                    MessageBox.Show("Debe seleccionar primero el libro al que desea seleccionar el registro relacionado.")
                    Me.txtChildId.Focus()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al desplegar la búsqueda. Debido al siguiente error del sistema: {0}", ex.Message))
            End Try
        End Sub

        '********************************************************************************************************
        '* Botones de configuración de Campo relacionado Padre
        '********************************************************************************************************

        Private Sub btnFldParentId_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Only reference types at indexes 1 and 2 use a related field; any other index shows a
            ' message and no popup.
            If Me.cbxReference.SelectedIndex = 1 Or Me.cbxReference.SelectedIndex = 2 Then
                PopupButtonConfigurationParent(sender)
            Else
                MessageBox.Show("El tipo de referencia seleccionada, no requiere la prametrización del campo")
            End If
        End Sub

        '********************************************************************************************************
        '* Botones de configuración de Campo relacionado Hijo
        '********************************************************************************************************

        Private Sub btnFldChildId_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            If Me.cbxReferenceDet.SelectedIndex = 1 Or Me.cbxReferenceDet.SelectedIndex = 2 Then
                PopupButtonConfigurationChild(sender)
            Else
                MessageBox.Show("El tipo de referencia seleccionada, no requiere la prametrización del campo")
            End If
        End Sub

        '********************************************************************************************************
        '* Eventos asociados a la configuración del subconjunto de datos
        '********************************************************************************************************

        Private Sub BtnKeyFieldParent_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' Stores only the parent key field; loading waits until the child field is also
            ' chosen.
            If Me.cbxReference.SelectedIndex = 1 Or Me.cbxReference.SelectedIndex = 2 Then
                PopupButtonConfigurationParent(sender)
                If sender.EditValue IsNot Nothing Then
                    Me.Subset.RelationShipFieldEnc = sender.EditValue.ToString()
                End If
            Else
                MessageBox.Show("El tipo de referencia seleccionada, no requiere la prametrización del campo")
            End If
        End Sub

        Private Sub BtnKeyFieldDetail_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Me.cbxReferenceDet.SelectedIndex = 1 Or Me.cbxReferenceDet.SelectedIndex = 2 Then
                PopupButtonConfigurationChild(sender)
                ' Reloads only when both the child value and the parent field are present, so the
                ' relation is complete.
                If sender.EditValue IsNot Nothing AndAlso Me.Subset.RelationShipFieldEnc IsNot Nothing Then
                    ' Clears the cache so LoadSubset does not skip the reload just because the
                    ' source id has not changed.
                    Me.LastSourceID = 0
                    Me.Subset.RelationShipFieldDet = sender.EditValue.ToString()
                    Me.LoadSubset(Me.Subset.SourceType, Me.Subset.SourceId)
                End If
            Else
                MessageBox.Show("El tipo de referencia seleccionada, no requiere la prametrización del campo")
            End If
        End Sub

        ''' <summary>
        ''' The order matters: grid style, static filters, then the detail style and data when the
        ''' subset has a detail, and the master data source last. Any exception is shown in a
        ''' message and not passed on.
        ''' </summary>
        Private Sub LoadSubset(ByVal pSourceType As Integer, ByVal pSourceId As Integer)
            Try
                Me.SetProgramMessage("Cargando Configuración y registros del subconjunto de datos")
                ' For example, if the last id was 7, a call with 7 returns at once, and a call
                ' after LastSourceID was set to 0 loads again.
                If pSourceId <> Me.LastSourceID Then
                    Me.Subset_Info.SourceType = CType(pSourceType, CLS_SubsetInfo.eSubSetSourceType)
                    Me.Subset_Info.SourceId = pSourceId
                    ' Wires the new manager to the filter bar and the master and detail views of
                    ' grdFilterBookBar1; check-mark selection, filter parameters and the search
                    ' button are left as Nothing.
                    Me.SubsetManager = New CLS_Subset() With {.FilterBar = grdFilterBookBar1.FilterBarControl, .Subset = Me.Subset_Info, _
                                .SubsetGridView = Me.grdFilterBookBar1.ResultsView, .TempGridCheckMarksSelection = Nothing, _
                                .FilterParameters = Nothing, .SearchBarButtonItem = Nothing, _
                                .SessionId = Me.Subset_Info.Id, .SubsetGridViewDet = Me.grdFilterBookBar1.DetailResultsView}
                    Me.SetProgramMessage("Creando estilos del DataGridView")
                    Me.SubsetManager.CreateGridStyle()
                    Me.SetProgramMessage("Cargando filtros")
                    Me.SubsetManager.LoadStaticFilters()
                    ' SourceDetail is read from Subset, not from Subset_Info.
                    If Me.Subset.SourceDetail Then
                        Me.SubsetManager.CreateGridStyleDetail()
                        Me.SubsetManager.LoadDataSourceDetail()
                    End If
                    Me.SubsetManager.LoadDataSource()
                    ' Set only after every load step succeeds, so a failed load leaves the old id
                    ' and the next call tries again.
                    Me.LastSourceID = pSourceId
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al iniciar el proceso de carga del subconjunto de datos. Debido al siguiente error del sistema: {0}", ex.Message))
            End Try
        End Sub

        Private Sub cbxReference_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' The flag is cleared before the work and restored in Finally, so events raised during
            ' RetrieveFields or DoEvents do not re-enter this handler.
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    ' Points the column editor at the master results view, whatever reference type
                    ' was picked.
                    Me.GridColumnsConfiguration1.SelectedObject = Me.grdFilterBookBar1.ResultsView
                    Me.GridColumnsConfiguration1.RetrieveFields()
                    ' Lets the UI repaint and process queued messages; the cleared flag keeps
                    ' those messages from starting another configuration pass.
                    Application.DoEvents()
                Catch ex As Exception
                    MessageBox.Show(String.Format("Error al configurar los tipos de referencia del encabezado padre. Debido al siguiente error del sistema: {0}", ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Handles a header change by pointing the column editor at the grid column carried in the
        ''' event args, using the same guard pattern as cbxReference_SelectedIndexChanged.
        ''' </summary>
        Private Sub ChangeColumnsSelected(ByVal sender As Object, ByVal e As CLS_SelectedHeaderChangedEventArgs)
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    Me.GridColumnsConfiguration1.SelectedObject = e.ColumnGrid
                    Me.GridColumnsConfiguration1.RetrieveFields()
                    Application.DoEvents()
                Catch ex As Exception
                    MessageBox.Show(String.Format("Error al cargar la información de configuración delas líneas de las relaciones definidas: {0}", ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub CampoRelacionadoDetalleTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Stores a parent field typed by hand, trimmed; nothing is reloaded here.
            Me.Subset.RelationShipFieldEnc = Me.txtParentField.Text.Trim()
        End Sub

        ''' <summary>
        ''' Stores a child field typed by hand, trimmed.
        ''' </summary>
        Private Sub CampoRelacionadoDetalleTextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.Subset.RelationShipFieldDet = Me.txtChildField.Text.Trim()
            ' Only reference type 3 reloads from the typed field; the popup path handles indexes 1
            ' and 2.
            If Me.cbxReferenceDet.SelectedIndex = 3 Then
                Me.LastSourceID = 0
                Me.LoadSubset(Me.Subset.SourceType, Me.Subset.SourceId)
            End If
        End Sub

        '********************************************************************************************************
        '* Evento que permite rear de nuevo el grupo de columnas de configuración del grid de resultados
        '********************************************************************************************************

        Private Sub bbLblTextos_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
            If MessageBox.Show(String.Format("Se va a restablecer la configuración inicial de las columnas correspodientes a {0}. ¿Continuar con el proceso?", eTableType.ParentBook.ToString(), eTableType.ParentBook.ToString()), "Información del sistema", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Rebuilds the columns from the view's data source, which discards the current
                ' column settings.
                Me.grdFilterBookBar1.ResultsView.PopulateColumns()
            End If
        End Sub


        '********************************************************************************************************
        '* Evento de grabación del layout de las columnas visibles que presenta el control
        '********************************************************************************************************

        Private Sub bbLblTextosTabla_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
            If MessageBox.Show(String.Format("Se va a establecer la grabación de la distribución de columnas encontradas en la forma actual. ¿Continuar con el proceso?", eTableType.ParentBook.ToString(), eTableType.ParentBook.ToString(), eTableType.ParentBook.ToString()), "Información del sistema", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Deleting before saving keeps a single stored layout for each combination of
                ' source table name, view name and subset id.
                CLS_ControlsLayouts.DeleteLayoutForms(eTableName.Source.ToString(), Me.grdFilterBookBar1.ResultsView.Name, Me.Subset.Id)
                CLS_ControlsLayouts.SaveLayout(eTableName.Source.ToString(), Me.grdFilterBookBar1.ResultsView.Name, Me.Subset.Id, Me.grdFilterBookBar1.ResultsView)
                ' Shown only if both layout calls return without an exception; there is no Try
                ' here, so errors go to whatever raised the click.
                MessageBox.Show("Información guardada sin problemas.", "Información del sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Sub

    End Class
End Namespace
