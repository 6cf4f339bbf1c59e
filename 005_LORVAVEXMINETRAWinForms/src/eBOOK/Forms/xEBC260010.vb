' Lists the views of the book held in BookId in a DevExpress grid and lets the user add, edit,
' delete, open, print, export and search them from ribbon buttons. Add, Edit and Delete share one
' pattern: clear bEnableEvents so other guarded handlers do nothing, show a status message, open a
' modal dialog or ask for confirmation, call SearchData to reload the grid, then restore the flag,
' cursor and message in Finally. The first load happens on the first activation, guarded by
' bStart. SearchData caches the two lookup tables behind the grid's lookup editors so they are
' fetched once per form instance.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Logic
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBook.Forms
Public Class xEBC260010

    ''' <summary>
    ''' Cached template lookup table, filled on the first SearchData call and reused afterwards;
    ''' column 0 is bound as the value and column 1 as the displayed text.
    ''' </summary>
    Private mTDSSimpleTable As DataTable
    ''' <summary>
    ''' Cached book lookup table; unlike the template table, the book lookup editor is bound only on
    ''' the call that first fills it.
    ''' </summary>
    Private mFormatSimpleTable As DataTable
    Private mBookId As Integer

#Region "Propiedades"

    ''' <summary>
    ''' Book whose views are listed: SearchData passes it as the filter, and the Add handler
    ''' overwrites it with the picked book, so later reloads show that book's views.
    ''' </summary>
    Public Property BookId() As Integer
        Get
            Return mBookId
        End Get
        Set(ByVal value As Integer)
            mBookId = value
        End Set
    End Property

#End Region

#Region "WindowsEvents"

    Private Sub xEBC260010_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' bStart limits the setup below to the first activation after it was set, not every time
        ' the form regains focus.
        If Not bStart Then
            Exit Sub
        End If
        bStart = False
        If bEnableEvents Then
            Try
                ' Cleared during setup so the guarded ribbon handlers do nothing while the grid
                ' loads; Finally sets it back even if SearchData throws.
                bEnableEvents = False
                Me.SetProgramMessage(y.a(183068184))
                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Me.Name
                Me.GridView1.ShowFindPanel()
                Call SearchData()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                bEnableEvents = True
                Me.Cursor = Cursors.Default
                Me.SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

#End Region

