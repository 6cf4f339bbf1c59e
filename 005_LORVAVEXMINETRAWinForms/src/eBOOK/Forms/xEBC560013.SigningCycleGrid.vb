' Configures and drives the grid of a ribbon form that works on subset rows inside a signing
' cycle. It attaches coloured radio editors to the selection and signature columns, adds a hidden
' advance flag to the grid's DataTable, and rejects rows already flagged as advanced. It also
' fills a row's other cells from a help table when a bound cell changes, shows or hides ribbon
' buttons by signature type and group flags, and passes a double-clicked row's SubSetId to
' W.EditObjectDet. Most paths do nothing unless ka.IdCicloDeFirmas is above zero, and the two
' event handlers share bEnableEvents so one pass cannot start another. set_ValCol checks nothing
' until LoadColOnGrid has added prilazaAnticipo to the table.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Forms.CLS_eBOOK_Utilities
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes

Namespace eBOOK.Forms
Partial Public Class xEBC560013
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm
    Private y As DevExpress.XtraBars.BarButtonItem
    Private Q As DevExpress.XtraBars.BarButtonItem
    Private W As CLS_Subset
    ''' <summary>
    ''' Not kept between calls: LoadColOnGrid and set_ValCol both cast the grid's current DataSource
    ''' into it again before reading it.
    ''' </summary>
    Private X As DataTable
    Private ka As EntityObjects.InternalBooks.CLS_SubsetInfo
    Private oa As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo

    ''' <summary>
    ''' Does nothing unless oa is set and ka.IdCicloDeFirmas is above zero. The signature editor is
    ''' attached in either of two cases: a signer group is known and GetDigitalizadorActive agrees,
    ''' or no group is known, the cycle type is Al_Revés_Grupo and one of its workflow steps is a
    ''' signature step.
    ''' </summary>
    Private Sub LoadEditForGrid()
        If Not (Me.oa Is Nothing) Then
            If ka.IdCicloDeFirmas > 0 Then 'Aquí esta validación depende de si se encuentra dentro de un ciclo de firmas o no, para activar o desactivar los obligatorios rojos
                ' Each editor is added to GridControl1.RepositoryItems before it is assigned, so
                ' the grid control holds the editor it renders.
                Dim oRepositoryItemCheckEdit_Rojo As Object = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
                oRepositoryItemCheckEdit_Rojo.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
                oRepositoryItemCheckEdit_Rojo.Appearance.BackColor = ColorsUtilities.COLOR_EDITOR_OBLIGATORIO
                oRepositoryItemCheckEdit_Rojo.Appearance.ForeColor = ColorsUtilities.COLOR_EDITOR_TEXTO
                oRepositoryItemCheckEdit_Rojo.Appearance.BorderColor = ColorsUtilities.COLOR_EDITOR_TEXTO
                oRepositoryItemCheckEdit_Rojo.Name = "RepositoryItemCheckEdit_Rojo"
                GridControl1.RepositoryItems.Add(oRepositoryItemCheckEdit_Rojo)
                ' The selection column is looked up by two spellings. "Seleccionado" is used when
                ' the view has it; otherwise the editor goes to "Selecionado".
                If Not Me.ViewMain.Columns.ColumnByFieldName("Seleccionado") Is Nothing Then
                    Me.ViewMain.Columns("Seleccionado").ColumnEdit = oRepositoryItemCheckEdit_Rojo
                Else
                    Me.ViewMain.Columns("Selecionado").ColumnEdit = oRepositoryItemCheckEdit_Rojo
                End If
                'COLUMNA NECESARIA PARA ENVIAR EL INDICATIVO DE FIRMA A DIGITALIZADOR
                If m_GrupoFirmanteId > 0 Then
                    Dim oBal As New BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
                    ' The cycle id here comes from CicloFirmasInfo.Id, while the Al_Revés_Grupo
                    ' branch below reads its steps with oa.Id.
                    If oBal.GetDigitalizadorActive(CicloFirmasInfo.Id, m_GrupoFirmanteId) Then
                        Dim oRepositoryItemCheckEdit_Verde As Object = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
                        oRepositoryItemCheckEdit_Verde.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
                        oRepositoryItemCheckEdit_Verde.Appearance.BackColor = ColorsUtilities.COLOR_EDITOR_FIRMA_DIGITALIZADOR
                        oRepositoryItemCheckEdit_Verde.Appearance.ForeColor = ColorsUtilities.COLOR_EDITOR_TEXTO
                        oRepositoryItemCheckEdit_Verde.Appearance.BorderColor = ColorsUtilities.COLOR_EDITOR_TEXTO
                        oRepositoryItemCheckEdit_Verde.Name = "RepositoryItemCheckEdit_Verde"
                        GridControl1.RepositoryItems.Add(oRepositoryItemCheckEdit_Verde)
                        If Not Me.ViewMain.Columns.ColumnByFieldName("Firmado") Is Nothing Then
                            Me.ViewMain.Columns("Firmado").ColumnEdit = oRepositoryItemCheckEdit_Verde
                        Else
                            Me.ViewMain.Columns("FirmadoCtrl").ColumnEdit = oRepositoryItemCheckEdit_Verde
                        End If
                    End If
                Else
                    ' Any other cycle type leaves the signature column with the editor it already
                    ' had.
                    If Me.oa.TipodeCiclo = EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.Al_Revés_Grupo Then
                        Dim lintFirmador As Integer = 0
                        Dim obal As New BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
                        Dim oinfo As New EntityObjects.InternalBooks.CLS_PasosFlujoDeTrabajoInfo
                        ' Workflow steps of the cycle: an empty table or Nothing leaves
                        ' lintFirmador at zero, and no green editor is added.
                        Dim odt As DataTable = obal.GetEntityObject_dt(oa.Id)
                        If Not (odt Is Nothing) Then
                            If odt.Rows.Count > 0 Then
                                For Each item As DataRow In odt.Rows
                                    ' With EsFirma values 0, 0, 1 the loop stops on the third row
                                    ' and lintFirmador becomes 1. With all zeros it stays 0 and
                                    ' the signature column is left as it was.
                                    If item("EsFirma") = 1 Then
                                        lintFirmador = 1
                                        Exit For
                                    End If
                                Next
                                If lintFirmador > 0 Then

                                    'COLUMNA NECESARIA PARA ENVIAR EL INDICATIVO DE FIRMA A DIGITALIZADOR
                                    Dim oRepositoryItemCheckEdit_Verde As Object = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
                                    oRepositoryItemCheckEdit_Verde.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
                                    oRepositoryItemCheckEdit_Verde.Appearance.BackColor = ColorsUtilities.COLOR_EDITOR_FIRMA_DIGITALIZADOR
                                    oRepositoryItemCheckEdit_Verde.Appearance.ForeColor = ColorsUtilities.COLOR_EDITOR_TEXTO
                                    oRepositoryItemCheckEdit_Verde.Appearance.BorderColor = ColorsUtilities.COLOR_EDITOR_TEXTO
                                    oRepositoryItemCheckEdit_Verde.Name = "RepositoryItemCheckEdit_Verde"
                                    GridControl1.RepositoryItems.Add(oRepositoryItemCheckEdit_Verde)
                                    ' The column may be named "Firmado" or "FirmadoCtrl".
                                    If Not Me.ViewMain.Columns.ColumnByFieldName("Firmado") Is Nothing Then
                                        Me.ViewMain.Columns("Firmado").ColumnEdit = oRepositoryItemCheckEdit_Verde
                                    Else
                                        Me.ViewMain.Columns("FirmadoCtrl").ColumnEdit = oRepositoryItemCheckEdit_Verde
                                    End If
                                End If
                            End If
                        End If

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only inside a signing cycle, the same gate as LoadEditForGrid. It has to run before
    ''' set_ValCol, which skips its check when the flag column is absent.
    ''' </summary>
    Private Sub LoadColOnGrid()
        Try
            If ka.IdCicloDeFirmas > 0 Then
                ' The grid's DataSource must be a DataTable. The hidden Boolean column prilazaAnticipo
                ' is added only once, and any failure here is ignored so the form still opens.
                X = CType(Me.ViewMain.GridControl.DataSource, DataTable)
                If Not X.Columns.Contains("prilazaAnticipo") Then
                    X.Columns.Add("prilazaAnticipo", GetType(Boolean))
                End If
                ' The view column keeps its own name as its field name and is hidden. The values
                ' set_ValCol reads live in the DataTable column, not in the view.
                Me.ViewMain.Columns("prilazaAnticipo").FieldName = "prilazaAnticipo"
                Me.ViewMain.Columns("prilazaAnticipo").Visible = False
            End If
        Catch e As Exception
            'Nothing
        End Try
    End Sub

    'Para la selección del Anticipo
    Private Sub set_ValCol(ByVal customerView As DataRowView, ByVal varBand As String)
        Try
            ' The DataSource is read again on each call, so a table swapped in after LoadColOnGrid
            ' is checked only if it also holds prilazaAnticipo.
            X = CType(Me.ViewMain.GridControl.DataSource, DataTable)
            If X.Columns.Contains("prilazaAnticipo") = True Then
                ' The check runs only when varBand is empty. A row already flagged prilazaAnticipo
                ' raises an error naming its ID, and a DBNull flag counts as not yet advanced.
                If varBand = String.Empty Then
                    ' For row ID 57 with the flag True and varBand empty, the message reads "El
                    ' registro 57 ya se encuentra anticipado."; with varBand non-empty the row
                    ' passes unchecked.
                    If Not IsDBNull(customerView("prilazaAnticipo")) AndAlso customerView("prilazaAnticipo") Then
                        Throw New Exception(String.Format("El registro {0} ya se encuentra anticipado.", customerView("ID")))
                    End If
                End If
            End If
        Catch ex As Exception
            ' Every failure, including the cast of the DataSource, reaches the caller as a plain
            ' Exception that keeps only the message text.
            Throw New Exception(ex.Message)
        End Try
    End Sub
    'Para la validación de la columna en la grilla
    Private Sub GridView_MainLayoutChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        ' Remembers whether this call cleared bEnableEvents, so Finally re-enables it only then
        ' and never turns on a flag another pass switched off.
        Dim bClearedHere As Boolean = False
        Try
            If ka.AllowEditOnGrid Then
                ' The flag is cleared before any cell is written, so the values set below do not
                ' start another fill pass through this handler. Finally sets it back, if this call
                ' cleared it, even when an error occurred.
                If bEnableEvents Then
                    With Me
                        .bEnableEvents = False
                        bClearedHere = True
                        Me.Cursor = Cursors.WaitCursor
                        ' The book, its template and the template's fields are loaded again on
                        ' every changed cell. The fields are walked in tab-index order.
                        Dim oBook = (New CLS_Book).GetBook(Me.ka.SourceId)
                        Dim oTemplate = New CLS_Template(oBook.TemplateId)
                        Dim oTemplateFields = CLS_Template_Field_Collection.getTemplateFields(oTemplate.Id)
                        Dim oTemplateFieldsSorted = CLS_Template_Field_Collection.SortFieldsByTabIndex(oTemplateFields)
                        For Each oTemplateField As CLS_Template_Fields In oTemplateFieldsSorted
                            ' Only template fields whose FieldName equals the edited column act as
                            ' the source. Each such field that has a BindingField and a HelpId
                            ' above zero drives one fill pass.
                            If e.Column.FieldName = oTemplateField.FieldName Then
                                If Not String.IsNullOrWhiteSpace(oTemplateField.BindingField) Then
                                    If oTemplateField.HelpId > 0 Then
                                        'Obtener los datos de la ayuda
                                        Dim oHelpDAL = New CLS_HELP
                                        Dim oTabEst = New EntityObjects.CLS_TabEstInfo With {.Id = oTemplateField.HelpId}
                                        ' Help entries for the source field's HelpId. Only the
                                        ' first entry, odt(0), supplies the table that values are
                                        ' copied from.
                                        Dim odt = oHelpDAL.FindBy(oTabEst)
                                        For Each oTemplateField2 As CLS_Template_Fields In oTemplateFieldsSorted
                                            ' Targets are fields with a BindingField and HelpId 0.
                                            ' And evaluates both tests, and the changed column
                                            ' itself is not excluded when its HelpId is 0.
                                            If Not String.IsNullOrWhiteSpace(oTemplateField2.BindingField) And oTemplateField2.HelpId = 0 Then
                                                'Obtener los datos de la ayuda
                                                If odt IsNot Nothing Then
                                                    If odt.Count > 0 Then
                                                        'Obtener la ayuda seleccionada y desplegar la info en los demás campos del grid para esta fila de datos.
                                                        Dim oDTAyudaSelected = (New CLS_HELP).GetAllHelpTable(odt(0))
                                                        If oDTAyudaSelected.Columns.Contains(oTemplateField2.FieldName) Then
                                                            ' The help row is matched on the source field's
                                                            ' BindingField. Single quotes are doubled: a value
                                                            ' O'Neil on BindingField Codigo gives the filter
                                                            ' [Codigo] = 'O''Neil'. When nothing matches,
                                                            ' oRows(0) raises, and the Catch shows the error
                                                            ' message.
                                                            Dim oRows() As Data.DataRow = oDTAyudaSelected.Select(String.Format("[{0}] = '{1}'", oTemplateField.BindingField, Convert.ToString(e.Value).Replace("'", "''")))
                                                            If Not IsDBNull(oRows(0).Item(oTemplateField2.FieldName)) Then
                                                                Me.ViewMain.SetRowCellValue(e.RowHandle, oTemplateField2.FieldName, oRows(0).Item(oTemplateField2.FieldName))
                                                            End If
                                                        Else
                                                            ' Fallback when the help table has no column named
                                                            ' after the target field: the value comes from the
                                                            ' column named by the target's BindingField and is
                                                            ' still written to the target's FieldName.
                                                            If oDTAyudaSelected.Columns.Contains(oTemplateField2.BindingField) Then
                                                                Dim oRows() As Data.DataRow = oDTAyudaSelected.Select(String.Format("[{0}] = '{1}'", oTemplateField.BindingField, Convert.ToString(e.Value).Replace("'", "''")))
                                                                If Not IsDBNull(oRows(0).Item(oTemplateField2.BindingField)) Then
                                                                    Me.ViewMain.SetRowCellValue(e.RowHandle, oTemplateField2.FieldName, oRows(0).Item(oTemplateField2.BindingField))
                                                                End If
                                                            End If

                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        Next
                    End With
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al completar los datos de la fila: {0}", ex.Message))
        Finally
            ' Finally runs even when AllowEditOnGrid or bEnableEvents stopped the work. The status
            ' message is cleared and the cursor reset on every cell change.
            SetProgramMessage(String.Empty)
            Me.Cursor = Cursors.Default
            If bClearedHere Then
                bEnableEvents = True
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Adjusts buttons only inside a signing cycle with a signer group. The empty Catch leaves any
    ''' buttons already changed as they are when a later step fails.
    ''' </summary>
    Private Sub SetRibbonItemsSubset()
        Try
            If ka.IdCicloDeFirmas > 0 AndAlso m_GrupoFirmanteId > 0 Then
                Dim oGrupoFirmanteInfo As New EntityObjects.InternalBooks.CLS_GruposFirmantesInfo
                ' The lookup uses GrupoFirmanteId, while the guard above tests m_GrupoFirmanteId.
                oGrupoFirmanteInfo = (New BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL).GetEntityObject(GrupoFirmanteId)
                If Not oGrupoFirmanteInfo Is Nothing Then
                    With oGrupoFirmanteInfo
                        ' Signature types 2 and 3 show or hide each of their buttons from the
                        ' group's flags. Types 1 and 4 can only show Finalizar, never hide it. Any
                        ' other type changes no button in this block.
                        Select Case Me.m_TipoFirma
                            Case 2
                                If .ActivarCancelar Then
                                    BarButtonItem_Cancelar.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                Else
                                    BarButtonItem_Cancelar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                End If
                            Case 3
                                If .ActivarFirma Then
                                    BarButtonItem_Firmar.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                Else
                                    BarButtonItem_Firmar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                End If
                                If .ActivarDescartar Then
                                    BarButtonItem_Descartar.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                Else
                                    BarButtonItem_Descartar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                End If

                                ' Anticipar is changed only for users of Nivel 1. At Nivel 2 with
                                ' ActivarAnticipar True, its visibility stays as it was.
                                If gUsuario.Nivel = 1 Then
                                    If .ActivarAnticipar Then
                                        BarButtonItem_Anticipar.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                    Else
                                        BarButtonItem_Anticipar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                    End If
                                End If


                                If .ActivarSustitucion Then
                                    BarButtonItem_Sustituir.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                Else
                                    BarButtonItem_Sustituir.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                End If
                            Case 1, 4
                                If Not oa Is Nothing Then
                                    If Me.oa.ProcesoTerminalCiclo > 0 Then
                                        BarButtonItem_Finalizar.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                    End If
                                End If
                        End Select
                    End With
                End If
                ' Shown whenever the outer gate passes, even when the group record came back
                ' Nothing.
                Me.BarButtonItem_ImprimirVersion.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' The bEnableEvents guard makes a double-click during another guarded pass do nothing. Finally
    ''' can set the flag back to True without tracking, because it was True on entry.
    ''' </summary>
    Private Sub ViewMain_DoubleClick(sender As Object, e As EventArgs)
        If Me.bEnableEvents Then
            With Me
                Try
                    .bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    ' When the event args are not DXMouseEventArgs, mouseArgs is Nothing,
                    ' CalcHitInfo fails, and the Catch shows the error message instead of opening
                    ' anything.
                    Dim mouseArgs As DevExpress.Utils.DXMouseEventArgs = TryCast(e, DevExpress.Utils.DXMouseEventArgs)
                    Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = (TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)).CalcHitInfo(mouseArgs.Location)
                    If hitInfo.InRow OrElse hitInfo.InRowCell Then
                        'SubSet o Cuadro 
                        If Not hitInfo.RowInfo Is Nothing Then
                            ' RowKey is taken as a DataRow. Rows from a table without SubSetId are
                            ' ignored, and a SubSetId that cannot convert to Integer ends in the
                            ' error message.
                            Dim dr As DataRow = hitInfo.RowInfo.RowKey
                            If dr.Table.Columns.Contains("SubSetId") Then
                                Dim lngIntSubSetId As Integer = CType(dr.Item("SubSetId"), Integer)
                                Me.W.EditObjectDet(lngIntSubSetId)
                            End If
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("Error al abrir el detalle: {0}", ex.Message))
                Finally
                    Me.Cursor = Cursors.Default
                    .bEnableEvents = True
                End Try
            End With
        End If
    End Sub

End Class
End Namespace
