' A user control that loads a book table from the business layer into a DevExpress grid, keeps a
' copy of the loaded rows, and exposes values from the focused row. The Load handler fills the
' grid once; ReLoad re-arms it and calls it again. DeleteShowingBook and ReactivateBook change
' only the live table, and the copy serves as the source for restoring rows. Both try to put focus
' back at the same visible position afterwards. A double-click raises SelectBookDoubleClick only
' when the focused row has a positive id.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.Controls
Public Class SelectBookXtraUserControl

    Public Sub New()

        Me.InitializeComponent()
    End Sub

    Public Event SelectBookDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Cleared while a load is running and set back in Finally, so a nested call to the handler
    ''' during loading does nothing.
    ''' </summary>
    Private _LoadCompleted As Boolean = True
    ''' <summary>
    ''' The Load body runs only while this is True. It is cleared at once, so later Load events are
    ''' ignored until ReLoad sets it again.
    ''' </summary>
    Private _Load As Boolean = True
    ''' <summary>
    ''' The live table bound to the grid; deletions and re-imports happen here.
    ''' </summary>
    Private msg_dtBooks As DataTable

    Private Sub SelectBookXtraUserControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Me._Load Then
            Me._Load = False
            Me.Cursor = Cursors.WaitCursor
            If _LoadCompleted Then
                _LoadCompleted = False
                Try
                    ' Without a config or system connection string nothing loads, and the grid and
                    ' OriginalDatatable keep whatever they held before.
                    If Not LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then

                        ' Items are cleared first so repeated loads don't duplicate them. Each
                        ' item's third argument is its image index.
                        Me.RepositoryItemImageComboBox1.Items.Clear()
                        Me.RepositoryItemImageComboBox1.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("SUPER_CLASE", "SUPER_CLASE", 3))
                        Me.RepositoryItemImageComboBox1.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("FOLDER", "FOLDER", 1))
                        Me.RepositoryItemImageComboBox1.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("PRODUCTO", "PRODUCTO", 2))
                        Me.RepositoryItemImageComboBox1.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("CONSORCIOS", "CONSORCIOS", 8))
                        Me.RepositoryItemImageComboBox1.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("PROVEEDOR", "PROVEEDOR", 0))
                        Me.RepositoryItemImageComboBox1.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Novedades", "Novedades", 4))
                        Me.RepositoryItemImageComboBox1.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("CONDICIONES", "CONDICIONES", 6))
                        Me.RepositoryItemImageComboBox1.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("CIUDAD", "CIUDAD", 9))

                        Dim bl As CLS_Book = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                        ' A caller-set ConnectionString takes precedence; otherwise the
                        ' parameterless overload is used.
                        If Not String.IsNullOrEmpty(Me.ConnectionString) Then
                            Me.msg_dtBooks = bl.GetSimpleHelpTable(Me.ConnectionString)
                        Else
                            Me.msg_dtBooks = bl.GetSimpleHelpTable()
                        End If

                        Me.BooksGridControl.DataSource = Me.msg_dtBooks
                        Me.BooksGridControl.RefreshDataSource()
                        Me.BooksGridView.BestFitColumns()

                        ' Snapshot of every row as loaded. Later deletes in the live table don't
                        ' touch it, which is what lets ReactivateBook restore a row.
                        Me.OriginalDatatable = Me.msg_dtBooks.Copy

                    End If
                Catch ex As Exception
                    ' Errors are shown to the user instead of propagating. Finally still restores
                    ' the cursor and re-enables loading.
                    MessageBox.Show(ex.Message)
                Finally
                    Me.Cursor = Cursors.Default
                    Me._LoadCompleted = True
                End Try

            End If
        End If

    End Sub

    Private Sub BooksGridControl_DoubleClick(sender As Object, e As System.EventArgs) Handles BooksGridControl.DoubleClick
        ' SelectedBookId yields 0 when there is no focused row or the id is null, so no event
        ' fires then.
        If Me.SelectedBookId > 0 Then
            RaiseEvent SelectBookDoubleClick(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' When there is no focused row or the cell is DBNull, the getter falls through and returns 0,
    ''' the Integer default.
    ''' </summary>
    Public ReadOnly Property SelectedBookId As Integer
        Get
            If Me.BooksGridView.GetFocusedRow IsNot Nothing AndAlso
                Not IsDBNull(Me.BooksGridView.GetFocusedRowCellValue(Me.gco_CODIGO)) Then
                Return CInt(Me.BooksGridView.GetFocusedRowCellValue(Me.gco_CODIGO))
            End If
        End Get
    End Property

    Public ReadOnly Property SelectedBookName As String
        Get
            If Me.BooksGridView.GetFocusedRow IsNot Nothing Then
                Return Me.BooksGridView.GetFocusedRowCellValue(Me.gco_TITULO).ToString.Trim
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Public ReadOnly Property SelectedBookDescription As String
        Get
            If Me.BooksGridView.GetFocusedRow IsNot Nothing Then
                Return Me.BooksGridView.GetFocusedRowCellValue(Me.gco_DESCRIP).ToString.Trim
            Else
                Return String.Empty
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same rule as SelectedBookId: 0 when there is no focused row or the cell is null.
    ''' </summary>
    Public ReadOnly Property SelectedBookTemplateId As Integer
        Get
            If Me.BooksGridView.GetFocusedRow IsNot Nothing AndAlso
                Not IsDBNull(Me.BooksGridView.GetFocusedRowCellValue(Me.GridColumn1)) Then
                Return CInt(Me.BooksGridView.GetFocusedRowCellValue(Me.GridColumn1))
            End If
        End Get
    End Property

    Public Property OriginalDatatable As DataTable
    Public Property ConnectionString As String


    Public Sub DeleteShowingBook(ByVal BookId As Integer)
        ' Saves the focused row's visible position. For example, if focus is at visible index 3,
        ' MoveFirst followed by MoveBy(3) lands on whatever row is at index 3 after the change.
        Dim index_of_focused As Integer = Me.BooksGridView.GetVisibleIndex(Me.BooksGridView.GetRowHandle(Me.BooksGridView.GetFocusedDataSourceRowIndex))

        ' Builds a filter like "FieldName=42". CurrentRows skips rows already marked deleted, so a
        ' second delete of the same id finds nothing, and only the first match is deleted.
        Dim row() As DataRow = Me.msg_dtBooks.Select(String.Format("{0}={1}", Me.gco_CODIGO.FieldName, BookId), "", DataViewRowState.CurrentRows)

        If row IsNot Nothing Then
            If row.Length > 0 Then
                row(0).Delete()
                Me.BooksGridControl.RefreshDataSource()
            End If
        End If

        Me.BooksGridView.MoveFirst()
        Me.BooksGridView.MoveBy(index_of_focused)

    End Sub

    Public Sub ReactivateBook(ByVal BookId As Integer)
        Dim index_of_focused As Integer = Me.BooksGridView.GetVisibleIndex(Me.BooksGridView.GetRowHandle(Me.BooksGridView.GetFocusedDataSourceRowIndex))

        ' Looks up the id in both the snapshot and the live table. A row is imported only when the
        ' live table has no current row with that id, so repeated calls add no duplicates.
        Dim rowOriginal() As DataRow = Me.OriginalDatatable.Select(String.Format("{0}={1}", Me.gco_CODIGO.FieldName, BookId), "", DataViewRowState.CurrentRows)
        Dim row() As DataRow = Me.msg_dtBooks.Select(String.Format("{0}={1}", Me.gco_CODIGO.FieldName, BookId), "", DataViewRowState.CurrentRows)

        If rowOriginal IsNot Nothing Then
            If rowOriginal.Length > 0 Then

                If row Is Nothing OrElse row.Length <= 0 Then
                    Me.msg_dtBooks.ImportRow(rowOriginal(0))
                    Me.BooksGridControl.RefreshDataSource()
                End If

            End If
        End If

        Me.BooksGridView.MoveFirst()
        Me.BooksGridView.MoveBy(index_of_focused)

    End Sub

    Public Function ApplyFilterByType(ByVal BookType As String) As Boolean
        ' Replaces any filter on the type column, inserting BookType between single quotes as
        ' given. The function always returns True.
        Me.gco_TYPE.FilterInfo = New DevExpress.XtraGrid.Columns.ColumnFilterInfo(String.Format("[{0}] = '{1}'", Me.gco_TYPE.FieldName, BookType))
        Return True
    End Function

    Public Sub ReLoad()
        ' Re-arms the Load body; the handler never reads its sender or event arguments, so Nothing
        ' is passed for both.
        Me._Load = True
        Me.SelectBookXtraUserControl_Load(Nothing, Nothing)
    End Sub

End Class
End Namespace
