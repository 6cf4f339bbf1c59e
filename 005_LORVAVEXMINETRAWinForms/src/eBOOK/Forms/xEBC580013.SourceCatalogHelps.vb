' Lets the user configure a subset record: its code and title, a source catalog (book, view or
' report), an optional detail catalog linked by relationship fields, a filter, an email template,
' a signature cycle and a set of permission and button flags. Each picker stores the chosen
' record's key in the control's Tag and its readable name in Text. SetObject later copies those
' Tags and the checkbox states onto mSubset. cboSourceType drives most of the logic: index 1 means
' book, 2 view (collection) and 3 report. The filter picker needs a source type and a source
' catalog to be chosen first, because the filter dialog is keyed by a template derived from that
' source.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraLayout.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBOOK

Namespace eBook.Forms
    Partial Public Class xEBC580013
        Inherits eBookGeneralRibbonForm

#Region "Properties"

#End Region

#Region "Methods"
        ''' <summary>
        ''' Asigna los valores a la entidad
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetObject()
            ' Any conversion error here, such as a non-numeric Tag, is shown to the user. The
            ' properties assigned before the failure keep their new values.
            Try
                With Me.mSubset
                    ' Code and title are trimmed here; IsValid rejects text that is only white space.
                    .Code = txtCode.Text.Trim
                    .Title = Me.txtTitle.Text.Trim
                    ' The checkbox states are copied one to one onto the matching boolean flags of
                    ' mSubset.
                    .AllowNew = Me.prilazaAllowNew.Checked
                    .AllowEdit = Me.prilazaAllowEdit.Checked
                    .AllowDelete = Me.prilazaAllowDelete.Checked
                    .AllowEditOnGrid = Me.prilazaAllowEditGrid.Checked
                    .DisplayEmailButton = Me.prilazaEmailButton.Checked
                    .DisplayExcelButton = Me.prilazaExcelButton.Checked
                    .DisplayPreviewButton = Me.prilazaPrintPreviewButton.Checked
                    .ReadOnly = Me.prilazaReadOnly.Checked
                    ' CInt on a Boolean gives -1 for True and 0 for False, so a checked PDF box
                    ' stores -1 in GenerateFile.
                    .GenerateFile = CInt(Me.prilazaPdf.Checked)
                    ' The lookup keys are only written when a picker has put a key in the Tag. If
                    ' nothing was picked, mSubset keeps whatever value it already had.
                    If Me.txtEmailTemplate.Tag IsNot Nothing Then  'Se asigna solo si se selecciono una plantilla
                        .EmailTemplate = CInt(Me.txtEmailTemplate.Tag)
                    End If
                    If Me.txtCicloDeFirma.Tag IsNot Nothing Then
                        .IdCicloDeFirmas = CInt(Me.txtCicloDeFirma.Tag)
                    End If
                    If Me.txtFilter.Tag IsNot Nothing Then  'Se asigna solo si se selecciono un filtro
                        .FilterId = CInt(Me.txtFilter.Tag)
                    End If
                    .MultiSelect = Me.prilazaMultiSelection.Checked
                    If Me.txtSourceCatalog.Tag IsNot Nothing Then   'Se asigna solo cuando se ha seleccionado un catalogo fuente
                        .SourceId = CInt(Me.txtSourceCatalog.Tag)
                    End If
                    ' The raw combo position is stored as the type code: 0 is no source, then 1
                    ' book, 2 view and 3 report, matching the Select Case branches in the help
                    ' methods.
                    .SourceType = Me.cboSourceType.SelectedIndex
                    .SourceDetail = Me.prilazaIsRelationship.Checked
                    ' The detail key is assigned from the Tag without CInt, so VB's implicit
                    ' conversion applies when the Tag holds a value.
                    If Me.txtSourceCatalogDetail.Tag IsNot Nothing Then
                        .SourceIdDetail = Me.txtSourceCatalogDetail.Tag
                    End If
                    .SourceTypeDetail = Me.cboSourceTypeDetail.SelectedIndex
                    ' The relationship field names are trimmed the same way as Code and Title.
                    .RelationShipFieldDet = Me.txtDetRelationField.Text.Trim
                    .RelationShipFieldEnc = Me.txtEncRelationField.Text.Trim
                End With
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' Checks the two required fields in order and stops at the first empty one, moving focus
        ''' to it. If an exception reaches the Catch, the function ends without a Return and yields
        ''' the Boolean default, False.
        ''' </summary>
        Private Function IsValid() As Boolean
            Try
                ' IsNullOrWhiteSpace treats Nothing, "" and "   " as missing, which is consistent
                ' with the Trim applied in SetObject.
                If String.IsNullOrWhiteSpace(Me.txtCode.Text) Then
                    MessageBox.Show("eBOOK.InternalBooks.xEBC580013.msg.NotCode")
                    Me.txtCode.Focus()
                    Return False
                End If
                If String.IsNullOrWhiteSpace(Me.txtTitle.Text) Then
                    MessageBox.Show("eBOOK.InternalBooks.xEBC580013.msg.NotTitle")
                    Me.txtTitle.Focus()
                    Return False
                End If
                Return True
            Catch ex As Exception
                MessageBox.Show(
                    String.Format(
                        "eBOOK.InternalBooks.xEBC580013.msg.ErrorValid",
                        ex.Message
                    )
                )
            End Try
        End Function

        ''' <summary>
        ''' Obtiene la descripción del catalogo relacionado con los datos dependientes.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetCatalogDetDescription() As String
            ' Stays empty when the guard fails or when SourceTypeDetail is not 1, 2 or 3.
            Dim Returned As String = String.Empty
            Try
                ' The guard needs a non-zero master SourceType and a positive detail key, but the
                ' branch chosen below depends on SourceTypeDetail. For example, SourceType=1,
                ' SourceTypeDetail=2 and SourceIdDetail=7 returns the Description of CLS_View(7).
                If Me.Subset IsNot Nothing AndAlso Me.Subset.SourceType <> 0 AndAlso Me.Subset.SourceIdDetail > 0 Then
                    Select Case Me.Subset.SourceTypeDetail
                        Case 1
                            'Libro
                            Dim book As DeclareEntityObject = New CLS_Book().GetBook(Me.Subset.SourceIdDetail)
                            ' If GetBook returns Nothing, reading Name throws and the Catch below
                            ' reports it, so the method returns an empty string.
                            Returned = book.Name
                        Case 2
                            'coleccion
                            Dim view As New CLS_View(Me.Subset.SourceIdDetail)
                            Returned = view.Description
                        Case 3
                            'reporte
                            Returned = New CLS_ReportBAL().GetReportName(Me.Subset.SourceIdDetail)
                    End Select
                End If
            Catch ex As Exception
                MessageBox.Show(
                    String.Format(
                        "eBOOK.InternalBooks.xEBC580013.msg.ItExceptionCatalogChildData",
                        ex.Message
                    )
                )

            End Try
            Return Returned
        End Function

        ''' <summary>
        ''' Loads the button entity for this program, its SOURCEDET section and the current Subset
        ''' Id. The loaded object is not used further here, and the function yields the Boolean
        ''' default.
        ''' </summary>
        Private Function EditCompChildBO() As Boolean
            Try
                Dim button As New CLS_Button
                button.GetEntityObject(CLS_ButtonInfo.eProgramName.xEBC580013.ToString, CLS_ButtonInfo.eSectionProgramName.SOURCEDET.ToString, Subset.Id)
            Catch ex As Exception
                MessageBox.Show(
                    String.Format(
                        "eBOOK.InternalBooks.xEBC580013.msg.ItExceptionObjectButtonBO",
                        ex.Message
                    )
                )
            End Try
        End Function
