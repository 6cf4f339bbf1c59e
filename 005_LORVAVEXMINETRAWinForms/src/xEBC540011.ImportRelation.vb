' Drives the final wizard step that ties three books together: a header book, a detail book and an
' import book chosen in three combo boxes. LoadHeaderForm and LoadDetailForm fetch each selected
' book and fill footer panels with its template fields sorted by tab index. When the user moves
' forward, ValidateEnd calls ValidateRelation, then copies the three book ids and the rows of
' three relation tables into one CLS_HEADERDETAILBOOKIMPORT. It saves that object and closes the
' form with an OK result. The shared bEnableEvents flag keeps ValidateEnd from running while it is
' already running.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Imports DevExpress.XtraEditors
Imports DevExpress.utils


Partial Public Class xEBC540011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm





#Region "METODOS"
#Region "METODOS PRIVADOS"


    Private Sub LoadHeaderForm()
        Try
            ' A book is loaded only when the combo holds a numeric value above zero. For example,
            ' a value of 12 loads book 12, while Nothing, 0 or a non-numeric value leaves the
            ' header panel as it was. The two blocks are independent, so the import panel can
            ' still load when the header one is skipped.
            If cmbLibroEncabezado.SelectedValue IsNot Nothing AndAlso IsNumeric(cmbLibroEncabezado.SelectedValue) AndAlso CInt(cmbLibroEncabezado.SelectedValue) > 0 Then
                Me.FooterFormHeader.Book = New CLS_Book().GetBook(CInt(cmbLibroEncabezado.SelectedValue))
                Me.FooterFormHeader.GroupControl1.Text = Me.FooterFormHeader.Book.Name
                ' Template fields are fetched for the book's template and reordered by tab index
                ' before being assigned; the header panel passes the "BookID" argument.
                Me.FooterFormHeader.Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(CLS_Template_Field_Collection.getTemplateFields(Me.FooterFormHeader.Book.TemplateId, "BookID"))
            End If

            If cmbLibroImportacion.SelectedValue IsNot Nothing AndAlso IsNumeric(cmbLibroImportacion.SelectedValue) AndAlso CInt(cmbLibroImportacion.SelectedValue) > 0 Then
                Me.FooterFormImportFields.Book = New CLS_Book().GetBook(CInt(cmbLibroImportacion.SelectedValue))
                Me.FooterFormImportFields.GroupControl1.Text = Me.FooterFormImportFields.Book.Name
                Me.FooterFormImportFields.Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(CLS_Template_Field_Collection.getTemplateFields(Me.FooterFormImportFields.Book.TemplateId, "BookID"))
            End If

        Catch ex As Exception
            ' Any exception is reported and stops the rest of the method, so a failure in the
            ' first block leaves the import panel unfilled.
            MessageBox.Show("Error al cargar informacion para relaciones: " + ex.Message)
        End Try
    End Sub

    Private Sub LoadDetailForm()
        Try
            If cmbLibroDetalle.SelectedValue IsNot Nothing AndAlso IsNumeric(cmbLibroDetalle.SelectedValue) AndAlso CInt(cmbLibroDetalle.SelectedValue) > 0 Then
                Me.FooterFormDetail.Book = New CLS_Book().GetBook(CInt(cmbLibroDetalle.SelectedValue))
                Me.FooterFormDetail.GroupControl1.Text = Me.FooterFormDetail.Book.Name
                Me.FooterFormDetail.Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(CLS_Template_Field_Collection.getTemplateFields(Me.FooterFormDetail.Book.TemplateId, "BookID"))
            End If

            If cmbLibroImportacion.SelectedValue IsNot Nothing AndAlso IsNumeric(cmbLibroImportacion.SelectedValue) AndAlso CInt(cmbLibroImportacion.SelectedValue) > 0 Then
                Me.FooterFormImportFields2.Book = New CLS_Book().GetBook(CInt(cmbLibroImportacion.SelectedValue))
                Me.FooterFormImportFields2.GroupControl1.Text = Me.FooterFormImportFields2.Book.Name
                ' Unlike the import panel in LoadHeaderForm, which passes "BookID", this second
                ' import panel passes "BookAccessID" when fetching the same book's template
                ' fields.
                Me.FooterFormImportFields2.Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(CLS_Template_Field_Collection.getTemplateFields(Me.FooterFormImportFields2.Book.TemplateId, "BookAccessID"))
            End If

        Catch ex As Exception
            MessageBox.Show("Error al cargar informacion para relaciones: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when all three combos hold a numeric id above zero and the header
    ''' relations table has at least one row. Checks run in the order detail, header, import, and
    ''' the first failure shows its message and returns False.
    ''' </summary>
    Private Function ValidateRelation() As Boolean
        Try

            'Libro detalle
            If cmbLibroDetalle.SelectedValue Is Nothing Then
                MessageBox.Show("Debe seleccionar el libro detalle")
                Return False
            Else
                If Not IsNumeric(cmbLibroDetalle.SelectedValue) OrElse CInt(cmbLibroDetalle.SelectedValue) <= 0 Then
                    MessageBox.Show("Debe seleccionar el libro detalle")
                    Return False
                End If
            End If


            'Libro encabezado
            If cmbLibroEncabezado.SelectedValue Is Nothing Then
                MessageBox.Show("Debe seleccionar el libro de encabezado")
                Return False
            Else
                If Not IsNumeric(cmbLibroEncabezado.SelectedValue) OrElse CInt(cmbLibroEncabezado.SelectedValue) <= 0 Then
                    MessageBox.Show("Debe seleccionar el libro de encabezado")
                    Return False
                End If
            End If


            'Libro de importacio
            If cmbLibroImportacion.SelectedValue Is Nothing Then
                MessageBox.Show("Debe seleccionar el libro importación")
                Return False
            Else
                If Not IsNumeric(cmbLibroImportacion.SelectedValue) OrElse CInt(cmbLibroImportacion.SelectedValue) <= 0 Then
                    MessageBox.Show("Debe seleccionar el libro importación")
                    Return False
                End If
            End If


            'Carga de relaciones
            If GridView1 Is Nothing OrElse GridView1.Rows.Count <= 0 Then
                MessageBox.Show("Debe cargar las relaciones")
                Return False
            End If

            Return True


        Catch ex As Exception
            ' After an exception the function ends without a Return, so Visual Basic yields the
            ' default False and the caller treats the page as invalid.
            MessageBox.Show("Error al validar informacion" & ex.Message)
        End Try
    End Function

#End Region


#Region "METODOS - EVENTOS ASOCIADOS AL CONTROL"


    ''' <summary>
    ''' Page-validating handler for the wizard's last step. It acts only on forward moves; going
    ''' back leaves e.Valid untouched.
    ''' </summary>
    Private Sub ValidateEnd(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs)

        Dim newRelation As CLS_FIELDRELATION
        Dim oHdBook As CLS_HEADERDETAILBOOKIMPORT


        If bEnableEvents Then
            Try
                ' Cleared for the whole run and restored in Finally, so a nested raise of this
                ' event while saving or closing is ignored.
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor

                If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                    ' When validation fails, e.Valid is set to False below, which keeps the wizard
                    ' on this page.
                    If ValidateRelation() Then

                        'Informacion para guardar'
                        oHdBook = New CLS_HEADERDETAILBOOKIMPORT

                        oHdBook.DetailBook = CInt(cmbLibroDetalle.SelectedValue)
                        oHdBook.HeaderBook = CInt(cmbLibroEncabezado.SelectedValue)
                        oHdBook.ImportBook = CInt(cmbLibroImportacion.SelectedValue)

                        'Relaciones con el libro de encabezado
                        For Each ActualRow As DataRow In GridView1.Rows

                            newRelation = New CLS_FIELDRELATION
                            newRelation.SourceField = ActualRow.Item("SourceFIELD").ToString.Trim
                            newRelation.TargetField = ActualRow.Item("TargetField").ToString.Trim

                            oHdBook.HeaderFieldRelations.Add(newRelation)
                        Next

                        'Relaciones con el libro detalle
                        For Each ActualRow As DataRow In GridView2.Rows

                            newRelation = New CLS_FIELDRELATION
                            newRelation.SourceField = ActualRow.Item("SourceFIELD").ToString.Trim
                            newRelation.TargetField = ActualRow.Item("TargetField").ToString.Trim

                            oHdBook.DetailFieldRelations.Add(newRelation)
                        Next


                        'Relaciones del libro de importacion
                        For Each ActualRow As DataRow In GridView3.Rows

                            newRelation = New CLS_FIELDRELATION
                            newRelation.SourceField = ActualRow.Item("SourceFIELD").ToString.Trim
                            newRelation.TargetField = ActualRow.Item("TargetField").ToString.Trim

                            oHdBook.SourceRelationships.Add(newRelation)
                        Next


                        'Guardado de la informacion'
                        Try
                            ' Back is disabled, DialogResult set to OK and the form closed only
                            ' after Save returns without an exception. On failure e.Valid is False
                            ' and the user stays on the page to retry.
                            oHdBook.Save()
                            MessageBox.Show("Configuración finalizada exitosamente")
                            e.Valid = True
                            Me.xEBW120102_9.AllowBack = False
                            Me.DialogResult = System.Windows.Forms.DialogResult.OK
                            Me.Close()
                        Catch ex As Exception
                            e.Valid = False
                            MessageBox.Show(ex.Message)
                        End Try

                        'Liberamos la memoria
                        oHdBook = Nothing

                    Else
                        e.Valid = False
                    End If
                End If

            Catch ex As Exception
                ' Errors outside the save, such as a missing column in a row, are reported here
                ' without setting e.Valid.
                MessageBox.Show("Error al cambiar de pantalla: " & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If


    End Sub
#End Region



#End Region


End Class
