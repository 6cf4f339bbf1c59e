' Hosts a two-level book editor: a read-only master grid of header records with expandable detail
' rows, plus a nested capture control for editing one header and its details. New and Edit switch
' the layout into edit mode and set the shared header GUID. Save reconciles the nested control's
' detail changes into BookDataset.DetailsTable, and Cancel returns to list mode. Every button
' handler shares one busy flag, so a handler that is already running is not entered again. Excel
' import merges spreadsheet rows into HeaderTable by GUID, and Update writes BookDataset back.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.EVRERA
Namespace eBOOK.Controls
Public Class CTRL_TabularBookCapture

    Inherits DevExpress.XtraEditors.XtraUserControl
    ''' <summary>
    ''' Busy flag shared by every button handler: each handler clears it on entry and sets it again
    ''' in Finally, so a second click while one is still running does nothing.
    ''' </summary>
    Dim mbValidNewRow As Boolean = True
    ''' <summary>
    ''' True only after New adds a blank header row, so Cancel knows to delete that row. Edit leaves
    ''' it False, and ChangeVisibilityUpdateCancel resets it.
    ''' </summary>
    Dim mbValidEditRow As Boolean
    ''' <summary>
    ''' Book record loaded in LoadData; its TemplateId is the fallback when no template was set.
    ''' </summary>
    Dim mobjModuleVariables As CLS_BookInfo

    ''' <summary>
    ''' Header-level template fields: they define the master grid columns and are the field list
    ''' passed to Excel import and export.
    ''' </summary>
    Public HeaderFields As CLS_Template_Field_Collection
    Public DetailsFields As CLS_Template_Field_Collection

    ''' <summary>
    ''' GUID of the header being created or edited. SaveHeaderDetails writes it into each added
    ''' detail's headGUID and uses it to find the parent row, and ChangeVisibilityUpdateCancel
    ''' empties it.
    ''' </summary>
    Private mstrGuid As String
    ''' <summary>
    ''' Path last used for import or export, reused to seed the open dialog's folder and file name.
    ''' </summary>
    Private mstrHeaderFileName As String

    ''' <summary>
    ''' Excel sheet name, worked out from the parent control's name each time import or export runs.
    ''' </summary>
    Public MINETRA_SHEET_NAME As String
    Dim objExportExcel As CLS_Excel = New CLS_Excel

    Public Event OnNewRow(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event OnNewRowCancel(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event OnEditRow(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event OnEditRowCancel(ByVal Sender As Object, ByVal e As System.EventArgs)
    Public Event OnDeleteRow(ByVal Sender As Object, ByVal e As System.EventArgs)

    Private _BookId As Integer
    Private _TemplateId As Integer
    Private _PredefinedFilter As String

    Public Property BookId() As Integer
        Get
            Return _BookId
        End Get
        Set(ByVal value As Integer)
            _BookId = value
        End Set
    End Property

    Public Property TemplateId() As Integer
        Get
            Return _TemplateId
        End Get
        Set(ByVal value As Integer)
            _TemplateId = value
        End Set
    End Property

    ''' <summary>
    ''' Filter expression used only when LoadData has to create BookDataset itself. A blank value
    ''' becomes "1=1", which matches every row.
    ''' </summary>
    Public Property PredefinedFilter() As String
        Get
            Return _PredefinedFilter
        End Get
        Set(ByVal value As String)
            _PredefinedFilter = value
        End Set
    End Property

    Private _BookDataset As CLS_BookDataset
    ''' <summary>
    ''' Data source for both grids. If it is assigned before LoadData, that instance is used as it
    ''' is and no new one is loaded.
    ''' </summary>
    Public Property BookDataset() As CLS_BookDataset
        Get
            Return _BookDataset
        End Get
        Set(ByVal value As CLS_BookDataset)
            _BookDataset = value
        End Set
    End Property

    ''' <summary>
    ''' Adds a blank header row tagged with a fresh GUID, focuses it, and switches to edit mode with
    ''' the nested capture control emptied.
    ''' </summary>
    Private Sub MINETRA_BUTTONNEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MINETRA_BUTTONNEW.Click
        If mbValidNewRow Then
            mbValidNewRow = False
            Me.Cursor = Cursors.WaitCursor

            Try

                ' The grid must already be bound by LoadData, otherwise there is no table to add
                ' to.
                If Me.MINETRA_GRIDDETAIL.DataSource Is Nothing Then
                    Throw New Exception("No se ha definido el libro para consultar, reportar al administrador.")
                End If

                MINETRA_BOOKCAPTURE.objDocumentUI.ClearControls()

                Dim mtblTable As DataTable = CType(Me.MINETRA_GRIDDETAIL.DataSource, DataTable)

                Dim mydr As DataRow = mtblTable.NewRow()
                ' Both the new row and mstrGuid get the same GUID, so details saved later are
                ' linked to this header.
                mstrGuid = System.Guid.NewGuid.ToString
                mydr("minetra_guid") = mstrGuid

                mtblTable.Rows.Add(mydr)
                ' MoveLast focuses the row just appended, which is the one Cancel removes through
                ' DeleteSelectedRows.
                MINETRA_VIEWDETAIL.MoveLast()

                mbValidEditRow = True

                ChangeVisibilityNewEditCancel()

                MINETRA_BOOKCAPTURE.objDocumentUI.InitializeEnvironmentVariables()

                ' Empties the nested detail table so the new header starts with no details and
                ' every row the user adds is in the Added state.
                Dim mtblDetail As DataTable = CType(MINETRA_BOOKCAPTURE.MINETRA_GRIDDETAIL.DataSource, DataTable)
                If mtblDetail IsNot Nothing Then
                    mtblDetail.Rows.Clear()
                End If

                RaiseEvent OnNewRow(sender, e)

            Catch ex As Exception
                MessageBox.Show(String.Format("Error al crear un nuevo registro: {0}", ex.Message), "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                Me.Cursor = Cursors.Default
                mbValidNewRow = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads the focused header's child rows into the nested capture table and switches to edit
    ''' mode. If there are no rows or no data source, nothing happens.
    ''' </summary>
    Private Sub MINETRA_BUTTONEDIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MINETRA_BUTTONEDITDETAIL.Click
        If mbValidNewRow Then
            mbValidNewRow = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If Not MINETRA_GRIDDETAIL.DataSource Is Nothing AndAlso MINETRA_VIEWDETAIL.DataRowCount > 0 Then
                    ChangeVisibilityNewEditCancel()

                    Dim mydr As DataRow = MINETRA_VIEWDETAIL.GetFocusedDataRow

                    mstrGuid = mydr("minetra_guid").ToString

                    MINETRA_BOOKCAPTURE.objDocumentUI.SetDocumentNumber(mydr)

                    Dim mtblTable As DataTable = CType(MINETRA_BOOKCAPTURE.MINETRA_GRIDDETAIL.DataSource, DataTable)
                    If Not mtblTable Is Nothing Then
                        mtblTable.Rows.Clear()

                        ' HEAD_DET is the header-to-detail relation in the dataset; ImportRow
                        ' copies each child into the nested control's table.
                        For Each mydrChild As DataRow In mydr.GetChildRows("HEAD_DET")
                            mtblTable.ImportRow(mydrChild)
                        Next

                        ' AcceptChanges marks the imported copies as Unchanged, so
                        ' SaveHeaderDetails later sees only the rows the user added, modified or
                        ' deleted.
                        mtblTable.AcceptChanges()

                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Error al editar el registro: {0}", ex.Message), "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                Me.Cursor = Cursors.Default
                mbValidNewRow = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected header rows after a Yes/No prompt. The change stays in BookDataset
    ''' until Update is called.
    ''' </summary>
    Private Sub MINETRA_BUTTONDELETEDETAIL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MINETRA_BUTTONDELETEDETAIL.Click
        If mbValidNewRow Then
            mbValidNewRow = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If Not MINETRA_VIEWDETAIL.DataSource Is Nothing AndAlso MINETRA_VIEWDETAIL.DataRowCount > 0 Then
                    If MessageBox.Show("¿Desea eliminar registro seleccionado?", "Minetra", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        MINETRA_VIEWDETAIL.DeleteSelectedRows()
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Error al eliminar el registro: {0}", ex.Message), "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                Me.Cursor = Cursors.Default
                mbValidNewRow = True
            End Try
        End If
    End Sub

    Private Sub MINETRA_BUTTONIMPORTEXCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MINETRA_BUTTONIMPORTEXCEL.Click
        If mbValidNewRow Then
            mbValidNewRow = False
            Me.Cursor = Cursors.WaitCursor

            Try
                ' The sheet name is the parent control's name without the prefix, e.g.
                ' "MINETRA_Ventas" gives "Ventas". A control with no parent throws here, and the
                ' handler's Catch shows it.
                MINETRA_SHEET_NAME = Me.Parent.Name.Replace("MINETRA_", String.Empty)

                ' The dialog starts at the last file used. Before any import or export,
                ' mstrHeaderFileName is still unset.
                MINETRA_OPENFILEDIALOG.Filter = "Archivos de Microsoft Excel (*.xlsx)|*.xlsx"
                MINETRA_OPENFILEDIALOG.InitialDirectory = Path.GetDirectoryName(mstrHeaderFileName)
                MINETRA_OPENFILEDIALOG.FileName = Path.GetFileName(mstrHeaderFileName)

                If MINETRA_OPENFILEDIALOG.ShowDialog() = DialogResult.OK Then
                    If Not String.IsNullOrWhiteSpace(MINETRA_OPENFILEDIALOG.FileName) Then
                        ' Import passes every header field, hidden and linked ones included.
                        ' Export, by contrast, filters the list.
                        Dim myTemplateFields As New List(Of CLS_Template_Fields)
                        For Each myField As CLS_Template_Fields In HeaderFields
                            myTemplateFields.Add(myField)
                        Next

                        ImportDataFromExcel(MINETRA_OPENFILEDIALOG.FileName, MINETRA_SHEET_NAME, myTemplateFields)
                        ' The path is remembered only after ImportDataFromExcel returns without
                        ' throwing.
                        mstrHeaderFileName = MINETRA_OPENFILEDIALOG.FileName
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Error al importar: {0}", ex.Message), "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                ' Runs whether the import succeeded or failed, turning back on the buttons that a
                ' successful read turned off.
                ChangeVisibilityImportExportButtons()
                Me.Cursor = Cursors.Default
                mbValidNewRow = True
            End Try
        End If
    End Sub

    Private Sub MINETRA_BUTTONEXPORTEXCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MINETRA_BUTTONEXPORTEXCEL.Click
        If mbValidNewRow Then
            mbValidNewRow = False
            Me.Cursor = Cursors.WaitCursor

            Try
                MINETRA_SHEET_NAME = Me.Parent.Name.Replace("MINETRA_", String.Empty)

                MINETRA_SAVEFILEDIALOG.Filter = "Archivos de Microsoft Excel (*.xlsx)|*.xlsx"
                ' The default file name is the sheet name, an underscore and the current time as
                ' yyyyMMdd_HHmmss.
                MINETRA_SAVEFILEDIALOG.FileName = String.Format("{0}_{1}", MINETRA_SHEET_NAME, Format(Now, "yyyyMMdd_HHmmss"))

                If MINETRA_SAVEFILEDIALOG.ShowDialog() = DialogResult.OK Then
                    If Not String.IsNullOrWhiteSpace(MINETRA_SAVEFILEDIALOG.FileName) Then
                        mstrHeaderFileName = MINETRA_SAVEFILEDIALOG.FileName

                        ' Buttons are turned off while writing; the Finally block turns them back
                        ' on.
                        ChangeVisibilityImportExportButtonsCancel()

                        Dim myTemplateFields As New List(Of CLS_Template_Fields)
                        For Each myField As CLS_Template_Fields In HeaderFields
                            ' Only visible fields that are not linked to another book are exported
                            ' (LinkToBook = 0).
                            If Not myField.Hide AndAlso myField.LinkToBook = 0 Then
                                myTemplateFields.Add(myField)
                            End If
                        Next

                        ' The grid column captions are copied onto the underlying table's columns,
                        ' so the export can use the names shown in the grid and not the raw field
                        ' names.
                        Dim tblData As DataTable = CType(MINETRA_VIEWDETAIL.DataSource, DataView).Table
                        For Each myColumn As DataColumn In tblData.Columns
                            Dim myGridColumn As GridColumn = MINETRA_VIEWDETAIL.Columns.ColumnByFieldName(myColumn.ColumnName)
                            If myGridColumn IsNot Nothing Then
                                myColumn.Caption = myGridColumn.Caption
                            End If
                        Next

                        ExportDataToExcel(mstrHeaderFileName, MINETRA_SHEET_NAME, tblData, myTemplateFields)
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Error al exportar: {0}", ex.Message), "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                ChangeVisibilityImportExportButtons()
                Me.Cursor = Cursors.Default
                mbValidNewRow = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Commits the nested capture control's header and details into BookDataset, then returns to
    ''' list mode. If DataIsValid fails, the control stays in edit mode.
    ''' </summary>
    Private Sub MINETRA_BUTTONPRINT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MINETRA_BUTTONSAVEDETAILS.Click
        If mbValidNewRow Then
            mbValidNewRow = False
            Me.Cursor = Cursors.WaitCursor

            Try
                ' Focus moves to the layout and then to the save button before the fields are
                ' calculated and checked.
                MINETRA_LAYOUTCONTROL.Focus()
                MINETRA_BUTTONSAVEDETAILS.Focus()
                MINETRA_BOOKCAPTURE.objDocumentUI.CalculateFields()

                If MINETRA_BOOKCAPTURE.objDocumentUI.DataIsValid() Then
                    ' Unbinds the header first, then binds it to the focused master row.
                    MINETRA_BOOKCAPTURE.objDocumentUI.bindingHeader(Nothing)
                    MINETRA_BOOKCAPTURE.objDocumentUI.bindingHeader(MINETRA_VIEWDETAIL.GetFocusedDataRow())

                    ' Must run before ChangeVisibilityUpdateCancel, which clears mstrGuid and
                    ' mbValidEditRow that SaveHeaderDetails depends on.
                    SaveHeaderDetails()
                    ChangeVisibilityUpdateCancel()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al actualizar el registro: {0}", ex.Message), "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                Me.Cursor = Cursors.Default
                mbValidNewRow = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Discards the header edit. If the row came from New (mbValidEditRow), the focused blank row
    ''' is deleted; a row opened through Edit is kept.
    ''' </summary>
    Private Sub MINETRA_BUTTONCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MINETRA_BUTTONCANCEL.Click
        If mbValidNewRow Then
            mbValidNewRow = False
            Me.Cursor = Cursors.WaitCursor

            Try
                MINETRA_BOOKCAPTURE.objDocumentUI.CancelHeaderEdition()

                If mbValidEditRow AndAlso Not MINETRA_VIEWDETAIL.DataSource Is Nothing AndAlso MINETRA_VIEWDETAIL.DataRowCount > 0 Then
                    MINETRA_VIEWDETAIL.DeleteSelectedRows()
                End If

                ChangeVisibilityUpdateCancel()

            Catch ex As Exception
                MessageBox.Show(String.Format("Error al cancelar: {0}", ex.Message), "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                Me.Cursor = Cursors.Default
                mbValidNewRow = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A double-click on a data row runs the Edit button's Click handler, busy-flag check included.
    ''' </summary>
    Private Sub MINETRA_VIEWDETAIL_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MINETRA_VIEWDETAIL.DoubleClick
        If IsRow(Me.MINETRA_VIEWDETAIL) Then
            Me.MINETRA_BUTTONEDITDETAIL.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Sets up the control: loads the book and template, creates BookDataset if needed, builds
    ''' columns for both grid levels, then passes the same ids and dataset to the nested capture
    ''' control.
    ''' </summary>
    Sub LoadData()
        Try
            Me.MINETRA_BOOKCAPTURE.MINETRA_TOOLBAR.Visible = False

            ' A book id of zero or less is rejected; the Catch below shows the message.
            If BookId <= 0 Then
                Throw New Exception("No existe libro asociado para utilizar la pantalla, reportar al administrador.")
            End If

            mobjModuleVariables = (New CLS_Book()).GetBook(BookId)

            If TemplateId <= 0 Then
                TemplateId = mobjModuleVariables.TemplateId
            End If

            If BookDataset Is Nothing Then
                If String.IsNullOrWhiteSpace(PredefinedFilter) Then
                    ' The nested capture control gets this same BookDataset instance, so both
                    ' controls edit one shared dataset.
                    BookDataset = New CLS_BookDataset(BookId, "1=1", Nothing, True)
                Else
                    BookDataset = New CLS_BookDataset(BookId, PredefinedFilter, Nothing, True)
                End If
            End If

            ''Reviso que tenga tablas el dataset 
            If Not BookDataset.HeaderTable Is Nothing Then

                ''''Grid Master
                Me.MINETRA_VIEWDETAIL.OptionsBehavior.AutoPopulateColumns = False
                Me.MINETRA_VIEWDETAILS.OptionsBehavior.AutoPopulateColumns = False

                ''Obtengo variables para la captura
                Me.MINETRA_GRIDDETAIL.DataSource = BookDataset.HeaderTable

                ' The second argument picks the field set: "true" for header fields, "false" for
                ' detail fields. Both lists are sorted by tab index.
                HeaderFields = CLS_Template_Field_Collection.getTemplateFields(TemplateId, "true")
                HeaderFields = CLS_Template_Field_Collection.SortFieldsByTabIndex(HeaderFields)

                ' Visible indexes start at 1 and only count non-null fields, so three fields get
                ' indexes 1, 2 and 3 in tab order.
                Dim intIndex As Integer = 1
                For Each headerField As CLS_Template_Fields In HeaderFields
                    Dim myField As CLS_Template_Fields = headerField
                    If Not myField Is Nothing Then

                        Dim myGridColumns As New GridColumn
                        myGridColumns.Caption = myField.Description
                        myGridColumns.FieldName = myField.FieldName
                        myGridColumns.OptionsColumn.ReadOnly = True
                        myGridColumns.OptionsColumn.AllowSort = DefaultBoolean.False

                        ' All generated columns are read-only, cannot be focused and cannot be
                        ' sorted; editing happens only in the nested capture control.
                        myGridColumns.VisibleIndex = intIndex
                        myGridColumns.Width = myField.Width
                        myGridColumns.Visible = Not myField.Hide
                        myGridColumns.OptionsColumn.AllowEdit = False
                        myGridColumns.OptionsColumn.AllowFocus = False
                        myGridColumns.OptionsColumn.ReadOnly = True

                        Me.MINETRA_VIEWDETAIL.Columns.Add(myGridColumns)
                        intIndex += 1
                    End If

                Next


                ''''Grid Details
                DetailsFields = CLS_Template_Field_Collection.getTemplateFields(TemplateId, "false")

                ' Master rows get expand buttons only when the template defines detail fields.
                If Not DetailsFields Is Nothing AndAlso DetailsFields.Count > 0 Then

                    Me.MINETRA_VIEWDETAIL.OptionsView.ShowDetailButtons = True

                    DetailsFields = CLS_Template_Field_Collection.SortFieldsByTabIndex(DetailsFields)

                    intIndex = 1
                    For Each headerField As CLS_Template_Fields In DetailsFields
                        Dim myField As CLS_Template_Fields = headerField
                        If Not myField Is Nothing Then

                            Dim myGridColumns As New GridColumn
                            myGridColumns.Caption = myField.Description
                            myGridColumns.FieldName = myField.FieldName
                            myGridColumns.OptionsColumn.ReadOnly = True
                            myGridColumns.OptionsColumn.AllowSort = DefaultBoolean.False

                            myGridColumns.VisibleIndex = intIndex
                            myGridColumns.Width = myField.Width
                            myGridColumns.Visible = Not myField.Hide
                            myGridColumns.OptionsColumn.AllowEdit = False
                            myGridColumns.OptionsColumn.AllowFocus = False
                            myGridColumns.OptionsColumn.ReadOnly = True

                            Me.MINETRA_VIEWDETAILS.Columns.Add(myGridColumns)
                            intIndex += 1
                        End If

                    Next

                End If

                ' The nested control's own LoadData runs last, after it has been given the book
                ' id, template id and dataset set above.
                With Me.MINETRA_BOOKCAPTURE
                    .BookId = Me.BookId
                    .TemplateId = TemplateId
                    .BookDataSet = BookDataset
                    .LoadData()
                End With

            End If

            ' Starts in list mode, with the detail group visible and the edit group hidden.
            ChangeVisibilityUpdateCancel()

        Catch ex As Exception
            MessageBox.Show(String.Format("Error al Carga: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Switches to edit mode: hides and disables the master-list group and shows the edit group.
    ''' </summary>
    Private Sub ChangeVisibilityNewEditCancel()
        Try
            MINETRA_LAYOUTCONTROL.BeginUpdate()

            MINETRA_LAYOUTGROUPDETAIL.Enabled = False
            MINETRA_LAYOUTGROUPDETAIL.Visibility = LayoutVisibility.Never

            MINETRA_LAYOUTCONTROLGROUPEDIT.Enabled = True
            MINETRA_LAYOUTCONTROLGROUPEDIT.Visibility = LayoutVisibility.Always
        Catch ex As Exception
            Throw New Exception(String.Format("Error al cambiar las opciones de estatus: {0}", ex.Message))
        Finally
            ' EndUpdate is in Finally so the layout is never left locked; errors are wrapped and
            ' passed to the calling handler.
            MINETRA_LAYOUTCONTROL.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Returns to list mode and clears the edit state (mbValidEditRow and mstrGuid) used by New,
    ''' Save and Cancel.
    ''' </summary>
    Private Sub ChangeVisibilityUpdateCancel()
        Try
            mbValidEditRow = False
            mstrGuid = String.Empty

            MINETRA_LAYOUTCONTROL.BeginUpdate()

            MINETRA_LAYOUTGROUPDETAIL.Enabled = True
            MINETRA_LAYOUTGROUPDETAIL.Visibility = LayoutVisibility.Always

            MINETRA_LAYOUTCONTROLGROUPEDIT.Enabled = False
            MINETRA_LAYOUTCONTROLGROUPEDIT.Visibility = LayoutVisibility.Never
        Catch ex As Exception
            Throw New Exception(String.Format("Error al cambiar las opciones de estatus: {0}", ex.Message))
        Finally
            MINETRA_LAYOUTCONTROL.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Writes all pending BookDataset changes through the dataset's Update. Errors are shown in a
    ''' message box and are not rethrown.
    ''' </summary>
    Sub Update()
        Try
            If Not BookDataset Is Nothing Then
                BookDataset.Update()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al actualizar: {0}", ex.Message), "Minetra", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Merges the nested control's detail changes into BookDataset.DetailsTable, using minetra_guid
    ''' to match rows and mstrGuid as the parent header.
    ''' </summary>
    Private Sub SaveHeaderDetails()
        Dim mytblTable As DataTable = CType(MINETRA_BOOKCAPTURE.MINETRA_GRIDDETAIL.DataSource, DataTable)
        ' Select with a row-state filter returns only rows in that state. This relies on Edit or
        ' New having left the table with no pending changes at the start.
        Dim mydrRowAdded() As DataRow = mytblTable.Select(String.Empty, String.Empty, DataViewRowState.Added)
        Dim mydrRowModified() As DataRow = mytblTable.Select(String.Empty, String.Empty, DataViewRowState.ModifiedCurrent)
        Dim mydrRowDeleted() As DataRow = mytblTable.Select(String.Empty, String.Empty, DataViewRowState.Deleted)

        Dim i As Integer
        For Each mydr As DataRow In mydrRowAdded
            ''GUID
            mydr("minetra_guid") = Guid.NewGuid.ToString
            mydr("headGUID") = mstrGuid

            BookDataset.DetailsTable.ImportRow(mydr)
        Next

        For Each mydr As DataRow In mydrRowModified
            Dim mydrRowMod() As DataRow = BookDataset.DetailsTable.Select(String.Format("minetra_guid='{0}'", mydr("minetra_guid").ToString))

            For Each mydrCurrent As DataRow In mydrRowMod
                ' Copies values by column position, so the capture table must keep DetailsTable's
                ' column order for at least DetailsTable's column count.
                For i = 0 To BookDataset.DetailsTable.Columns.Count - 1
                    mydrCurrent.Item(i) = mydr.Item(i)
                Next
            Next
        Next

        ' For deletions, every existing child of the header whose GUID no longer appears among the
        ' capture table's current rows is deleted from DetailsTable.
        If mydrRowDeleted.Length > 0 Then
            Dim mydrRowHead() As DataRow = BookDataset.HeaderTable.Select(String.Format("minetra_guid='{0}'", mstrGuid))
            If mydrRowHead.Length > 0 Then
                Dim mydrChildList() As DataRow = mydrRowHead(0).GetChildRows("HEAD_DET")

                Dim mlistDrDelete As New List(Of DataRow)
                For Each mydrRowDet As DataRow In mydrChildList
                    ' Select with a filter only checks current rows, so a row the user deleted
                    ' does not match and its stored child is marked for deletion.
                    Dim myFilterDelete() As DataRow = mytblTable.Select(String.Format("minetra_guid='{0}'", mydrRowDet("minetra_guid").ToString))

                    If myFilterDelete.Length <= 0 Then
                        mlistDrDelete.Add(mydrRowDet)
                    End If
                Next

                For Each mydrDelete As DataRow In mlistDrDelete
                    mydrDelete.Delete()
                Next

            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves the table to the file through CLS_Excel. Only a return code of 0 leads to the offer to
    ''' open the file.
    ''' </summary>
    Private Sub ExportDataToExcel(ByRef strFileName As String, ByVal strExcelSheetName As String, ByVal tblData As DataTable, ByVal myTemplateFields As List(Of CLS_Template_Fields))
        Dim intCode As Integer = objExportExcel.saveExcelFile(strFileName, strExcelSheetName, tblData, myTemplateFields)
        Me.Cursor = Cursors.Default
        If intCode = 0 Then
            If MessageBox.Show("¿Desea abrir el archivo guardado?", "Minetra", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                objExportExcel.showExcelFile(strFileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the sheet into an empty copy of HeaderTable's schema, then merges those rows into
    ''' HeaderTable: rows with a blank GUID are added and rows with a known GUID are updated.
    ''' </summary>
    Private Sub ImportDataFromExcel(ByVal strFileName As String, ByVal strExcelSheetName As String, ByVal myTemplateFields As List(Of CLS_Template_Fields))
        Dim tblHeader As DataTable = BookDataset.HeaderTable.Clone

        ' If the file is missing, a message is shown and nothing is changed.
        If objExportExcel.FileExists(strFileName) = False Then
            MessageBox.Show("El archivo de Microsoft Excel no ha sido seleccionado.")
            Exit Sub
        End If

        If objExportExcel.readExcelFile(strFileName, tblHeader, strExcelSheetName, myTemplateFields) = True Then
            ChangeVisibilityImportExportButtonsCancel()

            ' Goes backwards because deleting a row that was never saved removes it from Rows,
            ' which shifts the later indexes. This drops header rows that have no GUID yet.
            For i As Integer = BookDataset.HeaderTable.Rows.Count - 1 To 0 Step -1
                If String.IsNullOrWhiteSpace(BookDataset.HeaderTable(i)("minetra_guid").ToString()) Then
                    BookDataset.HeaderTable(i).Delete()

                End If
            Next

            For Each drHeaderImport As DataRow In tblHeader.Rows
                Dim drAddHeader As DataRow = Nothing
                ' A blank GUID means a new record. A GUID with no matching row leaves drAddHeader
                ' as Nothing, so that spreadsheet row is skipped.
                If String.IsNullOrWhiteSpace(drHeaderImport("minetra_guid").ToString()) Then


                    drAddHeader = BookDataset.HeaderTable.NewRow
                Else
                    ' Single quotes are doubled so a GUID cell containing an apostrophe cannot
                    ' break the Select filter.
                    Dim drCurrentRow() As DataRow = BookDataset.HeaderTable.Select(String.Format("minetra_guid='{0}'", drHeaderImport("minetra_guid").ToString().Replace("'", "''")))
                    If drCurrentRow.Length > 0 Then
                        drAddHeader = drCurrentRow(0)
                    End If
                End If

                If Not drAddHeader Is Nothing Then
                    For Each myColumn As DataColumn In tblHeader.Columns
                        If Not IsDBNull(drHeaderImport(myColumn)) Then
                            Dim value As Object
                            value = drHeaderImport(myColumn)
                            ' Empty-string cells are skipped, so blank spreadsheet cells never
                            ' overwrite existing values. Values that IsDate accepts are stored as
                            ' Date.
                            If value.Equals(String.Empty) = False Then
                                If IsDate(value) Then
                                    drAddHeader(myColumn.ColumnName) = CType(value, Date)
                                Else
                                    drAddHeader(myColumn.ColumnName) = value
                                End If
                            End If
                        ElseIf Funciones.RemoveSpecialCharacters(myColumn.ColumnName).Equals("minetra_guid", StringComparison.OrdinalIgnoreCase) Then
                            ' A DBNull GUID cell gets a freshly generated GUID, which also becomes
                            ' the current mstrGuid.
                            mstrGuid = Guid.NewGuid.ToString
                            drAddHeader("minetra_guid") = mstrGuid
                        End If
                    Next
                    ' Only rows from NewRow are still Detached; matched existing rows were edited
                    ' in place and are already in the table.
                    If drAddHeader.RowState = DataRowState.Detached Then
                        BookDataset.HeaderTable.Rows.Add(drAddHeader)
                    End If

                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Turns the five list-mode buttons back on.
    ''' </summary>
    Private Sub ChangeVisibilityImportExportButtons()
        MINETRA_BUTTONNEW.Enabled = True
        MINETRA_BUTTONEDITDETAIL.Enabled = True
        MINETRA_BUTTONDELETEDETAIL.Enabled = True
        MINETRA_BUTTONEXPORTEXCEL.Enabled = True
        MINETRA_BUTTONIMPORTEXCEL.Enabled = True
    End Sub

    ''' <summary>
    ''' Turns off the five list-mode buttons while an import or export is working with the data.
    ''' </summary>
    Private Sub ChangeVisibilityImportExportButtonsCancel()
        MINETRA_BUTTONNEW.Enabled = False
        MINETRA_BUTTONEDITDETAIL.Enabled = False
        MINETRA_BUTTONDELETEDETAIL.Enabled = False
        MINETRA_BUTTONEXPORTEXCEL.Enabled = False
        MINETRA_BUTTONIMPORTEXCEL.Enabled = False
    End Sub

    ''' <summary>
    ''' Shows the import and export layout items.
    ''' </summary>
    Sub EnableImportExportExcel()
        MINETRA_LAYOUTITEMIMPORTEXCEL.Visibility = LayoutVisibility.Always
        MINETRA_LAYOUTITEMEXPORTEXCEL.Visibility = LayoutVisibility.Always
    End Sub
End Class
End Namespace