#End Region

#Region "Catalog Help"

        ''' <summary>
        ''' Muestra la ayuda del catalogo fuente segun el tipo de fuente seleccionado
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub GetCatalogHelp()
            ' The same type-to-picker mapping is used in CatalogHelpDet, but applied here to the
            ' master source box.
            Try
                ' Index 0 means no source type, so no picker can be chosen and a message is shown
                ' instead.
                If Me.cboSourceType.SelectedIndex > 0 Then
                    Select Case Me.cboSourceType.SelectedIndex
                        Case 1
                            CLS_BasicHelps.BookHelp(Me.txtSourceCatalog)
                        Case 2
                            CLS_BasicHelps.ViewHelp(Me.txtSourceCatalog)
                        Case 3
                            CLS_BasicHelps.ReportHelp(Me.txtSourceCatalog)
                    End Select

                    ' Runs after the picker, using whatever key ended up in the Tag. CInt(Nothing)
                    ' is 0 in VB, so if no catalog was chosen the options are computed for key 0.
                    OptionsByCatalogsType(Me.cboSourceType.SelectedIndex, CInt(Me.txtSourceCatalog.Tag))
                Else
                    MessageBox.Show("eBOOK.InternalBooks.xEBC580013.msg.NotSelectCollectionDet")
                End If
            Catch ex As Exception
                MessageBox.Show(
                    String.Format(
                        "eBOOK.InternalBooks.xEBC580013.msg.ItExceptionCatalog",
                        ex.Message
                    )
                )

            End Try
        End Sub

