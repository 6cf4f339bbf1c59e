' Binds the client form's editors to a header table loaded for the current client, fills each
' lookup editor from a cached or freshly loaded help table, and binds a second group of editors
' and a grid to an additional-info table filtered by that client. BindControls has to run first,
' because EndAllEdit, EndEditBind and CancelEditBind only act on controls that already carry a
' binding. Before a save, ValidarDataEncabezado checks the header in a fixed order: the error
' panel, the required fields, the sub-document tabs, and then the layout items whose captions are
' bold. HabilitarControlesNuevo and HabilitarControlesConsulta set the same four controls to
' opposite states, and DatosGuardados allows detail work only once the client has a positive id.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports DevExpress.XtraLayout

Namespace CRM.Forms
    Partial Public Class xCRC150011
        Inherits eBookGeneralRibbonForm

        Private txtAux As DevExpress.XtraEditors.TextEdit
        ''' <summary>
        ''' Holds the additional-info dataset created in BindControls; its HeaderTable feeds both
        ''' the grid and the second group of bound editors.
        ''' </summary>
        Private fb As CLS_BookDataset

        ''' <summary>
        ''' Loads the header, binds the header editors, fills the lookups, binds the additional-info
        ''' table and then switches to consult mode. Any exception along the way shows a message,
        ''' and the bindings already added stay in place.
        ''' </summary>
        Public Sub BindControls()
            Try
                SetProgramMessage("Conectando a bases de datos para carga inicial")
                ' Every header binding below points at this document's dtEnc table, so this
                ' assignment has to come before them.
                eb = New CLS_Book_Document((New CLS_Book).GetBook("General_xCRC150011"))

                ' Column defaults apply to rows created later with NewRow, including the blank row
                ' added below. A new client therefore starts with SectorID 0, VersionPlantilla 1
                ' and TipoDocumento -1; a SelectedIndex of -1 leaves the combo with no selection,
                ' which ValidarDataEncabezado rejects.
                eb.dtEnc.Columns("SectorID").DefaultValue = 0
                eb.dtEnc.Columns("TipoDocumento").DefaultValue = -1
                eb.dtEnc.Columns("VersionPlantilla").DefaultValue = 1

                ' A positive ClientId goes to eb.SetNumDocto. Otherwise a blank row is appended so
                ' the editors have a current row to bind to.
                If ClientId > 0 Then
                    eb.SetNumDocto(ClientId)
                Else
                    If Not eb.dtEnc Is Nothing Then
                        Dim dr As DataRow
                        dr = eb.dtEnc.NewRow
                        eb.dtEnc.Rows.Add(dr)
                    End If

                End If


                ' Every binding and lookup, up to the mode switch, sits inside this check. If
                ' dtEnc is missing or has no rows, the form is left unbound and the lookups stay
                ' empty.
                If Not eb.dtEnc Is Nothing AndAlso eb.dtEnc.Rows.Count > 0 Then
                    SetProgramMessage("Conectando a la tabla encabezado")
                    ' All these controls bind to the same table in the same binding context, so
                    ' they share one currency manager. Typed values stay pending until
                    ' EndCurrentEdit is called, which EndAllEdit does.
                    txtName.DataBindings.Add("Text", eb.dtEnc, "NombreCliente")
                    txtAddress.DataBindings.Add("Text", eb.dtEnc, "Direccion")
                    txtBusiness.DataBindings.Add("Text", eb.dtEnc, "NombreNegocio")
                    txtEmail.DataBindings.Add("Text", eb.dtEnc, "EmailGeneral")
                    neDocument.DataBindings.Add("Text", eb.dtEnc, "CC_Nit")
                    lkpCoreBusiness.DataBindings.Add("EditValue", eb.dtEnc, "SectorID")
                    ' The combo binds SelectedIndex, so TipoDocumento stores a list position
                    ' rather than text. Position 0 is the case in which ValidarDataEncabezado
                    ' requires a CLM number.
                    cboDocumentType.DataBindings.Add("SelectedIndex", eb.dtEnc, "TipoDocumento")
                    lkpResponsible.DataBindings.Add("EditValue", eb.dtEnc, "OficioID")
                    lkpExecutives.DataBindings.Add("EditValue", eb.dtEnc, "EjecutivoPredeterminado")
                    lkpMarketSegment.DataBindings.Add("EditValue", eb.dtEnc, "SegmentoMercadoID")
                    lkpStatus.DataBindings.Add("EditValue", eb.dtEnc, "EstadoClienteID")
                    neCLMNumber.DataBindings.Add("Text", eb.dtEnc, "NumeroCLM")
                    lkpCity.DataBindings.Add("EditValue", eb.dtEnc, "CiudadID")
                    lkpState.DataBindings.Add("EditValue", eb.dtEnc, "EstadoID")
                    txtWebSite.DataBindings.Add("Text", eb.dtEnc, "DireccionWeb")
                    txtTag1.DataBindings.Add("Text", eb.dtEnc, "TAG1")
                    neCompetitors.DataBindings.Add("Text", eb.dtEnc, "CantidadCompetidores")
                    neClientValue.DataBindings.Add("Text", eb.dtEnc, "ValorVentaAnual")
                    neTaxValue.DataBindings.Add("Text", eb.dtEnc, "ImpuestoVenta")
                    neLEOptions.DataBindings.Add("Text", eb.dtEnc, "NumeroOpcionesLicensing")
                    txtProjectUsers.DataBindings.Add("Text", eb.dtEnc, "UsuariosPropuesta")
                    neProjectValue.DataBindings.Add("Text", eb.dtEnc, "ValorProyecto")
                    txtDataBase.DataBindings.Add("Text", eb.dtEnc, "BaseDatos")
                    neDatabaseSize.DataBindings.Add("Text", eb.dtEnc, "PesoEnMB")
                    deCLM.DataBindings.Add("Text", eb.dtEnc, "FechaCLM")

                    SetProgramMessage("Conectando a lookup de sectores negocios")
                    ' Lookups rely on column order: the value always comes from column 0, and the
                    ' display text from a fixed position that differs from lookup to lookup.
                    Dim dt = (New DefaultBooks.Client).GetSimpleHelpTable
                    With lkpCoreBusiness.Properties
                        .DataSource = dt
                        .DisplayMember = dt.Columns(2).ColumnName
                        .ValueMember = dt.Columns(0).ColumnName
                    End With

                    SetProgramMessage("Conectando a lookup de ejecutivos")
                    ' The cached table is reused when it has rows and is reloaded when it is null
                    ' or empty; the lookups below follow the same pattern.
                    If dtExecutives Is Nothing OrElse dtExecutives.Rows.Count <= 0 Then
                        dtExecutives = (New InternalBooks.CLS_PasswordsTable).GetSimpleHelpTable
                    End If

                    With lkpExecutives.Properties
                        .DataSource = dtExecutives
                        .DisplayMember = dtExecutives.Columns(3).ColumnName
                        .ValueMember = dtExecutives.Columns(0).ColumnName
                    End With


                    SetProgramMessage("Conectando a lookup de oficios")
                    If dtCoreBusiness Is Nothing OrElse dtCoreBusiness.Rows.Count <= 0 Then
                        dtCoreBusiness = CLS_CoreBusiness_BAL.GetSimpleHelpTable
                    End If
                    With lkpResponsible.Properties
                        .DataSource = dtCoreBusiness
                        .DisplayMember = dtCoreBusiness.Columns(1).ColumnName
                        .ValueMember = dtCoreBusiness.Columns(0).ColumnName
                    End With

                    SetProgramMessage("Conectando a lookup de segmentos de mercado")
                    If dtMarketSegment Is Nothing OrElse dtMarketSegment.Rows.Count <= 0 Then
                        dtMarketSegment = CLS_MarketSegmentBAL.GetSimpleHelpTable
                    End If
                    With lkpMarketSegment.Properties
                        .DataSource = dtMarketSegment
                        .DisplayMember = dtMarketSegment.Columns(1).ColumnName
                        .ValueMember = dtMarketSegment.Columns(0).ColumnName
                    End With


                    SetProgramMessage("Conectando a lookup de países")
                    If dtCountry Is Nothing OrElse dtCountry.Rows.Count <= 0 Then
                        dtCountry = CoreFoundation.eBOOK.DataLayer.DefaultBooks.Country.GetSimpleHelpTable
                    End If
                    With lkpCity.Properties
                        .DataSource = dtCountry
                        .DisplayMember = dtCountry.Columns(2).ColumnName
                        .ValueMember = dtCountry.Columns(0).ColumnName
                    End With

                    SetProgramMessage("Conectando a lookup de estados")
                    If dtState Is Nothing OrElse dtState.Rows.Count <= 0 Then
                        dtState = CoreFoundation.eBOOK.DataLayer.DefaultBooks.State.GetSimpleHelpTable
                    End If
                    ' If lkpCity holds 57, for example, the filter becomes "<fourth column
                    ' name>=57" and lkpState lists only matching rows; with no value the filter is
                    ' empty and every row shows. IIf evaluates both arguments, so the formatted
                    ' string is built even when it is not used. The filter is set once, from the
                    ' value lkpCity has at this moment.
                    dtState.DefaultView.RowFilter = IIf(IsDBNull(lkpCity.EditValue) OrElse lkpCity.EditValue Is Nothing, String.Empty, String.Format("{0}={1}", dtState.Columns(3).ColumnName, lkpCity.EditValue))
                    With lkpState.Properties
                        .DataSource = dtState
                        .DisplayMember = dtState.Columns(2).ColumnName
                        .ValueMember = dtState.Columns(0).ColumnName
                    End With

                    SetProgramMessage("Conectando a lookup de estados")
                    If dtStatus Is Nothing OrElse dtStatus.Rows.Count <= 0 Then
                        dtStatus = CLS_StatusBAL.GetSimpleHelpTable
                    End If
                    With lkpStatus.Properties
                        .DataSource = dtStatus
                        .DisplayMember = dtStatus.Columns(1).ColumnName
                        .ValueMember = dtStatus.Columns(0).ColumnName
                    End With

                    SetProgramMessage("Conectando a la tabla de libros adicionales")
                    ' Loads the "Encabezado" table filtered by the client, so ClientId 12 gives
                    ' the filter "CoClienteInfoAdicional=12". A new client with id 0 gets the
                    ' filter "CoClienteInfoAdicional=0".
                    fb = New CLS_BookDataset("Encabezado", String.Format("{0}={1}", "CoClienteInfoAdicional", ClientId))
                    grxEllaboration1.DataSource = fb.HeaderTable
                    ' These defaults make every row added through the grid carry the current
                    ' client id and start with esActual set to False.
                    fb.HeaderTable.Columns("CoClienteInfoAdicional").DefaultValue = ClientId
                    fb.HeaderTable.Columns("esActual").DefaultValue = False

                    txtCompilation.DataBindings.Add("Text", fb.HeaderTable, "DescripcionCompilacion")
                    txtReviewNotes.DataBindings.Add("Text", fb.HeaderTable, "ObservacionLider")
                    txtCustomer.DataBindings.Add("Text", fb.HeaderTable, "NombreNegocio")
                    neEquipmentNumber.DataBindings.Add("Text", fb.HeaderTable, "NumeroEquipos")
                    neNumberLECustomersGIS.DataBindings.Add("Text", fb.HeaderTable, "NumeroClientesGIS")
                    txtContactEmail.DataBindings.Add("Text", fb.HeaderTable, "EmailGeneral")
                    deStartDate.DataBindings.Add("Text", fb.HeaderTable, "InicioUso")
                    ' The boolean esActual column is bound to the check box's CheckState rather
                    ' than its Text.
                    prilazaCheck.DataBindings.Add("CheckState", fb.HeaderTable, "esActual")

                    ' Switches to consult mode: the header error panel is hidden and the
                    ' additional-info grid is enabled. A new client, not saved yet, gets neither
                    ' the grid nor the copy button.
                    HabilitarControlesConsulta()
                    If ClientId <= 0 Then
                        grxEllaboration1.Enabled = False
                        tsbtnCopyClient.Enabled = False
                    End If

                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al cargar datos. {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Commits the pending edits of the listed header editors into dtEnc. Since these editors
        ''' share one currency manager, each call ends the edit on the same current row.
        ''' </summary>
        Private Sub EndAllEdit()
            EndEditBind(txtName, "Text")
            EndEditBind(txtAddress, "Text")
            EndEditBind(txtBusiness, "Text")
            EndEditBind(txtEmail, "Text")
            EndEditBind(neDocument, "Text")
            EndEditBind(lkpCoreBusiness, "EditValue")
            EndEditBind(cboDocumentType, "SelectedIndex")
            EndEditBind(lkpResponsible, "EditValue")
            EndEditBind(lkpExecutives, "EditValue")
            EndEditBind(lkpMarketSegment, "EditValue")
            EndEditBind(lkpStatus, "EditValue")
            EndEditBind(neCLMNumber, "Text")
            EndEditBind(lkpCity, "EditValue")
            EndEditBind(lkpState, "EditValue")
            EndEditBind(txtWebSite, "Text")
            EndEditBind(txtTag1, "Text")
            EndEditBind(neCompetitors, "Text")
            EndEditBind(neClientValue, "Text")
            EndEditBind(neTaxValue, "Text")
            EndEditBind(txtProjectUsers, "Text")
            EndEditBind(neProjectValue, "Text")
            EndEditBind(txtDataBase, "Text")
            EndEditBind(deCLM, "Text")
        End Sub

        ''' <summary>
        ''' Does nothing for a control without bindings. If the control has bindings but none for
        ''' propertyName, the indexer yields Nothing, and the resulting exception is caught and
        ''' shown as a message.
        ''' </summary>
        Private Sub EndEditBind(ByVal ctl As Control, ByVal propertyName As String)
            Try
                If ctl.DataBindings.Count > 0 AndAlso ctl.DataBindings(propertyName).BindingManagerBase IsNot Nothing Then
                    ctl.DataBindings(propertyName).BindingManagerBase.EndCurrentEdit()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al cerrar la edición. {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Discards the pending edits on the current row of the binding's manager, restoring the
        ''' values the row held before editing. It uses the same guard and error handling as
        ''' EndEditBind.
        ''' </summary>
        Private Sub CancelEditBind(ByVal ctl As Control, ByVal propertyName As String)
            Try
                If ctl.DataBindings.Count > 0 AndAlso ctl.DataBindings(propertyName).BindingManagerBase IsNot Nothing Then
                    ctl.DataBindings(propertyName).BindingManagerBase.CancelCurrentEdit()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al cancelar los datos. {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Stops at the first failed check: it shows a message, usually moves focus to the
        ''' offending control, and returns False. If an exception is caught, the function ends
        ''' without a Return and so gives the Boolean default, False.
        ''' </summary>
        Private Function ValidarDataEncabezado() As Boolean
            Try
                ' While the error panel is visible, saving is blocked; HabilitarControlesNuevo is
                ' what makes it visible.
                If dvEncabezado.Visible Then
                    MessageBox.Show("Haga click en el error mostrado antes de guardar el documento")
                    Return False
                Else
                    If String.IsNullOrEmpty(txtName.Text.Trim) Then
                        MessageBox.Show("Ingrese un nombre para el cliente antes de guardar el documento")
                        txtName.Focus()
                        Return False
                    ElseIf cboDocumentType.SelectedIndex < 0 Then
                        cboDocumentType.Focus()
                        MessageBox.Show("Seleccione un estado para el cliente")
                        Return False
                    ElseIf cboDocumentType.SelectedIndex = 0 AndAlso String.IsNullOrEmpty(neCLMNumber.Text) Then
                        MessageBox.Show("Ingrese el número de CLM")
                        neCLMNumber.Focus()
                        Return False
                    ElseIf lkpResponsible.EditValue Is Nothing OrElse Not IsNumeric(lkpResponsible.EditValue) Then
                        MessageBox.Show("Ingrese una ciudad")
                        lkpResponsible.Focus()
                        Return False
                    ElseIf lkpExecutives.EditValue Is Nothing OrElse Not IsNumeric(lkpExecutives.EditValue) Then
                        MessageBox.Show("Ingrese un estado")
                        lkpExecutives.Focus()
                        Return False
                    ElseIf Not AdditionalBooks Is Nothing AndAlso AdditionalBooks.Count > 0 Then
                        For i As Integer = 1 To CtrlTabLr.TabPages.Count - 1
                            Dim uc As Object
                            uc = CtrlTabLr.TabPages(i).Controls(0)
                            ' The type test uses Equals on the exact type, so a subclass of the
                            ' header control is not checked. A failing sub-document returns False
                            ' without any message from this method.
                            If GetType(LORVAVEX.MINETRA.WinForms.eBook.Controls.BookHeaderXtraUserControl).Equals(uc.GetType) Then
                                If Not CType(uc, LORVAVEX.MINETRA.WinForms.eBook.Controls.BookHeaderXtraUserControl).objDocumentUI.DataIsValid Then
                                    Return False
                                End If
                            End If
                        Next
                    End If

                    ' Runs after the ElseIf chain whenever no branch returned. A bold caption
                    ' marks a required field, so a caption "*Email" over an empty editor shows
                    ' "Ingrese un Email antes de guardar el documento", with the asterisks
                    ' stripped by Replace.
                    For i As Integer = 0 To lciClient.Items.Count - 1
                        ' A group or an empty space holds no control to check, and is skipped.
                        If Not TypeOf lciClient(i) Is LayoutControlItem Then Continue For
                        Dim lci As LayoutItem = lciClient(i)
                        ' Each item is read both as a LayoutItem and as a LayoutControlItem.
                        Dim lciB As LayoutControlItem = lciClient(i)
                        If lci.AppearanceItemCaption.Font.Bold AndAlso String.IsNullOrEmpty(lciB.Control.Text) Then
                            MessageBox.Show(String.Format("Ingrese un {0} antes de guardar el documento", Replace(lci.Text, "*", String.Empty)))
                            Return False
                        End If
                    Next

                    Return True
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error el validar datos. {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' New-record mode: the error panel is shown, which makes ValidarDataEncabezado refuse to
        ''' save, and the additional-info grid and the copy button are disabled.
        ''' </summary>
        Private Sub HabilitarControlesNuevo()
            dvEncabezado.Enabled = True
            dvEncabezado.Visible = True
            grxEllaboration1.Enabled = False
            tsbtnCopyClient.Enabled = False
        End Sub
        ''' <summary>
        ''' Consult mode reverses every setting of HabilitarControlesNuevo.
        ''' </summary>
        Private Sub HabilitarControlesConsulta()
            dvEncabezado.Enabled = False
            dvEncabezado.Visible = False
            grxEllaboration1.Enabled = True
            tsbtnCopyClient.Enabled = True
        End Sub

        ''' <summary>
        ''' Only the compilation name is required; the other additional-info fields are not checked.
        ''' A caught exception returns the Boolean default, False.
        ''' </summary>
        Private Function ValidarDatosInfoAdicional() As Boolean
            Try
                If String.IsNullOrEmpty(txtCompilation.Text.Trim) Then
                    MessageBox.Show("Ingrese el nombre de la compilacion")
                    txtCompilation.Focus()
                    Return False
                End If

                Return True
            Catch ex As Exception
                MessageBox.Show(String.Format("Error el validar datos. {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' A client id of zero or below means the header has not been saved yet, so details are
        ''' refused; any positive id passes.
        ''' </summary>
        Private Function DatosGuardados() As Boolean
            If ClientId <= 0 Then
                MessageBox.Show("Antes de insertar detalles el documento debe ser guardado")
                Return False
            End If
            Return True
        End Function

    End Class
End Namespace
