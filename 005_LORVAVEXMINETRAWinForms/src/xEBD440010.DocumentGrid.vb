' Moves document rows from one grid view (vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl) into another
' (vzhywlmveqnqgzyrn924crfx4q4y5wajPiDk), copying the key column and the template fields marked as
' coming from the document. The field list is built from the book named by CicloFirmasInfo.BookId,
' and mandatory-field validation uses the same book. Validation methods report failure by
' throwing, with the offending row's key in the message, and return True otherwise. The remaining
' helpers sort the grids, log messages to MensajesDataTable, fetch signature rows for one
' document, and adjust column formatting and visibility.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports System.Windows.Forms
Imports DevExpress.XtraExport
Imports LORVAVEX.MINETRA.CoreFoundation

Partial Public Class xEBD440010
    Inherits eBookGeneralRibbonForm

    ''' <summary>
    ''' Returns the signature rows of the cycle and group whose key field equals docId, as a new
    ''' DataTable. If the lookup throws, or no row matches (CopyToDataTable throws on an empty
    ''' selection), the catch leaves the function with its default result of Nothing.
    ''' </summary>
    Public Function GetFirmas2(ByVal CicloId As Integer, ByVal grupoId As Integer, ByVal docId As Integer) As DataTable
        Dim m_dtDoc As DataTable


        Try

            ' The filter is built as "<key field> = <docId>", so docId 42 selects only rows whose
            ' key column equals 42.
            m_dtDoc = (New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL()).GetEntityObjectByCicloGrupo(CicloId, grupoId).Select(String.Format("{0} = {1}", C_PASO_KEY_FIELD, docId)).CopyToDataTable()


            Return m_dtDoc

        Catch ex As Exception
            m_dtDoc = Nothing

        End Try

    End Function

#Region "AddDocumentToGrid"

    ''' <summary>
    ''' Appends one row holding the id and its message to MensajesDataTable. There is no duplicate
    ''' check, so calling it twice for the same id adds two rows.
    ''' </summary>
    Private Sub AddMessagesById(ByVal Id As Integer, ByVal Message As String)
        Dim Row As DataRow

        Row = MensajesDataTable.NewRow

        Row(C_PASO_KEY_FIELD) = Id
        Row(C_MESSAGE) = Message

        MensajesDataTable.Rows.Add(Row)
    End Sub

    ''' <summary>
    ''' Op 0 sorts the source view and Op 1 sorts the destination view, both ascending by the key
    ''' column. Any other value leaves both views unchanged. A failure is shown to the user rather
    ''' than rethrown.
    ''' </summary>
    Public Sub SortColumnsById(ByVal Op As Integer)
        Try
            If Op = 0 Then
                vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.Columns(C_PASO_KEY_FIELD).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
            ElseIf Op = 1 Then
                vzhywlmveqnqgzyrn924crfx4q4y5wajPiDk.Columns(C_PASO_KEY_FIELD).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(C_MSG_SORT_COLUMNS_ERR, ex.Message))
            Exit Sub
        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' Each id is matched against the source grid, copied into a new row of the destination grid,
    ''' and then deleted from the source, so the row moves between grids. An id is skipped with no
    ''' message when the source grid is empty. Any exception stops the remaining ids, and rows
    ''' already moved stay moved.
    ''' </summary>
    Public Sub AddDocById(ByVal DocIds As Integer())
        Try
            ' idx drives the "record n of total" splash text. It is only advanced after a row is
            ' actually moved, so skipped or cancelled ids do not advance the count.
            Dim idx As Integer = 1
            Dim lngNewRowHandle As Integer
            Dim i As Integer
            For Each Id As Integer In DocIds
                If vzhywlmveqnqgzyrn924crfx4q4y5wajPiDJ.IsSplashFormVisible Then
                    vzhywlmveqnqgzyrn924crfx4q4y5wajPiDJ.SetWaitFormDescription(String.Format(C_MSG_PROCESSING_RECORDS, idx, DocIds.Length))
                End If

                If vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.RowCount > 0 Then

                    Dim NewRowHandle As Integer = -1
                    For i = 0 To vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.RowCount
                        ' The match compares the cell's display text, not its value, with the id.
                        ' Id 7 matches a cell shown as "7".
                        If vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetRowCellDisplayText(i, C_PASO_KEY_FIELD) = Id.ToString Then
                            NewRowHandle = i
                            Exit For
                        End If
                    Next

                    Dim Row As DataRowView
                    Row = vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetRow(NewRowHandle)


                    ' The new destination row becomes the focused row, and its handle is captured
                    ' so later SetRowCellValue calls target it.
                    vzhywlmveqnqgzyrn924crfx4q4y5wajPiDk.AddNewRow()
                    lngNewRowHandle = vzhywlmveqnqgzyrn924crfx4q4y5wajPiDk.FocusedRowHandle
                    ' The book and template are reloaded for every id. If CargaCampos returns
                    ' Nothing, the new row is cancelled and the source row is kept.
                    Dim FieldsColl As CLS_Template_Field_Collection = CargaCampos()
                    If FieldsColl Is Nothing Then
                        vzhywlmveqnqgzyrn924crfx4q4y5wajPiDk.CancelUpdateCurrentRow()
                        Continue For
                    End If


                    ' The column lookup tries the key field, then C_PASO_FIELD, then
                    ' C_FLD_LABEL_NAME. Values are copied only when one of these columns exists in
                    ' the source view.
                    Dim SectionFieldColumn = vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.Columns.ColumnByFieldName(C_PASO_KEY_FIELD)
                    If SectionFieldColumn Is Nothing Then
                        SectionFieldColumn = vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.Columns.ColumnByFieldName(C_PASO_FIELD)
                    End If
                    If SectionFieldColumn Is Nothing Then
                        SectionFieldColumn = Me.vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.Columns.ColumnByFieldName(C_FLD_LABEL_NAME)
                    End If


                    If Not SectionFieldColumn Is Nothing AndAlso Not FieldsColl Is Nothing Then

                        vzhywlmveqnqgzyrn924crfx4q4y5wajPiDk.SetRowCellValue(lngNewRowHandle, C_PASO_KEY_FIELD, Row.Item(C_PASO_KEY_FIELD))

                        For Each Field As CLS_Template_Fields In FieldsColl
                            ' Only fields whose section type equals C_FROM_DOCUMENT are copied.
                            ' Each field's Description serves as the column name in both grids.
                            If CStr(Field.SectionType) = C_FROM_DOCUMENT Then
                                vzhywlmveqnqgzyrn924crfx4q4y5wajPiDk.SetRowCellValue(lngNewRowHandle, Field.Description, Row.Item(Field.Description))
                            End If
                        Next
                    End If
                    ' The new row is committed before the source row is deleted. All values have
                    ' already been read from the source row, so deleting it loses nothing that was
                    ' copied.
                    vzhywlmveqnqgzyrn924crfx4q4y5wajPiDk.UpdateCurrentRow()
                    vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.DeleteRow(NewRowHandle)
                    vzhywlmveqnqgzyrn924crfx4q4y5wajPiDk.BestFitColumns()

                    SortColumnsById(1)

                    idx = idx + 1


                End If

            Next
        Catch ex As Exception
            MessageBox.Show(String.Format(C_MSG_ADD_DOCS_ERR, ex.Message))
            Exit Sub
        End Try
        Exit Sub
    End Sub


