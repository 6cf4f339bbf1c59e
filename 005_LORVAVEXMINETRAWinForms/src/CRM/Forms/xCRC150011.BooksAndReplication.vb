' Copies the client company's form data out to the catalog of each hotel, builds extra tab pages
' for additional books tied to the client, saves those books under the client id, adds ribbon
' buttons from stored button records, and adds lookup fields from a book template. For
' replication, data flows from the form's text boxes and the header rows of _cls_bookDataset into
' one CLS_HotelCompanyInfo per hotel. GetCrossReference finds any saved hotel–company relation,
' and a new relation is saved after a successful first replication. CreateAdditionalBooks fills
' AdditionalBooks and appends one tab per book to CtrlTabLr. UpdateAdditionalBooksEntries then
' walks those tabs from index 1, matches each control to its record by BookId and stamps ClientId
' before saving, so it depends on that earlier setup. CreateFields binds to eb.dtEnc and needs eb
' to be set first.
Imports System.IO

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks

Imports LORVAVEX.MINETRA.WinForms.Common.Forms

Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects

Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.WinForms.Common.Forms.eBook
Imports DevExpress.XtraBars

Namespace CRM.Forms
    Partial Public Class xCRC150011
        Inherits eBookGeneralRibbonForm

        Private tedt1 As TextEdit
        Private tedt2 As TextEdit
        Private _book_document As CLS_Book_Document
        ''' <summary>
        ''' Book dataset whose current header rows supply the contact person data; only its first
        ''' three rows are copied into Conta1–Conta3 during replication, and when it is Nothing no
        ''' contacts are sent.
        ''' </summary>
        Private _cls_bookDataset As CLS_BookDataset


        ''' <summary>
        ''' The text holds one "Replicación fallida" line per hotel that failed, and is empty when
        ''' every hotel succeeds. It stays Nothing when an exception escapes the per-hotel handling,
        ''' because the outer Catch only shows a message box.
        ''' </summary>
        Private Function ReplicateCompanyHotels() As String
            'Regresa el mensaje de los hoteles que no se logro replicar la informacion en el catalogo del ERI
            Dim replication_message As String = Nothing
            Try
                Dim CSearch As New CLS_HotelCompanyRelationInfo
                Dim hotels_relation As List(Of CLS_HotelCompanyRelationInfo)
                Dim htInfoField As CLS_HotelInfo
                Dim htInfo As List(Of CLS_HotelInfo)
                Dim cmpyInfo As CLS_HotelCompanyInfo
                Dim cmp_data_row As DataRow
                Dim contacts_index As Integer
                Dim sbld_replication_msg As Text.StringBuilder

                Dim replication_ok As Boolean

                ' The client's relations are loaded once, so each hotel in the loop is matched in
                ' memory by GetCrossReference and not by another query.
                CSearch.CompanyId = ClientId
                hotels_relation = CLS_HotelCompanyRelationBAL.FindBy(CSearch)
                sbld_replication_msg = New Text.StringBuilder
                ' Searches with a blank criteria object; whatever hotels come back are each sent a
                ' copy of the company record.
                htInfo = CLS_HotelBAL.FindBy(New CLS_HotelInfo)
                If Not htInfo Is Nothing Then
                    If htInfo.Count > 0 Then
                        For Each htInfoField In htInfo
                            SetProgramMessage(String.Format("Copiando informacion de la empresa a {0}", htInfoField.Name))
                            ' CSearch is reused here and now holds this hotel's saved relation, or
                            ' Nothing if the company was never replicated to it.
                            CSearch = GetCrossReference(hotels_relation, htInfoField.Id)
                            cmpyInfo = New CLS_HotelCompanyInfo

                            If Not CSearch Is Nothing Then
                                ' A saved relation's code takes priority, so the hotel keeps the
                                ' code it already knows. Example: relation Id 7 with code "C12"
                                ' sends "C12"; a relation with Id 0 or an empty code falls back to
                                ' the form's TxCiaCVE text.
                                If CSearch.Id > 0 AndAlso Not String.IsNullOrEmpty(CSearch.CompanyCode) Then
                                    cmpyInfo.CveCia = CSearch.CompanyCode
                                Else
                                    cmpyInfo.CveCia = TxCiaCVE.Text
                                End If
                            Else
                                cmpyInfo.CveCia = TxCiaCVE.Text
                            End If

                            cmpyInfo.NomCia = TxCiaNomF.Text
                            cmpyInfo.TypTab = htInfoField.StatType
                            cmpyInfo.Ciudad = TxCiaCiu.Text
                            cmpyInfo.CodPos = TxCiaCP.Text
                            cmpyInfo.Coloni = TxCiaCol.Text
                            ' The placeholder text means nothing is selected, so CvSeme is left
                            ' unset. Otherwise only the part before the first Chr(183) separator
                            ' is sent: "A1" & Chr(183) & "North" gives "A1", and text without the
                            ' separator is sent whole.
                            If Not CmbCiaSeme.Text = CmbCiaSeme.Properties.NullText Then
                                cmpyInfo.CvSeme = Split(CmbCiaSeme.Text, Chr(183))(0)
                            End If

                            ' Street, exterior and interior numbers are joined with single spaces,
                            ' so empty parts still leave their spaces, e.g. "Main 12 " when the
                            ' interior number is blank.
                            cmpyInfo.Direcc = String.Format("{0} {1} {2}", TxCiaDir.Text, TxCiaNoExt.Text, TxCiaNoInt.Text)
                            cmpyInfo.Email = TxCiaEma.Text
                            cmpyInfo.Estado = TxCiaEst.Text
                            cmpyInfo.Pais = TxCiaPai.Text
                            cmpyInfo.Fax = TxCiaFax.Text
                            cmpyInfo.RazonS = TxCiaNom.Text
                            cmpyInfo.RFC = TxCiaRFC.Text
                            cmpyInfo.Telefo = TxCiaTel.Text

                            ' OriEmp is stored 1-based: the first list item (index 0) is sent as
                            ' 1. With no selection (-1) the property keeps its default.
                            If CmbOriEmp.SelectedIndex >= 0 Then
                                cmpyInfo.OriEmp = CmbOriEmp.SelectedIndex + 1
                            End If

                            If Not _cls_bookDataset Is Nothing Then
                                If _cls_bookDataset.HeaderTable.Rows.Count > 0 Then
                                    ' An empty filter and sort with CurrentRows returns all rows
                                    ' except deleted ones, so a contact removed on the form is not
                                    ' replicated.
                                    Dim rows() As DataRow = _cls_bookDataset.HeaderTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                                    contacts_index = 0
                                    For Each cmp_data_row In rows
                                        ' Rows map by position to contact slots 1–3. A fourth or
                                        ' later row is counted but ignored, and with fewer than
                                        ' three rows the remaining slots stay unset.
                                        Select Case contacts_index
                                            Case 0
                                                cmpyInfo.Conta1 = cmp_data_row("Conta").ToString.Trim
                                                cmpyInfo.PuesC1 = cmp_data_row("PuesC").ToString.Trim
                                                cmpyInfo.Email1 = cmp_data_row("Email").ToString.Trim
                                                cmpyInfo.TelC1 = cmp_data_row("TelC").ToString.Trim
                                                cmpyInfo.ExtC1 = cmp_data_row("ExtC").ToString.Trim
                                            Case 1
                                                cmpyInfo.Conta2 = cmp_data_row("Conta").ToString.Trim
                                                cmpyInfo.PuesC2 = cmp_data_row("PuesC").ToString.Trim
                                                cmpyInfo.Email2 = cmp_data_row("Email").ToString.Trim
                                                cmpyInfo.TelC2 = cmp_data_row("TelC").ToString.Trim
                                                cmpyInfo.ExtC2 = cmp_data_row("ExtC").ToString.Trim
                                            Case 2
                                                cmpyInfo.Conta3 = cmp_data_row("Conta").ToString.Trim
                                                cmpyInfo.PuesC3 = cmp_data_row("PuesC").ToString.Trim
                                                cmpyInfo.Email3 = cmp_data_row("Email").ToString.Trim
                                                cmpyInfo.TelC3 = cmp_data_row("TelC").ToString.Trim
                                                cmpyInfo.ExtC3 = cmp_data_row("ExtC").ToString.Trim
                                        End Select
                                        contacts_index += 1
                                    Next
                                End If
                            End If
                            ' A thrown exception counts as a failed replication, so one failing
                            ' hotel is reported in the message and the loop goes on to the next
                            ' hotel.
                            Try
                                replication_ok = CLS_HotelBAL.ReplicateCompany(htInfoField, cmpyInfo)
                            Catch ex As Exception
                                replication_ok = False
                            End Try

                            If replication_ok Then
                                ' A relation is created only on the first successful replication
                                ' to a hotel. An existing relation is not changed here even if the
                                ' form's code differs from it.
                                If CSearch Is Nothing Then
                                    If replication_ok Then
                                        CSearch = New CLS_HotelCompanyRelationInfo
                                        CSearch.CompanyCode = cmpyInfo.CveCia
                                        CSearch.CompanyId = ClientId
                                        CSearch.HotelId = htInfoField.Id

                                        CLS_HotelCompanyRelationBAL.Save(CSearch)
                                    End If

                                End If
                            Else
                                sbld_replication_msg.AppendLine(String.Format("Replicación fallida ({0})", htInfoField.Name))
                            End If
                        Next
                    End If
                End If
                replication_message = sbld_replication_msg.ToString
            Catch ex As Exception
                MessageBox.Show(String.Format("ReplicateCompanyHotels: {0}", ex.Message))
            End Try

            Return replication_message
        End Function

        ''' <summary>
        ''' Linear scan that returns the first relation whose HotelId matches. It returns Nothing
        ''' for a Nothing or empty list or when no hotel matches; any exception is shown and also
        ''' yields Nothing.
        ''' </summary>
        Private Function GetCrossReference(hotel_relations As List(Of CLS_HotelCompanyRelationInfo), hotel_id As Integer) As CLS_HotelCompanyRelationInfo
            GetCrossReference = Nothing
            Try
                If Not hotel_relations Is Nothing AndAlso hotel_relations.Count > 0 Then
                    For Each rel In hotel_relations
                        If rel.HotelId = hotel_id Then
                            GetCrossReference = rel
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("GetHotelCode: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Each additional book record gets its own tab page appended after the existing pages. A
        ''' OneToOne book gets a header control, a OneToMany book gets a tabular control, and any
        ''' other relation type gets an empty page. Data is filtered to the current ClientId.
        ''' </summary>
        Private Sub CreateAdditionalBooks()
            Try
                SetProgramMessage("Obteniendo libros adicionales...")
                ' Stored in the shared AdditionalBooks list, which UpdateAdditionalBooksEntries
                ' later uses to match each tab's control back to its record.
                AdditionalBooks = CLS_CustomerAdditionalBAL.FindBy(New CLS_CustomerAdditionalInfo)
                If Not AdditionalBooks Is Nothing Then
                    If AdditionalBooks.Count > 0 Then
                        Dim tabPage As XtraTabPage
                        For Each addBook As CLS_CustomerAdditionalInfo In AdditionalBooks
                            tabPage = New XtraTabPage()
                            With tabPage
                                .Text = addBook.PageName
                                .Tooltip = addBook.PageDescription
                                If addBook.RelationType = CLS_CustomerAdditionalInfo.eRelationType.OneToOne Then
                                    'Encabezado
                                    Dim BookUC As New BookHeaderXtraUserControl()
                                    With BookUC
                                        .BookId = addBook.BookId

                                        ' Filter on the relation column, e.g. RelationFieldName
                                        ' "CliId" with ClientId 42 gives "CliId = 42".
                                        Dim filter As String = String.Format("{0} = {1}", addBook.RelationFieldName, ClientId)
                                        Dim data As New CLS_BookDataset(addBook.BookId, filter)
                                        If Not data.HeaderTable Is Nothing Then
                                            ' The default value makes every newly added row carry
                                            ' the client id without setting it by hand.
                                            data.HeaderTable.Columns(addBook.RelationFieldName).DefaultValue = ClientId
                                            ' A client with no row yet (such as a new client) gets
                                            ' one blank row, so the header control always has a
                                            ' row to edit.
                                            If data.HeaderTable.Rows.Count <= 0 Then
                                                data.HeaderTable.Rows.Add(data.HeaderTable.NewRow)
                                            End If
                                            .BookDataset = data
                                            .ProgramMessageStaticBarItem = ProgramMessageBarStaticItem
                                            .LoadControls()
                                            .Dock = DockStyle.Fill
                                            ' Writes the client id into the header field after
                                            ' LoadControls, so the visible field matches the row's
                                            ' relation value.
                                            .objDocumentUI.WriteinHeaderField(addBook.RelationFieldName, ClientId)
                                            ' A document number is assigned only for a client that
                                            ' already has a positive id.
                                            If ClientId > 0 Then
                                                .objDocumentUI.SetDocumentNumber(data.HeaderTable)
                                            End If
                                        End If
                                    End With
                                    .Controls.Add(BookUC)
                                ElseIf addBook.RelationType = CLS_CustomerAdditionalInfo.eRelationType.OneToMany Then
                                    'Detalle
                                    Dim bookUC As New TabularBookXtraUserControl
                                    With bookUC

                                        ' Same relation filter as the header case; here every
                                        ' matching row is shown, since one client can have many
                                        ' entries.
                                        Dim filter As String = String.Format("{0} = {1}", addBook.RelationFieldName, ClientId)
                                        Dim data As New CLS_BookDataset(addBook.BookId, filter)
                                        If Not data.HeaderTable Is Nothing Then
                                            data.HeaderTable.Columns(addBook.RelationFieldName).DefaultValue = ClientId
                                            .BookDataset = data
                                            .BookId = addBook.BookId
                                            .Dock = DockStyle.Fill
                                        End If
                                    End With
                                    .Controls.Add(bookUC)
                                End If
                            End With
                            Me.CtrlTabLr.TabPages.Add(tabPage)
                        Next
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("CreateAdditionalBooks {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Re-stamps each additional book with the current ClientId and saves it, which also covers
        ''' pages built while ClientId was still 0. It returns True when the loop completes. On an
        ''' exception it shows a message and returns the Boolean default, False.
        ''' </summary>
        Private Function UpdateAdditionalBooksEntries() As Boolean
            Try
                If CtrlTabLr.TabPages.Count > 1 AndAlso AdditionalBooks.Count > 0 Then
                    ' Index starts at 1 because page 0 is the form's own page and not an
                    ' additional book.
                    For index = 1 To CtrlTabLr.TabPages.Count - 1
                        ' Only the first control on each page is checked, which is where
                        ' CreateAdditionalBooks places the book control.
                        Dim control = CtrlTabLr.TabPages(index).Controls.Item(0)
                        If Not control Is Nothing Then
                            If GetType(BookHeaderXtraUserControl).Equals(control.GetType) Then
                                Dim bookHeadCtrl As BookHeaderXtraUserControl = CType(control, BookHeaderXtraUserControl)
                                Dim bookIdent As CLS_CustomerAdditionalInfo = Nothing
                                For Each bookInfo As CLS_CustomerAdditionalInfo In AdditionalBooks
                                    ' Controls are matched to records by book id, not by tab
                                    ' position, so page order does not matter here.
                                    If bookInfo.BookId = bookHeadCtrl.Book.Id Then
                                        bookIdent = bookInfo
                                        Exit For
                                    End If
                                Next
                                If Not bookIdent Is Nothing Then
                                    bookHeadCtrl.objDocumentUI.WriteinHeaderField(bookIdent.RelationFieldName, ClientId)
                                    bookHeadCtrl.Save()
                                End If
                            ElseIf GetType(TabularBookXtraUserControl).Equals(control.GetType) Then
                                Dim bookTabCtrl As TabularBookXtraUserControl = CType(control, TabularBookXtraUserControl)
                                Dim bookIdent As CLS_CustomerAdditionalInfo = Nothing
                                For Each bookInfo As CLS_CustomerAdditionalInfo In AdditionalBooks
                                    If bookInfo.BookId = bookTabCtrl.Book.Id Then
                                        bookIdent = bookInfo
                                        Exit For
                                    End If
                                Next
                                If Not bookIdent Is Nothing Then
                                    ' Every current row of the grid's table gets the client id
                                    ' before the dataset update; deleted rows are skipped by
                                    ' CurrentRows.
                                    Dim rows() As DataRow = CType(bookTabCtrl.BookGridControl.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                                    For Each row As DataRow In rows
                                        row(bookIdent.RelationFieldName) = ClientId
                                    Next
                                    bookTabCtrl.BookDataset.Update()
                                End If
                            End If
                        End If
                    Next
                End If
                Return True
            Catch ex As Exception
                MessageBox.Show(String.Format("UpdateAdditionalBooksEntries {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Buttons come from records stored for this program and its "Form" section. Each record
        ''' with a positive Id gets an icon and a ribbon button that shares one click handler. With
        ''' no records at all, the Actions group is hidden.
        ''' </summary>
        Private Function CreateButtons() As Boolean
            Try
                Dim objInfo As New CLS_ButtonInfo
                objInfo.ProgramName = "xCRC150011"
                objInfo.ProgramSectionName = "Form"
                Dim objBal As New CLS_Button
                Dim lstInfo As List(Of CLS_ButtonInfo) = objBal.FindBy(objInfo)
                If Not lstInfo Is Nothing AndAlso lstInfo.Count > 0 Then
                    Dim cnt As Integer = 0
                    For Each objInfo In lstInfo
                        If Not objInfo Is Nothing AndAlso objInfo.Id > 0 Then
                            ' Uses the local icon file when it exists; otherwise the icon bytes
                            ' are downloaded by record id and loaded from memory.
                            If Not System.IO.File.Exists(objInfo.IconPath) Then
                                Dim imageStream As Byte() = objBal.DownloadIconImageFile(objInfo.Id)
                                If Not imageStream Is Nothing AndAlso imageStream.Length > 0 Then
                                    ImageCollectionButtons.AddImage(Image.FromStream(New MemoryStream(imageStream)))
                                End If
                            Else
                                ImageCollectionButtons.AddImage(Image.FromFile(objInfo.IconPath))
                            End If

                            Dim btn As New BarButtonItem()

                            btn.Caption = objInfo.Prompt
                            btn.Description = objInfo.Description
                            ' cnt counts every record, including skipped ones, so names can have
                            ' gaps, e.g. BI0 then BI2 when the second record has Id 0.
                            btn.Name = "BI" & CStr(cnt)
                            ' Points at the last image in the collection, meaning the icon just
                            ' added for this button.
                            btn.LargeImageIndex = ImageCollectionButtons.Images.Count - 1
                            ' bbiAddDocument_ItemClick reads the button record from Tag.
                            btn.Tag = objInfo
                            rbPgr_Actions.ItemLinks.Add(btn)
                            AddHandler btn.ItemClick, AddressOf bbiAddDocument_ItemClick
                        End If
                        cnt += 1
                    Next
                Else
                    rbPgr_Actions.Visible = False
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Reads the template of book "xCRC1500". For every "aHELP" field with a positive HelpId it
        ''' adds a LookUpEdit, filled from that help's table, to the layout panel. Mandatory fields
        ''' get a red bold caption.
        ''' </summary>
        Public Sub CreateFields()
            Dim objField As CLS_Template_Fields
            For Each objField In CLS_Template_Fields.GetFields(New CLS_Book().GetBook("xCRC1500").TemplateId)
                If objField.FieldType = "aHELP" Then
                    If objField.HelpId > 0 Then
                        Dim blHELP As New CLS_HELP
                        Dim hInfo As CLS_TabEstInfo = blHELP.GetHelp(objField.HelpId)
                        Dim lukup As New LookUpEdit
                        lukup.Name = String.Format("Cmb{0}", objField.FieldName)
                        lukup.Properties.NullText = String.Format("Selecciona {0}...", objField.Description)

                        ' Binds to eb.dtEnc (the client's header), so BindControls must set eb before this
                        ' runs.
                        lukup.DataBindings.Add("EditValue", eb.dtEnc, objField.FieldName)

                        Dim dt As DataTable = blHELP.GetHelpTable(hInfo, String.Empty)
                        lukup.Properties.DataSource = dt
                        ' The help table's first column is stored as the value and its second is
                        ' shown, so the table must have at least two columns.
                        lukup.Properties.DisplayMember = dt.Columns(1).ColumnName
                        lukup.Properties.ValueMember = dt.Columns(0).ColumnName
                        lukup.Properties.BestFitMode = BestFitMode.BestFitResizePopup

                        ' The caption prefixes the field description with "Tipo", e.g. a
                        ' description "Cliente" shows "Tipo Cliente:".
                        Dim litem As LayoutItem = CtrlLytPanel.AddItem(String.Format("Tipo {0}:", objField.Description), lukup)
                        If objField.isMandatory Then
                            litem.AppearanceItemCaption.ForeColor = Color.Red
                            litem.AppearanceItemCaption.Font = New Font(litem.AppearanceItemCaption.Font, FontStyle.Bold)
                        End If

                    End If
                End If
            Next
        End Sub

    End Class
End Namespace