#End Region

#Region "Filter Help"

        ''' <summary>
        ''' Muestra la ventana para seleccionar el filtro que ser asignado con el que se generara el subconjunto
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub GetFilterHelp()
            ' The preconditions are checked outermost first: a source type, then a positive
            ' numeric source key. Each failed check moves focus to the control that needs input.
            Try
                ' Holds the template key passed to the filter dialog; how it is obtained depends
                ' on the source type.
                Dim templateKey As Integer
                If Me.cboSourceType.SelectedIndex > 0 Then
                    ' IsNumeric is tested before CInt so a non-numeric Tag reaches the message
                    ' branch instead of raising a cast exception. AndAlso short-circuits, so CInt
                    ' is never applied to Nothing.
                    If Me.txtSourceCatalog.Tag IsNot Nothing AndAlso IsNumeric(txtSourceCatalog.Tag) AndAlso CInt(Me.txtSourceCatalog.Tag) > 0 Then
                        Select Case Me.cboSourceType.SelectedIndex
                            Case 1 ' para libros
                                ' A book's filters belong to its template, so the book is loaded
                                ' to read its TemplateId. For example, a book with key 12 and
                                ' TemplateId 40 opens the dialog with Template=40.
                                templateKey = New CLS_Book().GetBook(CInt(Me.txtSourceCatalog.Tag)).TemplateId
                            Case 2 ' para colecciones
                                ' For a view, the selected catalog key itself is used as the
                                ' template key.
                                templateKey = CInt(Me.txtSourceCatalog.Tag)
                            Case Else
                                ' Reports (index 3) have no filter, so the method leaves without
                                ' opening the dialog.
                                Return
                        End Select
                        Using catalogFilterForm As New xEBC440013

                            'Se configura la ventana del filtro para poder generar el subconjunto
                            catalogFilterForm.AllowVariableFilters = True
                            catalogFilterForm.Template = templateKey
                            catalogFilterForm.ShowSelectionPanel = True

                            ' The filter is only replaced when the dialog closes with OK and a
                            ' filter is selected. Otherwise the previous Tag and Text stay
                            ' unchanged, and a subset may keep no filter at all.
                            If catalogFilterForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                'Se asigna la llave del filtro seleccionado
                                If catalogFilterForm.SelectedFilter IsNot Nothing Then
                                    'Se cambia la validacion del filtro ya que se pueden generar subconjuntos sin filtro.
                                    Me.txtFilter.Tag = catalogFilterForm.SelectedFilter.FilterId
                                    Me.txtFilter.Text = catalogFilterForm.SelectedFilter.FilterDescription
                                End If
                            End If
                        End Using

                    Else
                        MessageBox.Show("eBOOK.InternalBooks.xEBC580013.msg.NotSourceFilter")
                        Me.txtSourceCatalog.Focus()
                    End If
                Else
                    MessageBox.Show("eBOOK.InternalBooks.xEBC580013.msg.NotSelectSource")
                    Me.cboSourceType.Focus()
                End If
            Catch ex As Exception
                MessageBox.Show(
                    String.Format(
                        "eBOOK.InternalBooks.xEBC580013.msg.ItExceptionFilter",
                        ex.Message
                    )
                )
            End Try
        End Sub

