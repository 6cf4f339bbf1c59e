' Builds the extra tabs of the Kardex form from the integrator tab configuration and saves them
' back. StartupConfiguration reads the books configured for idConfigIntegrador. For each one it
' adds a tab page holding either a header book control or a tabular grid control, filtered by the
' relation value taken from the selected parent row or, failing that, ClientId. It also gathers
' e-mail field values into listEmails. Save later walks the same pages from index 1 on, matches
' each control back to its configuration by book id, stamps the relation value again through
' GetRelationDocumentNumber and persists it, uploading file fields for grid books;
' LoadAdditionalButtons adds configured ribbon buttons with their icons.
#Region "Imports"

Imports System.Data.SqlClient

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK


Imports System.IO

Imports System.Data.OleDb

Imports DevExpress.Utils

Imports LORVAVEX.MINETRA.WinForms.Interfaces

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

#End Region

Namespace eBook.Forms

    Partial Public Class xEBC850010
        Inherits eBookGeneralRibbonForm

#Region "Variables"

        ''' <summary>
        ''' Distinct, non-empty e-mail field values gathered from the header rows of the tabs loaded
        ''' in StartupConfiguration; the code here only appends to it and never clears it.
        ''' </summary>
        Private listEmails As List(Of String)

#End Region

#Region "Methods"

        ''' <summary>
        ''' Does nothing unless idConfigIntegrador is positive. Any exception ends the loop and is
        ''' shown in a message box; tabs already added before the failure stay on the form.
        ''' </summary>
        Private Sub StartupConfiguration()

            Try

                'se valida que no sea vacio
                If (idConfigIntegrador > 0) Then
                    'se hace instancia del libro
                    'procedemos a mostrar la informacion de los libros adicionales 
                    Me.SetProgramMessage($"Consultando información adicional...")

                    ' AdditionalBooks is kept on the form because Save later looks up each tab's
                    ' configuration in it by book id.
                    Dim bal As New CLS_IntegradorPestanasBAL
                    Dim info As New CLS_IntegradorPestanasInfo
                    Dim documentNumber As String = String.Empty

                    info.IdConfiguracion = idConfigIntegrador
                    AdditionalBooks = bal.FindBy(info)

                    'validando si se tienen libros anexos
                    If (AdditionalBooks IsNot Nothing AndAlso AdditionalBooks.Count > 0) Then

                        For Each pestana As CLS_IntegradorPestanasInfo In AdditionalBooks

                            'ahora se hace un loop para cargar los libros complementarios del maestro
                            Dim xrspestana As Object

                            ' The relation value is empty when CampoPadreRelacional is Nothing,
                            ' equals "OC", no row is selected, or the parent column is DBNull;
                            ' otherwise it is that column's value. GetRelationDocumentNumber
                            ' repeats this same rule at save time, so the two must change
                            ' together.
                            If (Not pestana.CampoPadreRelacional Is Nothing) Then
                                xrspestana = If(pestana.CampoPadreRelacional <> "OC",
                                   If(Not RowSelected Is Nothing,
                                   If(Not IsDBNull(RowSelected(pestana.CampoPadreRelacional)),
                                      RowSelected(pestana.CampoPadreRelacional),
                                      String.Empty),
                                   String.Empty),
                                   String.Empty)
                            Else
                                xrspestana = String.Empty
                            End If

                            ' An empty documentNumber makes every step below fall back to ClientId
                            ' as the relation value.
                            documentNumber = xrspestana.ToString()


                            Dim xTab As New XtraTabPage

                            xTab.Text = pestana.PageName
                            xTab.Tooltip = pestana.PageDescription

                            ' An entry whose RelationType is neither Header nor Detail still gets
                            ' an empty tab page added.
                            If (pestana.RelationType = CLS_IntegradorPestanasInfo.eRelationType.Header) Then 'Header
                                'esta pestana debe ser de cabecera
                                Dim xbook As BookHeaderXtraUserControl
                                xbook = New BookHeaderXtraUserControl
                                xbook.BookId = pestana.BookId
                                xbook.TemplateId = pestana.ViewId

                                'loop para encontrar los emails
                                Dim filterHeader As String = String.Format("{0}='{1}'",
                            pestana.RelationFieldName, CStr(If(documentNumber <> String.Empty, documentNumber, ClientId)).Replace("'", "''"))

                                ' The filter built above has the form field='value' with single
                                ' quotes doubled. For example, RelationFieldName DocNo with
                                ' documentNumber A'1 gives DocNo='A''1', and with no
                                ' documentNumber and ClientId 42 it gives DocNo='42'. The book's
                                ' dataset is loaded with only the matching rows.
                                Dim BD As New CLS_BookDataset(pestana.BookId, filterHeader)

                                'se evalua si el conjunto de datos genero tabla de cabecera
                                If (BD.HeaderTable IsNot Nothing) Then

                                    'se agrega el filtrado por documento mestro detalle
                                    BD.HeaderTable.Columns(pestana.RelationFieldName).DefaultValue = If(documentNumber <> String.Empty, documentNumber, ClientId)

                                    ' The column default is set first, so the blank row added
                                    ' here, and any row added later, starts with the relation
                                    ' value filled in. An empty result gets one blank row so the
                                    ' header control has a record to show and edit.
                                    If (BD.HeaderTable.Rows.Count <= 0) Then
                                        BD.HeaderTable.Rows.Add(BD.HeaderTable.NewRow())
                                    End If

                                    ' The dataset and the message bar item are assigned before
                                    ' LoadControls is called.
                                    xbook.BookDataset = BD
                                    xbook.ProgramMessageStaticBarItem = ProgramMessageBarStaticItem
                                    xbook.LoadControls()
                                    xbook.Dock = DockStyle.Fill
                                    ' Writes the relation value into the loaded document's header
                                    ' field, so it is present even on the blank row added above.
                                    xbook.objDocumentUI.WriteinHeaderField(pestana.RelationFieldName, If(documentNumber <> String.Empty, documentNumber, ClientId))

                                    'se verifica si manda a grabar directamente el libro
                                    If (ClientId > 0 Or documentNumber <> String.Empty) Then

                                        'sejecuta para que valide el grabado del documento 
                                        xbook.objDocumentUI.SetDocumentNumber(BD.HeaderTable)

                                        ' Reached only when ClientId is positive or a relation
                                        ' value exists. Each field flagged IsEmail is read from
                                        ' every header row. Empty values and values already in
                                        ' listEmails are skipped, so each address is kept once, in
                                        ' first-seen order.
                                        If (Not xbook.Fields Is Nothing) Then

                                            If (xbook.Fields.Count > 0) Then

                                                For Each campo As CLS_Template_Fields In xbook.Fields

                                                    If (campo.IsEmail) Then

                                                        For Each row As DataRow In xbook.BookDataset.HeaderTable.Rows

                                                            Dim fieldValue As String = row(campo.FieldName).ToString
                                                            If Not (String.IsNullOrEmpty(fieldValue)) Then
                                                                If Not (listEmails.Contains(fieldValue)) Then
                                                                    listEmails.Add(fieldValue)
                                                                End If
                                                            End If
                                                        Next

                                                    End If
                                                Next

                                            End If

                                        End If
                                    Else
                                        ' Without a parent identifier the document number is not
                                        ' set and no e-mails are collected for this tab.
                                        xbook.objDocumentUI.InitializeEnvironmentVariables()
                                    End If

                                End If

                                'se agrega el control al tabulador
                                xTab.Controls.Add(xbook)

                            ElseIf (pestana.RelationType = CLS_IntegradorPestanasInfo.eRelationType.Detail) Then 'Detail

                                ' Detail books are shown as a grid. They are filtered by the same
                                ' relation rule as header books, but no blank row is added, so an
                                ' empty result shows an empty grid.
                                Dim xTabularBook As New TabularBookXtraUserControl

                                xTabularBook.TemplateId = pestana.ViewId

                                'loop para encontrar los emails
                                Dim filterHeader As String = String.Format("{0}='{1}'",
                                                    pestana.RelationFieldName, CStr(If(documentNumber <> String.Empty, documentNumber, ClientId)).Replace("'", "''"))

                                Dim BD As New CLS_BookDataset(pestana.BookId, filterHeader)

                                'se evalua si el conjunto de datos genero tabla de cabecera
                                If (BD.HeaderTable IsNot Nothing) Then

                                    'se agrega el filtrado por documento mestro detalle
                                    BD.HeaderTable.Columns(pestana.RelationFieldName).DefaultValue = If(documentNumber <> String.Empty, documentNumber, ClientId)

                                    ' BookDataset and BookId are assigned only when the dataset
                                    ' produced a header table.
                                    xTabularBook.BookDataset = BD
                                    xTabularBook.BookId = pestana.BookId
                                    xTabularBook.Dock = DockStyle.Fill

                                End If

                                ' Unlike the header branch, e-mails here are collected whether or
                                ' not a parent identifier exists, from every row the filtered
                                ' dataset returned, with the same empty and duplicate checks.
                                If (Not xTabularBook.HeaderFields Is Nothing) Then

                                    If (xTabularBook.HeaderFields.Count > 0) Then

                                        For Each campo As CLS_Template_Fields In xTabularBook.HeaderFields

                                            If (campo.IsEmail) Then

                                                For Each row As DataRow In xTabularBook.BookDataset.HeaderTable.Rows
                                                    Dim fieldValue As String = row(campo.FieldName).ToString
                                                    If Not (String.IsNullOrEmpty(fieldValue)) Then
                                                        If Not (listEmails.Contains(fieldValue)) Then
                                                            listEmails.Add(fieldValue)
                                                        End If
                                                    End If

                                                Next

                                            End If

                                        Next

                                    End If

                                End If

                                'se agrega el control al tabulador
                                xTab.Controls.Add(xTabularBook)

                            End If

                            ' Pages are appended in configuration order. Save skips page 0 and
                            ' expects each later page to hold its book control as the first child.
                            Me.RibbonTabContainerKardex.TabPages.Add(xTab)

                        Next

                    Else
                        ' With no configured books, the second panel is hidden and the first panel
                        ' fills the container.
                        SplitContainerControl1.Panel2.Visible = False
                        SplitContainerControl1.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
                    End If

                End If

            Catch ex As Exception

                MessageBox.Show("Detalle Error: " & ex.Message)

            End Try

        End Sub

        ''' <summary>
        ''' Returns True only if no exception escapes. A failure shows a message box and returns
        ''' False, but books saved before the failure stay saved.
        ''' </summary>
        Private Function Save() As Boolean
            Dim savingStatus As Boolean

            Dim XTCcture As Control = Nothing
            Dim xBHUC As BookHeaderXtraUserControl
            Dim xTBUC As TabularBookXtraUserControl
            Dim config As CLS_IntegradorPestanasInfo = Nothing

            Try

                ' Requires at least two pages and a non-empty AdditionalBooks, which
                ' StartupConfiguration must already have filled; page 0 is never saved here.
                If (Me.RibbonTabContainerKardex.TabPages.Count > 1 AndAlso AdditionalBooks.Count > 0) Then

                    For index As Integer = 1 To (Me.RibbonTabContainerKardex.TabPages.Count - 1) Step 1

                        'se valida que sea tipo cabecera
                        XTCcture = Me.RibbonTabContainerKardex.TabPages(index).Controls(0)

                        If (Not XTCcture Is Nothing) Then

                            ' The type checks are exact matches, so a control of a class derived
                            ' from either book control is skipped.
                            If (GetType(BookHeaderXtraUserControl).Equals(XTCcture.GetType)) Then

                                xBHUC = DirectCast(XTCcture, BookHeaderXtraUserControl)
                                config = Nothing

                                'se encuentra la info de configuración
                                For Each pestana As CLS_IntegradorPestanasInfo In AdditionalBooks
                                    ' The first configuration with a matching book id wins, so two
                                    ' tabs using the same book both resolve to the first entry.
                                    If (pestana.BookId = xBHUC.Book.Id) Then
                                        config = pestana
                                        Exit For
                                    End If
                                Next

                                'si existe la configuracion del libro
                                If (Not config Is Nothing) Then
                                    'se agrega la columna derelacion con el padre para la guradar en cada item 

                                    Dim headerRelationNumber As String = GetRelationDocumentNumber(config)
                                    ' The relation value is recomputed from the parent row
                                    ' selected at save time, not at load time; an empty result
                                    ' falls back to ClientId before the header book saves itself.
                                    xBHUC.objDocumentUI.WriteinHeaderField(config.RelationFieldName, If(headerRelationNumber <> String.Empty, headerRelationNumber, ClientId))
                                    'procedemos a grabar el libro
                                    xBHUC.Save()
                                End If
                            ElseIf (GetType(TabularBookXtraUserControl).Equals(XTCcture.GetType)) Then

                                xTBUC = DirectCast(XTCcture, TabularBookXtraUserControl)
                                config = Nothing

                                For Each pestana As CLS_IntegradorPestanasInfo In AdditionalBooks
                                    If (pestana.BookId = xTBUC.Book.Id) Then
                                        config = pestana
                                        Exit For
                                    End If
                                Next

                                ' A tab whose book id has no configuration is neither stamped nor
                                ' saved.
                                If (Not config Is Nothing) Then

                                    'ahora procedemos a grabar el info de cabecera del detalle tabular
                                    Dim rows As DataRow() = DirectCast(xTBUC.BookGridControl.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)

                                    ' Every current row gets the parent relation value in the relation
                                    ' field before Update, including rows added in the grid. Deleted
                                    ' rows are left out by CurrentRows.
                                    Dim detailRelationNumber As String = GetRelationDocumentNumber(config)
                                    ' Stamps each current grid row with the relation value, or
                                    ' ClientId when that value is empty.
                                    For rIndex As Integer = 0 To rows.Length - 1 Step 1
                                        rows(rIndex)(config.RelationFieldName) = If(detailRelationNumber <> String.Empty, detailRelationNumber, ClientId)
                                    Next

                                    ' Update runs after the stamping, so new rows are written with
                                    ' the parent link; attachments are uploaded only after Update.
                                    ' SaveAttachmentsForTable catches its own errors, so an upload
                                    ' failure does not make Save return False.
                                    xTBUC.BookDataset.Update()
                                    'por cada fila se actualiza en la table 
                                    SaveAttachmentsForTable(xTBUC, xTBUC.Book.Id)

                                End If

                            End If

                        End If

                    Next

                End If

                savingStatus = True

            Catch ex As Exception

                MessageBox.Show("Detalle Error: " & ex.Message)

            End Try

            Return savingStatus
        End Function

        ''' <summary>
        ''' Returns the selected parent row's relation value under the same rule
        ''' StartupConfiguration uses, or an empty string that callers replace with ClientId. For
        ''' example, CampoPadreRelacional "OC" gives an empty string whatever row is selected.
        ''' </summary>
        Private Function GetRelationDocumentNumber(config As CLS_IntegradorPestanasInfo) As String
            If (Not config.CampoPadreRelacional Is Nothing AndAlso config.CampoPadreRelacional <> "OC" AndAlso
                Not RowSelected Is Nothing AndAlso Not IsDBNull(RowSelected(config.CampoPadreRelacional))) Then
                Return RowSelected(config.CampoPadreRelacional).ToString()
            End If
            Return String.Empty
        End Function


        ''' <summary>
        ''' funcion paraguardar grids de detalle que contengan campos tipo archivo
        ''' </summary>
        ''' <param name="xTBUC"></param>
        ''' <param name="bookId"></param>

        Private Sub SaveAttachmentsForTable(xTBUC As TabularBookXtraUserControl, bookId As Integer)

            Try

                ' Works on the current, non-deleted rows of the book's HeaderTable; an absent or
                ' empty table means nothing is uploaded.
                Dim gridTable As DataTable =
                    xTBUC.BookDataset.HeaderTable

                If (Not gridTable Is Nothing) Then

                    If (gridTable.Rows.Count > 0) Then

                        Dim rows As DataRow() = gridTable.Select(String.Empty, String.Empty,
                                                                     DataViewRowState.CurrentRows)


                        If (rows.Length > 0) Then

                            For indexRow As Integer = 0 To rows.Length - 1 Step 1

                                Dim row As DataRow = rows(indexRow)

                                ' Every header field of the grid is checked on every row, so the
                                ' number of uploads is rows times file-type fields.
                                For Each campo As CLS_Template_Fields In xTBUC.HeaderFields

                                    Select Case campo.FieldType

                                        ' Only fields of type IF or VI are uploaded; other field
                                        ' types are ignored.
                                        Case "IF", "VI"

                                            Dim fileAtachmentOb As New CLS_FileFieldAttachmentBAL
                                            ' Rows whose MovtoNo is DBNull are skipped. The upload
                                            ' passes the book id, the row's MovtoNo as an integer,
                                            ' the field name, the current user's initials and the
                                            ' trimmed field value. A MovtoNo that is not numeric
                                            ' throws and ends all remaining uploads.
                                            If Not IsDBNull(row("MovtoNo")) Then
                                                fileAtachmentOb.UploadFile(bookId, "eBODBEMA", CInt(row("MovtoNo").ToString.Trim),
                                                                           campo.FieldName, LORVAVEX.EVRERA.[GLOBAL].gUsuario.Iniciales, row(campo.FieldName.Trim).ToString.Trim)
                                            End If

                                    End Select

                                Next

                            Next

                        End If

                    End If

                End If

            Catch ex As Exception

                ' The message box is the only report of the failure; uploads already done are not
                ' undone.
                MessageBox.Show(String.Format("Error al intentar grabar los archivos adjuntos: {0}", ex.Message))

            End Try

        End Sub

        ''' <summary>
        ''' Looks up the buttons configured for this form's name, the "Kardex" section and
        ''' idConfigIntegrador. Returns True only when at least one entry came back and no exception
        ''' occurred. A missing or empty list hides the ribbon group and returns False.
        ''' </summary>
        Private Function LoadAdditionalButtons() As Boolean

            Dim listButtonsInfo As List(Of CLS_ButtonInfo)
            Dim thisButtonInfo As CLS_ButtonInfo
            Dim thisButtonInfoBAL As CLS_Button

            Dim additionalButtonsLoadingStatus As Boolean

            Dim butIndx As Integer
            Dim butIter As System.Collections.IEnumerator

            Try

                thisButtonInfo = New CLS_ButtonInfo

                thisButtonInfo.ProgramName = Me.Name
                thisButtonInfo.ProgramSectionName = "Kardex"
                thisButtonInfo.IdConfiguracion = Me.idConfigIntegrador

                thisButtonInfoBAL = New CLS_Button

                listButtonsInfo = thisButtonInfoBAL.FindBy(thisButtonInfo)

                If (listButtonsInfo IsNot Nothing) Then

                    If (listButtonsInfo.Count > 0) Then


                        butIndx = 0


                        ' The list is walked through a plain enumerator, so each item is cast back
                        ' to CLS_ButtonInfo.
                        butIter = listButtonsInfo.GetEnumerator

                        Do While (butIter.MoveNext)

                            thisButtonInfo = DirectCast(butIter.Current, CLS_ButtonInfo)

                            If (Not thisButtonInfo Is Nothing) Then
                                ' Entries with an Id of zero or less are skipped but still advance
                                ' butIndx. Names can therefore have gaps; for example, entries 0
                                ' and 2 become DynamicButton0 and DynamicButton2.
                                If (thisButtonInfo.Id > 0) Then

                                    ' A local icon file is used when it exists. Otherwise the icon
                                    ' bytes are downloaded by button id, and no image is added
                                    ' when none come back.
                                    If (Not File.Exists(thisButtonInfo.IconPath)) Then
                                        Dim imageBytes() As Byte

                                        imageBytes = thisButtonInfoBAL.DownloadIconImageFile(thisButtonInfo.Id)

                                        If (Not imageBytes Is Nothing) Then
                                            If (imageBytes.Length > 0) Then
                                                Me.ImageCollection1.AddImage(Image.FromStream(New MemoryStream(imageBytes)))
                                            End If
                                        End If

                                    Else
                                        Me.ImageCollection1.AddImage(Image.FromFile(thisButtonInfo.IconPath))
                                    End If

                                    Dim thisButtonItem As New BarButtonItem

                                    thisButtonItem.Caption = thisButtonInfo.Prompt
                                    thisButtonItem.Description = thisButtonInfo.Description
                                    thisButtonItem.Name = "DynamicButton" + CStr(butIndx)
                                    ' Points at the last image in ImageCollection1, which is the
                                    ' icon just added when one was loaded.
                                    thisButtonItem.LargeImageIndex = Me.ImageCollection1.Images.Count - 1

                                    ' All buttons share ButtonsHandler; Tag carries this button's
                                    ' configuration object.
                                    thisButtonItem.Tag = thisButtonInfo


                                    Me.XRibbonPageGroupAditionalButtonsGroup.ItemLinks.Add(thisButtonItem)
                                    AddHandler thisButtonItem.ItemClick, AddressOf ButtonsHandler

                                End If
                            End If

                            butIndx = butIndx + 1

                        Loop

                        additionalButtonsLoadingStatus = True

                    Else
                        Me.XRibbonPageGroupAditionalButtonsGroup.Visible = False
                    End If
                Else
                    Me.XRibbonPageGroupAditionalButtonsGroup.Visible = False
                End If

            Catch ex As Exception

                MessageBox.Show(ex.Message)

            End Try

            Return additionalButtonsLoadingStatus
        End Function

#End Region


    End Class

End Namespace
