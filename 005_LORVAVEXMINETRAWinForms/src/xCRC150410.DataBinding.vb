' Loads a customer record into the form's editors and keeps the bound rows in step with them.
' BindControls builds the kb document for this form's book code and then opens the record for
' ClientId or adds a blank row. It binds each editor to a column of kb.dtEnc, fills the lookup
' editors from help tables cached in form fields, and binds a second table, lb.HeaderTable, to a
' grid and the note editors. cmbCountry_EditValueChanged narrows the state lookup to the chosen
' country, and BindingEndEdit pushes pending editor values into their rows. Until BindControls has
' run, the editors have no bindings and BindingEndEdit does nothing.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Partial Public Class xCRC150410
    Inherits MinetraGeneralXtraForm

    ''' <summary>
    ''' Holds the document built by BindControls; its dtEnc table is the data source for the
    ''' customer editors.
    ''' </summary>
    Private kb As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document

    ''' <summary>
    ''' SelectedIndex 0 gives the caption of nw52zmscz6kj3xxa94y6wzv534kkuengPiDna bold red, and any
    ''' other index restores regular black. Each branch builds a new Font from the current caption
    ''' font, so only the style changes and the family and size carry over.
    ''' </summary>
    Private Sub y_CheckedChanged(sender As Object, e As EventArgs)

        If nw52zmscz6kj3xxa94y6wzv534kkuengPiDmb.SelectedIndex = 0 Then
            nw52zmscz6kj3xxa94y6wzv534kkuengPiDna.AppearanceItemCaption.Font = New System.Drawing.Font(nw52zmscz6kj3xxa94y6wzv534kkuengPiDna.AppearanceItemCaption.Font, System.Drawing.FontStyle.Bold)
            nw52zmscz6kj3xxa94y6wzv534kkuengPiDna.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Else
            nw52zmscz6kj3xxa94y6wzv534kkuengPiDna.AppearanceItemCaption.Font = New System.Drawing.Font(nw52zmscz6kj3xxa94y6wzv534kkuengPiDna.AppearanceItemCaption.Font, System.Drawing.FontStyle.Regular)
            nw52zmscz6kj3xxa94y6wzv534kkuengPiDna.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black

        End If

    End Sub
    ''' <summary>
    ''' Re-filters the state lookup whenever the country editor changes, so the states offered
    ''' belong to the selected country.
    ''' </summary>
    Private Sub cmbCountry_EditValueChanged(sender As Object, e As EventArgs)

        ' The flag blocks re-entry while the filter is applied. The Finally block sets it back to
        ' True and resets the cursor and program message even if filtering throws.
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                ' The state editor's data source is the dtState table assigned in BindControls, so
                ' filtering its DefaultView changes which rows the editor lists.
                Dim dtStates As DataTable = nw52zmscz6kj3xxa94y6wzv534kkuengPiDH.Properties.DataSource
                With dtStates.DefaultView
                    ' A DBNull or Nothing country clears the filter and shows every state.
                    ' Otherwise the filter compares column 3 to the value. For example, a country
                    ' value of 7 gives "<column 3 name> = 7", keeping only states whose column 3
                    ' holds 7.
                    .RowFilter = IIf(IsDBNull(nw52zmscz6kj3xxa94y6wzv534kkuengPiDL.EditValue) OrElse nw52zmscz6kj3xxa94y6wzv534kkuengPiDL.EditValue Is Nothing, String.Empty, String.Format("{0} = {1}", dtStates.Columns(3).ColumnName, nw52zmscz6kj3xxa94y6wzv534kkuengPiDL.EditValue))
                End With
            Catch ex As Exception
                MessageBox.Show(String.Format("Error while trying to filter states.{0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Fills the form for ClientId. Every step runs inside one Try, so a failure at any stage ends
    ''' the method with a single error message, and the steps after it are not run.
    ''' </summary>
    Public Sub BindControls()
        Try
            SetProgramMessage("Loading data. Please wait...")
            Dim oBook As New CLS_Book_Document(New CLS_Book().GetBook(Book.BookCodes.xCRC150410))

            kb = oBook
            ' These defaults apply to rows created after this point, including the blank row added
            ' below for a new client.
            kb.dtEnc.Columns("CUS_ACTIVECHECKIN").DefaultValue = 0
            kb.dtEnc.Columns("CUS_NUMPERSONSMARKETING").DefaultValue = -1
            kb.dtEnc.Columns("CUS_CLIENTTYPE").DefaultValue = 1

            ' A positive ClientId loads that existing record. Zero or less means a new client, so
            ' one empty row is added to give the bound editors a current row to edit.
            If ClientId > 0 Then
                kb.SetNumDocto(ClientId)
            Else
                If kb.dtEnc IsNot Nothing Then
                    kb.dtEnc.Rows.Add(kb.dtEnc.NewRow())
                End If

            End If

            ' If dtEnc has no rows, nothing is bound and no lookup is filled; the method ends
            ' without a message.
            If kb.dtEnc IsNot Nothing AndAlso kb.dtEnc.Rows.Count > 0 Then
                SetProgramMessage("Loading characteristics...")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDua.DataBindings.Add("EditValue", kb.dtEnc, "CUS_NAME")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDxa.DataBindings.Add("EditValue", kb.dtEnc, "CUS_CUSTOMERFLAG")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDva.DataBindings.Add("EditValue", kb.dtEnc, "LOG_CREATEDBY")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDwa.DataBindings.Add("EditValue", kb.dtEnc, "LOG_MODIFIEDDATE")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDRa.DataBindings.Add("EditValue", kb.dtEnc, "CUS_WEB_SITE")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDK.DataBindings.Add("EditValue", kb.dtEnc, "CUS_ACTIVECHECKIN")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDmb.DataBindings.Add("EditValue", kb.dtEnc, "CUS_NUMPERSONSMARKETING")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDG.DataBindings.Add("EditValue", kb.dtEnc, "CUS_COREBUSINESS")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDI.DataBindings.Add("EditValue", kb.dtEnc, "CUS_EXECUTIVEINTERCHANGE")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDJ.DataBindings.Add("EditValue", kb.dtEnc, "CUS_MARKETSEGMENT")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDM.DataBindings.Add("EditValue", kb.dtEnc, "CUS_CUSTOMERSTATUS")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDQa.DataBindings.Add("EditValue", kb.dtEnc, "CUS_CLIENT_NUMBER")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDL.DataBindings.Add("EditValue", kb.dtEnc, "CUS_COUNTRY")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDH.DataBindings.Add("EditValue", kb.dtEnc, "CUS_STATE")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDHa.DataBindings.Add("EditValue", kb.dtEnc, "CUS_REGISTER_STARTDATE")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDGa.DataBindings.Add("EditValue", kb.dtEnc, "CUS_REGISTER_FINALDATE")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDFa.DataBindings.Add("EditValue", kb.dtEnc, "CUS_REGISTER_COMMENTS")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDEa.DataBindings.Add("EditValue", kb.dtEnc, "CUS_ADTL_STARTDATE")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDDa.DataBindings.Add("EditValue", kb.dtEnc, "CUS_ADTL_FINALDATE")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDCa.DataBindings.Add("EditValue", kb.dtEnc, "CUS_ADTL_TYPE")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDBa.DataBindings.Add("EditValue", kb.dtEnc, "CUS_ADTL_COMMENTS")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDAa.DataBindings.Add("EditValue", kb.dtEnc, "CUS_ADTL_REASON")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDIa.DataBindings.Add("EditValue", kb.dtEnc, "CUU_EMISSIONCODE")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDza.DataBindings.Add("EditValue", kb.dtEnc, "CUU_EMAIL_SECONDARY")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDya.DataBindings.Add("EditValue", kb.dtEnc, "CUS_ROOMS")
                SetProgramMessage("Loading clients list...")
                Dim dtbListClients As DataTable = New DefaultBooks.Client().GetSimpleHelpTable()
                ' Each lookup shows one column of its help table and stores another. Here column 2
                ' is displayed and column 0 is written to CUS_ACTIVECHECKIN, so these indexes must
                ' match the help table's column order.
                With nw52zmscz6kj3xxa94y6wzv534kkuengPiDK.Properties
                    .DataSource = dtbListClients
                    .DisplayMember = dtbListClients.Columns(2).ColumnName
                    .ValueMember = dtbListClients.Columns(0).ColumnName
                End With
                SetProgramMessage("Loading exceutives...")
                ' Help tables are reloaded only when missing or empty. A second call reuses the
                ' tables already held in the form fields.
                If Me.dtExecutives Is Nothing OrElse Me.dtExecutives.Rows.Count <= 0 Then
                    Me.dtExecutives = New CLS_PasswordsTable().GetSimpleHelpTable()
                End If
                With nw52zmscz6kj3xxa94y6wzv534kkuengPiDI.Properties
                    .DataSource = dtExecutives
                    .DisplayMember = dtExecutives.Columns(3).ColumnName
                    .ValueMember = dtExecutives.Columns(0).ColumnName
                End With
                SetProgramMessage("Loading core business...")
                If Me.dtCoreBusiness Is Nothing OrElse Me.dtCoreBusiness.Rows.Count <= 0 Then
                    Me.dtCoreBusiness = CLS_CoreBusiness_BAL.GetSimpleHelpTable()
                End If
                With nw52zmscz6kj3xxa94y6wzv534kkuengPiDG.Properties
                    .DataSource = Me.dtCoreBusiness
                    .DisplayMember = dtCoreBusiness.Columns(1).ColumnName
                    .ValueMember = dtCoreBusiness.Columns(0).ColumnName
                End With
                SetProgramMessage("Loading market segments...")
                If Me.dtMarketSegment Is Nothing OrElse Me.dtMarketSegment.Rows.Count <= 0 Then
                    Me.dtMarketSegment = CLS_MarketSegmentBAL.GetSimpleHelpTable()
                End If
                With nw52zmscz6kj3xxa94y6wzv534kkuengPiDJ.Properties
                    .DataSource = Me.dtMarketSegment
                    .DisplayMember = dtMarketSegment.Columns(1).ColumnName
                    .ValueMember = dtMarketSegment.Columns(0).ColumnName
                End With
                SetProgramMessage("Loading countries...")
                If Me.dtCountry Is Nothing OrElse Me.dtCountry.Rows.Count <= 0 Then
                    Me.dtCountry = DefaultBooks.Country.GetSimpleHelpTable()
                End If
                With nw52zmscz6kj3xxa94y6wzv534kkuengPiDL.Properties
                    .DataSource = Me.dtCountry
                    .DisplayMember = dtCountry.Columns(2).ColumnName
                    .ValueMember = dtCountry.Columns(0).ColumnName
                End With
                SetProgramMessage("Loading states...")
                If Me.dtState Is Nothing OrElse Me.dtState.Rows.Count <= 0 Then
                    Me.dtState = DefaultBooks.State.GetSimpleHelpTable()

                End If

                ' Applies the same country filter as cmbCountry_EditValueChanged, so the state
                ' list already matches the record's country when the form first shows.
                dtState.DefaultView.RowFilter = IIf(IsDBNull(nw52zmscz6kj3xxa94y6wzv534kkuengPiDL.EditValue) OrElse nw52zmscz6kj3xxa94y6wzv534kkuengPiDL.EditValue Is Nothing, String.Empty, String.Format("{0} = {1}", dtState.Columns(3).ColumnName, nw52zmscz6kj3xxa94y6wzv534kkuengPiDL.EditValue))


                With nw52zmscz6kj3xxa94y6wzv534kkuengPiDH.Properties
                    .DataSource = Me.dtState
                    .DisplayMember = dtState.Columns(2).ColumnName
                    .ValueMember = dtState.Columns(0).ColumnName
                End With
                SetProgramMessage("Loading client statuses...")
                If Me.dtStatus Is Nothing OrElse Me.dtStatus.Rows.Count <= 0 Then
                    Me.dtStatus = CLS_StatusBAL.GetSimpleHelpTable()
                End If
                With nw52zmscz6kj3xxa94y6wzv534kkuengPiDM.Properties
                    .DataSource = Me.dtStatus
                    .DisplayMember = dtStatus.Columns(1).ColumnName
                    .ValueMember = dtStatus.Columns(0).ColumnName
                End With

                SetProgramMessage("Loading additional information note notes.")
                ' Loads the additional-information rows whose customer id column equals ClientId.
                ' For a new client, ClientId is 0, so the filter reads "<id column> = 0".
                lb = New CLS_BookDataset("dbo.USR_WEB_ClientAdditionalInfo", $"{cADI_CUS_CUSTOMERID} = {ClientId}")

                nw52zmscz6kj3xxa94y6wzv534kkuengPiDUa.DataSource = lb.HeaderTable
                ' New rows added through the grid get the current ClientId and start with the
                ' complete flag False, so they are tied to this customer without manual entry.
                lb.HeaderTable.Columns(cADI_CUS_CUSTOMERID).DefaultValue = ClientId
                lb.HeaderTable.Columns(CADI_ADINF_COMPLETE).DefaultValue = False

                nw52zmscz6kj3xxa94y6wzv534kkuengPiDJa.DataBindings.Add("EditValue", lb.HeaderTable, cADI_ADINF_TEXT)
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDOa.DataBindings.Add("EditValue", lb.HeaderTable, CADI_ADINF_DATE)

                nw52zmscz6kj3xxa94y6wzv534kkuengPiDLa.DataBindings.Add("EditValue", lb.HeaderTable, "LOG_CREATEDBY")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDKa.DataBindings.Add("EditValue", lb.HeaderTable, "CADI_CREATEDDATE")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDNa.DataBindings.Add("EditValue", lb.HeaderTable, "CADI_MODIFIEDBY")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDPa.DataBindings.Add("EditValue", lb.HeaderTable, "LOG_MODIFIEDDATE")
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDMa.DataBindings.Add("EditValue", lb.HeaderTable, "CADI_TYPEINTERVAL")

                ' This binding uses the Checked property rather than EditValue, so the complete
                ' column is read and written as a Boolean.
                nw52zmscz6kj3xxa94y6wzv534kkuengPiDlb.DataBindings.Add("Checked", lb.HeaderTable, CADI_ADINF_COMPLETE)
                d()

                ' Return leaves the Try early; the method's only remaining code is the error
                ' handler.
                Return
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Commits the value each bound customer editor is still holding into its data row, through
    ''' that editor's binding manager.
    ''' </summary>
    Private Sub BindingEndEdit()

        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDua, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDxa, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDva, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDwa, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDRa, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDK, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDmb, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDG, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDI, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDJ, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDM, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDQa, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDL, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDH, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDHa, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDGa, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDFa, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDEa, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDDa, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDBa, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDAa, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDIa, "EditValue")
        EndBindingCurrentEdit(nw52zmscz6kj3xxa94y6wzv534kkuengPiDya, "EditValue")

    End Sub

    ''' <summary>
    ''' Ends the pending edit on the binding manager behind the control's theParameter binding. A
    ''' control with no bindings is skipped. If it has bindings but none for theParameter, the
    ''' indexer returns Nothing and the resulting exception is shown in the message box instead of
    ''' being raised.
    ''' </summary>
    Private Sub EndBindingCurrentEdit(ctrl As Control, theParameter As String)

        Try
            If ctrl.DataBindings.Count > 0 Then
                If ctrl.DataBindings(theParameter).BindingManagerBase IsNot Nothing Then
                    ctrl.DataBindings(theParameter).BindingManagerBase.EndCurrentEdit()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"Error while trying to end current edit.
Internal error: {ex.Message}")
        End Try
    End Sub 'EndBindingCurrentEdit

    ''' <summary>
    ''' Works like EndBindingCurrentEdit but calls CancelCurrentEdit, which discards the pending
    ''' edit on the current row instead of committing it.
    ''' </summary>
    Private Sub CancelBindingCurrentEdit(ctrl As Control, theParameter As String)
        Try
            If ctrl.DataBindings.Count > 0 Then
                If ctrl.DataBindings(theParameter).BindingManagerBase IsNot Nothing Then
                    ctrl.DataBindings(theParameter).BindingManagerBase.CancelCurrentEdit()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"Error while trying to cancel current edit.
Internal error: {ex.Message}")
        End Try
    End Sub


End Class