#Region "Controles Ribbon"

    Private Sub bbiAdd_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiAdd.ItemClick

        ' Re-entry guard shared with the other data-changing handlers: a click while one of them
        ' runs is ignored.
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage(y.a(183068275))
                Using xEBA210010 As New xEBA210010
                    ' BookId is overwritten only on OK with a positive id; otherwise the value
                    ' already held, if positive, still drives the steps below.
                    If xEBA210010.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso
                       xEBA210010.SelectedBookId > 0 Then
                        BookId = xEBA210010.SelectedBookId
                    End If
                End Using
                If BookId > 0 Then
                    ' The book is loaded for its TemplateId, which seeds the new-view dialog; a
                    ' missing book aborts through the Catch with a formatted message carrying the
                    ' id.
                    Dim Book = (New CLS_Book()).GetBook(BookId)
                    If Book Is Nothing Then
                        Throw New Exception(String.Format(y.a(183068241), BookId))
                    End If
                    ' Here the dialog is built from the book's template id, whereas Edit builds it
                    ' from a view id; CVE_BLOQ and bookId both receive the same book id.
                    Using xEBC100013 As New xEBC100013(Book.TemplateId)
                        xEBC100013.esVista = True
                        xEBC100013.VistaNueva = True
                        xEBC100013.CVE_BLOQ = BookId
                        xEBC100013.bookId = BookId
                        xEBC100013.ShowDialog()
                    End Using
                    Call SearchData()
                End If
            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub bbiEdit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiEdit.ItemClick

        Dim intViewId As Integer

        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage(y.a(183068289))
                ' With no focused row, for example in an empty grid, the handler does nothing and
                ' no reload happens.
                If Me.GridView1.GetFocusedRow() IsNot Nothing Then

                    ' The cell value is converted to Integer; an Id of 0 or less raises the
                    ' exception below, which the Catch shows in a message box.
                    intViewId = Me.GridView1.GetFocusedRowCellValue(Me.clnId)

                    If intViewId <= 0 Then
                        Throw New Exception(y.a(183068394))
                    End If

                    ' The grid is reloaded after this dialog closes, whatever its result.
                    Using xEBC100013 As New xEBC100013(intViewId)
                        xEBC100013.esVista = True
                        xEBC100013.ShowDialog()
                    End Using
                    Call SearchData()
                End If
            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub bbiDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiDelete.ItemClick

        Dim intViewId As Integer

        If bEnableEvents Then
            bEnableEvents = False
            Try
                If Me.GridView1.GetFocusedRow() IsNot Nothing Then
                    ' Nothing is deleted unless the user answers Yes.
                    If System.Windows.Forms.MessageBox.Show(y.a(183068382), y.a(183245817), _
                                                            MessageBoxButtons.YesNo, _
                                                            MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                        Me.SetProgramMessage(y.a(183068436))

                        intViewId = Me.GridView1.GetFocusedRowCellValue(Me.clnId)

                        ' The view is loaded by id and counts as found only when its Id is above
                        ' 0; otherwise a message with the id is shown and no reload happens.
                        Dim oView = New CLS_View(intViewId)
                        If oView IsNot Nothing AndAlso oView.Id > 0 Then
                            ' The grid is reloaded whether or not DeleteLogic reports success; the
                            ' success message appears only when it returns True.
                            If oView.DeleteLogic() Then
                                System.Windows.Forms.MessageBox.Show(y.a(183068543), y.a(183251084), MessageBoxButtons.OK, _
                                                                     MessageBoxIcon.Information)
                            End If
                            Call SearchData()
                        Else
                            System.Windows.Forms.MessageBox.Show(String.Format(y.a(183068576), intViewId))
                        End If
                    End If
                End If
            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub bbiView_ItemClick(sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiView.ItemClick

        Dim intViewId As Integer
        Dim intBookId As Integer
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage(y.a(183068559))
                Dim blnEditDataByColumns As Boolean = False
                If Me.GridView1.GetFocusedRow() IsNot Nothing Then
                    ' The template column of the focused row supplies the book id passed to the
                    ' dialog; rows where it is 0 or less open nothing.
                    intBookId = Me.GridView1.GetFocusedRowCellValue(Me.clnTemplateId)
                    If intBookId > 0 Then
                        intViewId = Me.GridView1.GetFocusedRowCellValue(Me.clnId)
                        If intBookId = 0 Then
                            intBookId = (New CLS_View(intViewId)).BookId
                        End If


                        If blnEditDataByColumns Then
                            Using xfor As New xEBC140015 With {.Book = intBookId, .Template = intViewId, .allowEditColumns = True}
                                xfor.ShowDialog()
                            End Using

                        Else
                            ' The view id goes in as TemplateId and the value from the template
                            ' column as BookId; unlike Edit and Delete, no reload follows.
                            Using xEBC110014 As New xEBC110014 With {.BookId = intBookId, .TemplateId = intViewId, .isView = True}
                                xEBC110014.ShowDialog()
                            End Using
                        End If
                    End If
                End If
            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub bbiPrint_ItemClick(sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiPrint.ItemClick
        ' Print, export and find do not check bEnableEvents and only act on the grid as it is
        ' shown.
        Me.GridView1.ShowPrintPreview()
    End Sub

    Private Sub bbiExportToExcel_ItemClick(sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiExportToExcel.ItemClick
        LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.GridControl1)
    End Sub

    Private Sub bbiFind_ItemClick(sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiFind.ItemClick
        Me.GridView1.ShowFindPanel()
    End Sub

#End Region

#Region "Private Events"

    Private Sub Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        ' Double-clicking the grid runs the Edit button's handler, including its guard and the
        ' reload afterwards.
        Me.bbiEdit.PerformClick()
    End Sub

#End Region

#Region "Private Functions"

    Private Function SearchData() As Boolean

        ' A CLS_View instance carries the search criteria: BookId and the connection string are
        ' set here before FindBy queries the views.
        Dim oView As New CLS_View
        oView.BookId = Me.BookId
        oView.ConnectionString = CONFIG.SystemConnectionString

        ' Rebinding the data source replaces all rows, which is how Add, Edit and Delete show
        ' their changes.
        Me.GridControl1.DataSource = CLS_View.FindBy(oView)
        Me.SetProgramMessage(y.a(183068668))

        ' The template table is fetched once and kept; later calls only rebind the template editor
        ' to the cached table.
        If mTDSSimpleTable Is Nothing Then
            mTDSSimpleTable = CLS_Template.GetSimpleHelpTable()
        End If

        With Me.rpiLUETemplate
            .DataSource = mTDSSimpleTable
            ' Binding by position relies on column 0 holding the key and column 1 the display
            ' text, in both lookup tables.
            .DisplayMember = mTDSSimpleTable.Columns(1).ColumnName
            .ValueMember = mTDSSimpleTable.Columns(0).ColumnName
        End With

        Dim res As Boolean
        Dim oBook As New CLS_Book

        If mFormatSimpleTable Is Nothing Then
            mFormatSimpleTable = oBook.GetSimpleHelpTable
            With Me.rpiLUEBook
                .DataSource = mFormatSimpleTable
                .DisplayMember = mFormatSimpleTable.Columns(1).ColumnName
                .ValueMember = mFormatSimpleTable.Columns(0).ColumnName
            End With
        End If

        Return res
    End Function

#End Region

End Class
End Namespace
