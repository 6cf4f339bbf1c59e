' Lists the available workspaces in a grid and lets the user create, view, edit, delete, print,
' export and search them from toolbar buttons and a grid double-click. The load handler, the
' create, view, edit and delete handlers, and the double-click handler follow the same pattern.
' Each clears bEnableEvents while it runs, shows a wait cursor and a status message, and restores
' all three in a Finally block, so a second click during a long operation is ignored.
' LoadWorkspaces is the single path that rebinds the grid. It runs on first load and again after
' every successful create, edit or delete. EditWorkspace chains two modal dialogs, and the first
' decides which editor opens second.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Forms
Namespace eBook.Forms
Public Class xEBR160011

    ''' <summary>
    ''' bStart lets the body run only on the first Load, and clearing bEnableEvents keeps the other
    ''' handlers from reacting while the grid is being filled.
    ''' </summary>
    Private Sub xEBR160011_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Me.Name
                Try
                    Me.GridViewRecords.ShowFindPanel()
                    ' Showing the form before loading lets the window and the waiting message
                    ' appear while the data is fetched.
                    Me.Show()
                    SetProgramMessage("Espere mientras se carga la información...")
                    LoadWorkspaces()
                Catch ex As Exception
                    MessageBox.Show(String.Format("Error al cargar la ventana. {0}", ex.Message))
                Finally
                    ' This runs whether or not loading threw, so the status bar is cleared, events
                    ' are re-enabled and the cursor returns to normal even after an error.
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates a workspace by reusing xEBR120011 with IsWorkspace set. Its welcome page wording is
    ''' adjusted before it is shown. After an OK result the grid is reloaded and focus moves to the
    ''' last row.
    ''' </summary>
    Private Sub ManageWorkSpacesButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ManageWorkSpacesButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Using oForm As New xEBR120011 With {.IsWorkspace = True}
                    With oForm
                        ' Replace only alters the text when the exact substring is present;
                        ' otherwise the wizard text is left as is.
                        .WelcomeWizardPage1.IntroductionText = .WelcomeWizardPage1.IntroductionText.Replace("REPORTES", "INF. EJECUTI.")
                        .WelcomeWizardPage1.Text = .WelcomeWizardPage1.Text.Replace("Creación de banda de reportes", "Creación de Portada de Informe Ejecutivo")
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            LoadWorkspaces()
                            Me.GridViewRecords.MoveLast()
                        End If
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al desplegar la ventana. {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Opens xEBC140015 for the focused row's Id with column editing disabled and Busqueda set.
    ''' Nothing opens when no row is focused.
    ''' </summary>
    Private Sub ViewBandButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ViewBandButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If Me.GridViewRecords.GetFocusedRow IsNot Nothing Then
                    SetProgramMessage("Espere mientras se cargan las bandas del informe...")
                    ' The cell value is an Object converted implicitly to Integer; an Id of 0 or
                    ' less skips the dialog entirely.
                    Dim nId As Integer = Me.GridViewRecords.GetFocusedRowCellValue("Id")
                    If nId > 0 Then
                        Using oForm As New xEBC140015
                            oForm.Book = nId
                            oForm.allowEditColumns = False
                            oForm.Busqueda = True
                            oForm.ShowDialog()
                        End Using
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al desplegar la ventana. {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Shares its body with the grid double-click handler below, and both delegate to
    ''' EditWorkspace. A change to one should be mirrored in the other.
    ''' </summary>
    Private Sub xEBR120011_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If Me.GridViewRecords.GetFocusedRow IsNot Nothing Then
                    SetProgramMessage("Espere mientras se carga el informe...")
                    ' No Id check is made here; EditWorkspace does nothing unless the report it
                    ' loads has an Id above zero.
                    Dim nId As Integer = Me.GridViewRecords.GetFocusedRowCellValue("Id")
                    EditWorkspace(nId)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al desplegar la ventana. {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub


    Private Sub xEBR120011_ItemClick_1(sender As Object, e As EventArgs) Handles GridControlRecords.DoubleClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If Me.GridViewRecords.GetFocusedRow IsNot Nothing Then
                    SetProgramMessage("Espere mientras se carga el informe...")
                    Dim nId As Integer = Me.GridViewRecords.GetFocusedRowCellValue("Id")
                    EditWorkspace(nId)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al desplegar la ventana. {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Deletes the focused workspace after a Yes/No confirmation that shows its Description. The
    ''' grid reloads and the success message appears only when Delete returns True. A False result
    ''' leaves the grid unchanged and shows no message.
    ''' </summary>
    Private Sub RemoveButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RemoveButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If Me.GridViewRecords.GetFocusedRow IsNot Nothing Then
                    Dim nId As Integer = Me.GridViewRecords.GetFocusedRowCellValue("Id")
                    Dim strName As String = Me.GridViewRecords.GetFocusedRowCellValue("Description")
                    If nId > 0 Then
                        If MessageBox.Show(String.Format("¿Eliminar el informe ejecutivo ""{0}""?", strName), "Eliminar informe ejecutivo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ' A fresh business-layer instance is created for each deletion.
                            Dim oWsBAL As New Global.LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_WorkSpace
                            If oWsBAL.Delete(nId) Then
                                LoadWorkspaces()
                                MessageBox.Show("Informe ejecutivo eliminado con éxito.", "Eliminar informe ejecutivo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al intentar eliminar el informe ejecutivo. {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    Private Sub PrintButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintButtonItem.ItemClick
        ' Prints the grid as currently displayed, including any active find-panel filter or sort.
        Me.GridControlRecords.ShowPrintPreview()
    End Sub

    Private Sub ExportButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportButtonItem.ItemClick
        ' Exports the grid's contents to an Excel file and opens it through the shared helper.
        CLS_Excel.ExportAndOpenExcelFile(Me.GridControlRecords)
    End Sub

    Private Sub FindBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FindBarButtonItem.ItemClick
        Me.GridViewRecords.ShowFindPanel()
    End Sub

    ''' <summary>
    ''' Rebinds the grid to a fresh workspace list, then refreshes it and fits the columns to the
    ''' new content. The result is always True, so callers cannot use it to detect failure.
    ''' </summary>
    Public Function LoadWorkspaces() As Boolean
        Me.GridControlRecords.DataSource = Global.LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_WorkSpace.GetWorkSpacesAvailable
        Me.GridControlRecords.RefreshDataSource()
        Me.GridViewRecords.BestFitColumns()
        Return True
    End Function

    ''' <summary>
    ''' Fetches the report and its variables up front, then shows xEBR200011. Only an OK result
    ''' continues. If prilazaShowUniqueQuestion is checked, xEBR120011 opens in workspace mode with
    ''' ReportId set. Otherwise xEBR210012 opens with the report and variable list already fetched.
    ''' Either path reloads the grid only when that second dialog returns OK.
    ''' </summary>
    Public Function EditWorkspace(ByVal ReportId As Integer) As Boolean
        Dim oReportBAL As New CLS_ReportBAL
        Dim oReportInfo As CLS_ReportInfo = oReportBAL.GetReport(ReportId)
        Dim oReportVariablesInfo As List(Of CLS_ReportQuestionInfo) = oReportBAL.GetReportVariables(ReportId)
        ' A missing report, or one whose Id is 0 or less, opens no dialog at all.
        If oReportInfo IsNot Nothing AndAlso oReportInfo.Id > 0 Then
            Using oFormVariables As New xEBR200011
                With oFormVariables
                    .Text = "Variables del informe"
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        .CollapsedBottomPanel.Visible = True
                        ' The checkbox is read after the dialog has closed. This works because the
                        ' form object is still alive inside the Using block.
                        If .CollapsedBottomPanel.prilazaShowUniqueQuestion.Checked Then
                            Using oForm As New xEBR120011 With {.IsWorkspace = True}
                                With oForm
                                    ' The same wording changes as in the create handler are
                                    ' applied, so both entry points present the wizard
                                    ' identically.
                                    .WelcomeWizardPage1.IntroductionText = .WelcomeWizardPage1.IntroductionText.Replace("REPORTES", "INF. EJECUTI.")
                                    .WelcomeWizardPage1.Text = .WelcomeWizardPage1.Text.Replace("Creación de banda de reportes", "Creación de Portada de Informe Ejecutivo")
                                    .ReportId = ReportId
                                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                                        Me.LoadWorkspaces()
                                        Me.GridControlRecords.RefreshDataSource()
                                    End If
                                End With
                            End Using
                        Else
                            Using OForm As New xEBR210012 With {.IsWorkspace = True}
                                ' The report info and variable list fetched at the start of the
                                ' method are handed over as-is rather than reloaded.
                                OForm.Reportinfo = oReportInfo
                                OForm.ReportQuestionInfo = oReportVariablesInfo
                                If OForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    Me.LoadWorkspaces()
                                    Me.GridControlRecords.RefreshDataSource()
                                End If
                            End Using
                        End If
                    End If
                End With
            End Using
        End If
    End Function
End Class
End Namespace
