' Validates a client company form and copies its data to hotels. ValidateData checks the required
' header fields, then checks each single-record book page that LoadClientAditionalData built.
' LoadClientAditionalData appends one tab per additional book, filtered to the current ClientId.
' GetHotelName copies the form's company fields and up to three contacts into a company record for
' each local hotel and replicates it through CLS_HotelBAL. It saves a hotel-company relation where
' none existed and returns the collected per-hotel errors. EnableAddNewMode and EnableCatalogMode
' switch between typing a hotel name and choosing one from the hotel list.
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.CRM
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Entities
Imports LORVAVEX.MINETRA.CoreFoundation.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports DevExpress.XtraTab
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports System.ComponentModel

Partial Public Class xCRC150410
    Inherits MinetraGeneralXtraForm

#Region "Fields"

#End Region

#Region "Methods"

    ''' <summary>
    ''' Validacion de los datos que seran guardados 
    ''' </summary>
    Private Function ValidateData() As Boolean

        ' Any exception shows a message and leaves the Try without a Return, so the function
        ' yields False, the default for Boolean.
        Try

            ' While the typed-name box is visible, which is the state EnableAddNewMode sets,
            ' validation stops here. Only EnableCatalogMode hides the box again.
            If crc_txtNombreHotel.Visible Then
                MessageBox.Show(My.Resources.RequiredValidations.ClientIsRequired)
                Return False
            End If

            ' The checks run in a fixed order and stop at the first failure, showing one message
            ' and usually focusing the control at fault.
            If String.IsNullOrEmpty(CrcXtrTxtNomCia.Text.Trim) Then
                MessageBox.Show(My.Resources.RequiredValidations.HotelNameIsRequired)
                CrcXtrTxtNomCia.Focus()
                Return False
            End If

            ' A negative index means no origin has been picked.
            If CrcXtr_cbxOrigenEmplearo.SelectedIndex < 0 Then
                CrcXtr_cbxOrigenEmplearo.Focus()
                MessageBox.Show(My.Resources.RequiredValidations.OrigenEmpleadoIsRequired)
                Return False
            End If

            ' Only index 0 makes the RFC required; the other origins may leave it empty.
            If CrcXtr_cbxOrigenEmplearo.SelectedIndex = 0 AndAlso String.IsNullOrEmpty(CrcXtrTxtRFC.Text) Then
                MessageBox.Show(My.Resources.RequiredValidations.RFCIsRequired)
                CrcXtrTxtRFC.Focus()
                Return False
            End If

            ' Both employment counts must be present and numeric. IsNumeric also accepts decimal
            ' text such as "3.5".
            If crcXtrItemEmpleoFijo.EditValue Is Nothing OrElse Not IsNumeric(crcXtrItemEmpleoFijo.EditValue) Then
                MessageBox.Show(My.Resources.RequiredValidations.EmpleosFijosIsRequired)
                crcXtrItemEmpleoFijo.Focus()
                Return False
            End If

            If crcXtrItemEmpleoEventual.EditValue Is Nothing OrElse Not IsNumeric(crcXtrItemEmpleoEventual.EditValue) Then
                MessageBox.Show(My.Resources.RequiredValidations.EmpleoEventualesIsRequired)
                crcXtrItemEmpleoEventual.Focus()
                Return False
            End If


            'Validar que todos los documentos del cliente sean correctamente validados 
            If AdditionalBooks IsNot Nothing AndAlso AdditionalBooks.Count > 0 Then

                ' The loop starts at index 1, so the first tab page is never inspected. Only pages
                ' whose first control has exactly the BookHeaderXtraUserControl type are checked;
                ' tabular book pages are passed over.
                For i As Integer = 1 To xTabProfile.TabPages.Count - 1

                    ' On a page with no controls, Controls(0) throws, which lands in the Catch and
                    ' yields False.
                    Dim obj As Object = xTabProfile.TabPages(i).Controls(0)

                    ' An invalid book page fails validation with no message from this method. The
                    ' exact type comparison means subclasses are not checked.
                    If GetType(BookHeaderXtraUserControl).Equals(obj.GetType) AndAlso Not CType(obj, BookHeaderXtraUserControl).objDocumentUI.DataIsValid Then
                        Return False
                    End If

                Next

            End If

            Return True

        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.common.ErrorSavingDocument, ex.Message))
        End Try

    End Function


    ''' <summary>
    ''' Configuracion cuando no se toma en cuenta el catalogo 
    ''' </summary>
    Private Sub EnableAddNewMode()

        ' Shows the free-text hotel name box and locks the hotel list and its save button;
        ' EnableCatalogMode reverses exactly these four settings.
        crc_txtNombreHotel.Enabled = True
        crc_txtNombreHotel.Visible = True

        CrcXtr_cbxHotels.Enabled = False
        btnSaveHotel.Enabled = False

    End Sub


    ''' <summary>
    ''' Configuracion cuando se lee desde el catalogo 
    ''' </summary>
    Private Sub EnableCatalogMode()

        ' Hiding the name box here is what lets ValidateData get past its first check.
        crc_txtNombreHotel.Enabled = False
        crc_txtNombreHotel.Visible = False

        CrcXtr_cbxHotels.Enabled = True
        btnSaveHotel.Enabled = True

    End Sub


    ''' <summary>
    ''' Validar que el numero de licencia este capturado 
    ''' </summary>
    Private Function ValidateAdditionalData() As Boolean

        ' Returns True only when the license number box has non-blank text, so "   " fails. An
        ' exception shows a message and returns False by default.
        Try

            'Validar que todos los datos sean correctamente capturados 
            If String.IsNullOrEmpty(CrcXtrTxtNumLisDescuento.Text.Trim) Then
                MessageBox.Show(My.Resources.RequiredValidations.NoLisensaIsRequired)
                CrcXtrTxtNumLisDescuento.Focus()
                Return False
            Else
                Return True
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.ErrorOcurred, ex.Message))
        End Try

    End Function


    ''' <summary>
    ''' Validar que el codigo de responsable este completado 
    ''' </summary>
    Private Function HasResponsableCode() As Boolean
        ' Zero or a negative value counts as no client; for example, ClientId 0 fails with the
        ' client-required message.
        If ClientId <= 0 Then
            MessageBox.Show(My.Resources.RequiredValidations.ClientIsRequired)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Replicar los datos de la compañia en los hoteles locales y devolver los errores 
    ''' </summary>
    Private Function GetHotelName() As String

        ' Returns an empty string when every local hotel replicated or when no local hotels are
        ' found. Otherwise it returns one line per failed hotel. If an exception escapes, it shows
        ' a message and returns Nothing.
        Try

            Dim strError As String = String.Empty

            Dim hc As New CLS_HotelCompanyRelationInfo
            Dim hcList As List(Of CLS_HotelCompanyRelationInfo)
            Dim relationation As CLS_HotelCompanyRelationInfo = Nothing

            ' Relations are looked up only for the current client, through CompanyId.
            hc.CompanyId = ClientId

            'Buscar la lista de hoteles relacionados con el usuario 
            hcList = CLS_HotelCompanyRelationBAL.FindBy(hc)

            Dim sbError As New Text.StringBuilder
            Dim isReplicated As Boolean

            'Buscar los hoteles locales actualizados 
            Dim localHoteles As List(Of CLS_HotelInfo) = CLS_HotelBAL.FindBy(New CLS_HotelInfo())

            ' hcList may be Nothing; RelationationHotelCompany treats that as no relation for
            ' every hotel.
            If localHoteles IsNot Nothing Then
                If localHoteles.Count > 0 Then

                    'Recorrer los hoteles locales 
                    For Each Hotel As CLS_HotelInfo In localHoteles

                        SetProgramMessage(String.Format(My.Resources.common.SavingHotelDetailMsg, Hotel.Name))

                        relationation = RelationationHotelCompany(hcList, CInt(Hotel.Id))

                        Dim otherCompany As New CLS_HotelCompanyInfo

                        With otherCompany

                            ' A saved relation with a positive Id and a code keeps its own company
                            ' code for that hotel. Otherwise the code typed on the form is used,
                            ' so different hotels can receive different codes.
                            If relationation IsNot Nothing AndAlso relationation.Id > 0 AndAlso Not String.IsNullOrEmpty(relationation.CompanyCode) Then
                                .CveCia = relationation.CompanyCode
                            Else
                                .CveCia = CrcXtrTxtCveCia.Text
                            End If

                            .NomCia = CrcXtrTxtNomCia.Text
                            ' TypTab comes from each hotel, while the remaining fields come from
                            ' the form, so every hotel receives the same address and contacts.
                            .TypTab = Hotel.StatType
                            .Ciudad = CrcXtr_cbxCiudad.Text
                            .CodPos = CrcXtr_txtCodPos.Text
                            .Coloni = CrcXtr_cbxColonia.Text

                            ' Set only when the box shows real text rather than its null
                            ' placeholder. The code is the text before the first space, so "12
                            ' North" gives "12".
                            If CrcXtrTxtCveSeme.Text <> CrcXtrTxtCveSeme.Properties.NullText Then
                                .CvSeme = Split(CrcXtrTxtCveSeme.Text, " ")(0)
                            End If

                            ' Street, exterior and interior numbers are merged through the
                            ' SimpleAddress resource format.
                            .Direcc = String.Format(My.Resources.common.SimpleAddress, CrcXtrTxtCalle.Text, CrcXtrTxtNumExt.Text, CrcXtrTxtNumInt.Text)
                            .Email = CrcXtrTxtEmail.Text
                            .Estado = CrcXtr_cbxEstado.Text
                            .Pais = Crc_txtPais.Text
                            .Fax = CrcXtrTxtFax.Text
                            .RazonS = CrcXtrTxtRazonSocial.Text
                            .RFC = CrcXtrTxtRFC.Text
                            .Telefo = CrcXtrTxtTels.Text


                            'Origen del empleado 
                            If CrcXtr_cbxOrigenEmplearo.SelectedIndex >= 0 Then
                                ' Stored one-based: index 0 becomes 1 and index 2 becomes 3. The
                                ' field is left unset when nothing is picked.
                                .OriEmp = CrcXtr_cbxOrigenEmplearo.SelectedIndex + 1
                            End If


                            'Obtener informacion de contactos 
                            If lb IsNot Nothing AndAlso lb.HeaderTable.Rows.Count > 0 Then

                                ' CurrentRows leaves out deleted rows, and the empty filter and
                                ' sort keep the table's order.
                                Dim headerRows As DataRow() = lb.HeaderTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                                Dim count As Integer = 0
                                Dim drH As DataRow

                                For Each drH In headerRows

                                    ' Rows fill contact slots 1 to 3 in order. A fourth or later
                                    ' row is counted but not copied.
                                    Select Case count
                                        Case 0
                                            .Conta1 = drH(CField.CONTACTO).ToString.Trim
                                            .PuesC1 = drH(CField.PUESTO).ToString.Trim
                                            .Email1 = drH(CField.EMAIL).ToString.Trim
                                            .TelC1 = drH(CField.TELEFONO).ToString.Trim
                                            .ExtC1 = drH(CField.EXTENSION).ToString.Trim
                                        Case 1
                                            .Conta2 = drH(CField.CONTACTO).ToString.Trim
                                            .PuesC2 = drH(CField.PUESTO).ToString.Trim
                                            .Email2 = drH(CField.EMAIL).ToString.Trim
                                            .TelC2 = drH(CField.TELEFONO).ToString.Trim
                                            .ExtC2 = drH(CField.EXTENSION).ToString.Trim
                                        Case 2
                                            .Conta3 = drH(CField.CONTACTO).ToString.Trim
                                            .PuesC3 = drH(CField.PUESTO).ToString.Trim
                                            .Email3 = drH(CField.EMAIL).ToString.Trim
                                            .TelC3 = drH(CField.TELEFONO).ToString.Trim
                                            .ExtC3 = drH(CField.EXTENSION).ToString.Trim
                                    End Select

                                    count += 1

                                Next

                            End If

                        End With

                        'Hacer la replicacion de informacion 
                        Try
                            ' A thrown exception counts as a failed replication, so one failing
                            ' hotel does not stop the others.
                            isReplicated = CLS_HotelBAL.ReplicateCompany(Hotel, otherCompany)
                        Catch
                            isReplicated = False
                        End Try

                        ' After a successful replication, a relation is created only for a hotel
                        ' that had none. Its code is otherCompany.CveCia, which is the form's code
                        ' in that case, and existing relations are left unchanged.
                        If isReplicated Then

                            'Si no existe la relacion, crearla 
                            If relationation Is Nothing Then

                                If isReplicated Then
                                    relationation = New CLS_HotelCompanyRelationInfo
                                    relationation.CompanyCode = otherCompany.CveCia
                                    relationation.CompanyId = ClientId
                                    relationation.HotelId = CInt(Hotel.Id)
                                    CLS_HotelCompanyRelationBAL.Save(relationation)
                                End If

                            End If

                        Else

                            ' Failures are collected rather than shown, and the loop continues
                            ' with the next hotel.
                            sbError.AppendLine(String.Format(My.Resources.common.ErrorSavingHotel, Hotel.Name))

                        End If

                    Next Hotel

                End If
            End If

            strError = sbError.ToString

            Return strError

        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.common.ErrorSavingHotel, ex.Message))
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Buscar si la relacion entre los hoteles y el cliente ya existe 
    ''' </summary>
    ''' <param name="relationTable">Relaciones del cliente</param>
    ''' <param name="hotelID">Identificador del hotel</param>
    Private Function RelationationHotelCompany(ByVal relationTable As List(Of CLS_HotelCompanyRelationInfo), ByVal hotelID As Integer) As CLS_HotelCompanyRelationInfo

        ' Returns the first relation whose HotelId matches. It returns Nothing when the list is
        ' Nothing, empty or has no match; for example, hotel 7 against relations for hotels 3 and
        ' 5 gives Nothing.
        Try

            Dim result As CLS_HotelCompanyRelationInfo = Nothing

            If relationTable IsNot Nothing AndAlso relationTable.Count > 0 Then

                For Each relationation As CLS_HotelCompanyRelationInfo In relationTable

                    If relationation.HotelId = hotelID Then
                        result = relationation
                        Exit For
                    End If

                Next relationation

            End If

            Return result

        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.common.ErrorSearchingRelationationChanged, ex.Message))
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Cargar los datos adicionales del cliente 
    ''' </summary>
    Private Sub LoadClientAditionalData()

        ' Each additional book becomes a tab page appended after the existing pages. An exception
        ' stops the loop, but pages already added stay in place.
        Try

            SetProgramMessage(My.Resources.common.LoadingClientAdditionalDocumentsMsg)

            AdditionalBooks = CLS_CustomerAdditionalBAL.FindBy(New CLS_CustomerAdditionalInfo)

            If AdditionalBooks IsNot Nothing Then
                If AdditionalBooks.Count > 0 Then


                    For Each item As CLS_CustomerAdditionalInfo In AdditionalBooks

                        Dim xtraTabPage As New XtraTabPage
                        Dim page As XtraTabPage = xtraTabPage

                        page.Text = item.PageName
                        page.Tooltip = item.PageDescription

                        ' SINGLE books get a header editor for one record, and COMPLEX books get a
                        ' tabular editor. Any other relation type still adds its page, but the
                        ' page stays empty.
                        If item.RelationType = CLS_CustomerAdditionalInfo.eRelationType.SINGLE Then


                            Dim wucHeader As New BookHeaderXtraUserControl
                            With wucHeader
                                .BookId = item.BookId


                                ' The filter ties the book to the client; for example, a relation
                                ' field named F with ClientId 42 gives "F = 42".
                                Dim strFilter As String = String.Format("{0} = {1}", item.RelationFieldName, ClientId)
                                Dim data As New CLS_BookDataset(item.BookId, strFilter)
                                If data.HeaderTable IsNot Nothing Then

                                    ' The default value makes every new row carry the client id
                                    ' without further code.
                                    data.HeaderTable.Columns(item.RelationFieldName).DefaultValue = ClientId

                                    ' A blank row is added for a client with no record yet, so the
                                    ' header editor has a row to show and edit.
                                    If data.HeaderTable.Rows.Count <= 0 Then
                                        data.HeaderTable.Rows.Add(data.HeaderTable.NewRow)
                                    End If

                                    ' The dataset and status bar item are assigned before
                                    ' LoadControls builds the editor.
                                    .BookDataset = data
                                    .ProgramMessageStaticBarItem = StatusMinetraXtraStatusBar.ProgramMessageBarStaticItem
                                    .LoadControls()
                                    .Dock = DockStyle.Fill

                                    ' The client id is written into the editor's header field. A
                                    ' document number is set only for an existing client, that is,
                                    ' a positive ClientId.
                                    .objDocumentUI.WriteinHeaderField(item.RelationFieldName, ClientId)
                                    If ClientId > 0 Then
                                        .objDocumentUI.SetDocumentNumber(data.HeaderTable)
                                    End If

                                End If

                            End With

                            page.Controls.Add(wucHeader)

                        ElseIf item.RelationType = CLS_CustomerAdditionalInfo.eRelationType.COMPLEX Then

                            Dim tabularBook As New TabularBookXtraUserControl
                            With tabularBook

                                ' The tabular branch adds no blank row and does not call
                                ' LoadControls. If HeaderTable is Nothing, the control is placed
                                ' without a dataset.
                                Dim strFilter As String = String.Format("{0} = {1}", item.RelationFieldName, ClientId)
                                Dim data As New CLS_BookDataset(item.BookId, strFilter)
                                If data.HeaderTable IsNot Nothing Then

                                    data.HeaderTable.Columns(item.RelationFieldName).DefaultValue = ClientId

                                    .BookDataset = data
                                    .BookId = item.BookId
                                    .Dock = DockStyle.Fill

                                End If


                            End With

                            page.Controls.Add(tabularBook)

                        End If


                        ' The page is added whatever the branch produced, which is why
                        ' ValidateData later inspects each page's first control.
                        xTabProfile.TabPages.Add(page)

                    Next


                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.common.ErrorLoadingClientAdditionalData, ex.Message))
        End Try

    End Sub

#End Region

End Class
