' Lists alert-configuration records in a DevExpress grid and lets the user create, edit, delete,
' print and export them. Load and the create, edit and delete handlers share the bEnableEvents
' flag as a busy guard: each clears it on entry, ignores clicks while it is false and restores it
' in Finally. Create and edit open the xEBC980010 dialog modally. Edit and delete read the record
' id from the focused grid row and go through CLS_AlertasConfigBAL. Every successful action ends
' by calling InitialDataGridShow to reload the grid.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports DevExpress.XtraBars

Namespace eBook.Forms
Public Class xEBC970010

#Region "PrivateMemebers"

    ''' <summary>
    ''' Business-layer object for edit and delete, created anew just before each use; the grid
    ''' reload uses its own local instance instead.
    ''' </summary>
    Private m_Obj As CLS_AlertasConfigBAL

#End Region

    Private Sub xEBC970010_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Runs only while both bStart and bEnableEvents are True. Finally sets both back to True
        ' even when loading the data throws.
        If bStart Then

            bStart = False

            If bEnableEvents Then

                bEnableEvents = False

                FormNameBarStaticItem.Caption = Me.Name

                SetProgramMessage(y.a(183134231))

                Me.Cursor = Cursors.WaitCursor

                gvMainView.ShowFindPanel()

                Try

                    InitialDataGridShow()

                Catch ex As Exception

                    ' Errors are caught and shown in an information box, so the form still opens
                    ' with whatever the grid holds.
                    MessageBox.Show(ex.Message, y.a(183251084), MessageBoxButtons.OK, MessageBoxIcon.Information)

                Finally

                    bStart = True

                    bEnableEvents = True

                    SetProgramMessage(String.Empty)

                    Me.Cursor = Cursors.Default

                End Try

            End If

        End If

    End Sub

    Private Sub mi_Crear_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles mi_Crear.ItemClick

        If bEnableEvents Then

            bEnableEvents = False

            SetProgramMessage(y.a(183134273))

            Try

                ' No record is assigned to the dialog here, unlike in the edit handler.
                Using frm As New xEBC980010

                    frm.ShowDialog()

                    ' Reloads the grid after the dialog closes, whatever result the dialog
                    ' returned.
                    InitialDataGridShow()

                End Using


            Catch ex As Exception

                MessageBox.Show(ex.Message, y.a(183251084), MessageBoxButtons.OK, MessageBoxIcon.Information)

            Finally

                bEnableEvents = True

                SetProgramMessage(String.Empty)

            End Try

        End If

    End Sub

    Private Sub mi_Editar_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles mi_Editar.ItemClick

        If bEnableEvents Then

            bEnableEvents = False

            SetProgramMessage(y.a(183134273))

            Try

                Dim EntityId As Integer

                ' With no focused data row nothing happens and no message is shown.
                If gvMainView.GetFocusedDataRow IsNot Nothing Then

                    ' If the cell holds DBNull, CInt throws and the Catch below reports it.
                    EntityId = CInt(gvMainView.GetFocusedRowCellValue(y.a(183251657)))

                    ' An id of zero or less is skipped silently.
                    If EntityId > 0 Then

                        Dim obj As New CLS_AlertasConfigInfo

                        m_Obj = New CLS_AlertasConfigBAL

                        obj = m_Obj.GetEntityObject(EntityId)

                        Using frm As New xEBC980010

                            ' Set before ShowDialog so the dialog receives the loaded record when
                            ' it opens.
                            frm.AlertasConfigInfo = obj

                            frm.ShowDialog()

                            InitialDataGridShow()

                        End Using

                    End If

                End If

            Catch ex As Exception

                MessageBox.Show(ex.Message, y.a(183251084), MessageBoxButtons.OK, MessageBoxIcon.Information)

            Finally

                bEnableEvents = True

                SetProgramMessage(String.Empty)

            End Try

        End If

    End Sub

    Private Sub mi_Borrar_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles mi_Borrar.ItemClick

        If bEnableEvents Then

            bEnableEvents = False

            SetProgramMessage(y.a(183134273))

            Try

                Dim EntityId As Integer

                If gvMainView.GetFocusedDataRow IsNot Nothing Then

                    EntityId = CInt(gvMainView.GetFocusedRowCellValue(y.a(183251657)))

                    ' The id is formatted into the confirmation question before it is checked.
                    ' With an id of 0 the question is still asked, but answering Yes deletes
                    ' nothing.
                    Dim QuestionText As String = String.Format(y.a(183134301), EntityId)

                    If MessageBox.Show(QuestionText, y.a(183251084), MessageBoxButtons.YesNo, MessageBoxIcon.Information) = MsgBoxResult.Yes Then

                        If EntityId >= 1 Then

                            m_Obj = New CLS_AlertasConfigBAL

                            m_Obj.Delete(EntityId)

                            InitialDataGridShow()

                        End If

                    End If

                End If

            Catch ex As Exception

                MessageBox.Show(ex.Message, y.a(183251084), MessageBoxButtons.OK, MessageBoxIcon.Information)

            Finally

                bEnableEvents = True

                SetProgramMessage(String.Empty)

            End Try

        End If

    End Sub

    Private Sub mi_PrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mi_PrintPreview.ItemClick

        ' Neither this handler nor export checks bEnableEvents, so both run even while another
        ' action is in progress.
        gvMainView.ShowPrintPreview()

    End Sub

    Private Sub mi_ExportToExcel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mi_ExportToExcel.ItemClick

        ' Hands the grid control itself to CLS_Excel rather than its data source.
        CLS_Excel.ExportAndOpenExcelFile(gcGrid)

    End Sub

#Region "GridProcedures"

    Private Sub mi_Buscar_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles mi_Buscar.ItemClick

        gvMainView.ShowFindPanel()

    End Sub

    ''' <summary>
    ''' Replaces the grid's data source with a fresh table from the business layer, then resizes the
    ''' columns to fit the new contents.
    ''' </summary>
    Private Sub InitialDataGridShow()

        Dim Obj As New CLS_AlertasConfigBAL

        gcGrid.DataSource = Obj.GetSimpleHelpTable()

        gvMainView.BestFitColumns()

    End Sub

#End Region

End Class
End Namespace
