' Lets the user browse active help entries, preview a few rows of each, create, edit or logically
' delete them, and confirm one as the dialog's result. The first activation loads the list;
' picking a list item fills the grid with that entry's top-ten table. Each action sets the
' bEnableEvents flag while it runs, so a second click cannot start another action, and then
' reloads the list after a confirmed change. A caller can set CurrentHelp before the form is shown
' so that the list preselects that entry, and can read SelectedHelp after an OK result.
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook.Forms
Public Class xEBC140012


#Region "Returns, Properties, MustOverride"

    ''' <summary>
    ''' Write-only, so callers cannot read back whether pnlBotones is visible.
    ''' </summary>
    Public WriteOnly Property DisplaySelectionPanel() As Boolean
        Set(ByVal value As Boolean)
            Me.pnlBotones.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing when nothing is selected; the cast throws if the list holds items of any
    ''' other type.
    ''' </summary>
    Public ReadOnly Property SelectedHelp() As CLS_TabEstInfo
        Get
            If Not Me.ListBoxControl1 Is Nothing Then
                If Not Me.ListBoxControl1.SelectedItem Is Nothing Then
                    Return CType(Me.ListBoxControl1.SelectedItem, CLS_TabEstInfo)
                End If
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Shown in FormNameBarStaticItem; the first activation overwrites it with the control's Name.
    ''' </summary>
    Public Property FormName() As String
        Set(ByVal value As String)
            Me.FormNameBarStaticItem.Caption = value
        End Set
        Get
            Return Me.FormNameBarStaticItem.Caption
        End Get
    End Property

    ''' <summary>
    ''' Read only by LoadList, so it has to be set before the first activation to preselect an
    ''' entry; zero or negative means no preselection.
    ''' </summary>
    Public WriteOnly Property CurrentHelp() As Integer
        Set(ByVal value As Integer)
            Me.mnCurrentAyudaId = value
        End Set
    End Property

#End Region

