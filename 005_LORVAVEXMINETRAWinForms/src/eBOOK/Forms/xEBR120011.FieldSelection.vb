' Builds and previews a report from book fields chosen in a wizard on a ribbon form. Switching
' books rebuilds one BookFieldsXtraUserControl per book in Xtp2.Panel1. Each ItemCheck event on
' those controls adds a row to, or deletes a row from, the DataTable behind GridControl1. The user
' can also reorder those rows or add free formula rows. When page 2 is left, the controls are
' copied into Xtp3. When Xtp3 is left, a report name is turned into SQL and its result fills
' GridControl2. The shared bEnableEvents flag blocks re-entry into the reorder, function and
' page-leave handlers while one of them runs.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraCharts
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.XtraScheduler
Imports System.Data.OleDb
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Classes
Imports Microsoft.Win32
Imports LORVAVEX.MINETRA.CoreFoundation.Minetra.BusinessLogic
Imports LORVAVEX.MINETRA.CoreFoundation.Minetra.DataAccess
Imports DevExpress.XtraTreeList.Columns
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.Minetra.Foundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.Forms
Partial Public Class xEBR120011 : Inherits eBookGeneralRibbonForm
    Dim y As DevExpress.XtraTreeList.Columns.TreeListColumn
    ''' <summary>
    ''' Holds the report name typed in TextEdit1 at first, and is later replaced by the SQL
    ''' statement built from it in Xtp3_Leave.
    ''' </summary>
    Dim Da As String

    Private Sub xEBR120011_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Me.Cursor = Cursors.WaitCursor
            Me.SetProgramMessage("Loading book fields...")
            Application.DoEvents()

            ' Walks backwards so that disposing a control, which can take it out of the
            ' collection, does not skip the one after it.
            For i As Integer = Me.Xtp2.Panel1.Controls.Count - 1 To 0 Step -1
                If TypeOf Me.Xtp2.Panel1.Controls(i) Is BookFieldsXtraUserControl Then Me.Xtp2.Panel1.Controls(i).Dispose()
            Next
            Me.Xtp2.Panel1.Controls.Clear()

            ' Collects the BookId of every stored BookFieldsXtraUserControl row, so that ids
            ' already placed here can be taken out of the list.
            Dim checkedTreeNodes As New List(Of Integer)
            Dim _i As Integer = 0

            Dim checkedFieldNodes As New List(Of Integer)
            Dim _it As Integer = 0

            If Not Me.ReportsDataSet1.BookFieldsXtraUserControl Is Nothing AndAlso Me.ReportsDataSet1.BookFieldsXtraUserControl.Rows.Count > 0 Then
                For Each Row As ReportsDataSet.BookFieldsXtraUserControlRow In Me.ReportsDataSet1.BookFieldsXtraUserControl.Rows
                    checkedTreeNodes.Add(Row.BookId)
                Next
                ' Both branches add the master book as the first group box; the Contains test only
                ' decides whether its id is also dropped from checkedTreeNodes.
                If checkedTreeNodes.Contains(MasterBookId) Then
                    _i = checkedTreeNodes.IndexOf(MasterBookId)
                    AddBookGroupBox(MasterBookId, True, True)
                    checkedTreeNodes.RemoveAt(_i)
                Else
                    AddBookGroupBox(MasterBookId, True, True)
                End If

                If Not Me.tlKeyFields.Nodes.FirstNode Is Nothing Then
                    ' The first column of each current row in the key-field table is read as a
                    ' book id, so each key field gets its own group box after the master book.
                    Dim oRows() As DataRow = CType(Me.tlKeyFields.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                    For Each oRow As DataRow In oRows
                        checkedFieldNodes.Add(CType(oRow(0), Integer))
                    Next

                    For Each bookFieldId As Integer In checkedFieldNodes
                        If checkedTreeNodes.Contains(bookFieldId) Then
                            _it = checkedTreeNodes.IndexOf(bookFieldId)
                            AddBookGroupBox(bookFieldId, False, True)
                            checkedTreeNodes.RemoveAt(_it)
                        Else
                            AddBookGroupBox(bookFieldId, False, True)
                        End If
                    Next
                End If
            Else
                ' With no stored rows, the master book is added only when TreeList1 has at least
                ' one node.
                If Not Me.TreeList1.Nodes.FirstNode Is Nothing Then
                    AddBookGroupBox(MasterBookId, True, True)
                End If
                If Not Me.tlKeyFields.Nodes.FirstNode Is Nothing Then
                    Dim oRows() As DataRow = CType(Me.tlKeyFields.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                    For Each oRow As DataRow In oRows
                        Dim bookFieldId As Integer = CInt(oRow(0))
                        AddBookGroupBox(bookFieldId, False, True)
                    Next
                End If
            End If

            ' Runs after all group boxes exist, so that the selected-fields grid is rebuilt
            ' against the new set of books.
            AddBookFieldsRemove()
            LoadSelectedFields()
            Me.GridView1.BestFitColumns()

        Catch ex As Exception
            ' Shows the name of the method that threw the exception, taken from TargetSite,
            ' together with the message.
            MessageBox.Show("Error at """ & ex.TargetSite.Name & """: " & ex.Message, "Report error")
        Finally
            Application.DoEvents()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' ItemCheck handler for a book control's list view. It acts only when an item is being
    ''' checked. Sub-items are read as 1 type, 2 numeric field id, 3 SQL field name, 4 length and 5
    ''' optional format.
    ''' </summary>
    Private Sub CheckBookFieldsListView(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)

        Try
            Dim oXtraUserControl As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl = CType(sender, BookFieldsXtraUserControl)
            Dim lstLvItem As System.Windows.Forms.ListViewItem = oXtraUserControl.lsvCampos.Items(e.Index)
            Dim cleanText As String = "_"

            If e.NewValue = CheckState.Checked Then
                ' Items with any empty required column, or with a non-numeric field id, are
                ' ignored without any message.
                If lstLvItem.Text <> String.Empty AndAlso lstLvItem.SubItems(1).Text.Trim <> String.Empty AndAlso _
                   IsNumeric(lstLvItem.SubItems(2).Text.Trim) AndAlso lstLvItem.SubItems(3).Text.Trim <> String.Empty AndAlso _
                   lstLvItem.SubItems(4).Text.Trim <> String.Empty Then

                    ' The grid table is created on demand, so the first check can still add a row.
                    If Me.GridControl1.DataSource Is Nothing Then
                        AddBookFieldsRemove()
                        LoadSelectedFields()
                        Me.GridView1.BestFitColumns()
                    End If

                    Dim dt As DataTable = CType(Me.GridControl1.DataSource, DataTable)
                    ' A field already in the grid for this same book is not added twice; quotes
                    ' are doubled to keep the filter expression valid.
                    Dim oriRows() As DataRow = dt.Select("BookId = " & oXtraUserControl.BookId & " AND SQLFieldName = '" + lstLvItem.SubItems(3).Text.Trim.Replace("'", "''") _
                                                         & "'", String.Empty, DataViewRowState.CurrentRows)
                    If oriRows.Length <> 0 Then Exit Sub

                    ' Counts rows with the same display name in any book, so that a name clash can
                    ' be told apart by adding the book alias.
                    Dim rows() As DataRow = dt.Select("FullFieldName = '" & lstLvItem.Text.Trim.Replace("'", "''") & "'", String.Empty, DataViewRowState.CurrentRows)
                    Dim dr As DataRow = dt.NewRow
                    dr("BookId") = oXtraUserControl.BookId
                    dr("BookAlias") = oXtraUserControl.GroupControl1.Text.Trim
                    ' Type "H" takes the control's header table; any other type takes its detail
                    ' table.
                    dr("SQLTableName") = IIf(CType(lstLvItem.SubItems(1).Text.Trim, String) = "H" _
                                                   , String.Format("{0}", oXtraUserControl.HeaderTableName.ToString.Trim) _
                                                   , String.Format("{0}", oXtraUserControl.DetailTableName.ToString.Trim))
                    dr("SQLFieldId") = CType(lstLvItem.SubItems(2).Text.Trim, Integer)
                    dr("FullFieldName") = lstLvItem.Text.Trim
                    dr("SQLFieldName") = lstLvItem.SubItems(3).Text.Trim
                    dr("SQLFieldType") = lstLvItem.SubItems(1).Text.Trim
                    dr("SQLFieldLen") = lstLvItem.SubItems(4).Text.Trim
                    ' If "Amount" is already in the grid from another book and is now checked in
                    ' book "Sales", the alias becomes the cleaned "Amount" + " - " + the cleaned
                    ' "Sales"; with no clash it is only the cleaned field name.
                    dr("AliasFullFieldName") = IIf(rows.Length > 0, CleanString(lstLvItem.Text.Trim, cleanText) + " - " + CleanString(oXtraUserControl.GroupControl1.Text.Trim, cleanText), CleanString(lstLvItem.Text.Trim, cleanText))
                    ' The row count before the add becomes the new row's order value, so the field
                    ' is placed last.
                    dr("TreeListIndex") = CType(dt.Rows.Count, Integer)
                    dr("TotalRows") = CType(e.Index, Integer)
                    ' Items that have no fifth sub-item raise an exception here and get "-1" as
                    ' their format.
                    Try
                        dr("FormatIndex") = lstLvItem.SubItems(5).Text.Trim
                    Catch ex As Exception
                        dr("FormatIndex") = "-1"
                    End Try
                    ' "True" marks a row that came from a book field. The remove handler and the
                    ' function dialog filter on this value.
                    dr("IsChild") = "True"
                    dt.Rows.Add(dr)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error at """ & ex.TargetSite.Name & """: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' ItemCheck handler that acts only on unchecking. It deletes the grid rows for that book and
    ''' SQL field name. Free function rows have IsChild "False", so they are never matched here.
    ''' </summary>
    Private Sub CheckBookFieldsListViewRemove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)

        Try
            Dim oXtraUserControl As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl = CType(sender, BookFieldsXtraUserControl)
            Dim lstLvItem As System.Windows.Forms.ListViewItem = oXtraUserControl.lsvCampos.Items(e.Index)
            If e.NewValue = CheckState.Unchecked Then
                If lstLvItem.Text <> String.Empty AndAlso lstLvItem.SubItems(1).Text.Trim <> String.Empty AndAlso _
                   IsNumeric(lstLvItem.SubItems(2).Text.Trim) AndAlso lstLvItem.SubItems(3).Text.Trim <> String.Empty AndAlso _
                   lstLvItem.SubItems(4).Text.Trim <> String.Empty Then

                    Dim rows() As DataRow = CType(Me.GridControl1.DataSource, DataTable).Select("BookId = " & oXtraUserControl.BookId & " AND SQLFieldName = '" + lstLvItem.SubItems(3).Text.Trim.Replace("'", "''") _
                                                         & "' AND IsChild = 'True'", String.Empty, DataViewRowState.CurrentRows)
                    If rows.Length > 0 Then
                        Dim sd As DataRow() = rows
                        For Each s As DataRow In sd
                            ' Deleted rows remain in the table as Deleted, which the CurrentRows
                            ' filters used elsewhere leave out.
                            s.Delete()
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error at """ & ex.TargetSite.Name & """: " & ex.Message, "Report error")
        End Try

    End Sub

    ''' <summary>
    ''' Moves the focused field up by swapping its TreeListIndex with the row above; bEnableEvents
    ''' is cleared first so nested events skip this code.
    ''' </summary>
    Private Sub TreeList1_Move(ByVal sender As Object, ByVal e As System.EventArgs)

        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try

                ' A data source index of 0 is the first row, which has no row above it, so nothing
                ' is done.
                If Not Me.GridView1.GetFocusedRow Is Nothing AndAlso GridView1.GetFocusedDataSourceRowIndex > 0 Then
                    Dim row1 As DataRow = Me.GridView1.GetFocusedDataRow
                    GridView1.MovePrev()
                    Dim row2 As DataRow = Me.GridView1.GetFocusedDataRow
                    Dim row1Index As Integer = CType(row1("TreeListIndex"), Integer)
                    Dim row2Index As Integer = CType(row2("TreeListIndex"), Integer)

                    ' For example, if the focused row has index 4 and the row above has 3, the
                    ' focused row ends with 3 and the other with 4.
                    row1.BeginEdit()
                    row1("TreeListIndex") = row2Index
                    row1.EndEdit()

                    row2.BeginEdit()
                    row2("TreeListIndex") = row1Index
                    row2.EndEdit()

                    Me.GridView1.MovePrev()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al mover fila: {0}", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same swap as TreeList1_Move, using the next row instead of the previous one.
    ''' </summary>
    Private Sub TreeList1_MoveDown(ByVal sender As Object, ByVal e As System.EventArgs)

        If bEnableEvents = True Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try

                ' Index 0 is allowed here. On the last row, MoveNext cannot advance, so row2 is
                ' the same row and the swap changes nothing.
                If Not Me.GridView1.GetFocusedRow Is Nothing AndAlso GridView1.GetFocusedDataSourceRowIndex >= 0 Then
                    Dim row1 As DataRow = Me.GridView1.GetFocusedDataRow
                    GridView1.MoveNext()
                    Dim row2 As DataRow = Me.GridView1.GetFocusedDataRow
                    Dim row1Index As Integer = CType(row1("TreeListIndex"), Integer)
                    Dim row2Index As Integer = CType(row2("TreeListIndex"), Integer)

                    row1.BeginEdit()
                    row1("TreeListIndex") = row2Index
                    row1.EndEdit()

                    row2.BeginEdit()
                    row2("TreeListIndex") = row1Index
                    row2.EndEdit()

                    Me.GridView1.MoveNext()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al mover fila: {0}", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Adds a free formula column built in a dialog from the book-field rows already in the grid.
    ''' </summary>
    Private Sub TreeList1_AddFuntion(ByVal sender As Object, ByVal e As System.EventArgs)

        If bEnableEvents = True Then
            bEnableEvents = False

            Try
                Me.SetProgramMessage("Loading Triggering events...")

                Dim _DataTable As DataTable = CType(Me.GridControl1.DataSource, DataTable)

                ' The dialog needs at least one book-field row to build a formula from; otherwise
                ' an information message is shown.
                If _DataTable.Select("IsChild = 'True'", "TreeListIndex", DataViewRowState.CurrentRows).Length > 0 Then
                    Dim dlg As New xEBC220014(_DataTable, "IsChild = 'True'", "SQLFieldName", "AliasFullFieldName", "SQLTableName", "BookAlias")
                    dlg.ShowDialog()
                    If dlg.SELECCIONOK = True Then
                        If dlg.FORMULA.Trim = String.Empty OrElse dlg.MASKEDFORMULA.Trim = String.Empty OrElse dlg.AliasTextEdit.Text.Trim = String.Empty Then
                            ' Leaving here still runs the Finally block, so bEnableEvents is
                            ' restored.
                            Exit Sub
                        End If
                        Dim lstLvItem As DataRow = _DataTable.NewRow
                        ' BookId 0 and IsChild "False" keep this row out of the per-book duplicate
                        ' check and out of the uncheck removal.
                        lstLvItem("BookId") = 0
                        lstLvItem("BookAlias") = "Free Function"
                        lstLvItem("SQLTableName") = String.Empty
                        lstLvItem("SQLFieldId") = 0
                        lstLvItem("FullFieldName") = dlg.MASKEDFORMULA.Trim
                        lstLvItem("SQLFieldName") = dlg.FORMULA.Trim
                        lstLvItem("SQLFieldType") = "H"
                        lstLvItem("SQLFieldLen") = "0"
                        lstLvItem("AliasFullFieldName") = dlg.AliasTextEdit.Text.Trim
                        ' The row count becomes its order value, so the function is appended last.
                        lstLvItem("TreeListIndex") = _DataTable.Rows.Count
                        lstLvItem("IsChild") = "False"
                        _DataTable.Rows.Add(lstLvItem)
                    End If
                Else
                    MessageBox.Show("You don't have any variable yet. Click right one variable and add one new function.", "No valid variable selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Checks only forward moves; going back is always allowed.
    ''' </summary>
    Private Sub wizardPage2_Validating(ByVal sender As System.Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs)

        Try
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                ' At least one non-deleted selected row is required, or the page is marked invalid
                ' with a message.
                If CType(Me.GridControl1.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows).Length > 0 Then
                    ' Because of AndAlso, LoadAnwsers runs only when LoadBookQuestions succeeds
                    ' and the form is a workspace; the combined result is not used.
                    If LoadBookQuestions() = True AndAlso Me.IsWorkspace = True AndAlso LoadAnwsers() = True Then
                    End If
                Else
                    e.ErrorText = "Select at least one variable and click on Next button to continue."
                    e.Valid = False
                End If
            End If
        Catch ex As Exception
            ' Any exception also blocks the move and shows its message on the page.
            e.ErrorText = ex.Message
            e.Valid = False
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds Xtp3 with copies of the book controls from Xtp2, then proposes a report name and
    ''' moves to the next page.
    ''' </summary>
    Private Sub xEBR120011_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        If bEnableEvents = True Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Loading Book variables...")
                ' Old copies are disposed in reverse order before the panel is cleared, so none
                ' are left undisposed.
                For i As Integer = Me.Xtp3.Controls.Count - 1 To 0 Step -1
                    If TypeOf Me.Xtp3.Controls(i) Is BookFieldsXtraUserControl Then Me.Xtp3.Controls(i).Dispose()
                Next
                Me.Xtp3.Controls.Clear()
                'Copy user controls Xtp2
                For Each ctl As Object In Me.Xtp2.Panel1.Controls
                    ' An exact type match is used here, so subclasses of BookFieldsXtraUserControl
                    ' are not copied, unlike the TypeOf test used elsewhere.
                    If GetType(BookFieldsXtraUserControl).Equals(ctl.GetType) Then
                        Dim oTmpBookFieldsXtraUserControl As BookFieldsXtraUserControl = CType(ctl, BookFieldsXtraUserControl).Copy
                        ' Checking is turned off on the copies, so their check events cannot
                        ' change the grid table.
                        oTmpBookFieldsXtraUserControl.EnableCheck = False
                        Me.Xtp3.Controls.Add(oTmpBookFieldsXtraUserControl)
                    End If
                Next
                Me.TextEdit1.Text = GetProperName()
                Me.MoveToNextPage()
                Application.DoEvents()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Runs the report named in TextEdit1 and shows its result in GridControl2.
    ''' </summary>
    Private Sub Xtp3_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        If bEnableEvents = True Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Loading report data...")
                Me.GridControl2.DataSource = Nothing
                ' Upper-casing first lets the case-sensitive Replace match; for example,
                ' "ebook_report_sales" becomes "EBOOK_REPORT_USER_SALES".
                Me.Da = Me.TextEdit1.Text.Trim.ToUpper
                Me.Da = Replace(Me.Da, "EBOOK_REPORT_", "EBOOK_REPORT_USER_")

                ReportQuestions = Me.ReportGetList2XtraUserControl.GetReportQuestions

                Dim oReportBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL

                'Load answer parameters
                Dim ok As Boolean = True
                ' ok is passed by reference and comes back False when answers cannot be loaded. In
                ' that case the report is not run, and Finally still resets the cursor and flag.
                Dim Parameters As Hashtable = CLS_Report.LoadReportAnswers(Me, ReportQuestions, Nothing, ok)
                If ok = False Then Exit Sub

                ' The same answer table is used to build the SQL and to run it.
                Me.Da = oReportBAL.GetReportSQLStatement(Me.Da, Parameters)

                Dim _DataAdapter As DataTable = oReportBAL.GetReportTable(Me.Da, Parameters)
                Me.GridControl2.DataSource = _DataAdapter
                ' Columns are only regenerated when a table came back; otherwise the grid is left
                ' with no data source.
                If Not _DataAdapter Is Nothing Then
                    Me.GridView3.PopulateColumns()
                End If
                Me.GridControl2.RefreshDataSource()
                Me.GridView3.BestFitColumns()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub

End Class
End Namespace
