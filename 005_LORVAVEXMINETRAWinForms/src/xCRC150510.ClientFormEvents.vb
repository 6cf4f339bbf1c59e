' Event handlers for the client edit form: saving the client, checking RFC and email input,
' editing the relationships grid, and opening appointment, schedule and report windows for the
' current client. ClientId links the handlers, and zero means the client is not saved yet. While
' it is zero, saving takes a new code from the general config and reads the stored id back, and
' RFC validation looks for duplicate clients. The appointment, schedule and print handlers first
' require Ic() to pass. The bar-item and validating handlers share bEnableEvents as a re-entry
' guard, and the relationship buttons follow an Add or Begin, then Finish or Cancel order, with Dc
' marking a just-added row.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA


Partial Public Class xCRC150510
    Inherits eBookGeneralRibbonForm

#Region "CLASS MEMBERS DECLARATIONS"

    ''' <summary>
    ''' After Save, the first row of its dtEnc supplies NUMPROV, which becomes ClientId. A duplicate
    ''' client picked during RFC validation is passed to its SetNumDocto.
    ''' </summary>
    Private Bc As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document

    ''' <summary>
    ''' Rows added to its HeaderTable during this session get CODIGO set to the saved ClientId
    ''' before Update is called.
    ''' </summary>
    Private Cc As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset

    ' Bandera que indica cuando se está agregando un nuevo registro
    Private Dc As Boolean

    ''' <summary>
    ''' Passed with dcx to a("ClientReport", dcx, dcw) when printing.
    ''' </summary>
    Private dcw As Integer

    Private dcx As Integer

    ''' <summary>
    ''' Read on save: AllowFrontReplication decides whether Jc() is called after the data is stored.
    ''' </summary>
    Public GeneralConfig As CoreFoundation.CRM.EntityObjects.CLS_GeneralConfigInfo

    ''' <summary>
    ''' Set to True once the print handler has run a("ClientReport", ...) and a("Report").
    ''' </summary>
    Private Mc As Boolean
#End Region

#Region "CLASS PROPERTIES"
#End Region

#Region "EVENT SaveClientBarItem_ItemClick handler"
    ''' <summary>
    ''' Saves the client header through Bc, then saves Cc's rows keyed to the resulting ClientId,
    ''' then optionally replicates. A new client consumes the configured next code, and that code is
    ''' advanced only after the save yields a positive id.
    ''' </summary>
    Private Sub SaveClientBarItem_ItemClick(ByVal sender As Object, ByVal args As DevExpress.XtraBars.ItemClickEventArgs)

        Dim config As CoreFoundation.CRM.EntityObjects.CLS_GeneralConfigInfo
        Dim isNewClient As Boolean
        Dim newCode As String

        ' The flag is cleared for the duration and restored in Finally. The early Exit Sub
        ' statements inside the Try still pass through Finally, so the cursor and the flag are
        ' always reset.
        If Not bEnableEvents Then Exit Sub

        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            config = Nothing

            ' Nothing is saved unless Gc() returns True.
            If Not Gc() Then Exit Sub

            ' config is loaded only for a new client and is used only under the same isNewClient
            ' condition below.
            isNewClient = ClientId = 0
            If isNewClient Then
                config = CoreFoundation.CRM.BusinessLayer.CLS_GeneralConfigBAL.GetEntityObject

                newCode = config.ClientNextCode
                ' An empty ClientNextCode stops the save before any data is written.
                If String.IsNullOrEmpty(newCode) Then
                    MessageBox.Show("Error: No es posible obtener el codigo para el nuevo cliente")
                    Exit Sub
                Else
                    CodeTextEdit.Text = newCode
                End If
            End If

            SetProgramMessage("Guardando Cliente")

            b()

            Bc.Save()
            ' If NUMPROV comes back DBNull, ClientId keeps its old value. For a new client that
            ' value is 0, so the block below is skipped and the form stays open with no message.
            If Not IsDBNull(Bc.dtEnc.Rows(0).Item("NUMPROV")) Then ClientId = CInt(Bc.dtEnc.Rows(0).Item("NUMPROV"))
            If ClientId > 0 Then
                If isNewClient Then
                    ' The code just used is advanced with GetNextCode36 and stored as the next
                    ' code, so the following new client does not reuse it.
                    config.ClientNextCode = LORVAVEX.EVRERA.BusinessLayer.CLS_AlphaNumericCodes.GetNextCode36(CodeTextEdit.Text)
                    CoreFoundation.CRM.BusinessLayer.CLS_GeneralConfigBAL.Save(config)
                End If

                ' DataViewRowState.Added selects only rows inserted since the table was last
                ' accepted. Those rows get the saved client's id in CODIGO so they link to it when
                ' Update writes them.
                Dim addedRows As DataRow() = Cc.HeaderTable.Select(String.Empty, String.Empty, DataViewRowState.Added)
                If addedRows IsNot Nothing AndAlso addedRows.Length > 0 Then
                    For Each row As DataRow In addedRows
                        row("CODIGO") = ClientId
                    Next
                End If


                Cc.Update()


                Dim replicationErrors As String = String.Empty
                If GeneralConfig.AllowFrontReplication Then
                    SetProgramMessage("Replicando datos a Plaza")
                    replicationErrors = Jc()
                End If

                If String.IsNullOrEmpty(replicationErrors) Then
                    MessageBox.Show("Los datos han sido guardados y replicados satisfactoriamente",
                        "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Success closes the form with OK. On a replication failure DialogResult is
                    ' still OK, because the data itself was saved.
                    DialogResult = Windows.Forms.DialogResult.OK
                    Close()
                Else
                    MessageBox.Show(String.Format("La informacion ha sido guardada pero no ha sido replicada {0} {1}", "Ver Errores: ", replicationErrors))
                    ' Assigning DialogResult on a form shown with ShowDialog also ends the dialog.
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("An unexpected error has ocurred. {0}", ex.Message))
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub
#End Region