#Region "Events"
    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires every time the form regains focus, so bStart limits the find panel and
        ' the initial load to the first activation.
        If bStart Then
            bStart = False

            Me.GeneralGridView1.ShowFindPanel()

            If bEnableEvents Then
                Try
                    bEnableEvents = False

                    Me.Cursor = Cursors.WaitCursor

                    Me.FormName = Me.Name

                    Me.LoadList()
                Catch ex As Exception
                    MessageBox.Show("No se puede ejecutar la acción debido a:" & ex.Message)
                Finally
                    Me.Cursor = Cursors.Default
                    ' Restored in Finally so that an exception cannot leave every guarded handler
                    ' disabled.
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub
    Private Sub ListBoxControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxControl1.SelectedIndexChanged
        If Not Me.ListBoxControl1.DataSource Is Nothing Then
            If Not Me.ListBoxControl1.SelectedItem Is Nothing Then
                Try
                    ' Clearing the columns makes the grid build them from the new table instead of
                    ' keeping the previous entry's layout.
                    Me.GeneralGridView1.Columns.Clear()
                    Dim ayuda As New CLS_HELP
                    ' Errors are shown as an information box and the grid keeps its previous data
                    ' source.
                    Me.GeneralGridControl1.DataSource = ayuda.GetTop10HelpTable(CType(Me.ListBoxControl1.SelectedItem, CLS_TabEstInfo))
                    Me.GeneralGridControl1.RefreshDataSource()
                Catch ex As Exception
                    MessageBox.Show(String.Format(c_ERROR_MOSTRAR_AYUDAS, c_TAG_ENTIDAD, ex.Message), c_MBOX_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            End If
        End If
    End Sub
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Closing with OK only when an item is selected means SelectedHelp is not Nothing after an
        ' OK result.
        If Not Me.ListBoxControl1.SelectedItem Is Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("Debe seleccionar un registro para continuar con su Búsqueda.")
        End If
    End Sub
    Private Sub bbiNuevo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNuevo.ItemClick

        If Me.bEnableEvents Then
            Try
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor

                ' Opened with no Help set, which is the new-entry path; the list reloads only if
                ' the dialog returns OK.
                Dim xForm As New xEBA110012
                Try
                    If xForm.ShowDialog = Windows.Forms.DialogResult.OK Then Me.LoadList()
                Finally
                    xForm.Dispose()
                End Try

            Catch ex As Exception
                MessageBox.Show("Error inesperado debido a:" & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub
    Private Sub bbiEditar_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditar.ItemClick

        If Me.bEnableEvents Then
            Try
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor

                ' Does nothing when the list is unbound or has no selection.
                If Not Me.ListBoxControl1.DataSource Is Nothing Then
                    If Not Me.ListBoxControl1.SelectedItem Is Nothing Then
                        Dim xForm As New xEBA110012
                        Try
                            ' Giving the dialog the selected entry puts it in edit mode for that
                            ' record.
                            xForm.Help = CType(Me.ListBoxControl1.SelectedItem, CLS_TabEstInfo)
                            If xForm.ShowDialog = Windows.Forms.DialogResult.OK Then Me.LoadList()
                        Finally
                            xForm.Dispose()
                        End Try
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show("Error inesperado debido a:" & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub
    Private Sub bbiEliminar_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEliminar.ItemClick

        If Me.bEnableEvents Then
            Try
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor

                If Not Me.ListBoxControl1 Is Nothing Then

                    If Not Me.ListBoxControl1.SelectedItem Is Nothing Then
                        Dim ayuda As New CLS_HELP
                        ' Kept in its own variable so that its Description can appear in the
                        ' confirmation prompt.
                        Dim ayudaToDelete As CLS_TabEstInfo = CType(Me.ListBoxControl1.SelectedItem, CLS_TabEstInfo)

                        If MessageBox.Show("Esta seguro de eliminar la ayuda " & ayudaToDelete.Description & "?", "Siprys", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            Try
                                ' Any result of zero or more counts as success; a negative result
                                ' skips both the reload and the success message without a further
                                ' prompt.
                                If ayuda.DeleteLogic(CType(Me.ListBoxControl1.SelectedItem, CLS_TabEstInfo)) >= 0 Then
                                    LoadList()
                                    MessageBox.Show(c_MSG_DELE_SUCCESS, c_MBOX_CAPTION, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                            Catch ex As Exception
                                ' The inner Catch reports a delete failure while still letting the
                                ' outer Finally restore the cursor and the flag.
                                MessageBox.Show(ex.Message)
                            End Try
                        End If
                        ayudaToDelete = Nothing
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show("No se puede ejecutar la acción debido a:" & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Binds the list to every entry whose Status is Active and then reselects mnCurrentAyudaId if
    ''' it was set.
    ''' </summary>
    Private Sub LoadList()
        Try
            Dim item As New CLS_TabEstInfo
            ' The filter object's only set field is Status, so FindBy is asked for active entries.
            item.Status = CLS_TabEstInfo.eStatus.Active
            Dim lister As New CLS_HELP
            Me.ListBoxControl1.DataSource = lister.FindBy(item)
            Me.ListBoxControl1.DisplayMember = "Description"
            ' ValueMember has to be TabEstInfoKey for the SelectedValue assignment below to match
            ' an entry by its key, for example a key of 5 when CurrentHelp was 5.
            Me.ListBoxControl1.ValueMember = "TabEstInfoKey"
            If Me.mnCurrentAyudaId > 0 Then
                If Not Me.ListBoxControl1.DataSource Is Nothing Then
                    Me.ListBoxControl1.SelectedValue = Me.mnCurrentAyudaId
                End If
            End If

        Catch ex As Exception
            ' Failures are reported here and not rethrown, so callers such as the delete handler
            ' still go on to show their own success message.
            MessageBox.Show("No se ha podido cargar las ayudas debido a: " & ex.Message)
        End Try
    End Sub

#End Region

#Region " Variables privadas "
    ''' <summary>
    ''' Zero by default, which LoadList treats as no preselection.
    ''' </summary>
    Private mnCurrentAyudaId As Integer
#End Region


End Class
End Namespace
