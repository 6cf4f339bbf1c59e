' Drives a client edit form: the first Load locks editors for users whose level is not 1, loads
' the general, book and client configuration, then binds the controls. Save validates, gives a new
' client a code not held by any other client, saves the client dataset, copies the resulting id
' into newly added header rows and advances the stored next code. The bEnableEvents flag is
' cleared while a guarded handler runs, so events raised by its own work are ignored. ClientId
' links saving, the RFC duplicate search and the agenda, fleet and schedule launchers. The
' consignee menu items bind or unbind the address editors and track an unsaved new row with
' mIsNewLocation.
#Region " Imports "

Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Classes
Imports CF = LORVAVEX.MINETRA.CoreFoundation

#End Region

Partial Public Class xCRC150410
    Inherits MinetraGeneralXtraForm

#Region " Form Events "

    ''' <summary>
    ''' The body runs only while bStart is set, and bStart is cleared at once, so later Load events
    ''' do nothing unless bStart is set again elsewhere; Finally restores the cursor and
    ''' bEnableEvents even when loading fails.
    ''' </summary>
    Private Sub frmsTIP180510_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If bStart Then
            bStart = False

            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    StatusMinetraXtraStatusBar.FormName = MyBase.Name
                    Text = CF.LC.GetLiteral(13)

                    If Not [GLOBAL].gUsuario Is Nothing Then
                        ' For any level other than 1, editors are made read-only. The match is on
                        ' the exact runtime type, so controls of types derived from TextEdit or
                        ' LookUpEdit are left editable.
                        If CType([GLOBAL].gUsuario, CLS_ELEMENTO).Nivel <> 1 Then
                            'bloqueamos la edición de los campos
                            For Each layoutItem As DevExpress.XtraLayout.BaseLayoutItem In Me.LC0013.Items
                                ' TryCast skips layout items that host no control, such as groups,
                                ' which are not LayoutControlItem.
                                Dim item As DevExpress.XtraLayout.LayoutControlItem = TryCast(layoutItem, DevExpress.XtraLayout.LayoutControlItem)
                                If item Is Nothing Then Continue For
                                If GetType(DevExpress.XtraEditors.LookUpEdit).Equals(item.Control.GetType) OrElse _
                                   GetType(DevExpress.XtraEditors.TextEdit).Equals(item.Control.GetType) Then
                                    ' Properties is resolved late through CObj, which both matched
                                    ' editor types expose with a ReadOnly flag.
                                    CObj(item.Control).Properties.ReadOnly = True
                                End If
                            Next
                        End If
                    End If

                    'create a business object
                    mGeneralConfig = CF.CRM.BusinessLayer.CLS_GeneralConfigBAL.GetEntityObject

                    mBookDataset = New CF.eBook.BusinessLayer.CLS_BookDataset("xCRC150410.Load")

                    If Not mBookDataset Is Nothing AndAlso Not mBookDataset.HeaderTable Is Nothing Then
                        With mBookDataset.HeaderTable
                            Dim iRow As Integer = .Rows.Count
                        End With
                    End If

                    ' mGeneralConfig, mBookDataset and mClientConfig are all assigned before
                    ' BindControls and GetAdditionalCodes are called.
                    Dim cliente As New CLS_ClientConfiguration
                    mClientConfig = cliente.GetConfig

                    BindControls()

                    Call GetAdditionalCodes()

                Catch ex As Exception
                    ' Any failure during loading is reported with literal 14 and the exception
                    ' text, and the form stays as far as it got.
                    MessageBox.Show(String.Format(CF.LC.GetLiteral(14), ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

#End Region

#Region " Toolbar Events "

    ''' <summary>
    ''' Save order: validate, pick a unique code for a new client, save the client, read back its
    ''' id, advance the next code, stamp new header rows, update them, then optionally replicate.
    ''' </summary>
    Private Sub TBI_Save_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Dim nbo As CLS_GeneralConfigInfo = Nothing
                ' Exit Try still runs Finally, so the cursor and bEnableEvents are restored when
                ' validation fails.
                If Not ValidateControls() Then
                    'si un control tiene errores en la validación la grabación no continua.
                    Exit Try
                End If

                ' ClientId of zero marks an unsaved client; blnIsNew decides both the code
                ' generation here and the counter update after saving.
                Dim blnIsNew As Boolean = (ClientId = 0)
                nbo = CF.CRM.BusinessLayer.CLS_GeneralConfigBAL.GetEntityObject
                If blnIsNew Then
                    ' The suggested code comes from the general configuration; when it is null or
                    ' empty the literal "A0001" is used instead, and the loop below may still move
                    ' it forward.
                    Dim clientcode As String = nbo.ClientNextCode
                    If Not String.IsNullOrEmpty(clientcode) Then
                        Me.DetailsTextEditClientCode.Text = clientcode
                    Else
                        'no hay codigo siguiente, prefijamos una A
                        Me.DetailsTextEditClientCode.Text = "A0001"
                    End If
                End If

                ' For a new client, a code already held by another client is replaced by GetNextCode36
                ' of itself, and the lookup repeats until FindBy returns no match; an existing client
                ' keeps its own code. The code in the text box is therefore the one saved.
                While blnIsNew
                    ' A new DAL and filter are built on each pass, with only Clave set from the
                    ' current text box value.
                    Dim objClientDal As New CLS_ClientDAL
                    Dim objClienteFilter As CF.eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo = New CF.eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo
                    objClienteFilter.Clave = Me.DetailsTextEditClientCode.Text
                    Dim lst As List(Of CF.eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo) = objClientDal.FindBy(objClienteFilter)

                    'mientras exista el codigo incrementamos
                    If lst IsNot Nothing AndAlso lst.Count > 0 Then
                        Me.DetailsTextEditClientCode.Text = _
                        CLS_AlphaNumericCodes.GetNextCode36(Me.DetailsTextEditClientCode.Text)
                    Else
                        Exit While 'break there's no other similar code
                    End If
                End While

                ' Literal 18 is shown as the program message while the save runs; Finally clears
                ' it.
                SetProgramMessage(CF.LC.GetLiteral(18))

                'General Tab
                BindDependientObjects()

                ' The id is read from the first row of dtEnc only after Save; if it is still
                ' DBNull, ClientId keeps its old value, and for a new client the block below is
                ' skipped with no success message.
                mClientDataset.Save()

                If Not IsDBNull(mClientDataset.dtEnc.Rows(0).Item("Id")) Then
                    ClientId = CInt(mClientDataset.dtEnc.Rows(0).Item("Id"))
                End If
                If ClientId > 0 Then
                    Dim rows As DataRow()
                    If blnIsNew Then
                        'verifica el nextcodeId siguiente y el prefijo.
                        nbo.ClientNextCode = CLS_AlphaNumericCodes.GetNextCode36(Me.DetailsTextEditClientCode.Text)
                        CF.CRM.BusinessLayer.CLS_GeneralConfigBAL.Save(nbo)
                    End If
                    ' Select with empty filter and sort and the Added state returns only rows
                    ' added since the last AcceptChanges, so only new header rows receive
                    ' ClientId; this must happen before Update writes them.
                    rows = mHeaderDataset.HeaderTable.Select(String.Empty, String.Empty, DataViewRowState.Added)
                    If Not rows Is Nothing AndAlso rows.Length > 0 Then
                        For Each item As DataRow In rows
                            item("ClientId") = ClientId
                        Next item
                    End If
                    mHeaderDataset.Update()
                    Call SetNumeroDocumento()

                    'SE GRABA SOLO AL TERMINAR DE CAPTURAR LA INFORMACION
                    Dim stReplicaRegistro As String = String.Empty
                    ' Replication runs only when the configuration allows it; an empty result
                    ' counts as success.
                    If nbo.AllowFrontReplication Then
                        SetProgramMessage(CF.LC.GetLiteral(26))
                        stReplicaRegistro = SetFrontReplication()
                    End If

                    ' Only the success branch calls Close itself; a non-empty replication result
                    ' is shown with literals 32 and 50 while DialogResult is still set to OK.
                    If String.IsNullOrEmpty(stReplicaRegistro) Then
                        MessageBox.Show(CF.LC.GetLiteral(55), [GLOBAL].STR_APPNAME, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DialogResult = DialogResult.OK
                        Me.Close()

                    Else
                        MessageBox.Show(String.Format(CF.LC.GetLiteral(32), CF.LC.GetLiteral(50), stReplicaRegistro))
                        DialogResult = DialogResult.OK
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(CF.LC.GetLiteral(31), ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#End Region

#Region " GRID CROSS SELECTION "

    ''' <summary>
    ''' Digits and control characters such as backspace pass; any other key is swallowed by setting
    ''' Handled.
    ''' </summary>
    Private Sub Str_Inicio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        'to only accept numbers as input
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' sender.Text is resolved late; an invalid address shows literal 62 and cancels validation,
    ''' which keeps focus in the editor.
    ''' </summary>
    Private Sub RepositoryItemTextEditEmail_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        'Email format validation, determines if the email format is appropiate or not 
        If Not CLS_Email.IsValidEmailAddress(CStr(sender.Text.Trim)) Then
            MessageBox.Show(CF.LC.GetLiteral(62))
            e.Cancel = True
        End If
    End Sub

#End Region

#Region " Tool Bar Buttons "

    ''' <summary>
    ''' An invalid RFC shows literal 63 and cancels validation, but the duplicate search below still
    ''' runs in the same call.
    ''' </summary>
    Private Sub DetailsTextEditClientRFC_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                If Not CLS_RegEx.IsRFCValid(DetailsTextEditClientRFC.Text.Trim) Then
                    MessageBox.Show(CF.LC.GetLiteral(63))
                    e.Cancel = True
                End If

                ' The search runs only for an unsaved client. Choosing a row with a positive id in
                ' the duplicates dialog adopts that client's id, so Save then treats the form as
                ' an existing client and later RFC checks skip the search.
                If ClientId <= 0 Then
                    'si se captura una factura y aun cuando encuentre duplicados los muestra pero puede elegir
                    'una y continuar sin problemas
                    Dim objFilter As CF.eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo = _
                    New CF.eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo
                    objFilter.RFC = Me.DetailsTextEditClientRFC.Text

                    'buscamos clientes duplicados
                    Dim lst As List(Of CF.eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo) = New Client().FindBy(objFilter)
                    If lst IsNot Nothing Then
                        If lst.Count > 0 Then
                            'show the list of duplicated clients
                            Using frm As New xCRC180010
                                frm.DuplicateClientsGridControl.DataSource = lst
                                If frm.ShowDialog = DialogResult.OK AndAlso frm.ClientId > 0 Then
                                    ' busca la existencia del usuario capturado (duplicado no se puede dar de ALTA)
                                    ClientId = frm.ClientId

                                    mClientDataset.SetNumDocto(ClientId)

                                End If
                            End Using
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format(CF.LC.GetLiteral(64), ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' IsValidClient must pass first. The agenda filter is the first column name of the first
    ''' LKP_ClientCode table equal to ClientId: a column named X and ClientId 42 give "X=42".
    ''' </summary>
    Private Sub AgendaToolStripButton_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If Not IsValidClient() Then
                    'si un control tiene errores en la validación la grabación no continua.
                    Exit Try
                End If

                Using frm As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC100011()
                    frm.DesiredFilter = String.Format("{0}={1}", LKP_ClientCode.Tables(0).Columns(0).ColumnName, Me.ClientId)
                    frm.GridTitle = CF.LC.GetLiteral(80, Me.DetailsTextEditClientCode.Text)
                    frm.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format(CF.LC.GetLiteral(53), ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Adds a blank row to the DataTable behind the grid and focuses it at the end; mIsNewLocation
    ''' tells Cancel to delete that row. A DataSource that is not a DataTable fails in CType and is
    ''' reported with literal 59.
    ''' </summary>
    Private Sub GridControlClientConsignee_MI_New_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim dt As DataTable
            If Not GridControlClientConsignee.DataSource Is Nothing Then
                dt = CType(GridControlClientConsignee.DataSource, DataTable)
                dt.Rows.Add(dt.NewRow)
                GridViewClientConsignee.MoveLast()
                mIsNewLocation = True
                Call EnableLocationControls()
                Exit Try
            End If

            ' Reached only when the grid has no data source, because the success path leaves with
            ' Exit Try.
            MessageBox.Show(CF.LC.GetLiteral(95))
        Catch ex As Exception
            MessageBox.Show(String.Format(CF.LC.GetLiteral(59), ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Cancel unbinds every address editor; the country lookup gets literal 96 as its second
    ''' argument while the others get an empty string.
    ''' </summary>
    Private Sub GridControlClientConsignee_MI_Cancel_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            UnbindControl(Me.DescriptionsTextEditClientConsigneeName, String.Empty)
            UnbindControl(Me.DetailsTextEditClientConsigneeStreet, String.Empty)
            UnbindControl(Me.DetailsTextEditClientConsigneeNumber, String.Empty)
            UnbindControl(Me.DetailsTextEditClientConsigneeLocality, String.Empty)
            UnbindControl(Me.MemoExpressionCity, String.Empty)
            UnbindControl(Me.DetailsTextEditClientConsigneeState, String.Empty)
            UnbindControl(Me.DetailsTextEditClientConsigneeZipCode, String.Empty)
            UnbindControl(Me.DetailsLookUpEditClientConsigneeCountry, CF.LC.GetLiteral(96))

            ' The focused row is deleted on the assumption that focus is still on the row New
            ' added with MoveLast.
            If mIsNewLocation Then
                If Not GridControlClientConsignee.DataSource Is Nothing AndAlso GridViewClientConsignee.DataRowCount > 0 Then
                    GridViewClientConsignee.DeleteRow(GridViewClientConsignee.FocusedRowHandle)
                End If
            End If
            mIsNewLocation = False
            Call DisableLocationControls()
        Catch ex As Exception
            MessageBox.Show(String.Format(CF.LC.GetLiteral(24), ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Edit binds the address editors to the current row of ClientConsigneeBindingSource but leaves
    ''' them disabled; a position below zero means no current row and shows literal 60.
    ''' </summary>
    Private Sub GridControlClientConsignee_MI_Edit_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Not GridControlClientConsignee.DataSource Is Nothing AndAlso _
               ClientConsigneeBindingSource.Position >= 0 Then
                BindControl(Me.DescriptionsTextEditClientConsigneeName, String.Empty)
                BindControl(Me.DetailsTextEditClientConsigneeStreet, String.Empty)
                BindControl(Me.DetailsTextEditClientConsigneeNumber, String.Empty)
                BindControl(Me.DetailsTextEditClientConsigneeLocality, String.Empty)
                BindControl(Me.MemoExpressionCity, String.Empty)
                BindControl(Me.DetailsTextEditClientConsigneeState, String.Empty)
                BindControl(Me.DetailsTextEditClientConsigneeZipCode, String.Empty)
                BindControl(Me.DetailsLookUpEditClientConsigneeCountry, CF.LC.GetLiteral(96))
                mIsNewLocation = False
                Call DisableLocationControls()
                Exit Try
            End If
            MessageBox.Show(CF.LC.GetLiteral(60))
        Catch ex As Exception
            MessageBox.Show(String.Format(CF.LC.GetLiteral(61), ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Modify only enables the editors when rows exist, and shows no message otherwise.
    ''' </summary>
    Private Sub GridControlClientConsignee_MI_Modify_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Not GridControlClientConsignee.DataSource Is Nothing AndAlso _
               GridViewClientConsignee.DataRowCount > 0 Then
                Call EnableLocationControls()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al modificar la ubicación: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Asks with literal 96 as text and 94 as caption, then deletes the focused row; this check
    ''' reads the view's DataSource, while the other handlers read the grid control's.
    ''' </summary>
    Private Sub GridControlClientConsignee_MI_Remove_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Not GridViewClientConsignee.DataSource Is Nothing AndAlso _
               GridViewClientConsignee.DataRowCount > 0 Then


                If MessageBox.Show(CF.LC.GetLiteral(96), CF.LC.GetLiteral(94), _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    GridViewClientConsignee.DeleteRow(Me.GridViewClientConsignee.FocusedRowHandle)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(CF.LC.GetLiteral(86), ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Requires IsValidClient; the fleet form receives the current user, ClientId as HelpId1 and
    ''' the client code as Help1Answer.
    ''' </summary>
    Private Sub tsFleets_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If Not IsValidClient() Then
                    'si un control tiene errores en la validación la grabación no continua.
                    Exit Try
                End If

                Using frm As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC150011
                    frm.UserId = [GLOBAL].gUsuario.ID
                    frm.HelpId1 = Me.ClientId
                    frm.Help1Answer = Me.DetailsTextEditClientCode.Text
                    frm.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format(CF.LC.GetLiteral(66), ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Requires IsValidClient; a missing schedule configuration throws, which lands in the Catch
    ''' and is shown with literal 46. Here Help1Answer gets ClientId, not the client code as in the
    ''' fleet form.
    ''' </summary>
    Private Sub TBI_Schedule_Config_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If Not IsValidClient() Then
                    'si un control tiene errores en la validación la grabación no continua.
                    Exit Try
                End If
                Dim schconfig As CF.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo = _
                    New CF.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL().GetScheduleConfig

                If schconfig Is Nothing Then
                    Throw New Exception("No existe configuracion de Agenda")
                End If
                Using frm As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC140011
                    frm.InitialScheduleConfiguration = schconfig
                    frm.UserId = [GLOBAL].gUsuario.ID
                    frm.Help1Answer = Me.ClientId
                    frm.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format(CF.LC.GetLiteral(46), ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Closes without saving and leaves DialogResult unchanged.
    ''' </summary>
    Private Sub TBI_Close_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Me.Close()
    End Sub

#End Region

End Class
