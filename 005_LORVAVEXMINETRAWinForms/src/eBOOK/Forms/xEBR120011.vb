Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPivotGrid
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports DevExpress.XtraTreeList

Namespace eBook.Forms
    Partial Public Class xEBR120011
        Inherits eBookGeneralRibbonForm

        Friend WithEvents TreelistColumn17 As DevExpress.XtraTreeList.Columns.TreeListColumn
        Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents SimpleButton14 As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit

        ''' <summary>
        ''' Created in the Enter handler, so it is Nothing until the form has been entered once.
        ''' </summary>
        Private bm As CLS_ReportBAL
#Region "Properties"
        ''' <summary>
        ''' A value above zero makes the Enter handler load an existing report; zero or less starts
        ''' with empty lists.
        ''' </summary>
        Private iReportId As Integer
        Public Property ReportId() As Integer
            Get
                Return iReportId
            End Get
            Set
                iReportId = Value
            End Set
        End Property

        Private oReportInfo As CLS_ReportInfo
        Public Property ReportInfo() As CLS_ReportInfo
            Get
                Return oReportInfo
            End Get
            Set
                oReportInfo = Value
            End Set
        End Property

        Private colReportQuestions As List(Of CLS_ReportQuestionInfo)
        Public Property ReportQuestions() As List(Of CLS_ReportQuestionInfo)
            Get
                Return colReportQuestions
            End Get
            Set
                colReportQuestions = Value
            End Set
        End Property
#End Region

#Region "Get Property Information"
        ''' <summary>
        ''' Get the book xid
        ''' </summary>
        Public ReadOnly Property MasterBookId() As Integer
            Get
                ' Stays 0 when there is no data source or no current row, and callers treat 0 or
                ' less as "no master book chosen".
                Dim iBookId As Integer
                If TreeList1.DataSource IsNot Nothing Then
                    Dim rows As DataRow()
                    ' CurrentRows leaves out deleted rows. With no filter and no sort this returns
                    ' every live row in table order.
                    rows = CType(TreeList1.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                    If rows.Length > 0 Then
                        ' Takes the first column of the first row, so the book id must be the
                        ' first column of the cloned schema.
                        iBookId = CType(rows(0)(0), Integer)
                    End If
                End If
                Return iBookId
            End Get
        End Property

        Private bIsWorkspace As Boolean
        Public Property IsWorkspace() As Boolean
            Get
                Return bIsWorkspace
            End Get
            Set(ByVal Value As Boolean)
                bIsWorkspace = Value
            End Set
        End Property
#End Region

        ''' <summary>
        ''' Runs its body only once per form. bEnableEvents is cleared while the lists are set up so
        ''' that handlers fired by those changes do nothing.
        ''' </summary>
        Private Sub xEBR112LookafterWizard_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' The Enter event will be executed too many times, so as
            ' a workaround we will use the bStart flag to just execute it
            ' one time.
            If bStart Then
                ' To disable the execution of the Enter event again.
                bStart = False
                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Me.Name
                If bEnableEvents Then
                    bEnableEvents = False
                    Try
                        SetProgramMessage("Initializing Data ...")
                        Me.SelectBookXtraUserControl1.Focus()
                        Me.SelectBookXtraUserControl1.BooksGridView.ShowFindPanel()
                        ' Clone copies only the columns, so both lists start empty but share the
                        ' source schema. ImportRow later depends on that shared schema.
                        Me.TreeList1.DataSource = Me.SelectBookXtraUserControl1.OriginalDatatable.Clone()
                        Me.TreeList2.DataSource = Me.SelectBookXtraUserControl1.OriginalDatatable.Clone()
                        bm = New CLS_ReportBAL
                        ' If we have incoming data, execute this code.
                        If Me.ReportId > 0 Then
                            ' The form closes if an existing report cannot be loaded. The Finally
                            ' block still restores the cursor and the flag.
                            If Not Me.LoadData() Then
                                Me.Close()
                            End If
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    Finally
                        ' Empty the program message.
                        Me.SetProgramMessage(String.Empty)
                        Me.Cursor = Cursors.Default
                        bEnableEvents = True
                    End Try
                End If
            End If
        End Sub

        ''' <summary>
        ''' Add the selected book to the transfer data matrix.
        ''' </summary>
        Private Sub StartAndLookAfterToolStripDropDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Without a master book this routes to SimpleButton1; once one is chosen it routes to
            ' SimpleButton3.
            If MasterBookId <= 0 Then
                SimpleButton1.PerformClick()
                Exit Sub
            End If
            SimpleButton3.PerformClick()
        End Sub

        ''' <summary>
        ''' Add the data to the report's configuration
        ''' </summary>
        Private Sub AddToolStripDropDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Verify Enableevent flag.
            If bEnableEvents Then
                Try
                    Me.Cursor = Cursors.WaitCursor
                    ' Blocks re-entry while the grids change, and Finally sets it back even after
                    ' an error.
                    bEnableEvents = False
                    SetProgramMessage("Adding Information to Source...")

                    ' A book is imported only when the master list shows no node, which keeps that
                    ' list at one row. When a row is visible, the same click removes the focused
                    ' row and returns its book to the source grid.
                    If TreeList1.VisibleNodesCount > 0 Then
                        If TreeList1.GetDataRecordByNode(TreeList1.FocusedNode) IsNot Nothing Then
                            Dim drOriginalBooks As DataRow
                            drOriginalBooks = TryCast(TreeList1.GetDataRecordByNode(TreeList1.FocusedNode), DataRowView).Row
                            ' The id is read before Rows.Remove because the removal detaches the
                            ' row.
                            SelectBookXtraUserControl1.ReactivateBook(drOriginalBooks(drOriginalBooks.Table.Columns(0).ColumnName))
                            CType(TreeList1.DataSource, DataTable).Rows.Remove(drOriginalBooks)
                        End If
                    Else
                        If SelectBookXtraUserControl1.BooksGridView.GetFocusedRow() IsNot Nothing AndAlso _
                            SelectBookXtraUserControl1.SelectedBookId > 0 Then
                            ' Get the data row.
                            Dim drRow As DataRow = _
                                            TryCast(SelectBookXtraUserControl1.BooksGridView.GetFocusedDataRow(), DataRow)
                            ' Transfer the row to the destination.
                            CType(TreeList1.DataSource, DataTable).ImportRow(drRow)
                            TreeList1.RefreshDataSource()
                            ' Hides the book in the source grid so it cannot be picked again.
                            ' ReactivateBook is the call that shows it again.
                            SelectBookXtraUserControl1.DeleteShowingBook(SelectBookXtraUserControl1.SelectedBookId)
                            TreeList1.BestFitColumns()
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    bEnableEvents = True
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub RemoveToolStripDropDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Verify Enableevent flag.
            If bEnableEvents Then
                Try
                    Me.Cursor = Cursors.WaitCursor
                    bEnableEvents = False
                    SetProgramMessage("Adding Information to Source...")

                    ' Verify that there is a focused row and
                    ' that there is a selected book.
                    If SelectBookXtraUserControl1.BooksGridView.GetFocusedRow() IsNot Nothing Then


                        ' Copies the focused source book into the related books list, not the
                        ' master list, and then hides it in the source grid.
                        If SelectBookXtraUserControl1.SelectedBookId > 0 Then
                            ' Get the data row.
                            Dim drRow As DataRow = _
                                            TryCast(SelectBookXtraUserControl1.BooksGridView.GetFocusedDataRow(), DataRow)
                            ' Transfer the row to the destination.
                            Dim dtValue As DataTable = CType(TreeList2.DataSource, DataTable)
                            dtValue.ImportRow(drRow)
                            TreeList2.DataSource = dtValue
                            Application.DoEvents()
                            SelectBookXtraUserControl1.DeleteShowingBook(SelectBookXtraUserControl1.SelectedBookId)
                            TreeList2.BestFitColumns()
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    bEnableEvents = True
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub


        ''' <summary>
        ''' Removes the focused related book and makes it selectable again in the source grid.
        ''' </summary>
        Private Sub DeleteToolStripDropDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Verify Enableevent flag.
            If bEnableEvents Then
                Try
                    Me.Cursor = Cursors.WaitCursor
                    bEnableEvents = False
                    SetProgramMessage("Deleting Books From Configuration...")

                    Dim focusedRow As DataRow

                    ' Verify that the focused node is not null.
                    If TreeList2.GetDataRecordByNode(TreeList2.FocusedNode) IsNot Nothing Then
                        ' Retrieve the DataRow currently focused.
                        focusedRow = TryCast(TreeList2.GetDataRecordByNode(TreeList2.FocusedNode), DataRowView).Row
                        ' Reactivate the book in order to be able to showing again in the 
                        ' OriginalBooksGridView.
                        SelectBookXtraUserControl1.ReactivateBook(focusedRow(focusedRow.Table.Columns(0).ColumnName))
                        ' Delete the book.
                        CType(TreeList2.DataSource, DataTable).Rows.Remove(focusedRow)
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Delete Exception", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub xEBR112LookafterWizard_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs)
            WizardPageRelacionados.Visible = True
        End Sub

        ''' <summary>
        ''' Checks only when moving forward, so going back is never blocked.
        ''' </summary>
        Private Sub PageMsWordAddIn_PageValidating(ByVal sender As System.Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs)
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                If TreeList1.Nodes.Count <= 0 Then
                    e.Valid = False
                    e.ErrorIconType = MessageBoxIcon.Information
                    e.ErrorText = "You have to select a book in order to continue."
                Else
                    Dim bLogic As CLS_Book = New CLS_Book()
                    'Get master book and check if it is a workgroup book.
                    Dim book As CLS_BookInfo = bLogic.GetBook(MasterBookId)
                    'We have to cover the check of the master book first.
                    Dim connection As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
                    ' Verify that the master book is valid and avoid the evaluation of the relation books
                    ' if its flag canBeChecked are in false. This means that it will allow only the
                    ' progress books and reject the workgroups books.

                    If Not bLogic.CheckAndGetExternalBookData(book, connection) OrElse _
                        Me.ValidateBook(book.Name, True, connection, e) Then
                        'Next, all of the related books must be evaluated.
                        If TreeList2.Nodes.FirstNode IsNot Nothing Then
                            ' Ids are collected first because ValidateBook receives e and can end
                            ' the loop early.
                            Dim rows As DataRow() = CType(TreeList2.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                            Dim relationbooksId As List(Of Integer) = New List(Of Integer)
                            For Each row As DataRow In rows
                                Dim id As Integer = CType(row(0), Integer)
                                relationbooksId.Add(id)
                            Next
                            For Each bid As Integer In relationbooksId
                                Dim relationConnection As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
                                Dim relationBook As CLS_BookInfo = bLogic.GetBook(bid)
                                ' Related books whose external check fails are skipped without
                                ' validation. The first related book ValidateBook rejects ends the
                                ' loop.
                                If bLogic.CheckAndGetExternalBookData(relationBook, relationConnection) AndAlso
                                    Not Me.ValidateBook(relationBook.Name, False, relationConnection, e) Then
                                    Exit Sub
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Apply the equivalence contained in the relations DataGrid
        ''' for the entire selected books.   
        ''' </summary>
        Private Sub PageAddInSettings_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' bEnableEvents keeps this from re-entering while the relation controls are being
            ' rebuilt.
            If bEnableEvents Then
                bEnableEvents = False
                Try
                    SetProgramMessage("Processing Data ...")
                    If TreeList2.Nodes.FirstNode IsNot Nothing Then
                        ' If we have data in the list, we can continue
                        ' with the next process.

                        ' Make sure that relationContainer is empty.
                        BookRelationsXtraUserControl.RelationConainerXtraScrollableControl.Controls.Clear()
                        ' Fixing the Wait Cursor
                        Me.Cursor = Cursors.WaitCursor
                        ' Keeping the program message
                        SetProgramMessage("Processing Relation Data ...")
                        ' First we have to get the original tables from eBook 
                        If TreeList1.Nodes.FirstNode IsNot Nothing Then
                            If TreeList2.Nodes.FirstNode IsNot Nothing Then
                                ' Get all the rows contained in the DataGrid.
                                Dim rows As DataRow() = CType(TreeList2.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                                Dim relationbooksId As List(Of Integer) = New List(Of Integer)

                                For Each row As DataRow In rows
                                    Dim id As Integer = CType(row(0), Integer)
                                    relationbooksId.Add(id)
                                Next

                                ' and then we need to pass all the related books
                                For Each relatedBookId As Integer In relationbooksId
                                    ' Relations always run from the single master book to each
                                    ' related book.
                                    Me.CreateRelation(Me.MasterBookId, relatedBookId)
                                Next
                            Else
                                SetProgramMessage("We don't have a related book list, so process is finished")
                            End If
                        Else
                            MessageBox.Show("You cannot proceed until define a book.",
                                            "Define a Related Book",
                                            MessageBoxButtons.OK,
                                            MessageBoxIcon.Exclamation)
                        End If
                    Else
                        ' With no related books the page is hidden instead of built.
                        WizardPageRelacionados.Visible = False
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    ' Change the program message and wait cursor.
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                    ' Enable the control flag.
                    bEnableEvents = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Going back is allowed even when the relation settings are incomplete.
        ''' </summary>
        Private Sub PageAddInSettings_PageValidating(ByVal sender As System.Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs)
            ' Verify that the direction of the wizard is forward.
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                ' If we want to go to the next page, verify if our
                ' configuration is valid.
                If Not BookRelationsXtraUserControl.RelationConfigurationIsValid() Then
                    ' If not, cancel the page validate the page.
                    e.Valid = False
                    e.ErrorText = "One or more inputs are incorrect; please provide data for all selected words."
                End If
            End If
        End Sub

        Private Sub PageConfirmation_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Try
                ' Fixing the Wait Cursor
                Me.Cursor = Cursors.WaitCursor
                ' DoEvents lets the message and wait cursor paint before the load and save run.
                SetProgramMessage("Adjusting additional configuration ...")
                Application.DoEvents()
                ' Load the additional configuration.
                LoadAdditionalConfiguration()
                ' ... Save the additional configuration.
                SaveAdditionalConfiguration()
            Catch ex As Exception
                ' Chr(13) puts the message on a new line after the method name, for example "Error
                ' in: Save." followed by the exception text.
                MessageBox.Show("Error in: " + ex.TargetSite.Name + "." + Chr(13) + ex.Message)
            Finally
                ' Standby.
                Application.DoEvents()
                Me.Cursor = Cursors.Default
            End Try
        End Sub

#Region "MessageBox Overrides - 160608"

        Private Sub NumbersOnly_KeyPress(sender As Object, e As KeyPressEventArgs)
            ' Letters, digits and control keys such as Backspace pass through. Anything else,
            ' including spaces and punctuation, is swallowed by setting Handled.
            If Not Char.IsLetterOrDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End Sub

#End Region

    End Class
End Namespace
