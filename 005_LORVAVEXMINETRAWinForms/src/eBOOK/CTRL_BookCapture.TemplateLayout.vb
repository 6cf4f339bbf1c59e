' Builds the capture form's layout from a template, then shows, filters and clears the captured
' document. PrepareFormLayout turns each template page into a layout group and fills it with
' editor controls for that page's header fields, plus the labels from LoadComplementaryControls.
' The groups go into a tabbed group when there is more than one page. When detail fields exist, it
' adds a detail section with the entry grid and a mirrored totals grid. It dereferences
' m_Template, m_objBook and objDocumentUI, so they must be set before it runs. Throughout,
' ButtonStatus is set to an action code before each phase and RefreshButtons is called afterwards.
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo

Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors

Namespace eBOOK

    Partial Public Class CTRL_BookCapture
        Inherits DevExpress.XtraEditors.XtraUserControl

        '--> The information from the book

        '--> The information form the template

        '--> The detail headers

        '--> The document of the book
        ''' <summary>
        ''' One group per template page, in the order the pages are listed.
        ''' </summary>
        Private m_HeaderItems As List(Of LayoutControlGroup)
        ''' <summary>
        ''' The "Detalle" group that holds the detail grids; it is created only when the template
        ''' has detail fields.
        ''' </summary>
        Private m_MainLayoutGroup As LayoutControlGroup
        ''' <summary>
        ''' Created only when there is more than one page, and never recreated once set, so a later
        ''' layout pass adds its page groups as tabs even if only one page remains.
        ''' </summary>
        Private m_MainLayoutTabbedControlGroup As TabbedControlGroup

        ' variables de paso

        Dim IdBook As Integer
        ''' <summary>
        ''' Template whose "ENC" (header) and "DET" (detail) fields PrepareFormLayout loads.
        ''' </summary>
        Dim IdTemplate As Integer
        ''' <summary>
        ''' IdD, IdE and ReadStatus decide in ShowCapture whether a document is loaded at once and
        ''' which buttons are hidden.
        ''' </summary>
        Dim IdD As Integer
        Dim IdE As Integer
        Dim ReadStatus As Boolean
        Dim SearchTemplateId As Integer

        ''' <summary>
        ''' Passed with SearchTemplateId to build the predefined filter string.
        ''' </summary>
        Dim SearchFilterFields As ArrayList

        ''' <summary>
        ''' Returns layout items for the complementary controls whose PageIndex matches the given
        ''' page. Only SIMPLE_LABEL entries produce an item, and other types are ignored. The result
        ''' is an empty list when the template has none.
        ''' </summary>
        Protected Function LoadComplementaryControls(ByVal PageIndex As Integer) As List(Of BaseLayoutItem)

            ' Coordinates are snapped to a 100 x 10 grid with Math.Round, which rounds midpoints
            ' to even. For example, CoordX 149 becomes 1.49, which rounds to 1 and gives 100.
            ' CoordX 250 becomes 2.5, which rounds to 2 and gives 200. CoordY 27 becomes 2.7,
            ' which rounds to 3 and gives 30.
            Dim GridSizeX = 100
            Dim GridSizeY = 10
            Dim result As New List(Of BaseLayoutItem)
            Try
                If m_Template.ComplementaryControls IsNot Nothing AndAlso m_Template.ComplementaryControls.Count > 0 Then

                    For Each complementarycontrol As CLS_ComplementaryTemplateControlInfo In m_Template.ComplementaryControls
                        If complementarycontrol.PageIndex = PageIndex Then
                            Select Case complementarycontrol.ControlType
                                Case eTemplateComplementaryControlTypes.SIMPLE_LABEL
                                    ' The Id is appended to the name so that labels sharing a name
                                    ' still get distinct item names.
                                    Dim label As New SimpleLabelItem With {
                                        .Text = complementarycontrol.Caption,
                                        .Name = complementarycontrol.Name + complementarycontrol.Id.ToString,
                                        .TextAlignMode = TextAlignModeItem.CustomSize,
                                        .X = Math.Round(complementarycontrol.CoordX / GridSizeX) * GridSizeX,
                                        .Y = Math.Round(complementarycontrol.CoordY / GridSizeY) * GridSizeY
                                        }
                                    result.Add(label)
                                Case Else
                            End Select
                        End If
                    Next

                End If

                Return result
            Catch ex As Exception
                ' Only the original exception's message is carried into the new exception.
                Throw New Exception($"Error al conformar controles complementarios:{ex.Message}")
            End Try

        End Function

        ''' <summary>
        ''' Builds the header pages and the optional detail section inside one suspended update of
        ''' MainLayoutControl. Any exception is rethrown with a prefix after the layout is resumed.
        ''' </summary>
        Private Sub PrepareFormLayout()
            Try
                Dim pages = m_Template.Pages
                ' A template with no pages gets one system-made page, so the header fields still
                ' have a group to land in. When Pages is an empty list, that page is added to the
                ' template's own list.
                If pages Is Nothing Then
                    pages = New List(Of CLS_TemplateHeaderPageInfo)
                End If
                If pages.Count <= 0 Then
                    Dim na As New CLS_TemplateHeaderPageInfo
                    na.Name = "Sin Página"
                    na.Description = "Página creada por el sistema"
                    na.TemplateId = m_Template.Id
                    pages.Add(na)
                End If

                ' Paired with EndUpdate and ResumeLayout in the Finally block, so the layout
                ' control is resumed even when building fails.
                Me.MainLayoutControl.SuspendLayout()
                Me.MainLayoutControl.BeginUpdate()

                Me.ButtonStatus = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.Datasets.CLS_BookDataset.ActionCodes.LOAD_HEADER_FIELDS
                ' Header fields are loaded only if not already set, while detail fields are
                ' reloaded on every call.
                If HeaderFields Is Nothing Then
                    HeaderFields = CLS_Template_Field_Collection.getTemplateFields(IdTemplate, "ENC")
                End If
                Me.RefreshButtons()
                Me.ButtonStatus = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.Datasets.CLS_BookDataset.ActionCodes.LOAD_DETAIL_FIELDS
                FieldsDET = CLS_Template_Field_Collection.getTemplateFields(IdTemplate, "DET")
                Me.RefreshButtons()
                Me.ButtonStatus = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.Datasets.CLS_BookDataset.ActionCodes.SORT_FIELDS
                ' Sorting by tab index makes controls and layout items get created in tab order.
                HeaderFields = CLS_Template_Field_Collection.SortFieldsByTabIndex(HeaderFields)
                FieldsDET = CLS_Template_Field_Collection.SortFieldsByTabIndex(FieldsDET)
                Dim ctrlBase As CTRL_BASE
                Dim GridSizeX = 100
                Dim GridSizeY = 10

                If pages IsNot Nothing Then
                    ' A single page goes straight into the main group, and several pages become
                    ' tabs.
                    If pages.Count > 1 AndAlso m_MainLayoutTabbedControlGroup Is Nothing Then
                        m_MainLayoutTabbedControlGroup = New TabbedControlGroup
                        m_MainLayoutTabbedControlGroup.Name = "headertabbedgroup"
                        m_MainLayoutTabbedControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(10)
                    End If

                    m_HeaderItems = New List(Of LayoutControlGroup)
                    ' Header controls bind to the dataset's header table when a BookDataSet
                    ' exists, otherwise to the document's dtEnc.
                    Dim dt = If(BookDataSet Is Nothing, m_BookDoc.dtEnc, BookDataSet.HeaderTable)
                    ' Caption image shared by every page group, whether plain or tabbed.
                    Dim flagImage As Image = DevExpress.Images.ImageResourceCache.Default.GetImage("images/maps/map_16x16.png")
                    For Each pageInfo In pages
                        Dim layoutgroup As New LayoutControlGroup
                        Try
                            layoutgroup.BeginInit()
                            With DirectCast(layoutgroup, BaseLayoutItem)
                                .Name = "layoutgroup" & pageInfo.Name
                                .Text = pageInfo.Name
                                .OptionsToolTip.AllowHtmlString = DevExpress.Utils.DefaultBoolean.True
                                .OptionsToolTip.ToolTipTitle = pageInfo.Name
                                .Padding = New DevExpress.XtraLayout.Utils.Padding(10)

                                ' The description becomes an HTML tooltip, wrapped so that long
                                ' text is limited to 600 pixels wide.
                                If Not String.IsNullOrWhiteSpace(pageInfo.Description) Then
                                    .OptionsToolTip.ToolTip = $"<div style='max-width:600px;'>{pageInfo.Description.Trim}</div>"
                                End If
                            End With
                            Dim HeaderItems = New List(Of BaseLayoutItem)
                            'Creo los controles y sus layoutcontrolitems
                            For Each fi As CLS_Template_Fields In HeaderFields
                                With fi
                                    ' A field belongs to the page whose Order equals the field's
                                    ' PageIndex.
                                    If .PageIndex = pageInfo.Order Then
                                        If fi IsNot Nothing Then
                                            ' Fields without a matching column in the bound table
                                            ' get no control at all.
                                            If dt.Columns.Contains(fi.FieldName) Then
                                                ' Snapping writes back into the field object, so a
                                                ' later pass sees grid values that round to
                                                ' themselves. For example, X 1234 becomes 1200 and Y
                                                ' 57 becomes 60.
                                                fi.Coord_X = Math.Round(fi.Coord_X / GridSizeX) * GridSizeX
                                                fi.Coord_Y = Math.Round(fi.Coord_Y / GridSizeY) * GridSizeY

                                                ctrlBase = Nothing
                                                ' Maps the trimmed, upper-cased field type to an
                                                ' editor: CVE, CFG (memo or text by MultiLine), NUM,
                                                ' DAT, PRILAZA and FIL. Any other type leaves
                                                ' ctrlBase Nothing and the field is skipped.
                                                Select Case fi.FieldType.Trim.ToUpper

                                                    Case "CVE"
                                                        ctrlBase = New CTRL_CLAVE(fi, objDocumentUI)
                                                    Case "CFG"
                                                        If fi.MultiLine Then
                                                            ctrlBase = New CTRL_MEMO(fi, objDocumentUI)
                                                        Else
                                                            ctrlBase = New CTRL_TEXTO(fi, objDocumentUI)
                                                        End If
                                                    Case "NUM"
                                                        ctrlBase = New CTRL_NUMERO(fi, objDocumentUI)
                                                    Case "DAT"
                                                        ctrlBase = New CTRL_FECHA(fi, objDocumentUI)
                                                    Case "PRILAZA"
                                                        ctrlBase = New CTRL_CheckBox(fi, objDocumentUI)
                                                    Case "FIL"
                                                        ctrlBase = New CTRL_FILE(fi, objDocumentUI)
                                                    Case Else
                                                End Select
                                                If ctrlBase IsNot Nothing Then
                                                    ctrlBase.Book = m_objBook
                                                    ' Book is assigned before CtrlBaseLoad runs.
                                                    ctrlBase.CtrlBaseLoad()

                                                    Dim layWrapper As New CTRL_FIELDBASE(ctrlBase) With {.Name = String.Format("lyw_fi_{0}", fi.FieldName)}
                                                    ' The control joins HeaderPanel even when hidden, so
                                                    ' hidden fields are still bound and reachable
                                                    ' through the document UI. They just get no layout
                                                    ' item.
                                                    objDocumentUI.HeaderPanel.Controls.Add(ctrlBase)

                                                    If fi.Hide = False Then
                                                        HeaderItems.Add(layWrapper.GetLayoutItem)
                                                    End If

                                                    ' Binding comes after the layout item is created,
                                                    ' using the same table checked for the column above.
                                                    ctrlBase.BindTable(dt)

                                                    ' For numeric fields linked to another book, the
                                                    ' wrapper's "lblFK" label is bound to the field's
                                                    ' column in m_BookDoc.dtEnc.
                                                    If fi.FieldType.Trim.ToUpper = "NUM" AndAlso ctrlBase.Field.LinkToBook > 0 Then
                                                        Dim arr = layWrapper.Controls.Find("lblFK", False).ToArray
                                                        If arr IsNot Nothing AndAlso arr.Length > 0 Then
                                                            arr(0).DataBindings.Add("Text", m_BookDoc.dtEnc, fi.FieldName)
                                                        End If
                                                    End If

                                                    ' Routes the control's messages to the same handler
                                                    ' the detail grid uses.
                                                    AddHandler ctrlBase.My_Message, AddressOf Me.ControlMessaging
                                                End If
                                            End If
                                        End If
                                    End If
                                End With

                            Next
                            ' Complementary labels are appended after the field items of the same
                            ' page.
                            HeaderItems.AddRange(LoadComplementaryControls(pageInfo.Order))
                            layoutgroup.AddRange(HeaderItems.ToArray)
                        Finally
                            ' EndInit runs in Finally to match BeginInit even if building the page
                            ' throws.
                            layoutgroup.EndInit()
                        End Try
                        ' Without a tabbed group, each page group is added directly with its
                        ' image. Tab pages get their image after the tabbed group is attached
                        ' below.
                        If m_MainLayoutTabbedControlGroup Is Nothing Then
                            Me.MainLayoutControlGroup.AddGroup(layoutgroup)
                            layoutgroup.CaptionImageOptions.Image = flagImage
                        Else
                            m_MainLayoutTabbedControlGroup.AddTabPage(layoutgroup)
                        End If
                        ' m_HeaderItems keeps one group per page in page-list order.
                        m_HeaderItems.Add(layoutgroup)

                    Next

                    If m_MainLayoutTabbedControlGroup IsNot Nothing Then
                        ' The first tab is selected so the form opens on the first page.
                        If m_MainLayoutTabbedControlGroup.TabPages.Count > 0 Then
                            m_MainLayoutTabbedControlGroup.SelectedTabPageIndex = 0
                        End If
                        Me.MainLayoutControlGroup.AddTabbedGroup(m_MainLayoutTabbedControlGroup)

                        For Each page In m_MainLayoutTabbedControlGroup.TabPages
                            CType(page, LayoutControlGroup).CaptionImageOptions.Image = flagImage
                        Next
                    End If
                End If

                Me.ButtonStatus = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.Datasets.CLS_BookDataset.ActionCodes.PREPARE_FORM
                ' Excel import of details stays disabled during layout and is disabled again at
                ' the end of the detail setup.
                Me.ButtonStatusControl(ButtonStatusEventArgs.eButton.IMPORTAR_DETALLES_EXCEL, False)

                ' The detail section is built only when the template has detail fields.
                If FieldsDET IsNot Nothing AndAlso FieldsDET.Count > 0 Then

                    ' A splitter separates the header pages from the detail group.
                    Me.MainLayoutControlGroup.AddItem(New SplitterItem() With {.Name = "splitterBottom"})
                    m_MainLayoutGroup = Me.MainLayoutControlGroup.AddGroup("Detalle")
                    With m_MainLayoutGroup
                        .Name = "layoutitem_dataview"
                        .Padding = New DevExpress.XtraLayout.Utils.Padding(0)
                        .CaptionImageOptions.Image = DevExpress.Images.ImageResourceCache.Default.GetImage("images/tables/table_32x32.png")
                        .AppearanceTabPage.Header.BackColor = Color.FromArgb(249, 239, 248)
                    End With

                    '3ra ParteCrear su complemento para el detalle
                    Dim dg As CLS_EBOOKCAPTURA_DATAGRIDVIEW = Me.BookCaptureDataView
                    ' Fields, DocumentUI and BookId are set before LoadColumns builds the columns
                    ' from dtDet.
                    dg.Dock = System.Windows.Forms.DockStyle.Fill
                    dg.Fields = FieldsDET
                    dg.DocumentUI = objDocumentUI
                    dg.BookId = m_objBook.Id
                    dg.LoadColumns(m_BookDoc.dtDet)

                    AddHandler Me.BookCaptureDataView.MyControlMessaging, AddressOf Me.ControlMessaging

                    Dim foundName As Boolean = False

                    ' The totals grid mirrors every non-ID column of the entry grid, keeping
                    ' width, visibility, format and DataPropertyName so the columns line up. A
                    ' header is kept only on totalizable NUM columns. For example, with ID, Fecha
                    ' and Importe (totalizable NUM), it gets col_Fecha with an empty header and
                    ' col_Importe headed "Importe".
                    Dim dg1 As DataGridView = Me.BookCaptureDetailView
                    For Each col As DataGridViewColumn In Me.BookCaptureDataView.Columns
                        If col.DataPropertyName.Trim.ToUpper <> "ID" Then
                            Dim newcol As New DataGridViewTextBoxColumn()
                            ' An exact type comparison is used, so only columns whose runtime type
                            ' is CLS_FieldTextBoxColumn itself are checked for totals.
                            If GetType(CLS_FieldTextBoxColumn).Equals(col.GetType) AndAlso CType(col, CLS_FieldTextBoxColumn).Field.FieldType.Trim.ToUpper = "NUM" AndAlso CType(col, CLS_FieldTextBoxColumn).Field.isTotalizable Then
                                newcol.HeaderText = col.HeaderText
                                foundName = True
                            Else
                                newcol.HeaderText = String.Empty
                            End If
                            newcol.Visible = col.Visible
                            newcol.DefaultCellStyle.Format = col.DefaultCellStyle.Format
                            newcol.DataPropertyName = col.DataPropertyName
                            newcol.Width = col.Width
                            newcol.Name = String.Format("col_{0}", col.Name)
                            dg1.Columns.Add(newcol)

                        End If
                    Next
                    ' The totals grid is display-only, headerless, and visible only when at least
                    ' one totalizable column was found.
                    dg1.Enabled = False
                    dg1.ColumnHeadersVisible = False
                    dg1.Visible = foundName
                    dg1.ClearSelection()

                    dg1 = Nothing
                    Dim LayoutControl1 = New PanelControl() With {.Name = "container1",
                                                                  .Dock = System.Windows.Forms.DockStyle.Fill
                                                         }
                    ' Keeps the detail area at least 200 pixels tall.
                    LayoutControl1.MinimumSize = New Size(0, 200)

                    LayoutControl1.Controls.Add(Me.BookCaptureDataView)
                    LayoutControl1.Controls.Add(Me.BookCaptureDetailView)

                    ' The panel holding both grids becomes the detail group's single item.
                    m_MainLayoutGroup.AddItem(GetLayoutItem(LayoutControl1, "LayoutControlItem_Bottom", False))

                    Me.ButtonStatusControl(ButtonStatusEventArgs.eButton.IMPORTAR_DETALLES_EXCEL, False)

                End If
                Me.RefreshButtons()

            Catch ex As Exception
                Throw New Exception($"Error al preparar formulario:{ex.Message}")
            Finally
                MainLayoutControl.EndUpdate()
                Me.MainLayoutControl.ResumeLayout()
            End Try

        End Sub

        ''' <summary>
        ''' Shows the form and loads the document when an id or read status was supplied. Otherwise
        ''' it runs the document UI's special-function checks. Errors are shown in a message box
        ''' rather than rethrown.
        ''' </summary>
        Private Sub ShowCapture()
            Try
                Me.Show()
                txtNumDoc.Focus()
                ' A positive IdD is written into the document number box under the LOAD_DOCUMENT
                ' status.
                If IdD > 0 Then
                    Me.ButtonStatus = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.Datasets.CLS_BookDataset.ActionCodes.LOAD_DOCUMENT
                    txtNumDoc.Text = CStr(IdD)
                End If

                If IdE > 0 OrElse IdD > 0 OrElse ReadStatus Then
                    Me.LoadDocument()
                Else
                    If objDocumentUI IsNot Nothing Then
                        objDocumentUI.PerformChecksSpecialFunctions()
                    End If
                End If

                ' With IdE set or ReadStatus on, searching, importing, new documents and record
                ' navigation are hidden, and the number box is locked. Delete is hidden only when
                ' no IdD was given.
                If IdE > 0 OrElse ReadStatus Then
                    Me.ButtonVisibleControl(ButtonStatusEventArgs.eButton.BUSCAR_DOCUMENTO, False)
                    Me.ButtonVisibleControl(ButtonStatusEventArgs.eButton.IMPORTAR_DOCUMENTO, False)
                    Me.ButtonVisibleControl(ButtonStatusEventArgs.eButton.NUEVO_DOCUMENTO, False)
                    If IdD = 0 Then
                        Me.ButtonVisibleControl(ButtonStatusEventArgs.eButton.BORRAR_DOCUMENTO, False)
                    End If
                    Me.ButtonVisibleControl(ButtonStatusEventArgs.eButton.NAVEGAR_RESGISTROS, False)
                    txtNumDoc.Enabled = False
                    ' ReadOnly additionally disables save and delete and makes both the header
                    ' fields and the detail grid read-only.
                    If [ReadOnly] Then
                        Me.ButtonStatusControl(ButtonStatusEventArgs.eButton.GUARDAR_DOCUMENTO, False)
                        Me.ButtonStatusControl(ButtonStatusEventArgs.eButton.BORRAR_DOCUMENTO, False)
                        objDocumentUI.ChangeDetailGridReadOnlyProperty(True)
                        objDocumentUI.ChangeHeaderFieldsReadOnlyProperty(True)
                    End If
                End If

                ' The sign button is hidden first and shown only when the book has at least one
                ' signature cycle row.
                Dim dtCiclos As DataTable = New CLS_CicloDeFirmasBAL().GetCiclosByBookId(IdBook)
                Me.ButtonVisibleControl(ButtonStatusEventArgs.eButton.FIRMAR_DOCUMENTO, False)
                If dtCiclos IsNot Nothing AndAlso dtCiclos.Rows.Count > 0 Then
                    Me.ButtonVisibleControl(ButtonStatusEventArgs.eButton.FIRMAR_DOCUMENTO, True)
                End If
                Me.RefreshButtons()
            Catch ex As Exception
                MessageBox.Show("Error al mostrar el documento: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End Try
        End Sub

        ''' <summary>
        ''' Builds the predefined filter from the search template only when one is set and no filter
        ''' exists yet, so an existing filter is kept. Errors are reported, not rethrown.
        ''' </summary>
        Private Sub LoadPredefinedFilter()
            Try
                If SearchTemplateId > 0 AndAlso PredefinedFilter.Trim = String.Empty Then
                    PredefinedFilter = CLS_PERFORMFILTERS.GetTemplateFilterString(SearchTemplateId, SearchFilterFields, True)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al aplicar el filtro predefinido: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Empties the header and detail tables and the UI controls and hides the notes indicator.
        ''' RefreshButtons runs in Finally, so the buttons are refreshed even after an error.
        ''' </summary>
        Private Sub ClearCapture()
            Me.ButtonStatus = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.Datasets.CLS_BookDataset.ActionCodes.CLEAR_FORM
            Try
                If m_BookDoc IsNot Nothing Then
                    With m_BookDoc
                        If .dtEnc IsNot Nothing Then
                            .dtEnc.Clear()
                            ' AcceptChanges after Clear leaves each table with no pending changes.
                            .dtEnc.AcceptChanges()
                        End If
                        If .dtDet IsNot Nothing Then
                            .dtDet.Clear()
                            .dtDet.AcceptChanges()
                        End If
                    End With
                End If
                If objDocumentUI IsNot Nothing Then
                    objDocumentUI.ClearControls()
                End If
                Me.NotesIndicator.Visible = False
                ' Dropping the notes form reference means notes for the next document are not
                ' taken from the cleared one.
                frmNotes = Nothing
            Catch ex As Exception
                ' The message names the method that threw, taken from the exception's TargetSite.
                MessageBox.Show("Error en " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Finally
                Me.RefreshButtons()
            End Try
        End Sub

    End Class
End Namespace