#End Region

#Region " Carga de Datos "

    ''' <summary>
    ''' Builds the field list for the current book's template: the template fields sorted by tab
    ''' index, replaced by the base fields when there are any, plus each mandatory field whose
    ''' FieldName is not already in the list. Any exception returns Nothing, and AddDocById treats
    ''' that as a signal to cancel the new row.
    ''' </summary>
    Public Function CargaCampos() As CLS_Template_Field_Collection
        Dim objeto As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
        Dim objfieldsmadatories As CLS_Template_Field_Collection = Nothing
        Dim objFieldsInTemplate As CLS_Template_Field_Collection = Nothing

        Try
            'Buscar el libro.
            objeto = (New CLS_Book).GetBook(CicloFirmasInfo.BookId)
            Dim objTemplate As New CLS_Template(objeto.TemplateId)

            'Luego, tomar de la colleccion de plantillas, los campos obligatorios.
            objfieldsmadatories = CLS_Template_Field_Collection.getMadatoryFields(CLS_Template_Field_Collection.getTemplateFields(objTemplate.Id))
            'Y luego, hacer la llamada a la function de ordenamiento.
            objFieldsInTemplate = CLS_Template_Field_Collection.SortFieldsByTabIndex(CLS_Template_Field_Collection.getTemplateFields(objTemplate.Id))
            ' A non-empty base-field collection overrides the tab-index order completely. The
            ' mandatory fields are still appended after it.
            Dim bases = CLS_Template_Field_Collection.getBaseFields(objTemplate.Fields)
            If Not bases Is Nothing Then
                If bases.Count > 0 Then
                    objFieldsInTemplate = bases
                End If
            End If
            If Not objfieldsmadatories Is Nothing AndAlso objfieldsmadatories.Count > 0 Then
                For Each Field As CLS_Template_Fields In objfieldsmadatories
                    ' Containment is tested by FieldName, so a mandatory field that is already
                    ' present is not added twice.
                    If Not objFieldsInTemplate.Contains(Field.FieldName) Then
                        objFieldsInTemplate.Add(Field)
                    End If
                Next
            End If

            Return objFieldsInTemplate
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region