#End Region

#Region "Template Help"

        Private Sub GetEmailTemplateHelp()
            Try
                ' The help table is expected to hold the key in column 0 and the display name in
                ' column 1. Both column names are read from the table rather than fixed by name.
                Dim DT As DataTable = New CLS_EmailTemplate().GetSimpleHelpTable()
                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                    Dim emailTemplateDR As DataRow = LORVAVEX.EVRERA.Funciones.ayudaF4x_(
                        DT,
                        String.Empty,
                        "eBOOK.InternalBooks.xEBC580013.msg.helpemailTable",
                        DT.Columns(0).ColumnName,
                        "eBOOK.InternalBooks.xEBC580013.msg.helpemail",
                        DT.Columns(1).ColumnName,
                        "eBOOK.InternalBooks.xEBC580013.msg.helptitle",
                        String.Empty,
                        String.Empty,
                        String.Empty,
                        String.Empty
                    )
                    ' A Nothing row means the user closed the picker without choosing, so the
                    ' current template is kept.
                    If emailTemplateDR IsNot Nothing Then
                        ' Se almacena en el tag la llave y el nombre del email
                        Me.txtEmailTemplate.Tag = emailTemplateDR(DT.Columns(0).ColumnName)
                        ' The displayed name is trimmed; the key in the Tag is stored without
                        ' conversion and is converted later by CInt in SetObject.
                        Me.txtEmailTemplate.Text = emailTemplateDR(DT.Columns(1).ColumnName).ToString.Trim
                    End If
                Else
                    ' An empty table shows a message instead of opening an empty picker.
                    MessageBox.Show("eBOOK.InternalBooks.xEBC580013.msg.NoRegTemplate")
                End If

            Catch ex As Exception
                Console.WriteLine(
                    String.Format(
                        "eBOOK.InternalBooks.xEBC580013.msg.ExceptionHelpEmail",
                        ex.Message
                    )
                )
                ' Unlike the other helpers, this one logs to the console and rethrows instead of
                ' showing a message, so the caller must handle the exception.
                Throw ex
            End Try
        End Sub
#End Region