#Region "EVENT DigitsOnly_KeyPress handler"
    ''' <summary>
    ''' Any key whose character is not a digit, control keys included, is marked handled, so the
    ''' editor does not receive it.
    ''' </summary>
    Private Sub DigitsOnly_KeyPress(ByVal sender As Object, ByVal args As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsDigit(args.KeyChar) Then
        Else
            args.Handled = True
        End If
    End Sub
#End Region

#Region "EVENT ValidateEmail handler"
    ''' <summary>
    ''' Shared Validating handler for email editors. sender is read late-bound for its Text, and an
    ''' invalid address cancels validation, so focus stays in the editor.
    ''' </summary>
    Private Sub ValidateEmail(ByVal sender As Object, ByVal args As System.ComponentModel.CancelEventArgs)
        If Not LORVAVEX.EVRERA.BusinessLayer.CLS_Email.IsValidEmailAddress(CStr(sender.Text.Trim)) Then
            MessageBox.Show("Invalid sender eMail address")
            args.Cancel = True
        End If
    End Sub
#End Region

#Region "EVENT RFCTextEdit_Validating handler"
    ''' <summary>
    ''' The RFC format check and the duplicate search are independent. A bad RFC sets Cancel but the
    ''' search still runs.
    ''' </summary>
    Private Sub RFCTextEdit_Validating(ByVal sender As Object, ByVal args As System.ComponentModel.CancelEventArgs)
        Dim searchInfo As CoreFoundation.eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo
        Dim duplicateClients As List(Of CoreFoundation.eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo)

        If Not bEnableEvents Then Exit Sub

        Try

            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            If Not LORVAVEX.EVRERA.BusinessLayer.CLS_RegEx.IsRFCValid(RFCTextEdit.Text.Trim()) Then
                MessageBox.Show("El RFC capturado no es valido")
                args.Cancel = True
            End If

            ' The search runs only for an unsaved client (ClientId <= 0) with a non-empty RFC,
            ' using the untrimmed text.
            If ClientId <= 0 AndAlso Not String.IsNullOrEmpty(RFCTextEdit.Text) Then
                searchInfo = New CoreFoundation.eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo
                searchInfo.RFC = RFCTextEdit.Text
                duplicateClients = (New CoreFoundation.eBOOK.BusinessLayer.DefaultBooks.Client).FindBy(searchInfo)

                If duplicateClients IsNot Nothing Then
                    If duplicateClients.Count > 0 Then
                        Using duplicatesForm As New xCRC180010
                            duplicatesForm.DuplicateClientsGridControl.DataSource = duplicateClients
                            ' The client is adopted only when the dialog returns OK with a
                            ' positive id. Bc is then pointed at that id, so the next save works
                            ' on the existing client instead of a new one.
                            If duplicatesForm.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso duplicatesForm.ClientId > 0 Then
                                ClientId = duplicatesForm.ClientId
                                Bc.SetNumDocto(ClientId)
                            End If
                        End Using
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("An unexpected error has occurred. {0}", ex.Message))
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub
#End Region

