' Runs the event handlers of a ribbon form built around section grids and filter editors. Load
' sets up the controls, and only the first Shown event loads data and then runs post-load
' initialization. The filter button edits open a filter-picking dialog, seeded with a template id
' read from a paired text edit's Tag, and keep the chosen filter's description and id. The lookup
' delete buttons clear the selection. A cell-change handler clears row errors and, for certain row
' types, restyles a layout caption and switches a grid format rule on or off.
Namespace eBOOK.Forms
Partial Public Class xEBD620010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents lciTypeSection As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnSelectFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lciSelectFilter As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciEmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents clmnErrorCount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents clmnWarningCount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents clmnInfoCount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents clmnLoadNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents clmnSectionDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents seSectionId As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lciSectionId As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciEmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem

    Public Property ScheduleId As Integer
    

    ''' <summary>
    ''' Controls are initialized before the tab pages are reset to the first page, so the tab index
    ''' is set on containers that are already prepared. A failure is shown as a warning and does not
    ''' close the form.
    ''' </summary>
    Private Sub xForm_Load(sender As Object, e As EventArgs)
        Try
            Me.FormNameBarStaticItem.Caption = Me.Name
            Call InitializeFormControls()
            Me.lcaProductGroup.SelectedTabPageIndex = 0
            Me.lcaSampleCallSFPI.SelectedTabPageIndex = 0
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en evento load del formulario. {0}", ex.Message) , MessageBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning) 
        End Try
    End Sub

    ''' <summary>
    ''' bStart makes the data load run once, on the first time the form is shown, and never again if
    ''' the form is shown later. Data is loaded before AfterLoadingDataInitialization runs, so that
    ''' step works on loaded data.
    ''' </summary>
    Private Sub xForm_Shown(sender As Object, e As EventArgs)
        If bStart Then
            bStart = False
            Try
                Call LoadReadaptation()
                Call AfterLoadingDataInitialization()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error en evento shown del formulario. {0}", ex.Message) , MessageBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning) 
            End Try
        End If
    End Sub

    ''' <summary>
    ''' bEnableEvents keeps this handler from running again while the dialog is open or while Text
    ''' and Tag are being set. The Finally block turns it back on even when an exception was caught.
    ''' </summary>
    Private Sub CommonDxButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Dim oButtonEdit As DevExpress.XtraEditors.ButtonEdit
                ' The template id starts at 0. It stays 0 when the sender is neither filter edit,
                ' or when the paired Tag is missing, not numeric or not positive, and then no
                ' dialog opens.
                Dim nFilterTemplate As Integer
                oButtonEdit = sender
                If e.Button.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis Then
                    If oButtonEdit.Equals(Me.beSelectFilter) Then
                        ' For example, a Tag of "7" passes all three checks, so CInt gives 7 and
                        ' the dialog opens with Template 7. A Tag of Nothing or 0 leaves the id at
                        ' 0.
                        If Me.teFilterTemplateId.Tag IsNot Nothing AndAlso IsNumeric(Me.teFilterTemplateId.Tag) AndAlso Me.teFilterTemplateId.Tag > 0 Then
                            nFilterTemplate = CInt(Me.teFilterTemplateId.Tag)
                        End If
                    ElseIf oButtonEdit.Equals(Me.btnSelectFilter1) Then
                        If Me.teFilterTemplateId1.Tag IsNot Nothing AndAlso IsNumeric(Me.teFilterTemplateId1.Tag) AndAlso Me.teFilterTemplateId1.Tag > 0 Then
                            nFilterTemplate = CInt(Me.teFilterTemplateId1.Tag)
                        End If
                    End If
                    If nFilterTemplate > 0 Then
                        ' The Using block disposes the dialog once it closes, whether or not a
                        ' filter was chosen.
                        Using frmFilter As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC440013()
                            With frmFilter
                                .AllowVariableFilters = True
                                .Template = nFilterTemplate
                                .ShowSelectionPanel = True
                            End With
                            ' The edit changes only when the dialog returns OK and a filter was
                            ' actually selected. Cancelling leaves the previous text and id in
                            ' place.
                            If frmFilter.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso frmFilter.SelectedFilter IsNot Nothing Then
                                With oButtonEdit
                                    .Text = frmFilter.SelectedFilter.FilterDescription
                                    ' The description is the visible text, while the filter id is
                                    ' kept in Tag for code that later reads the selection.
                                    .Tag = frmFilter.SelectedFilter.FilterId
                                End With
                            End If
                        End Using
                    End If
                ElseIf e.Button.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Delete Then
                    ' The Delete button clears the text and sets Tag to 0, with no confirmation.
                    With oButtonEdit
                        .Text = String.Empty
                        .Tag = 0
                    End With
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error en el evento 'ButtonClick' del control 'CommonDxButtonEdit'. {0}", ex.Message) , MessageBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning) 
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears both EditValue and the displayed text, so the lookup shows nothing after Delete.
    ''' </summary>
    Private Sub CommonDxLookUp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        Try
            If e.Button.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Delete Then
                With CType(sender, DevExpress.XtraEditors.LookUpEdit)
                    .EditValue = Nothing
                    .Text = String.Empty
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en el evento 'ButtonClick' del control base. {0}", ex.Message) , MessageBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning) 
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the handler above, this one clears only EditValue and leaves the Text property alone.
    ''' This suits lookups that show only a glyph.
    ''' </summary>
    Private Sub CommonDxLookUpOnlyGlyph_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        Try
            If e.Button.Kind = DevExpress.XtraEditors.Controls.ButtonPredefines.Delete Then
                With CType(sender, DevExpress.XtraEditors.LookUpEdit)
                    .EditValue = Nothing
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en el evento 'ButtonClick' del control base. {0}", ex.Message) , MessageBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning) 
        End Try
    End Sub

    ''' <summary>
    ''' This handler dispatches on the name of the view that raised the event. Any exception is
    ''' written to the console rather than shown to the user.
    ''' </summary>
    Private Sub CommonGridViewOnRowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        Try
            Dim oView As DevExpress.XtraGrid.Views.Grid.GridView
            Dim bValidRows As Boolean
            Dim sViewName As String
            Dim oRow As DataRow
            Dim oFormatRule As DevExpress.XtraGrid.GridFormatRule
            oView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            ' The flag is True when the new value is Nothing or blank. For example, a value of "
            ' " counts as blank and gives True, while "A" gives False.
            bValidRows = e.Value Is Nothing OrElse String.IsNullOrWhiteSpace(e.Value.ToString.Trim)
            If oView IsNot Nothing Then
                sViewName = oView.Name
                If sViewName = Me.gvSectionProductGroup.Name Then
                    oRow = Me.gvSectionProductGroup.GetDataRow(e.RowHandle)
                    ' Errors on the edited row are cleared before any restyling, so a corrected
                    ' value no longer shows an earlier error marker.
                    oRow.ClearErrors()
                    If oRow("TYPE_COLUMN") = "TYPE_A" Then
                        ' A blank value shows the caption in black regular text, and a non-blank
                        ' value shows it in red bold.
                        Me.lciSectionFilter1.AppearanceItemCaption.ForeColor = If(bValidRows, Color.Black, Color.Red)
                        Me.lciSectionFilter1.AppearanceItemCaption.FontStyleDelta = If(bValidRows, FontStyle.Regular, FontStyle.Bold)
                        oFormatRule = Me.gvSectionFilter1.FormatRules.Find(AddressOf IsSectionFilter1Rule)
                        If oFormatRule IsNot Nothing Then
                            ' The rule is disabled only when both the edited value and the
                            ' matching text edit are blank. If either one has text, the rule is
                            ' enabled.
                            oFormatRule.Enabled = Not (bValidRows AndAlso String.IsNullOrWhiteSpace(CStr(Me.teSectionFilter1.EditValue)))
                        End If
                    ElseIf oRow("TYPE_COLUMN") = "TYPE_B" Then
                        Me.lciSectionFilter2.AppearanceItemCaption.ForeColor = If(bValidRows, Color.Black, Color.Red)
                        Me.lciSectionFilter2.AppearanceItemCaption.FontStyleDelta = If(bValidRows, FontStyle.Regular, FontStyle.Bold)
                        oFormatRule = Me.gvSectionFilter2.FormatRules.Find(AddressOf IsSectionFilter2Rule)
                        If oFormatRule IsNot Nothing Then
                            oFormatRule.Enabled = Not (bValidRows AndAlso String.IsNullOrWhiteSpace(CStr(Me.teSectionFilter2.EditValue)))
                        End If
                    ElseIf oRow("TYPE_COLUMN") = "TYPE_C" Then
                        Me.lciSectionFilter3.AppearanceItemCaption.ForeColor = If(bValidRows, Color.Black, Color.Red)
                        Me.lciSectionFilter3.AppearanceItemCaption.FontStyleDelta = If(bValidRows, FontStyle.Regular, FontStyle.Bold)
                        oFormatRule = Me.gvSectionFilter3.FormatRules.Find(AddressOf IsSectionFilter3Rule)
                        If oFormatRule IsNot Nothing Then
                            oFormatRule.Enabled = Not (bValidRows AndAlso String.IsNullOrWhiteSpace(CStr(Me.teSectionFilter3.EditValue)))
                        End If
                    End If
                ElseIf sViewName = Me.gvSectionFilter1.Name Then
                    Me.gvSectionFilter1.GetDataRow(e.RowHandle).ClearErrors()
                ElseIf sViewName = Me.gvSectionFilter2.Name Then
                    Me.gvSectionFilter2.GetDataRow(e.RowHandle).ClearErrors()
                ElseIf sViewName = Me.gvSectionFilter3.Name Then
                    oRow = Me.gvSectionFilter3.GetDataRow(e.RowHandle)
                    oRow.ClearErrors()
                    ' In this view, only rows of type TYPE_D change the fourth filter's caption
                    ' and rule. Every row in this view still has its errors cleared.
                    If oRow("TYPE_COLUMN") = "TYPE_D" Then
                        Me.lciSectionFilter4.AppearanceItemCaption.ForeColor = If(bValidRows, Color.Black, Color.Red)
                        Me.lciSectionFilter4.AppearanceItemCaption.FontStyleDelta = If(bValidRows, FontStyle.Regular, FontStyle.Bold)
                        oFormatRule = Me.gvSectionFilter4.FormatRules.Find(AddressOf IsSectionFilter4Rule)
                        If oFormatRule IsNot Nothing Then
                            oFormatRule.Enabled = Not (bValidRows AndAlso String.IsNullOrWhiteSpace(CStr(Me.teSectionFilter4.EditValue)))
                        End If
                    End If
                ElseIf sViewName = Me.gvSectionFilter4.Name Then
                    ' For views with no linked caption, the handler only clears the edited row's
                    ' errors.
                    Me.gvSectionFilter4.GetDataRow(e.RowHandle).ClearErrors()
                Else
                    ' An event from any view not listed above is ignored.
                    Exit Sub '...Salir
                End If
            Else
                Exit Sub '...Salir
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("Error en evento cambio valor del control base. {0}", ex.Message))
        End Try
    End Sub


End Class
End Namespace