#Region " Validate Methods "

    ''' <summary>
    ''' Checks every mandatory field of the current book's template in the source grid. Op 0 checks
    ''' the focused row and Op 1 checks every row. Any other Op only loads the book and returns
    ''' True. The function never returns False.
    ''' </summary>
    Private Function ValidateManualValues(ByVal Op As Integer) As Boolean
        Dim objfieldsmadatories As CLS_Template_Field_Collection

        Dim ValidateField As String = String.Empty
        Dim FieldDescription As String = String.Empty
        Dim Validate As Boolean

        Dim i As Integer
        Try
            ' Every branch below sets Validate to True, so each mandatory field always reaches the
            ' DBNull and blank checks.
            Validate = False
            Dim objeto As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
            'Buscar el libro al que pertenece el documento.
            objeto = (New CLS_Book).GetBook(CicloFirmasInfo.BookId)
            Dim objTemplate As New CLS_Template(objeto.TemplateId)
            'Luego, tomar de la colleccion de plantillas, los campos obligatorios.
            objfieldsmadatories = CLS_Template_Field_Collection.getMadatoryFields(CLS_Template_Field_Collection.getTemplateFields(objTemplate.Id))
            Select Case Op
                Case 0
                    If Not (objfieldsmadatories Is Nothing) Then
                        If objfieldsmadatories.Count > 0 Then
                            ' ValidateField holds the key of the row being checked, so the final
                            ' error message can name it.
                            ValidateField = CStr(CType(vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetFocusedRowCellValue(C_PASO_KEY_FIELD), String))
                            For Each Field As CLS_Template_Fields In objfieldsmadatories
                                FieldDescription = Field.Description
                                Try
                                    If String.IsNullOrEmpty(CStr(CType(vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetFocusedRowCellValue(FieldDescription), String))) Then
                                        Validate = True
                                    Else
                                        Validate = True
                                    End If
                                Catch ex As Exception
                                    Validate = True
                                End Try
                                If Validate Then
                                    ' A DBNull cell fails. A cell that is Nothing or whitespace
                                    ' also fails, through the IsNullOrWhiteSpace check that
                                    ' follows.
                                    If IsDBNull(vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetFocusedRowCellValue(FieldDescription)) Then
                                        Throw New Exception(C_MSG_REQUIRED_FIELD_ERR)
                                    Else
                                        If String.IsNullOrWhiteSpace(CStr(vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetFocusedRowCellValue(FieldDescription))) Then
                                            Throw New Exception(C_MSG_REQUIRED_FIELD_ERR)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                Case 1
                    For i = 0 To vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.RowCount - 1
                        If Not (objfieldsmadatories Is Nothing) Then
                            If objfieldsmadatories.Count > 0 Then
                                ValidateField = CStr(CType(vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetRowCellValue(i, C_PASO_KEY_FIELD), String))
                                For Each Field As CLS_Template_Fields In objfieldsmadatories
                                    FieldDescription = Field.Description
                                    Try
                                        Dim value As String
                                        value = CStr(CType(vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetFocusedRowCellValue(FieldDescription), String))
                                        Validate = True
                                    Catch ex As Exception
                                        Validate = True
                                    End Try
                                    If Validate Then
                                        If IsDBNull(vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetRowCellValue(i, FieldDescription)) Then
                                            Throw New Exception(C_MSG_REQUIRED_FIELD_ERR)
                                        Else
                                            If String.IsNullOrWhiteSpace(CStr(vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetRowCellValue(i, FieldDescription))) Then
                                                Throw New Exception(C_MSG_REQUIRED_FIELD_ERR)
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
            End Select
            Return True
        Catch ex As Exception
            ' Every failure, including the required-field throws above and errors while loading
            ' the book, is rethrown with C_MSG_VALIDATE_ERR formatted with the field description
            ' and row key. A blank field with description D in the row keyed 15 produces a message
            ' built from D and 15. If the book lookup failed, the description is still empty.
            Throw New Exception(String.Format(C_MSG_VALIDATE_ERR, FieldDescription, ValidateField))
        End Try
    End Function

    ''' <summary>
    ''' Requires the C_PASO_FIRMA cell to be present and true when the group m_GrupoFirmanteId has
    ''' digital-signature permission and an active digitizer for the cycle. Op 0 checks the focused
    ''' row and Op 1 checks all rows of the source grid. An empty grid, a missing permission, an
    ''' inactive digitizer or any other Op value returns True with no check.
    ''' </summary>
    Private Function ValidateDigitalizacionValues(ByVal Op As Integer) As Boolean
        Dim ValidateField As String = String.Empty

        Dim i As Integer

        Try
            If vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.RowCount > 0 Then
                Select Case Op
                    Case 0
                        Dim objPasoBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
                        If objPasoBAL.GetPermisoFirmaDigit(CicloFirmasInfo.Id, Me.m_GrupoFirmanteId) Then
                            If objPasoBAL.GetDigitalizadorActive(CicloFirmasInfo.Id, Me.m_GrupoFirmanteId) Then

                                ValidateField = CStr(CType(vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetFocusedRowCellValue(C_PASO_KEY_FIELD), String))
                                ' A DBNull signature cell fails just as a false one does. Any
                                ' other value is treated as a Boolean.
                                If Not (IsDBNull(vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetFocusedRowCellValue(C_PASO_FIRMA))) Then

                                    If Not vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetFocusedRowCellValue(C_PASO_FIRMA) Then
                                        Throw New Exception(C_REQUIRED_PASO_FIRMA)
                                    End If

                                Else

                                    Throw New Exception(C_REQUIRED_PASO_FIRMA)

                                End If
                            End If
                        End If
                    Case 1
                        Dim objPasoBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
                        If objPasoBAL.GetPermisoFirmaDigit(CicloFirmasInfo.Id, Me.m_GrupoFirmanteId) Then
                            If objPasoBAL.GetDigitalizadorActive(CicloFirmasInfo.Id, Me.m_GrupoFirmanteId) Then

                                For i = 0 To Me.vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.RowCount - 1

                                    ValidateField = CStr(CType(vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetRowCellValue(i, C_PASO_KEY_FIELD), String))
                                    If Not (IsDBNull(vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetRowCellValue(i, C_PASO_FIRMA))) Then
                                        If Not vzhywlmveqnqgzyrn924crfx4q4y5wajPiDl.GetRowCellValue(i, C_PASO_FIRMA) Then
                                            Throw New Exception(C_REQUIRED_PASO_FIRMA)
                                        End If
                                    Else

                                        Throw New Exception(C_REQUIRED_PASO_FIRMA)

                                    End If

                                Next
                            End If
                        End If
                End Select
            End If
            Return True
        Catch ex As Exception
            ' Any failure is rethrown as C_DOCUMENTO_NO_ACTIVO formatted with the key of the last
            ' row examined.
            Throw New Exception(String.Format(C_DOCUMENTO_NO_ACTIVO, ValidateField))
        End Try
    End Function

#End Region

#Region " Set Not Used Columns InVisibles "

    ''' <summary>
    ''' Despite its name, this method changes no visibility. It gives date-like columns a
    ''' month/day/year display format.
    ''' </summary>
    Private Sub SetNotUsedColumnsInVisibles(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        Try


            For Each col As DevExpress.XtraGrid.Columns.GridColumn In grv.Columns
                If (col.FieldName.ToLower <> "CHILD_ID" And col.FieldName.ToLower <> "CHILD_SECTION" And col.FieldName.ToLower <> "CHILD_DOC_LINK") Then

                    ' The column name is lowercased before matching, so "Fecha_Alta" matches
                    ' "fecha_". Several prefixes appear more than once, which adds no further
                    ' matches. The list includes "val_".
                    If col.FieldName.ToLower.Contains("dat_") = True Or col.FieldName.ToLower.Contains("date_") = True Or col.FieldName.ToLower.Contains("fec_") = True Or col.FieldName.ToLower.Contains("fecha_") = True Or col.FieldName.ToLower.Contains("data_") = True Or col.FieldName.ToLower.Contains("fech_") = True Or col.FieldName.ToLower.Contains("data_") = True Or col.FieldName.ToLower.Contains("fch_") = True Or col.FieldName.ToLower.Contains("date_") = True Or col.FieldName.ToLower.Contains("txt_date_") = True Or col.FieldName.ToLower.Contains("val_") = True Or col.FieldName.ToLower.Contains("date_") = True Or col.FieldName.ToLower.Contains("fech_") = True Or col.FieldName.ToLower.Contains("dados_") = True Or col.FieldName.ToLower.Contains("dt_") = True Or col.FieldName.ToLower.Contains("dats_") = True Then
                        ' The format is applied only when the column's data type is named
                        ' DateTime, so a column that matches a prefix but holds any other type is
                        ' left as it is.
                        If col.ColumnType.Name = "DateTime" Then
                            col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                            col.DisplayFormat.FormatString = "MM/dd/yyyy"
                        End If
                    End If

                End If

            Next
        Catch ex As Exception
            ' An exception ends the loop silently. Columns handled before the error keep their new
            ' format.
            Exit Sub
        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' Hides each column of grv whose FieldName, compared case-sensitively, is not the FieldName of
    ''' some column in m_ColGrid. No column is ever made visible here. An empty m_ColGrid hides
    ''' every column. If m_ColGrid is Nothing, the For Each throws and the catch leaves all columns
    ''' as they were.
    ''' </summary>
    Private Sub SetVisibleColumns(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim flag As Boolean = False
        Try
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In grv.Columns
                For Each obj As DevExpress.XtraGrid.Columns.GridColumn In m_ColGrid
                    If (col.FieldName = obj.FieldName) Then
                        flag = True
                        Exit For
                    End If
                Next
                If flag = False Then
                    col.Visible = False
                End If
                ' The flag is reset for each column, so one match does not carry over to the
                ' columns that follow.
                flag = False
            Next
        Catch ex As Exception
        End Try
    End Sub


#End Region


End Class