#Region "EVENT AppointmentsBarItem_ItemClick handler"
    Private Sub AppointmentsBarItem_ItemClick(ByVal sender As Object, ByVal args As DevExpress.XtraBars.ItemClickEventArgs)
        If Not bEnableEvents Then Exit Sub

        Try

            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            If Not Ic() Then
                Exit Sub
            End If

            Using appointmentsForm As New Schedule.Forms.xSCC100011
                ' The filter string embeds the id directly, for example ClientId 42 gives "HelpId1
                ' = 42".
                appointmentsForm.DesiredFilter = String.Format("HelpId1 = {0}", ClientId)
                appointmentsForm.GridTitle = String.Format("Citas de {0}", ClientNameTextEdit.Text)
                appointmentsForm.ShowDialog()
            End Using

        Catch ex As Exception
            MessageBox.Show(String.Format("An unexpected error has occurred. {0}", ex.Message))
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub
#End Region

#Region "EVENT AddRelationshipRow_Click handler"
    ''' <summary>
    ''' The grid's DataSource is cast to DataTable, so any other source type throws and is reported
    ''' by the Catch.
    ''' </summary>
    Private Sub AddRelationshipRow_Click(ByVal sender As Object, ByVal args As System.EventArgs)
        Try
            If RelationshipsGridControl.DataSource IsNot Nothing Then

                ' Obtiene la tabla del datadource
                Dim relationshipsTable As DataTable = CType(RelationshipsGridControl.DataSource, DataTable)

                ' agrega la nueva fila
                relationshipsTable.Rows.Add(relationshipsTable.NewRow)

                ' posiciona al final del grid
                RelationshipsGridView.MoveLast()
                ' Dc marks that the focused row is the one just appended, which
                ' CancelRowEdit_Click relies on to remove it.
                Dc = True

                d()

            Else
                MessageBox.Show("A wrGetTextBoxInstanceFor property has not been provided")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("An unexpected error has occurred. {0}", ex.Message))
        End Try

    End Sub
#End Region

#Region "EVENT CancelRowEdit_Click handler"
    Private Sub CancelRowEdit_Click(ByVal sender As Object, ByVal args As System.EventArgs)
        Try
            ' Calls b on the same eight editor and property pairs that BeginRowEdit_Click passes
            ' to a.
            b(NameTextEdit, "Text")
            b(LastNameTextEdit, "Text")
            b(MotherLastNameTextEdit, "Text")
            b(GenderComboBoxEdit, "Text")
            b(BirthDateEdit, "Text")
            b(EmailTextEdit, "Text")
            b(PhoneTextEdit, "Text")
            b(DisabilityComboBoxEdit, "EditValue")

            ' Borra el registro cuando el mismo esta en proceso de agregarse
            If Dc Then
                ' The focused row is deleted on the assumption that it is still the row appended
                ' by AddRelationshipRow_Click, since that handler moved focus to the last row.
                If RelationshipsGridView.DataSource IsNot Nothing AndAlso RelationshipsGridView.DataRowCount > 0 Then
                    RelationshipsGridView.DeleteRow(RelationshipsGridView.FocusedRowHandle)
                End If
            End If
            Dc = False

            e()

        Catch ex As Exception
            MessageBox.Show(String.Format("An unexpected error has occurred. {0}", ex.Message))
        End Try

    End Sub
#End Region

