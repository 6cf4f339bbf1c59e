' Lists stored database connection entries in a grid and lets the user create, edit, deactivate,
' print and export them. The data-layer object is created on the first activation and is then
' shared by every refresh through FillDataInGrid. Each toolbar handler follows one pattern: it
' claims the shared bEnableEvents flag, shows a wait cursor and does its work, and its Finally
' block clears the status message, releases the flag and restores the cursor. Create and edit open
' the xEBC740011 dialog and reload the grid only when it returns OK.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms.Utilities
Imports LORVAVEX.MINETRA.WinForms.Common.Classes

Namespace eBook.Forms
    Public Class xEBC730011

        ''' <summary>
        ''' Created during the first activation and stays Nothing if that construction throws, in
        ''' which case any later refresh fails inside FillDataInGrid and shows that method's error
        ''' message.
        ''' </summary>
        Private BusinessLayer As CoreFoundation.eBook.DataLayer.InternalBooks.CLS_DatabaseConnection

#Region " Event(s) "

        Private Sub xEBC730011_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

            If bStart Then
                bStart = False
                ' bStart is already False at this point, so if another handler holds bEnableEvents
                ' during the first activation, setup is skipped and never retried.
                If bEnableEvents Then
                    bEnableEvents = False
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    Me.Text = CStr(xEBC0001)
                    FormNameBarStaticItem.Caption = Me.Name
                    Me.gridviewMain.ShowFindPanel()

                    Try
                        Me.BusinessLayer = New CoreFoundation.eBook.DataLayer.InternalBooks.CLS_DatabaseConnection

                        ' Loading runs only after the data-layer object exists; if its constructor
                        ' throws, the grid stays empty and the error message is shown instead.
                        Call Me.FillDataInGrid()

                    Catch exp As Exception
                        MessageBox.Show(String.Format(CStr(xHBC0004), exp.Message))
                    Finally
                        Me.SetProgramMessage(String.Empty)
                        bEnableEvents = True
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                    End Try
                End If
            End If
        End Sub

        ''' <summary>
        ''' Handles the create button; the dialog receives a new, empty entry.
        ''' </summary>
        Private Sub FindRegistryBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CreateBarButtonItem.ItemClick

            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                Try
                    Using frmAdmin As New xEBC740011
                        frmAdmin.ConnectionInfo = New CLS_DatabaseConnectionInfo()

                        If frmAdmin.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            Me.FillDataInGrid()

                        End If

                    End Using

                Catch exp As Exception
                    MessageBox.Show(String.Format(CStr(xEBC730020), exp.Message))
                Finally
                    Me.SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End Try
            End If
        End Sub

        Private Sub EditRegistryBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditRegistryBarButtonItem.ItemClick

            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                Try
                    ' Both checks keep the dialog from opening on an empty grid or with no focused
                    ' row, and in that case the handler silently does nothing.
                    If Me.gridviewMain.RowCount > 0 AndAlso Me.gridviewMain.GetFocusedRow IsNot Nothing Then
                        Using frmAdmin As New xEBC740011
                            ' CType throws if the focused row is not a CLS_DatabaseConnectionInfo,
                            ' and the Catch below shows that error. The dialog gets the focused
                            ' row object itself, not a fresh entry.
                            frmAdmin.ConnectionInfo = CType(Me.gridviewMain.GetFocusedRow(), CLS_DatabaseConnectionInfo)

                            If frmAdmin.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Me.FillDataInGrid()

                            End If

                        End Using
                    End If

                Catch exp As Exception
                    MessageBox.Show(String.Format(CStr(xEBC730031), exp.Message))
                Finally
                    Me.SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Handles the delete button, which deactivates the entry through Save instead of removing
        ''' it.
        ''' </summary>
        Private Sub ImagenBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteRegistryBarButtonItem.ItemClick

            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                Try
                    ' AndAlso short-circuits, so the Yes/No confirmation appears only when the
                    ' grid has a data source and a focused row; answering No ends the handler with
                    ' no change.
                    If Me.gridMain.DataSource IsNot Nothing _
                       AndAlso Me.gridviewMain.GetFocusedRow IsNot Nothing _
                            AndAlso MessageBox.Show(CStr(xHBC0007), CStr(xEBC730006), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                        ' TryCast yields Nothing for any other row type, so the save is skipped
                        ' without an error.
                        Dim connectionInfo As CLS_DatabaseConnectionInfo = TryCast(Me.gridviewMain.GetFocusedRow, CLS_DatabaseConnectionInfo)

                        If connectionInfo IsNot Nothing Then
                            ' Deactivation saves the entry with its Id negated, e.g. Id 42 is
                            ' saved as -42. After a successful save the focused row object keeps the
                            ' negated Id until the grid is refilled, and an Id of 0 stays 0.
                            connectionInfo.Id = connectionInfo.Id * -1
                            Try
                                Me.BusinessLayer.Save(connectionInfo)
                            Catch
                                ' A failed save undoes the negation so the row keeps its original
                                ' Id, e.g. -42 goes back to 42, and Throw passes the error to the
                                ' outer Catch for its message.
                                connectionInfo.Id = connectionInfo.Id * -1
                                Throw
                            End Try
                            MessageBox.Show(CStr(xEBC730030), CStr(xEBC730013), MessageBoxButtons.OK, MessageBoxIcon.Information)

                            ' The success message is shown before the reload, which replaces the
                            ' grid's rows with a fresh query result.
                            Call Me.FillDataInGrid()

                        End If
                    End If

                Catch exp As Exception
                    MessageBox.Show(String.Format(CStr(xEBC730036), exp.Message))
                Finally
                    Me.SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End Try
            End If

        End Sub

        Private Sub PrintBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintBarButtonItem.ItemClick

            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                Try
                    Me.SetProgramMessage(CStr(xEBC730026))

                    Me.gridviewMain.ShowPrintPreview()

                Catch exp As Exception
                    MessageBox.Show(String.Format(CStr(xEBC730027), exp.Message))
                Finally
                    Me.SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End Try
            End If
        End Sub

        Private Sub ExportBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportBarButtonItem.ItemClick

            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                Try
                    Me.SetProgramMessage(CStr(xEBC706502))

                    ' Any failure while exporting or opening the file reaches the Catch below and
                    ' is shown to the user.
                    CLS_Excel.ExportAndOpenExcelFile(Me.gridMain)

                Catch exp As Exception
                    MessageBox.Show(String.Format(CStr(xEBC730031), exp.Message))
                Finally
                    Me.SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End Try
            End If
        End Sub

        Private Sub SearchBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
            ' Has no flag or Try block; it only reopens the find panel that first activation also
            ' shows.
            Me.gridviewMain.ShowFindPanel()
        End Sub

#End Region

#Region " Method(s) "

        ''' <summary>
        ''' Fill the data in the grid view
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub FillDataInGrid()
            ' Errors are caught here, so when callers refresh inside their own Try blocks, their
            ' Catch never sees a failed load and they finish normally.
            Try
                Me.SetProgramMessage(CStr(xHBC0016))
                ' An empty CLS_DatabaseConnectionInfo serves as the search criteria, and the
                ' result replaces the whole data source; every action refreshes the grid this way.
                Me.gridMain.DataSource = Me.BusinessLayer.FindBy(New CLS_DatabaseConnectionInfo)

            Catch exp As Exception
                MessageBox.Show(String.Format(CStr(xEBC730036), exp.Message))
            End Try
        End Sub

#End Region

    End Class
End Namespace
