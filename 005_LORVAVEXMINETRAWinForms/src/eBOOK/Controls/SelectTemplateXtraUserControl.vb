' Shows the templates from the business layer in a DevExpress grid, and lets the host read the
' focused template, filter by type, and hide or restore single rows. LoadData binds a fresh table
' to the grid and keeps a copy in OriginalDatatable. DeleteShowingTemplate removes rows from the
' bound table, and ReactivateTemplate imports them back from that copy, so LoadData must run
' before either. The Load handler fills the type column's image combo and calls LoadData, but only
' when a system connection string is configured.
Imports System.Data
Imports DevExpress.XtraEditors

Namespace eBook.Controls

    Public Class SelectTemplateXtraUserControl

        Private FirstLoad As Boolean = True
        Private EnableLoad As Boolean = True

        Public Event SelectTemplateDoubleClick(sender As Object, e As EventArgs)

        Public ReadOnly Property SelectedTemplateId() As Integer
            Get
                ' With no focused row, or a DBNull id, the getter falls through and returns 0,
                ' which GridControl_DoubleClick treats as no selection.
                If GridView.GetFocusedRow IsNot Nothing AndAlso Not IsDBNull(GridView.GetFocusedRowCellValue(GridColumnId)) Then Return CInt(GridView.GetFocusedRowCellValue(GridColumnId))
            End Get
        End Property

        Public ReadOnly Property SelectedTemplateName() As String
            Get
                Dim value As String = String.Empty

                If GridView.GetFocusedRow IsNot Nothing Then
                    value = GridView.GetFocusedRowCellValue(GridColumnName).ToString().Trim
                End If

                Return value
            End Get
        End Property

        Public Property OriginalDatatable As DataTable

        Private Sub Load_(sender As Object, e As System.EventArgs) Handles MyBase.Load
            ' EnableLoad is cleared here and never set back, so this setup runs only on the first
            ' Load of this instance.
            If EnableLoad Then
                EnableLoad = False
                Cursor = Cursors.WaitCursor

                If FirstLoad Then
                    FirstLoad = False

                    Try
                        If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing AndAlso String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) = False Then
                            ' Each item maps a stored type value to its caption and an image index
                            ' in the editor's image list; the RichTextBoxTemplates value is
                            ' captioned as eBookText.
                            RepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(TemplateType.Table, TemplateType.Table, 3))
                            RepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(TemplateType.Graphic, TemplateType.Graphic, 1))
                            RepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(TemplateType.Paragraph, TemplateType.Paragraph, 2))
                            RepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(TemplateType.Snapshot, TemplateType.Snapshot, 8))
                            RepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(TemplateType.RichTextBoxTemplate, TemplateType.RichTextBoxTemplate, 0))
                            RepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(TemplateType.RichTextBoxTemplates, TemplateType.eBookText, 4))
                            RepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem(TemplateType.Questionnaire, TemplateType.Questionnaire, 6))

                            Me.LoadData()
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    Finally
                        Cursor = Cursors.Default
                        FirstLoad = True
                    End Try
                End If
            End If
        End Sub

        Private Sub GridControl_DoubleClick(sender As Object, e As System.EventArgs) Handles GridControl.DoubleClick

            If Me.SelectedTemplateId > 0 Then
                RaiseEvent SelectTemplateDoubleClick(sender, e)
            End If

        End Sub

        Dim _Templates As DataTable

        Public Sub DeleteShowingTemplate(TemplateId As Integer)
            ' Remembers the visible position of the focused row so focus can be put back after the
            ' refresh.
            Dim rowHandle As Integer = GridView.GetVisibleIndex(GridView.GetRowHandle(GridView.GetFocusedDataSourceRowIndex))
            ' Select with CurrentRows skips rows already deleted, so a repeat call with the same
            ' id does nothing; only the first match is removed.
            Dim rows() As DataRow = _Templates.Select(String.Format("{0}={1}", GridColumnId.FieldName, TemplateId), String.Empty, DataViewRowState.CurrentRows)
            If rows IsNot Nothing Then
                If rows.Length > 0 Then
                    rows(0).Delete()
                    GridView.GridControl.RefreshDataSource()
                End If
            End If

            ' For example, with visible index 3, MoveFirst then MoveBy(3) focuses the fourth
            ' visible row, which is the row that followed the deleted one.
            GridView.MoveFirst()
            GridView.MoveBy(rowHandle)
        End Sub
        Public Sub ReactivateTemplate(TemplateId As Integer)
            Dim rowHandle As Integer = GridView.GetVisibleIndex(GridView.GetRowHandle(GridView.GetFocusedDataSourceRowIndex))
            Dim rows() As DataRow = OriginalDatatable.Select(String.Format("{0}={1}", GridColumnId.FieldName, TemplateId), String.Empty, DataViewRowState.CurrentRows)
            If rows IsNot Nothing Then
                If rows.Length > 0 Then
                    ' ImportRow copies the row, with its values and row state, from the snapshot
                    ' taken in LoadData into the bound table.
                    _Templates.ImportRow(rows(0))
                    GridView.GridControl.RefreshDataSource()
                End If
            End If

            GridView.MoveFirst()
            GridView.MoveBy(rowHandle)
        End Sub

        Public Function ApplyFilterByType(TemplateType As String) As Boolean
            ' Replaces any earlier filter on the type column; the function always returns True.
            GridColumnType.FilterInfo = New DevExpress.XtraGrid.Columns.ColumnFilterInfo(String.Format("[{0}] = '{1}'", GridColumnType.FieldName, TemplateType))
            Return True
        End Function

        Public Function LoadData() As Boolean

            Dim _Template As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template
            _Templates = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template.GetSimpleHelpTable
            GridControl.DataSource = _Templates
            GridControl.RefreshDataSource()
            GridView.BestFitColumns()
            ' The copy is taken before any deletion, so it holds every loaded template for
            ' ReactivateTemplate to restore from.
            OriginalDatatable = _Templates.Copy
            Return True

        End Function

    End Class
End Namespace