#Region "EVENT BeginRowEdit_Click handler"
    Private Sub BeginRowEdit_Click(ByVal sender As Object, ByVal args As System.EventArgs)
        Try
            ' When Hc() returns False the handler returns without clearing Dc or calling e().
            If RelationshipsGridControl.DataSource Is Nothing OrElse Not Hc() Then
                Exit Sub
            Else
                a(NameTextEdit, "Text")
                a(LastNameTextEdit, "Text")
                a(MotherLastNameTextEdit, "Text")
                a(GenderComboBoxEdit, "Text")
                a(BirthDateEdit, "Text")
                a(EmailTextEdit, "Text")
                a(PhoneTextEdit, "Text")
                a(DisabilityComboBoxEdit, "EditValue")

            End If

            ' Clearing Dc here keeps a later cancel from deleting an existing row that is only
            ' being edited.
            Dc = False

            e()
        Catch ex As Exception
            MessageBox.Show(String.Format("An unexpected error has occurred. {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "EVENT FinishRowEdit_Click handler"
    Private Sub FinishRowEdit_Click(ByVal sender As Object, ByVal args As System.EventArgs)
        Try
            ' Requires at least one row in the grid. Dc is left unchanged here.
            If RelationshipsGridControl.DataSource Is Nothing OrElse RelationshipsGridView.DataRowCount <= 0 Then
                Exit Sub
            End If

            d()

        Catch ex As Exception
            MessageBox.Show(String.Format("An unexpected error has occurred. {0}", ex.Message))
        End Try

    End Sub
#End Region

#Region "EVENT DeleteRelationshipRow_Click handler"
    Private Sub DeleteRelationshipRow_Click(ByVal sender As Object, ByVal args As System.EventArgs)
        Try

            ' Permite borrar el registro seleccionado
            If (RelationshipsGridView.DataSource IsNot Nothing) AndAlso (RelationshipsGridView.DataRowCount > 0) Then

                ' The focused row is removed only after a Yes answer.
                If MessageBox.Show("Do you really want to delete the selected item?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    RelationshipsGridView.DeleteRow(RelationshipsGridView.FocusedRowHandle)
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("An unexpected error has occurred. {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "EVENT NewAppointmentBarItem_ItemClick handler"
    Private Sub NewAppointmentBarItem_ItemClick(ByVal sender As Object, ByVal args As DevExpress.XtraBars.ItemClickEventArgs)
        If Not bEnableEvents Then Exit Sub

        Try

            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            If Not Ic() Then
                Exit Sub
            End If

            Using appointmentForm As New Schedule.Forms.xSCC150011

                With appointmentForm
                    ' The new appointment is tied to the logged-in user and to this client's id
                    ' and name.
                    .UserId = LORVAVEX.EVRERA.GLOBAL.gUsuario.ID
                    .HelpId1 = ClientId
                    .Help1Answer = ClientNameTextEdit.Text
                    .ShowDialog()

                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("An unexpected error has ocurred. {0}", ex.Message))
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub
#End Region

#Region "Configuracion Cita"
    Private Sub ScheduleConfigBarItem_ItemClick(ByVal sender As Object, ByVal args As DevExpress.XtraBars.ItemClickEventArgs)

        If Not bEnableEvents Then Exit Sub

        Try
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            If Not Ic() Then
                Exit Sub
            End If

            ' NameOf yields the literal "LeadFollowUp", which is the key used to look up the
            ' schedule configuration.
            Dim scheduleConfig As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo = (New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL).GetScheduleConfig(NameOf(CoreFoundation.CRM.Enums.CLS_EnumAppointmentType.LeadFollowUp))
            ' A missing configuration is thrown and reported by the Catch below, so no form opens.
            If (scheduleConfig Is Nothing) Then Throw New Exception("Error: A Schedule Entity from database not exist")

            Using scheduleForm As New Schedule.Forms.xSCC140011
                With scheduleForm
                    .InitialScheduleConfiguration = scheduleConfig
                    .UserId = LORVAVEX.EVRERA.GLOBAL.gUsuario.ID
                    .Help1Answer = ClientId

                    .ShowDialog()

                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("An unexpected error has ocurred. {0}", ex.Message))
        Finally
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub
#End Region

#Region "EVENT StateComboBoxEdit_SelectedIndexChanged handler"
    Private Sub StateComboBoxEdit_SelectedIndexChanged(ByVal sender As Object, ByVal args As System.EventArgs)
        ' Index 0 turns the county caption bold and red, and any other index restores regular
        ' black. Each new Font is built from the current caption font with only the style changed.
        If StateComboBoxEdit.SelectedIndex = 0 Then

            CountyLayoutControlItem.AppearanceItemCaption.Font = New Drawing.Font(CountyLayoutControlItem.AppearanceItemCaption.Font, Drawing.FontStyle.Bold)
            CountyLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Red

        Else
            CountyLayoutControlItem.AppearanceItemCaption.Font = New Drawing.Font(CountyLayoutControlItem.AppearanceItemCaption.Font, Drawing.FontStyle.Regular)

            CountyLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black

        End If
    End Sub
#End Region

#Region "EVENT PrintBarItem_ItemClick handler"
    Private Sub PrintBarItem_ItemClick(ByVal sender As Object, ByVal args As DevExpress.XtraBars.ItemClickEventArgs)
        If Not bEnableEvents Then Exit Sub
        Try

            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            If Not Ic() Then
                MessageBox.Show("The client must be saved before continuing")
            Else
                ' Reached only when Ic() passes. The report calls run in this order, and Mc is set
                ' only if neither call throws.
                a("ClientReport", dcx, dcw)
                a("Report")

                Mc = True
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("An unexpected error has occurred. {0}", ex.Message))
        Finally
            ' The program message is cleared on every path, including errors.
            SetProgramMessage(String.Empty)
            Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub
#End Region

End Class