#Region "Event Sub Set"

        ''' <summary>
        ''' Enables options according to the source type: only books (1) and views (2) allow
        ''' editing, new, delete, email and read-only settings. Excel, multi-selection, preview and
        ''' signature cycle stay enabled for every type, including reports.
        ''' </summary>
        Private Sub txtSubset_EditValueChanged()
            Try
                ' For index 0 or 3 this evaluates to False, which disables the filter box as well.
                Me.txtFilter.Enabled = (cboSourceType.SelectedIndex = 1) OrElse (cboSourceType.SelectedIndex = 2)
                Me.prilazaAllowNew.Enabled = (cboSourceType.SelectedIndex = 1) OrElse (cboSourceType.SelectedIndex = 2)
                Me.prilazaAllowEdit.Enabled = (cboSourceType.SelectedIndex = 1) OrElse (cboSourceType.SelectedIndex = 2)
                Me.prilazaAllowDelete.Enabled = (cboSourceType.SelectedIndex = 1) OrElse (cboSourceType.SelectedIndex = 2)
                Me.prilazaAllowEditGrid.Enabled = (cboSourceType.SelectedIndex = 1) OrElse (cboSourceType.SelectedIndex = 2)
                Me.prilazaExcelButton.Enabled = True
                Me.prilazaMultiSelection.Enabled = True
                Me.prilazaPrintPreviewButton.Enabled = True
                Me.prilazaEmailButton.Enabled = (cboSourceType.SelectedIndex = 1) OrElse (cboSourceType.SelectedIndex = 2)
                Me.txtEmailTemplate.Enabled = (cboSourceType.SelectedIndex = 1) OrElse (cboSourceType.SelectedIndex = 2)
                Me.txtCicloDeFirma.Enabled = True
                Me.prilazaReadOnly.Enabled = (cboSourceType.SelectedIndex = 1) OrElse (cboSourceType.SelectedIndex = 2)
                ' inicio  se coloca el siguiente codigo para que la seccion relacion sea siempre visible
                Me.layGroupMaster_.Visibility = LayoutVisibility.Always
                ' fin  se coloca el siguiente codigo para que la seccion relacion sea siempre visible
            Catch ex As Exception
                MessageBox.Show(
                    String.Format(
                        "eBOOK.InternalBooks.xEBC580013.msg.ExceptionSelectedIndex",
                        ex.Message
                    )
                )
            End Try
        End Sub

        ''' <summary>
        ''' Hides the master relationship group that txtSubset_EditValueChanged forces to be
        ''' visible.
        ''' </summary>
        Private Sub txtSubset_EditValueCommit()
            Try
                Me.layGroupMaster_.Visibility = LayoutVisibility.Never
            Catch ex As Exception
                MessageBox.Show(
                    String.Format(
                        "eBOOK.InternalBooks.xEBC580013.msg.ExceptionEditValueCommit",
                        ex.Message
                    )
                )
            End Try
        End Sub

        ''' <summary>
        ''' Shows or hides the detail-catalog layout items and mirrors the checkbox onto
        ''' Subset.SourceDetail. The visibility changes come first, so they still take effect if the
        ''' Subset assignment throws; any exception is ignored without a message.
        ''' </summary>
        Private Sub prilazaEsRelacion_CheckedChanged()
            Try
                If Me.prilazaIsRelationship.Checked Then
                    Me.Layout9.Visibility = LayoutVisibility.Always
                    Me.layItemRelatDet.Visibility = LayoutVisibility.Always
                    Me.Subset.SourceDetail = True
                Else
                    Me.Layout9.Visibility = LayoutVisibility.Never
                    Me.layItemRelatDet.Visibility = LayoutVisibility.Never
                    Me.Subset.SourceDetail = False
                End If
            Catch ex As Exception
            End Try
        End Sub

#End Region

#Region "Event Help"

        ''' <summary>
        ''' se llena con la ayuda del catalogo los datos dependientes
        ''' </summary>
        Private Sub CatalogHelpDet()
            Try
                ' Mirrors GetCatalogHelp for the detail box, but writes the chosen type and key
                ' straight into Subset instead of waiting for SetObject.
                If Me.cboSourceTypeDetail.SelectedIndex > 0 Then
                    Select Case Me.cboSourceTypeDetail.SelectedIndex
                        Case 1
                            CLS_BasicHelps.BookHelp(Me.txtSourceCatalogDetail)
                        Case 2
                            CLS_BasicHelps.ViewHelp(Me.txtSourceCatalogDetail)
                        Case 3
                            CLS_BasicHelps.ReportHelp(Me.txtSourceCatalogDetail)
                    End Select
                    ' These assignments run even if the user cancelled the picker, so
                    ' SourceIdDetail takes whatever value the Tag currently holds.
                    Subset.SourceTypeDetail = cboSourceTypeDetail.SelectedIndex
                    Subset.SourceIdDetail = Me.txtSourceCatalogDetail.Tag
                Else
                    MessageBox.Show("eBOOK.InternalBooks.xEBC580013.msg.NotSelectCollectionDet")
                End If
            Catch ex As Exception
                MessageBox.Show(
                    String.Format(
                        "eBOOK.InternalBooks.xEBC580013.msg.ItExceptionCatalog",
                        ex.Message
                    )
                )
            End Try
        End Sub


#End Region
    End Class
End Namespace
