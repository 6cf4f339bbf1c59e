' Validates and displays a configurable set of document fields in a WinForms ribbon form. The
' lead's CamposValidacionSustitucion text holds a comma-separated list of field names, and each
' method matches it against the template fields returned by ObtenerCampos. CreateControlsConfig
' adds one read-only editor per listed field to LayoutControlGroupCampos and names it after the
' field. LoadDataOnControls later finds those editors by name and fills them from currentRow.
' ValidarCamposAdicionales sets currentRow and checks each listed field against the grid's focused
' row, while the navigator handler picks a row from mTable and loads it through
' CargaDocPorSustituir.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Partial Public Class xEBD540010
    Inherits eBookGeneralRibbonForm

    Dim xPanel As LayoutControlItem

    ''' <summary>
    ''' Candidate rows for the selection dialog. When it is set, ValidarCamposAdicionales reads row
    ''' Indice from it instead of querying.
    ''' </summary>
    Dim mTable As DataTable
    ''' <summary>
    ''' Row whose values are compared and displayed. ValidarCamposAdicionales assigns it, so
    ''' LoadDataOnControls only has data after a validation pass.
    ''' </summary>
    Dim currentRow As DataRow

    ''' <summary>
    ''' Position in mTable of the row picked in the navigator handler, or -1 when the picked row has
    ''' no match.
    ''' </summary>
    Dim IndiceRegActual As Integer
    ''' <summary>
    ''' Last index given to the navigator handler. ValidarCamposAdicionales passes it to
    ''' GetRowDocPorSustituir when mTable is not loaded.
    ''' </summary>
    Dim Linea As Integer

    ''' <summary>
    ''' Supplies BookId for the template lookup and the comma-separated list of fields. While it is
    ''' Nothing, the three methods that test it do nothing, and ObtenerCampos returns Nothing.
    ''' </summary>
    Dim currentEBookLead As CLS_CicloDeFirmasInfo

    ''' <summary>
    ''' Returns True when every listed field has the same value in the grid's focused row and in the
    ''' document row. It throws L_MSG_CamposValidacion, formatted with the field name, on the first
    ''' mismatch, so it never returns False. With no lead or an empty list it returns True without
    ''' checking.
    ''' </summary>
    Public Function ValidarCamposAdicionales(ByVal Indice As Integer) As Boolean
        Try

            If currentEBookLead IsNot Nothing Then
                If Not IsDBNull(currentEBookLead.CamposValidacionSustitucion) AndAlso Not String.IsNullOrWhiteSpace(currentEBookLead.CamposValidacionSustitucion) Then
                    Dim MCicloDocSustituto As New CLS_CicloDocSustitutoBAL
                    ' Split does no trimming, so a list such as "Cliente, Monto" yields " Monto"
                    ' with a leading space, and that exact name is then looked up in the grid and
                    ' the row.
                    Dim arrCampos = currentEBookLead.CamposValidacionSustitucion.Split(",")
                    Dim currentRowDoc As DataRow

                    If mTable Is Nothing Then
                        currentRowDoc = If(IsDBNull(currentEBookLead.CamposValidacionSustitucion), Nothing, MCicloDocSustituto.GetRowDocPorSustituir(Linea, currentEBookLead.BookId, GetFieldsQuery()))
                    Else
                        ' Indice must be a valid row index of mTable, or the indexer throws and
                        ' the error is rethrown below.
                        currentRowDoc = mTable.Rows(Indice)
                    End If

                    Me.currentRow = currentRowDoc

                    Dim mCampos = ObtenerCampos()

                    Dim Campos As CLS_Template_Fields

                    For Each campo In arrCampos


                        For Each Campos In mCampos
                            If Campos.FieldName = campo Then
                                Dim Descripcion As String = Campos.Description
                                Exit For
                            End If
                        Next

                        Dim valorGrid As Object = griddoc.GetFocusedRowCellValue(campo)
                        ' A missing grid value is treated as DBNull, so it compares the same way
                        ' as a null database value.
                        If valorGrid Is Nothing Then valorGrid = DBNull.Value
                        If Me.currentRow Is Nothing Then
                            Throw New Exception(String.Format(L_MSG_CamposValidacion, campo))
                        End If
                        Dim valorDoc As Object = Me.currentRow(campo)
                        If valorDoc Is Nothing Then valorDoc = DBNull.Value
                        ' Two nulls count as equal, and a null on only one side is a mismatch. For
                        ' example, grid DBNull against document 5 throws, while DBNull on both
                        ' sides passes.
                        If IsDBNull(valorGrid) OrElse IsDBNull(valorDoc) Then
                            If Not (IsDBNull(valorGrid) AndAlso IsDBNull(valorDoc)) Then
                                Throw New Exception(String.Format(L_MSG_CamposValidacion, campo))
                            End If
                        ElseIf Not (valorGrid = valorDoc) Then
                            ' Both values are present here, so they are compared with late-bound
                            ' equality on Object values.
                            Throw New Exception(String.Format(L_MSG_CamposValidacion, campo))
                        End If

                    Next

                End If

            End If

            Return True

        Catch ex As Exception
            ' Any failure, including the mismatch exceptions above, reaches the caller as a new
            ' Exception that carries only the original message.
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Lets the user pick one row of mTable in a dialog showing columns 5, 10, 11 and 12. It stores
    ''' that row's column 0 and column 5 values on the sender's Properties as IDFlow and NewFlowId,
    ''' then loads the matching row through CargaDocPorSustituir.
    ''' </summary>
    Private Sub GridControl1_EmbeddedNavigator_ButtonClick(sender As Object, Indice As Integer)
        ' bEnableEvents blocks re-entry while the dialog and load run, and the Finally block turns
        ' it back on even after an error.
        If bEnableEvents = True Then
            bEnableEvents = False

            Try
                Linea = Indice

                ' The Integer is converted to Boolean, so any nonzero index runs the selection and
                ' zero skips it.
                If Linea Then
                    Me.SetProgramMessage(L_MSG_LoadingData)

                    ' mTable must have at least 13 columns, because column 12 is referenced. With
                    ' a Nothing result nothing is stored.
                    Dim objCurrentRow As DataRow = Funciones.ayudaF4x_(mTable, String.Empty,
                                                        L_TITLE_SELECCION_FLUJOS,
                                                        mTable.Columns(5).ColumnName, L_TITLE_FLOW,
                                                        mTable.Columns(10).ColumnName, L_TITLE_BOOK,
                                                        mTable.Columns(11).ColumnName, L_TITLE_AUTOR,
                                                        mTable.Columns(12).ColumnName, L_TITLE_STEP_NAME)

                    If objCurrentRow IsNot Nothing Then
                        ' sender is typed Object, so the Properties calls are resolved at run time
                        ' and fail if the sender has no such member.
                        With sender
                            .Properties("IDFlow") = objCurrentRow.Item(mTable.Columns(0).ColumnName).ToString
                            .Properties("NewFlowId") = objCurrentRow.Item(mTable.Columns(5).ColumnName).ToString
                            IndiceRegActual = -1
                            For i As Integer = 0 To mTable.Rows.Count - 1
                                ' The row with the same flow values wins. Without a match the
                                ' index stays -1 and nothing is loaded.
                                If mTable.Rows(i).Item(mTable.Columns(0).ColumnName).ToString = objCurrentRow.Item(mTable.Columns(0).ColumnName).ToString AndAlso
                                   mTable.Rows(i).Item(mTable.Columns(5).ColumnName).ToString = objCurrentRow.Item(mTable.Columns(5).ColumnName).ToString Then
                                    IndiceRegActual = i
                                    Exit For
                                End If
                            Next
                        End With

                    End If
                End If

                ' A -1 from an unmatched selection skips CargaDocPorSustituir.
                If IndiceRegActual >= 0 Then
                    CargaDocPorSustituir(IndiceRegActual)
                End If

            Catch ex As Exception
                ' Errors are shown to the user rather than passed on, so the caller never sees
                ' them.
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage(String.Empty)
                ' These are restored in Finally, so a failed load does not leave the status
                ' message or the cursor changed.
                Me.Cursor = System.Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Adds one read-only layout item to LayoutControlGroupCampos for each listed field found among
    ''' the template fields, choosing the editor from FieldType. A name listed twice yields two
    ''' items.
    ''' </summary>
    Public Sub CreateControlsConfig()
        Dim obField As CLS_Template_Fields

        Try
            If currentEBookLead IsNot Nothing Then

                If Not IsDBNull(currentEBookLead.CamposValidacionSustitucion) AndAlso Not String.IsNullOrWhiteSpace(currentEBookLead.CamposValidacionSustitucion) Then
                    Dim arrCampos = currentEBookLead.CamposValidacionSustitucion.Split(",")
                    Dim mCampos = ObtenerCampos()

                    Dim xGroup = LayoutControlGroupCampos

                    For Each campo In arrCampos
                        Dim myItem As String = campo

                        For Each obField In mCampos
                            If obField.FieldName = myItem Then

                                ' The item is added before the type is checked, so a field whose
                                ' FieldType matches no case leaves an empty item in the group.
                                Dim xItem As LayoutControlItem = xGroup.AddItem

                                Select Case obField.FieldType
                                    Case L_ControlMemoEdit
                                        Dim memo As MemoEdit
                                        ' Memo fields longer than 400 characters get a MemoEdit.
                                        ' Shorter ones, say Length 200, get a single-line TextEdit
                                        ' with the same MaxLength.
                                        If obField.Length > 400 Then
                                            memo = New MemoEdit
                                            memo.Name = obField.FieldName
                                            memo.Properties.MaxLength = obField.Length
                                            memo.ReadOnly = True
                                            xItem.Control = memo
                                            xItem.Name = obField.FieldName
                                            xItem.Text = String.Format(L_LabelRead, obField.FieldName)
                                        Else
                                            Dim txtEdit As New TextEdit
                                            txtEdit.Name = obField.FieldName
                                            txtEdit.Properties.MaxLength = obField.Length
                                            txtEdit.ReadOnly = True
                                            xItem.Control = txtEdit
                                            xItem.Name = obField.FieldName
                                            xItem.Text = String.Format(L_LabelRead, obField.FieldName)
                                        End If

                                    Case L_ControlSpinEdit
                                        Dim spin As New SpinEdit
                                        spin.Name = obField.FieldName
                                        spin.ReadOnly = True
                                        xItem.Control = spin
                                        xItem.Name = obField.FieldName
                                        xItem.Text = String.Format(L_LabelRead, obField.FieldName)

                                    Case L_ControlCheckEdit
                                        Dim prilazaEdit As New CheckEdit
                                        prilazaEdit.Name = obField.FieldName
                                        ' The check box shows the field name as its own caption,
                                        ' so the item text is left unset.
                                        prilazaEdit.Text = obField.FieldName
                                        prilazaEdit.ReadOnly = True
                                        xItem.Control = prilazaEdit
                                        xItem.Name = obField.FieldName

                                    Case L_ControlDateEdit
                                        Dim dtEdit As New DateEdit
                                        dtEdit.Name = obField.FieldName
                                        dtEdit.ReadOnly = True
                                        xItem.Control = dtEdit
                                        xItem.Name = obField.FieldName
                                        xItem.Text = String.Format(L_LabelRead, obField.FieldName)

                                End Select
                            End If
                        Next
                    Next

                End If

            End If
        Catch ex As Exception
            ' Errors are shown with an information icon and the method returns, keeping any items
            ' already added.
            System.Windows.Forms.MessageBox.Show(String.Format(L_MSG_ErrorCreateControlsConfig, ex.Message), L_TITLE_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the field list for the lead's book. It takes the base fields when the template has
    ''' any, otherwise all template fields sorted by tab index. It then adds missing mandatory
    ''' fields and removes every grid-section field. Any failure, including a Nothing lead, returns
    ''' Nothing.
    ''' </summary>
    Public Function ObtenerCampos() As CLS_Template_Field_Collection
        Try
            Dim ObjBook = New CLS_Book().GetBook(currentEBookLead.BookId)

            Dim oTemplate = New CLS_Template(ObjBook.TemplateId)
            Dim mandatoryFields = CLS_Template_Field_Collection.getMadatoryFields(CLS_Template_Field_Collection.getTemplateFields(oTemplate.Id))
            Dim ObjFields = CLS_Template_Field_Collection.SortFieldsByTabIndex(CLS_Template_Field_Collection.getTemplateFields(oTemplate.Id))

            Dim mBaseFields = CLS_Template_Field_Collection.getBaseFields(oTemplate.Fields)

            If mBaseFields IsNot Nothing Then
                If mBaseFields.Count > 0 Then
                    ObjFields = mBaseFields
                End If
            End If

            If mandatoryFields IsNot Nothing AndAlso mandatoryFields.Count > 0 Then
                For Each bField As CLS_Template_Fields In mandatoryFields
                    ' Contains is given the field name, so a mandatory field already present under
                    ' that name is not added twice.
                    If Not ObjFields.Contains(bField.FieldName) Then
                        ObjFields.Add(bField)
                    End If
                Next
            End If


            Dim cFields As New CLS_Template_Field_Collection

            ' Grid fields are gathered first and removed in a second loop, because removing from
            ' ObjFields while enumerating it would throw.
            For Each Field As CLS_Template_Fields In ObjFields
                If (Field.SectionType = L_SectionTypeGrid) Then

                    cFields.Add(Field)
                End If
            Next
            For Each oField As CLS_Template_Fields In cFields
                If oField.SectionType = L_SectionTypeGrid Then
                    ObjFields.Remove(oField)

                End If
            Next
            Return ObjFields
        Catch
            Return Nothing
        End Try
    End Function

#Disable Warning IDE1006 ' Estilos de nombres
    ''' <summary>
    ''' Returns one aliased column per template field, each starting with a comma. For fields
    ''' Cliente and Monto it gives ",datadoc.Cliente as CPV_Cliente ,datadoc.Monto as CPV_Monto ". A
    ''' Nothing field list makes the loop throw, and the result is an empty string.
    ''' </summary>
    Public Function GetFieldsQuery() As String
#Enable Warning IDE1006 ' Estilos de nombres
        Dim ObjFields As CLS_Template_Field_Collection
        Dim _return As String = String.Empty
        Try

            ObjFields = ObtenerCampos()

            For Each oField As CLS_Template_Fields In ObjFields
                _return += String.Format(",datadoc.{0} as CPV_{0} ", oField.FieldName)
            Next

        Catch
            Return String.Empty
        End Try

        Return _return
    End Function

    ''' <summary>
    ''' Copies currentRow values into the controls made by CreateControlsConfig, matching each one
    ''' by control name. currentRow must hold every listed field as a column. If it is Nothing or
    ''' lacks a column, the error is shown in a message box.
    ''' </summary>
    Public Sub LoadDataOnControls()
        Dim obField As CLS_Template_Fields
        Try
            If currentEBookLead IsNot Nothing Then

                If Not IsDBNull(currentEBookLead.CamposValidacionSustitucion) AndAlso Not String.IsNullOrWhiteSpace(currentEBookLead.CamposValidacionSustitucion) Then
                    Dim arrCampos = currentEBookLead.CamposValidacionSustitucion.Split(",")
                    Dim mCampos = ObtenerCampos()

                    Dim xGroup = LayoutControlGroupCampos

                    For Each campo In arrCampos
                        Dim myItem As String = campo

                        For Each obField In mCampos
                            If obField.FieldName = myItem Then

                                For Each item As LayoutControlItem In LayoutControlGroupCampos.Items
                                    If item.Control IsNot Nothing AndAlso item.Control.Name = obField.FieldName Then
                                        Select Case obField.FieldType
                                            Case L_ControlMemoEdit
                                                ' Memo, spin and date editors all take the value as
                                                ' text, so a DBNull value becomes an empty string.
                                                item.Control.Text = currentRow(obField.FieldName).ToString()

                                            Case L_ControlSpinEdit
                                                item.Control.Text = currentRow(obField.FieldName).ToString()

                                            Case L_ControlCheckEdit

                                                Dim prilazaEdit As New CheckEdit

                                                prilazaEdit = item.Control
                                                ' A DBNull value unchecks the box, and any other
                                                ' value is converted to Boolean at run time.
                                                prilazaEdit.Checked = If(Not IsDBNull(currentRow(obField.FieldName)), currentRow(obField.FieldName), False)
                                                item.Control = prilazaEdit

                                            Case L_ControlDateEdit
                                                item.Control.Text = currentRow(obField.FieldName).ToString()
                                        End Select
                                    End If

                                Next

                            End If
                        Next
                    Next

                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
