' Lists menu-visual records in a grid and lets the user add, edit, delete and configure them
' through modal child forms. On first load, LoadData creates a new CLS_MenuVisualBAL in oBAL and
' binds the list it returns. The add, edit, delete and two configure handlers share one pattern.
' They check and clear the inherited bEnableEvents flag so a second click is ignored while one
' command runs, and they show a wait cursor. Errors go to a message box, and the flag and cursor
' are restored in Finally. Delete uses the oBAL instance that LoadData last assigned.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Common.Classes


Namespace eBook.Forms
    Public Class xEBD350010
        Inherits eBookGeneralRibbonForm

        ''' <summary>
        ''' Assigned only in LoadData, before the query runs, so it is set even if that query fails.
        ''' </summary>
        Dim oBAL As CLS_MenuVisualBAL

        ''' <summary>
        ''' Runs its body once, because bStart is cleared on entry. The bEnableEvents check also
        ''' keeps command handlers out while the first load is running.
        ''' </summary>
        Private Sub xForm01_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            If bStart = True Then
                bStart = False
                If bEnableEvents = True Then
                    bEnableEvents = False
                    SetProgramMessage(MinetraGetMessage001)
                    FormNameBarStaticItem.Caption = Me.Name
                    Me.Cursor = Cursors.WaitCursor
                    Me.gvItems.ShowFindPanel()
                    Try
                        Call LoadData()

                    Catch ex As Exception
                        ' A load failure is reported and the form stays open. The Finally block
                        ' still re-enables events and clears the status message.
                        MessageBox.Show(ex.Message, MinetraMessageBoxTitleEN, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Finally
                        bEnableEvents = True
                        SetProgramMessage(String.Empty)
                        Me.Cursor = Cursors.Default
                    End Try
                End If
            End If
        End Sub

        ''' <summary>
        ''' Opens xEBD360010 without setting MenuVisualInfo, which is what separates adding from
        ''' editing. The grid is reloaded only when the dialog returns OK.
        ''' </summary>
        Private Sub BarButtonItemNew_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem4.ItemClick
            If bEnableEvents = True Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    Using f As New xEBD360010
                        If f.ShowDialog = DialogResult.OK Then
                            Me.LoadData()
                        End If
                    End Using


                Catch ex As Exception
                    MessageBox.Show(ex.Message, MinetraMessageBoxTitleEN, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Does nothing when no row is focused.
        ''' </summary>
        Private Sub BarButtonItemEdit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem5.ItemClick
            If bEnableEvents = True Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    If Me.gvItems.GetFocusedRow IsNot Nothing Then
                        Using f As New xEBD360010
                            ' Passes the object bound to the focused grid row, not a copy made
                            ' here. Reloading on OK rebinds the grid from the business layer.
                            f.MenuVisualInfo = CType(Me.gvItems.GetFocusedRow, CLS_MenuVisualInfo)
                            If f.ShowDialog = DialogResult.OK Then
                                Me.LoadData()
                            End If
                        End Using
                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message, MinetraMessageBoxTitleEN, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Asks for confirmation with the row's Clave formatted into the prompt, then deletes by
        ''' Id. If Delete throws, the reload and success message are skipped and the error is shown
        ''' instead.
        ''' </summary>
        Private Sub BarButtonItemDelete_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem6.ItemClick
            If bEnableEvents = True Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    Dim oCLS_MenuVisualInfo As CLS_MenuVisualInfo
                    If Me.gvItems.GetFocusedRow IsNot Nothing Then
                        oCLS_MenuVisualInfo = CType(Me.gvItems.GetFocusedRow, CLS_MenuVisualInfo)
                        If MessageBox.Show(String.Format(MinetraEliminarEN, oCLS_MenuVisualInfo.Clave), MinetraEliminarEN2, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            oBAL.Delete(oCLS_MenuVisualInfo.Id)
                            Me.LoadData()
                            MessageBox.Show(MinetraMsjEliminadoOkEN, MinetraEliminarOkEN, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message, MinetraMessageBoxTitleEN, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Opens xEBD380010 for the focused row. Its dialog result is not checked and the grid is
        ''' not reloaded afterwards.
        ''' </summary>
        Private Sub BarButtonItemConfig_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem10.ItemClick
            If bEnableEvents = True Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    Dim oCLS_MenuVisualInfo As CLS_MenuVisualInfo
                    If Me.gvItems.GetFocusedRow IsNot Nothing Then
                        oCLS_MenuVisualInfo = CType(Me.gvItems.GetFocusedRow, CLS_MenuVisualInfo)
                        Using f As New xEBD380010
                            f.MenuVisualInfo = oCLS_MenuVisualInfo
                            f.ShowDialog()
                        End Using
                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message, MinetraMessageBoxTitleEN, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Same flow as the configure command, but with xEBD370010. Again no reload follows.
        ''' </summary>
        Private Sub BarButtonItemConfigNivel5_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem9.ItemClick
            If bEnableEvents = True Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    Dim oCLS_MenuVisualInfo As CLS_MenuVisualInfo
                    If Me.gvItems.GetFocusedRow IsNot Nothing Then
                        oCLS_MenuVisualInfo = CType(Me.gvItems.GetFocusedRow, CLS_MenuVisualInfo)
                        Using f As New xEBD370010
                            f.MenuVisualInfo = oCLS_MenuVisualInfo
                            f.ShowDialog()
                        End Using
                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message, MinetraMessageBoxTitleEN, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Preview and the two handlers below do not check bEnableEvents and do not change the
        ''' cursor.
        ''' </summary>
        Private Sub BarButtonItemPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem11.ItemClick
            Me.gcItems.ShowPrintPreview()
        End Sub

        Private Sub BarButtonItemToExcel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem12.ItemClick
            ' Delegates the grid export to CLS_Excel, which returns a local path.
            Dim LocalPath As String = CLS_Excel.ExportAndOpenExcelFile(Me.gcItems)
        End Sub

        Private Sub BarButtonItemFilter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem13.ItemClick
            ' Keeps the filter panel visible even when no filter is active.
            Me.gvItems.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.ShowAlways
        End Sub

        ''' <summary>
        ''' Called on first load and after a child dialog returns OK. Each call replaces oBAL and
        ''' rebinds the grid to a fresh list.
        ''' </summary>
        Private Sub LoadData()
            oBAL = New CLS_MenuVisualBAL
            ' A newly constructed CLS_MenuVisualInfo is passed as the search criteria.
            Dim oListCLS_MenuVisualInfo As List(Of CLS_MenuVisualInfo) = oBAL.FindBy(New CLS_MenuVisualInfo)
            Me.gcItems.DataSource = oListCLS_MenuVisualInfo
            Me.gvItems.RefreshData()

        End Sub

        ''' <summary>
        ''' Adds a string Image column and fills it with the book name for each row that has a
        ''' positive cod_libro. The table passed in is modified and returned, not copied.
        ''' </summary>
        Private Function LoadImage(dtData As DataTable) As DataTable
            ' The row count is converted to Boolean, so any nonzero count is True. A table with no
            ' rows returns Nothing rather than the empty table.
            If dtData.Rows.Count Then
                Dim cImage As DataColumn = New DataColumn("Image", GetType(String))    'add the column
                dtData.Columns.Add(cImage)
                For Each oRow As DataRow In dtData.Rows
                    ' Builds a new CLS_Book and CLS_BookInfo for every row.
                    Dim oBook = New CLS_Book
                    Dim oCLS_BookInfo As New CLS_BookInfo
                    Dim iCod_libro As Integer = oRow.Item("cod_libro")
                    ' Rows with a code of zero or less keep the new column unset. For example,
                    ' codes 5, 0 and 7 lead to two GetBook calls, and the middle row keeps no
                    ' name.
                    If iCod_libro > 0 Then
                        oCLS_BookInfo = oBook.GetBook(iCod_libro)
                        oRow.Item("Image") = oCLS_BookInfo.Name
                    End If
                Next
                Return dtData
            End If
            Return Nothing
        End Function

    End Class
End Namespace
