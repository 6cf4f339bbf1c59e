' This partial form class moves a subset's settings between the editor controls and the _Subset
' object, checks its code and title, and opens lookups for its source, filter and email template.
' Each lookup keeps the chosen id in its editor's Tag, and Fill_Subset reads those Tags back. The
' cboSourceType index steers the whole flow: it picks the source lookup, decides how the filter
' template is found, and decides which options are enabled. The user must pick a source type, then
' a source, before a filter can be chosen.
Imports DevExpress.XtraLayout.Utils

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook.Forms
Partial Public Class xEBC580012
    Inherits eBookGeneralRibbonForm
#Region "Properties"
    ''' <summary>
    ''' SetSourceHelp sets this layout item to Always and SetSourceUnHelp sets it to Never.
    ''' </summary>
    Friend WithEvents slotFuente As DevExpress.XtraLayout.LayoutControlItem
#End Region
#Region "Methods"
    ''' <summary>
    ''' Text values are trimmed before they are stored. Fields backed by a Tag are assigned only
    ''' when that Tag is not Nothing, so an empty lookup leaves the value already in _Subset
    ''' unchanged. A Tag that CInt cannot convert raises an error, which is shown in a message box,
    ''' and _Subset keeps whatever was assigned before that point.
    ''' </summary>
    Private Sub Fill_Subset()
        Try
            With _Subset
                .Code = sbeSubsetCode.Text.Trim
                .Title = sbeSubsetTitle.Text.Trim
                .AllowNew = cheNew.Checked
                .AllowEdit = cheEdit.Checked
                .AllowDelete = cheDelete.Checked
                .AllowEditOnGrid = cheEditGrid.Checked
                .DisplayEmailButton = cheMail.Checked
                .DisplayExcelButton = cheExcel.Checked
                .DisplayPreviewButton = chePreview.Checked
                .ReadOnly = cheReadOnly.Checked
                If sbeEmailTemplate.Tag IsNot Nothing Then
                    .EmailTemplate = CInt(sbeEmailTemplate.Tag)
                End If
                If lkeFirmas.Tag IsNot Nothing Then
                    .IdCicloDeFirmas = CInt(lkeFirmas.Tag)
                End If
                If sbeFilter.Tag IsNot Nothing Then
                    .FilterId = CInt(sbeFilter.Tag)
                End If
                .MultiSelect = cheMultiSelect.Checked

                If sbeSourceName.Tag IsNot Nothing Then
                    .SourceId = CInt(sbeSourceName.Tag)
                End If
                ' The raw combo index is stored as SourceType. SourceHelp maps 1 to books, 2 to
                ' views and 3 to reports, and 0 means no type has been chosen.
                .SourceType = cboSourceType.SelectedIndex
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when both code and title contain something besides whitespace. If an
    ''' exception is caught, the message is shown and the function falls through to its default
    ''' value, False.
    ''' </summary>
    Private Function Validate_Subset() As Boolean
        Try
            ' A value made only of spaces is rejected here, matching the trimmed value that
            ' Fill_Subset stores.
            If String.IsNullOrWhiteSpace(sbeSubsetCode.Text) Then
                MessageBox.Show("Debe ingresar un código válido para el Subconjunto")
                sbeSubsetCode.Focus()
                Return False : Exit Function
            End If
            If String.IsNullOrWhiteSpace(sbeSubsetTitle.Text) Then
                MessageBox.Show("Debe ingresar un valor válido para el título del Subconjunto")
                sbeSubsetTitle.Focus()
                Return False : Exit Function
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la validación del Subconjunto: {0}", ex.Message))
        End Try
    End Function

    Private Sub SourceHelp()
        Try
            ' Index 0 is treated as "nothing selected". An index above 3 matches no case and does
            ' nothing.
            If cboSourceType.SelectedIndex > 0 Then
                Select Case cboSourceType.SelectedIndex
                    Case 1
                        CLS_BasicHelps.BookHelp(sbeSourceName)
                    Case 2
                        CLS_BasicHelps.ViewHelp(sbeSourceName)
                    Case 3
                        CLS_BasicHelps.ReportHelp(sbeSourceName)
                End Select
            Else
                MessageBox.Show("Debe seleccionar el tipo de fuente.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("No fue posible obtener la Ayuda para la Fuente del Conjunto. Error: {0}", ex.Message))
        End Try
    End Sub

    Private Sub FilterHelp()
        Try
            If cboSourceType.SelectedIndex > 0 Then

                ' The filter lookup needs a source id. For example, a Tag of "0" or a Tag that is
                ' not numeric leads to the "Debe seleccionar un libro" message.
                If sbeSourceName.Tag IsNot Nothing AndAlso IsNumeric(sbeSourceName.Tag) _
                    AndAlso CInt(sbeSourceName.Tag) > 0 Then
                    Dim IdTemplate As Integer
                    ' The filter dialog works from a template id. For a book (1), the id is read
                    ' from that book's TemplateId. For a view (2), the source id itself is used as
                    ' the template. A report (3) leaves without opening the dialog, which matches
                    ' SetSourceHelp disabling sbeFilter for that type.
                    Select Case cboSourceType.SelectedIndex
                        Case 1
                            IdTemplate = (New CLS_Book).GetBook(CInt(sbeSourceName.Tag)).TemplateId
                        Case 2
                            IdTemplate = CInt(sbeSourceName.Tag)
                        Case Else
                            Exit Sub
                    End Select
                    Using frm As New xEBC440013
                        With frm
                            .AllowVariableFilters = True
                            .Template = IdTemplate
                            .ShowSelectionPanel = True
                            ' Only OK with a filter selected replaces the filter's Tag and text.
                            ' Cancelling keeps the previous filter.
                            If .ShowDialog() = DialogResult.OK Then
                                If .SelectedFilter IsNot Nothing Then
                                    sbeFilter.Tag = .SelectedFilter.FilterId
                                    sbeFilter.Text = .SelectedFilter.FilterDescription
                                End If
                            End If
                        End With
                    End Using
                Else
                    MessageBox.Show("Debe seleccionar un libro.")
                    sbeSourceName.Focus()
                    Exit Sub
                End If
            Else
                MessageBox.Show("Debe seleccionar el tipo de fuente.")
                cboSourceType.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("No fue posible obtener la Ayuda para el filtro del Conjunto. Error: {0}", ex.Message))
        End Try
    End Sub

    Private Sub EmailTemplateHelp()
        Try
            ' The help table is expected to hold the template id in column 0 and its description
            ' in column 1. Those column names are passed to ayudaF4x_, and the returned row is
            ' read by the same names.
            Dim dt As DataTable = (New CLS_EmailTemplate).GetSimpleHelpTable
            Dim dr As DataRow
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                dr = LORVAVEX.EVRERA.Funciones.ayudaF4x_(dt, String.Empty, "Ayuda de Plantillas de Correo Electrónico", _
                                                       dt.Columns(0).ColumnName, "Id. Plantilla", _
                                                       dt.Columns(1).ColumnName, "Plantilla", _
                                                       String.Empty, String.Empty, String.Empty, String.Empty)
                If dr IsNot Nothing Then
                    sbeEmailTemplate.Tag = dr(dt.Columns(0).ColumnName)
                    sbeEmailTemplate.Text = dr(dt.Columns(1).ColumnName).ToString.Trim
                End If
            Else
                MessageBox.Show("No existen Plantillas de Correo Electrónico definidas en el sistema.")
            End If
        Catch ex As Exception
            ' Unlike the other lookups in this class, this one writes the error to the console and
            ' rethrows it, so the caller must handle the exception.
            Console.WriteLine(String.Format("Error al obtener datos de ayuda de las Plantillas de Correo. Error: {0}", ex.Message))
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Options that depend on a book or a view source are enabled only for index 1 or 2. Excel,
    ''' multi-select, preview and the signature-cycle lookup are always enabled. Disabling a check
    ''' box does not clear it, and Fill_Subset still copies its Checked value.
    ''' </summary>
    Private Sub SetSourceHelp()
        Try
            sbeFilter.Enabled = (cboSourceType.SelectedIndex = 1 OrElse cboSourceType.SelectedIndex = 2)
            cheNew.Enabled = (cboSourceType.SelectedIndex = 1 OrElse cboSourceType.SelectedIndex = 2)
            cheEdit.Enabled = (cboSourceType.SelectedIndex = 1 OrElse cboSourceType.SelectedIndex = 2)
            cheDelete.Enabled = (cboSourceType.SelectedIndex = 1 OrElse cboSourceType.SelectedIndex = 2)
            cheEditGrid.Enabled = (cboSourceType.SelectedIndex = 1 OrElse cboSourceType.SelectedIndex = 2)
            cheExcel.Enabled = True
            cheMultiSelect.Enabled = True
            chePreview.Enabled = True
            cheMail.Enabled = (cboSourceType.SelectedIndex = 1 OrElse cboSourceType.SelectedIndex = 2)
            sbeEmailTemplate.Enabled = (cboSourceType.SelectedIndex = 1 OrElse cboSourceType.SelectedIndex = 2)
            lkeFirmas.Enabled = True
            cheReadOnly.Enabled = (cboSourceType.SelectedIndex = 1 OrElse cboSourceType.SelectedIndex = 2)
            slotFuente.Visibility = LayoutVisibility.Always
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al Acomodar Controles de Ayuda. Error: {0}", ex.Message))
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Only the source layout item is hidden. Control enabled states and the stored Tags are left
    ''' as they are.
    ''' </summary>
    Private Sub SetSourceUnHelp()
        Try
            slotFuente.Visibility = LayoutVisibility.Never
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al Ocultar Controles de Ayuda. Error: {0}", ex.Message))
            Exit Sub
        End Try
    End Sub
#End Region

End Class
End Namespace
