' Handles the editor and toolbar events of the client form: it checks the RFC and offers existing
' clients with the same RFC, edits provider rows in a grid, opens schedule and task dialogs for
' the current ClientId, filters a provider lookup and starts an external process. Most handlers
' share a reentrancy guard. They run only while bEnableEvents is True, clear it while they work,
' show a wait cursor, and restore both in Finally. The gb flag records that the focused grid row
' was created by the new-provider button. Cancel uses it to remove that row, and save, cancel and
' delete all clear it.
Namespace CRM.Forms
Partial Public Class xCRC150011
    Inherits eBookGeneralRibbonForm

    Private y As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Supplies the header table dtEnc, whose first row feeds the process parameters, and receives
    ''' the client id chosen from the duplicates dialog.
    ''' </summary>
    Dim eb As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
    ''' <summary>
    ''' Set only when a blank provider row has just been appended, so that cancel removes that row
    ''' instead of an existing one.
    ''' </summary>
    Private gb As Boolean

    ''' <summary>
    ''' A badly formed RFC sets e.Cancel, which keeps focus in the editor, but the duplicate search
    ''' below still runs. For a client without an id (ClientId &lt;= 0), clients sharing the RFC are
    ''' listed in xCRC180010. If the user confirms with OK and picks a positive id, the form adopts
    ''' that id and passes it to eb.
    ''' </summary>
    Private Sub txtRFC_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Dim oClients As List(Of CoreFoundation.eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo)
        If Me.bEnableEvents Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If LORVAVEX.EVRERA.BusinessLayer.CLS_RegEx.IsRFCValid(txtGCRFC.Text.Trim) = False Then
                    MessageBox.Show("Ingrese un RFC válido")
                    e.Cancel = True
                End If
                'Validando si existe en Minetra el RFC
                If ClientId <= 0 Then
                    ' Only RFC is filled in on the search object, so it is the only criterion
                    ' handed to FindBy.
                    Dim DocProviderFind As New CoreFoundation.eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo
                    DocProviderFind.RFC = txtGCRFC.Text
                    oClients = New CoreFoundation.eBook.BusinessLayer.DefaultBooks.Client().FindBy(DocProviderFind)
                    If oClients IsNot Nothing Then
                        If oClients.Count > 0 Then
                            Using rep As New xCRC180010()
                                rep.DuplicateClientsGridControl.DataSource = oClients
                                If rep.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    ' An id of 0 or less from the dialog leaves the current
                                    ' ClientId untouched.
                                    If rep.ClientId > 0 Then
                                        ClientId = rep.ClientId
                                        eb.SetNumDocto(ClientId)
                                    End If
                                End If
                            End Using

                        End If
                    End If

                End If


            Catch ex As Exception
                MessageBox.Show(String.Format("Ha ocurrido el siguiente error: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Lists the tasks of the current client only after the data has been saved. For example,
    ''' ClientId 42 gives the filter "HelpId1=42", and the grid title shows the project combo text.
    ''' </summary>
    Private Sub btnShowTasks_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If Me.bEnableEvents Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                ' Exit Sub inside Try still runs Finally, so the cursor and bEnableEvents are
                ' restored.
                If Me.DatosGuardados = False Then Exit Sub
                Using rep As New Schedule.Forms.xSCC100011
                    rep.DesiredFilter = String.Format("HelpId1={0}", ClientId)
                    rep.GridTitle = String.Format("Proyecto: {0}", cmbProyecto.Text)
                    rep.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("Ha ocurrido el siguiente error: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Appends an empty row to the grid's DataTable, focuses it and unlocks the fields. If
    ''' DataSource is not a DataTable, the assignment throws, and the Catch shows the error.
    ''' </summary>
    Private Sub bbiNewProvider_ItemClick(sender As Object, e As System.EventArgs)
        Dim DocProvider As DataTable

        Try
            If Me.grdProviders.DataSource IsNot Nothing Then
                DocProvider = Me.grdProviders.DataSource
                DocProvider.Rows.Add(DocProvider.NewRow)
                Me.grvProviders.MoveLast()
                gb = True
                ToggleFields()
            Else
                MessageBox.Show("El conjunto de datos sobre el que trabaja el grid es nulo")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Ha ocurrido el siguiente error: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Hands each editor to ResetControl with an empty value, and the active switch with "False". A
    ''' row that new-provider added is then deleted, and the fields are locked again.
    ''' </summary>
    Private Sub btnCancelProvider_ItemClick(sender As Object, e As System.EventArgs)
        Try
            ResetControl(txtNumDocto, String.Empty)
            ResetControl(txtRFC, String.Empty)
            ResetControl(deCreated, String.Empty)
            ResetControl(txtRegistrationDate, String.Empty)
            ResetControl(txtGCName, String.Empty)
            ResetControl(deGCdeCreated, String.Empty)
            ResetControl(txtGCAmount, String.Empty)
            ResetControl(prilazaActive, "False")
            If gb Then
                ' The row count check keeps DeleteRow from running on an empty grid.
                If Me.grvProviders.DataSource IsNot Nothing AndAlso Me.grvProviders.DataRowCount > 0 Then
                    Me.grvProviders.DeleteRow(Me.grvProviders.FocusedRowHandle)
                End If
            End If
            gb = False
            LockFields()
        Catch ex As Exception
            MessageBox.Show(String.Format("Ha ocurrido el siguiente error: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when ValidateProvider returns True. On failure the fields stay editable and gb
    ''' keeps its value, so a later cancel still removes a newly added row.
    ''' </summary>
    Private Sub btnSaveProvider_ItemClick(sender As Object, e As System.EventArgs)
        Try
            If Me.grdProviders.DataSource IsNot Nothing AndAlso ValidateProvider() Then
                CommitControl(txtNumDocto, String.Empty)
                CommitControl(txtRFC, String.Empty)
                CommitControl(deCreated, String.Empty)
                CommitControl(txtRegistrationDate, String.Empty)
                CommitControl(txtGCName, String.Empty)
                CommitControl(deGCdeCreated, String.Empty)
                CommitControl(txtGCAmount, String.Empty)
                CommitControl(prilazaActive, "False")
                gb = False
                LockFields()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Ha ocurrido el siguiente error: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Only unlocks the fields and does not set gb, so cancelling an edit keeps the existing row.
    ''' </summary>
    Private Sub btnEditProvider_ItemClick(sender As Object, e As System.EventArgs)
        Try
            If (Me.grdProviders.DataSource IsNot Nothing AndAlso Me.grvProviders.DataRowCount > 0) Then
                ToggleFields()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Ha ocurrido el siguiente error: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the focused row after a Yes answer and clears gb, since any newly added row is now
    ''' gone.
    ''' </summary>
    Private Sub btnDelProvider_ItemClick(sender As Object, e As System.EventArgs)
        Try
            If (Me.grvProviders.DataSource IsNot Nothing AndAlso Me.grvProviders.DataRowCount > 0) Then
                If MessageBox.Show("¿Desea eliminar el registro en edición?", Windows.Forms.Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Me.grvProviders.DeleteRow(Me.grvProviders.FocusedRowHandle)
                    gb = False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Ha ocurrido el siguiente error: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new appointment for the saved client, seeded with the configuration stored under the
    ''' key "SCHEDULE_CONFIG_NEW_CLIENT", the logged-in user's id and ClientId.
    ''' </summary>
    Private Sub btnNewSchedule_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim oScheduleConfig As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo

        If Me.bEnableEvents Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If Me.DatosGuardados = False Then Exit Sub
                oScheduleConfig = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL().GetScheduleConfig("SCHEDULE_CONFIG_NEW_CLIENT")
                ' Throwing here routes a missing configuration to the Catch below, which shows it
                ' as an error message.
                If oScheduleConfig Is Nothing Then Throw New Exception("No ha sido creada la configuración de la agenda por defecto para CRM, comuniquese con soporte técnico")
                Using oAppointmentDetail As New Schedule.Forms.xSCC140011
                    oAppointmentDetail.InitialScheduleConfiguration = oScheduleConfig
                    oAppointmentDetail.UserId = LORVAVEX.EVRERA.[GLOBAL].gUsuario.ID
                    oAppointmentDetail.Help1Answer = ClientId
                    oAppointmentDetail.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("Ha ocurrido el siguiente error: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens a new task for the saved client, linked by ClientId as HelpId1 and carrying the
    ''' project combo text as its answer.
    ''' </summary>
    Private Sub btnNewTask_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If Me.bEnableEvents Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If Me.DatosGuardados = False Then Exit Sub
                Using rep As New Schedule.Forms.xSCC150011
                    rep.UserId = LORVAVEX.EVRERA.[GLOBAL].gUsuario.ID
                    rep.HelpId1 = Me.ClientId
                    rep.Help1Answer = cmbProyecto.Text
                    rep.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("Ha ocurrido el siguiente error: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Index 0 shows the PDF password caption bold and red; any other index returns it to regular
    ''' black. Each new Font is built from the current one with only its style changed.
    ''' </summary>
    Private Sub prilazaFilePass_CheckedChanged(sender As Object, e As System.EventArgs)
        If prilazaFilePass.SelectedIndex = 0 Then
            Me.lcPdfPassword.AppearanceItemCaption.Font = New System.Drawing.Font(Me.lcPdfPassword.AppearanceItemCaption.Font, System.Drawing.FontStyle.Bold)
            Me.lcPdfPassword.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Else
            Me.lcPdfPassword.AppearanceItemCaption.Font = New System.Drawing.Font(Me.lcPdfPassword.AppearanceItemCaption.Font, System.Drawing.FontStyle.Regular)
            Me.lcPdfPassword.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Filters the default view of cmbProveedor's table on its fourth column (index 3) so that it
    ''' equals the chosen name. A null or DBNull value clears the filter. IIf evaluates both
    ''' branches, so the table must have at least four columns even when the filter is being
    ''' cleared.
    ''' </summary>
    Private Sub cmbProviderName_TextChanged(sender As Object, e As System.EventArgs)
        If Me.bEnableEvents Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Dim dtProviders As DataTable = cmbProveedor.Properties.DataSource
                Dim dvProviders As DataView
                dvProviders = dtProviders.DefaultView
                ' Single quotes are doubled so that they stay inside the quoted literal; a value
                ' A'B becomes the filter text "Col='A''B'".
                dvProviders.RowFilter = IIf(IsDBNull(cmbProviderName.EditValue) = False AndAlso cmbProviderName.EditValue IsNot Nothing, String.Format("{0}='{1}'", dtProviders.Columns.Item(3).ColumnName, Convert.ToString(cmbProviderName.EditValue).Replace("'", "''")), String.Empty)
            Catch ex As Exception
                MessageBox.Show(String.Format("Ha ocurrido el siguiente error: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The clicked item's Tag must hold a CLS_ButtonInfo. Its ExeParameters names columns of
    ''' eb.dtEnc, and the matching values from the first row are gathered into Params with ClientId
    ''' and passed to CLS_Process. Here the guard is cleared before Try, and Finally still restores
    ''' it.
    ''' </summary>
    Private Sub bbiAddDocument_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim dbtn As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonInfo = CType(e.Item, DevExpress.XtraBars.BarButtonItem).Tag
                Dim ListExeParameters As String
                Dim coll As Boolean
                Dim Params As New Hashtable

                Dim ExeParameters() As String

                ' Splitting on single spaces turns runs of spaces into empty tokens, which the
                ' check below skips.
                ExeParameters = dbtn.ExeParameters.Trim.Split(New Char() {Chr(32)})
                If Not ExeParameters Is Nothing Then
                    If ExeParameters.Count > 0 Then
                        For Each ListExeParameters In ExeParameters
                            If Not String.IsNullOrEmpty(ListExeParameters) Then
                                ' A token with a colon keeps one trailing colon in its key after
                                ' brackets and colons are stripped. For example, "[Folio: Fecha"
                                ' yields the keys "Folio:" and "Fecha".
                                coll = InStr(ListExeParameters, ":") > 0
                                ListExeParameters = ListExeParameters.Replace("[", String.Empty)
                                ListExeParameters = ListExeParameters.Replace(":", String.Empty)
                                If Not String.IsNullOrEmpty(ListExeParameters) Then
                                    If eb.dtEnc.Columns.Contains(ListExeParameters) Then
                                        ' Rows(0) needs at least one header row, and Hashtable.Add
                                        ' throws on a repeated key such as a token listed twice.
                                        ' Both errors end in the Catch message.
                                        Params.Add(IIf(coll = True, String.Format("{0}:", ListExeParameters), ListExeParameters), eb.dtEnc.Rows(0).Item(ListExeParameters))
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If

                Params.Add("[NumID:", Me.ClientId) 'Parametro que identifica el ID del documento seleccionado
                Params.Add("@CLIE_ID", Me.ClientId) 'Parametro que identifica el ID del documento seleccionado
                Dim oProcess As New WinForms.eBOOK.CLS_Process

                oProcess.ExecuteProcess(dbtn, Params)
            Catch ex As Exception
                MessageBox.Show(String.Format("Ha ocurrido el siguiente error al intentar ejecutar el proceso: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

End Class
End Namespace
