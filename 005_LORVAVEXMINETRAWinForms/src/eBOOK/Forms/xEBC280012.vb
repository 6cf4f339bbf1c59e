Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataaccessLayer
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base

Namespace eBook.Forms
Partial Public Class xEBC280012
    ''' <summary>
    ''' Help table read once in the Load handler; its rows are copied into the grid's own DataTable
    ''' rather than bound directly.
    ''' </summary>
    Private mBooks As DataTable

    ''' <summary>
    ''' Picks the form opened for a selected book: False opens xEBC110014, True opens xEBC140015. It
    ''' must be set before the user selects a book, because it is read only at that moment.
    ''' </summary>
    Public Property UseTabularView As Boolean
        Get
            Return _UseTabularView
        End Get
        Set(value As Boolean)
            _UseTabularView = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to False, so the xEBC110014 path is used unless a caller sets the property.
    ''' </summary>
    Private _UseTabularView As Boolean

    Private Sub xEBC280012_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' bStart is cleared on the first pass, so the grid is filled only once even if Load runs
        ' again.
        If bStart Then
            bStart = False
            Me.Cursor = Cursors.WaitCursor
            FormNameBarStaticItem.Caption = Me.Name
            ' While bEnableEvents is False, any other handler that fires during loading, such as
            ' one raised by grid changes, returns without acting.
            If bEnableEvents Then
                bEnableEvents = False
                Try
                    SetProgramMessage("Creando estructura de datos")
                    SetProgramMessage("Cargndo los datos de control")
                    SelectBookXtraUserControl1.RepositoryItemImageComboBox1.Items.Add(New ImageComboBoxItem("Todos los libros", "Todos los libros", 10))
                    SetProgramMessage("Creando tabla en memoria")
                    Dim mCLS_View As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View
                    mBooks = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View.GetSimpleHelpTable
                    ' Rows are added straight into the DataTable already bound to the grid. If the
                    ' DataSource is not a DataTable, the cast throws and the Catch shows the
                    ' message.
                    Dim mDataTableGrid As DataTable = CType(SelectBookXtraUserControl1.BooksGridControl.DataSource, DataTable)
                    ' A Nothing or empty help table skips the copy, but the groups are still
                    ' expanded.
                    If mBooks IsNot Nothing AndAlso mBooks.Rows.Count > 0 Then
                        For Each mDataRow As DataRow In mBooks.Rows
                            If mDataRow("IdLibro") > 0 Then
                                Dim dr As DataRow = mDataTableGrid.NewRow
                                dr("IdTipoLibro") = mDataRow("IdTipoLibro")
                                dr(SelectBookXtraUserControl1.gco_TITULO.FieldName) = mDataRow("DescripcionTipoLibro").ToString.Trim
                                dr(SelectBookXtraUserControl1.gco_DESCRIP.FieldName) = mDataRow("DescripcionTipoLibro").ToString.Trim
                                dr(SelectBookXtraUserControl1.gco_CODIGO.FieldName) = mDataRow("IdLibro").ToString.Trim
                                dr(SelectBookXtraUserControl1.gco_TYPE.FieldName) = "Todos los libros"
                                mDataTableGrid.Rows.Add(dr)
                            End If
                        Next
                        ' Makes the grid show the rows added to its underlying table.
                        SelectBookXtraUserControl1.BooksGridControl.RefreshDataSource()
                    End If
                    SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    ' Finally runs on success and on error alike, so the status text, cursor and
                    ' event flag are always reset.
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If


    End Sub

    ''' <summary>
    ''' Runs for ShowFilterPanelBarButtonItem. It removes every column filter and moves the focus to
    ''' the first row of the now unfiltered view.
    ''' </summary>
    Private Sub ClearFilterBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ShowFilterPanelBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Borrando tados los filtros")
                SelectBookXtraUserControl1.BooksGridView.ClearColumnsFilter()
                SelectBookXtraUserControl1.BooksGridView.MoveFirst()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for BarButtonItem1 and filters by the value of combo item 7. Unlike the other filter
    ''' handlers, it reports errors in a captioned box with an icon.
    ''' </summary>
    Private Sub ShowAllProcessesBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Aplicando filtro")
                ' The item is picked by position, so the combo items must keep their order. An
                ' index past the end throws, and the Catch reports it.
                SelectBookXtraUserControl1.ApplyFilterByType(CStr(CType(SelectBookXtraUserControl1.RepositoryItemImageComboBox1.Items.Item(7), DevExpress.XtraEditors.Controls.ComboBoxItem).Value))
                ' Groups are expanded after filtering so the matching rows are visible instead of
                ' folded under group headers.
                SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error ({0})", ex.Message), "eBook", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for ShowAllBooksInTreeListBarButtonItem and filters by the value of combo item 0.
    ''' </summary>
    Private Sub ShowOptimizationProcessesBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ShowAllBooksInTreeListBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Aplicando filtro")
                SelectBookXtraUserControl1.ApplyFilterByType(CStr(CType(SelectBookXtraUserControl1.RepositoryItemImageComboBox1.Items.Item(0), DevExpress.XtraEditors.Controls.ComboBoxItem).Value))
                SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for PrintBarButtonItem and filters by the value of combo item 1.
    ''' </summary>
    Private Sub ApplyFilterByTemplateType1BarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Aplicando filtro")
                SelectBookXtraUserControl1.ApplyFilterByType(CStr(CType(SelectBookXtraUserControl1.RepositoryItemImageComboBox1.Items.Item(1), DevExpress.XtraEditors.Controls.ComboBoxItem).Value))
                SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for ExcelExportBarButtonItem and filters by the value of combo item 2.
    ''' </summary>
    Private Sub ApplyFilterByTemplateType2BarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExcelExportBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Aplicando filtro")
                SelectBookXtraUserControl1.ApplyFilterByType(CStr(CType(SelectBookXtraUserControl1.RepositoryItemImageComboBox1.Items.Item(2), DevExpress.XtraEditors.Controls.ComboBoxItem).Value))
                SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for PrintPreviewBarButtonItem and filters by the value of combo item 3.
    ''' </summary>
    Private Sub ApplyFilterByTemplateType3BarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Aplicando filtro")
                SelectBookXtraUserControl1.ApplyFilterByType(CStr(CType(SelectBookXtraUserControl1.RepositoryItemImageComboBox1.Items.Item(3), DevExpress.XtraEditors.Controls.ComboBoxItem).Value))
                SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for ExcelExportBarButtonItem1 and filters by the value of combo item 4.
    ''' </summary>
    Private Sub ApplyFilterByTemplateType4BarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExcelExportBarButtonItem1.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Aplicando filtro")
                SelectBookXtraUserControl1.ApplyFilterByType(CStr(CType(SelectBookXtraUserControl1.RepositoryItemImageComboBox1.Items.Item(4), DevExpress.XtraEditors.Controls.ComboBoxItem).Value))
                SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for CloseBarButtonItem and filters by the value of combo item 5.
    ''' </summary>
    Private Sub ApplyFilterByTemplateType5BarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CloseBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Aplicando filtro")
                SelectBookXtraUserControl1.ApplyFilterByType(CStr(CType(SelectBookXtraUserControl1.RepositoryItemImageComboBox1.Items.Item(5), DevExpress.XtraEditors.Controls.ComboBoxItem).Value))
                SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for FindBarButtonItem and filters by the value of combo item 6.
    ''' </summary>
    Private Sub ApplyFilterByTemplateType6BarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FindBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Aplicando filtro")
                SelectBookXtraUserControl1.ApplyFilterByType(CStr(CType(SelectBookXtraUserControl1.RepositoryItemImageComboBox1.Items.Item(6), DevExpress.XtraEditors.Controls.ComboBoxItem).Value))
                SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for RefreshDataBarButtonItem and filters by the value of combo item 8.
    ''' </summary>
    Private Sub ApplyFilterByTemplateType8BarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefreshDataBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Filtrando libros")
                SelectBookXtraUserControl1.ApplyFilterByType(CStr(CType(SelectBookXtraUserControl1.RepositoryItemImageComboBox1.Items.Item(8), DevExpress.XtraEditors.Controls.ComboBoxItem).Value))
                SelectBookXtraUserControl1.BooksGridView.ExpandAllGroups()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shared by the OK button and the control's double-click event, so both open the same dialog
    ''' for the focused book.
    ''' </summary>
    Private Sub SelectBookBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkSimpleButton.Click, SelectBookXtraUserControl1.SelectBookDoubleClick
        Dim mBook As Integer
        Dim mTemplate As Integer
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Recopilando información para abrir la plantilla")
                ' Without a focused row, or with a selected book id of zero or less, nothing
                ' opens.
                If SelectBookXtraUserControl1.BooksGridView.GetFocusedRow IsNot Nothing Then
                    mBook = SelectBookXtraUserControl1.SelectedBookId
                    If mBook > 0 Then
                        mTemplate = SelectBookXtraUserControl1.SelectedBookTemplateId
                        If mBook = 0 Then
                            mBook = CType(New CLS_View(mTemplate), CLS_Template).BookId
                        End If
                        Dim mIsView As Boolean = False
                        ' Reads the table behind the grid's view, so the check below sees rows
                        ' hidden by the current filter as well.
                        Dim dt As DataTable = CType(SelectBookXtraUserControl1.BooksGridView.DataSource.Table, DataTable)
                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                            ' Marks the dialog as a view when a row matches both ids. For book 5
                            ' and template 12, the expression is "IdLibro = 5 AND IdPlantilla =
                            ' 12", and any match sets mIsView to True.
                            mIsView = CBool(IIf((dt.Select(String.Format("IdLibro = {0} AND IdPlantilla = {1}", mBook, mTemplate)).Count > 0), True, False))
                        End If
                        ' Only the xEBC110014 path receives the view flag; the tabular form is
                        ' always opened with column editing and admin mode on.
                        If Not (UseTabularView) Then
                            Using mxEBC110014 As New xEBC110014
                                mxEBC110014.BookId = mBook
                                mxEBC110014.TemplateId = mTemplate
                                mxEBC110014.isView = mIsView
                                ' ShowDialog blocks until the form closes. Because bEnableEvents
                                ' is still False, this form's handlers ignore events during that
                                ' time, and Using disposes the dialog afterwards.
                                mxEBC110014.ShowDialog()
                            End Using
                        Else
                            Using mxEBC140015 As New LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBC140015
                                mxEBC140015.Book = mBook
                                mxEBC140015.Template = mTemplate
                                mxEBC140015.allowEditColumns = True
                                mxEBC140015.AdminMode = True
                                mxEBC140015.ShowDialog()
                            End Using
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for ClearFilterBarButtonItem and opens the grid's find panel, leaving the current
    ''' filters in place.
    ''' </summary>
    Private Sub FindBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ClearFilterBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SelectBookXtraUserControl1.BooksGridView.ShowFindPanel()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error ({0})", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for ShowLimitsBarButtonItem and hands the grid control to CLS_Excel, which exports it
    ''' and opens the file.
    ''' </summary>
    Private Sub ExcelExportBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ShowLimitsBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Exportando a Excel")
                CLS_Excel.ExportAndOpenExcelFile(SelectBookXtraUserControl1.BooksGridControl)
            Catch ex As Exception
                MessageBox.Show(String.Format("Error ({0})", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs for CollapseAllGroupBarButtonItem and opens the grid's print preview.
    ''' </summary>
    Private Sub PrintBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CollapseAllGroupBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Preliminar impresión")
                SelectBookXtraUserControl1.BooksGridControl.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error ({0})", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Closes the form without checking bEnableEvents.
    ''' </summary>
    Private Sub CloseSimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelSimpleButton.Click
        Me.Close()
    End Sub

End Class
End Namespace
