' Drives a wizard that creates a tree-structured book for a chosen agreement and saves its tree
' configuration. The page validators gate the wizard steps. One of them also sets cbxTipoArbol,
' which later decides whether btnConfirmar_Click calls CrearLibro. CrearLibro creates an internal
' book from the product-category structure and records its id in oa. The confirm handler then
' copies the fields listed in ma, the permission checkboxes and the form values into TreeCfg and
' saves it. Choosing an agreement in CboConvenios rebuilds both field panels, including ma.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Controls

Namespace eBook

    Partial Public Class xEBC650010
        Inherits eBookGeneralRibbonForm

        Private y As DevExpress.XtraLayout.LayoutControlItem
        ''' <summary>
        ''' Export-field control placed in pnlCamposConvenio; its lsvCampos items become the
        ''' FieldCfg entries of the saved configuration.
        ''' </summary>
        Private ma As BookFieldsXtraUserControl
        ''' <summary>
        ''' Id of the book created by CrearLibro, saved as BookCategoryId; it stays at its previous
        ''' value (0 initially) when no book is created.
        ''' </summary>
        Private oa As Integer
        ''' <summary>
        ''' When True, the confirm handler creates only the book through CrearLibro; when False it
        ''' first creates a book from the unmodified product structure.
        ''' </summary>
        Private pa As Boolean
        ''' <summary>
        ''' Title passed to CrearLibro as the new book's name.
        ''' </summary>
        Private qa As String

#Region "Eventos"
        Private Sub btnConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' bEnableEvents is cleared for the duration and restored in Finally, so a repeated
            ' click while saving is ignored.
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Try
                    SetProgramMessage("Creando Cuenta")

                    ' Index 0 is set by the add-fields question page when the "No" option is
                    ' chosen; index 1 ("Yes") skips book creation, and oa keeps its earlier value.
                    If cbxTipoArbol.SelectedIndex = 0 Then
                        Dim prodBal As New CLS_ProductCategoryBAL
                        Dim prodAccBal As CLS_ProductCategoryBAL
                        prodAccBal = prodBal

                        If Me.pa Then
                            Me.CrearLibro(Me.qa)
                        Else
                            Dim libroBD As New CLS_Book
                            libroBD.CreateBook(prodAccBal.GetBookStructure(TablasSistema.PRODUCTOS))

                            Me.CrearLibro(Me.qa)
                        End If
                    End If

                    Dim BookCfgBal As New CLS_BookTreeStructCfg
                    Dim CfgInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo

                    TreeCfg = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo

                    With TreeCfg
                        If Me.ma.lsvCampos.Items.Count > 0 Then
                            For Each item As ListViewItem In Me.ma.lsvCampos.Items
                                CfgInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo
                                ' Sub-item 3 of each row holds the field name, while the row text
                                ' is its display description.
                                CfgInfo.FieldName = item.SubItems.Item(3).Text.ToString
                                CfgInfo.FieldDescription = item.Text
                                .FieldCfg.Add(CfgInfo)
                            Next
                        End If

                        .AllowDelete = Me.prilazaEliminar.Checked
                        .AllowAddNew = Me.prilazaNuevo.Checked
                        .AllowEdit = Me.prilazaEditar.Checked
                        .AllowExportExcel = Me.prilazaExcel.Checked
                        .AllowMoveTree = Me.prilazaMoverDocumento.Checked
                        .AllowPrintPreview = Me.prilazaVistaPreliminar.Checked
                        .AccountCaracterNumber = Me.deNumNiveles.EditValue
                        ' The selected agreement's value member from CargarConvenios.
                        .BookId = Me.CboConvenios.EditValue
                        .Code = Me.txtCodigo.Text
                        .Title = Me.txtNombre.Text
                        ' Must run after CrearLibro, which assigns oa only when the created book
                        ' id is greater than zero.
                        .BookCategoryId = Me.oa

                    End With

                    BookCfgBal.Save(Me.TreeCfg)
                Catch ex As Exception
                    Dim err As String = String.Format("Ocurrio un error al efectuar la configuración. {0}", ex.Message)
                    LORVAVEX.EVRERA.BusinessLayer.CLS_EventLog.WriteToEventLog(err, "Configuración de arbol", EventLogEntryType.Error, "Configuración web")
                    MessageBox.Show(err)
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try

            End If
        End Sub

        Private Sub wizard_ConfiguraciondeCampos_Validating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs)
            ' Only forward navigation is checked, so the user can go back with an empty field
            ' list.
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                If Me.ma.lsvCampos.Items.Count <= 0 Then
                    e.Valid = False
                    e.ErrorText = "No se han configurado los campos que visualizará el libro. Ingresélos a través los botones Agregar columna y Quitar Columa"
                End If
            End If
        End Sub

        Private Sub wizard_InformacionCuenta_Validating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs)
            If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                ' Empty text blocks the step and moves focus to the name box.
                If String.IsNullOrEmpty(Me.txtNombre.Text) Then
                    e.Valid = False
                    e.ErrorText = "Debe Indicar el nombre de la cuenta"
                    Me.txtNombre.Focus()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Creates an internal book named aTitle from the product-category structure. When the
        ''' returned id is positive, it stores the id in oa and saves a root category under it. It
        ''' then sets the bd_convenios_conafec flag on every header row of the selected agreement.
        ''' </summary>
        Private Sub CrearLibro(ByVal aTitle As String)
            Try
                Dim prodBal As New CLS_ProductCategoryBAL
                Dim baseIdCuenta As Int32
                Dim oBookStr As CoreFoundation.eBook.BusinessLayer.CLS_BookStructure
                Dim oBook As New CLS_Book

                oBookStr = prodBal.GetBookStructure(TablasSistema.PRODUCTOS)
                oBookStr.Book.Name = aTitle
                oBookStr.Book.IsInternalBook = True
                ' CreateBook returns the new book id; a value of 0 or below skips the tree and
                ' agreement steps.
                baseIdCuenta = oBook.CreateBook(oBookStr)

                If baseIdCuenta > 0 Then
                    Me.oa = baseIdCuenta

                    'Creando arbol
                    Dim parentRow As New CLS_ProductCategoryInfo

                    parentRow.Code = "01"
                    parentRow.Description = String.Empty
                    parentRow.IsActive = True
                    parentRow.Name = "Nivel principal"
                    ' ParentId 0 makes this category the top node; its code "01" is the first
                    ' level.
                    parentRow.ParentId = 0
                    prodBal.Save(baseIdCuenta, parentRow)

                    Dim bd As New CLS_BookDataset(Me.CboConvenios.EditValue)

                    ' Null or empty header tables are skipped, so no Update is issued.
                    If Not bd.HeaderTable Is Nothing AndAlso bd.HeaderTable.Rows.Count > 0 Then
                        For Each row As DataRow In bd.HeaderTable.Rows
                            row("bd_convenios_conafec") = 1
                        Next
                        bd.Update()
                    End If
                End If
            Catch ex As Exception
                ' The error is rethrown as a plain Exception carrying only the message, which the
                ' confirm handler logs and displays.
                Throw New Exception(ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Exactly one of the two checkboxes must be checked. Unlike the other validators, this
        ''' check runs for either direction. Throwing sends control to the local Catch, which shows
        ''' the text in a message box after e.Valid was set to False. This skips the assignments
        ''' below.
        ''' </summary>
        Private Sub wizard_PreguntaAdicionarCampos_Validating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs)
            Try
                If Not Me.cbxSiAdicionarCampo.Checked AndAlso Not Me.cbxNoAdicionarCampo.Checked Then
                    e.Valid = False
                    Throw New Exception("Indique si adicionará o no campos al libro que reflejará la estructura del árbol")
                End If

                If Me.cbxSiAdicionarCampo.Checked AndAlso Me.cbxNoAdicionarCampo.Checked Then
                    e.Valid = False
                    Throw New Exception("Sólo debe indicar si adicionará o no campos al libro que reflejará la estructura del árbol")
                End If

                Dim indexSll As Integer = 0
                Select Case True
                    Case Me.cbxSiAdicionarCampo.Checked
                        indexSll = 1

                    Case Else
                        indexSll = 0
                End Select

                ' Yes maps to index 1 and No to index 0; the level count editor is enabled only
                ' for Yes.
                Me.cbxTipoArbol.SelectedIndex = indexSll
                Me.deNumNiveles.Enabled = Me.cbxSiAdicionarCampo.Checked
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End Sub

        Private Sub CargarConvenios()
            Try
                ' The table is expected to have at least two columns. Column 0 is the stored value
                ' and column 1 is the displayed text.
                Dim ds As DataTable = New CLS_Book().GetSimpleHelpTable
                If Not ds Is Nothing Then
                    Me.CboConvenios.Properties.DataSource = ds
                    Me.CboConvenios.Properties.DisplayMember = ds.Columns(1).ColumnName
                    Me.CboConvenios.Properties.ValueMember = ds.Columns(0).ColumnName
                    Me.CboConvenios.Properties.BestFit()
                End If
                Dim TreeBaseCfg As New CLS_BookTreeStructCfg()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al cargar el listado de convenios. Se retorna excepción: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Runs only for a non-null selection. It disposes and removes the previous controls before
        ''' creating new ones, so each panel holds a single control.
        ''' </summary>
        Private Sub CboConvenios_EditValueChanged()
            Try
                If Not Me.CboConvenios.EditValue Is Nothing Then
                    Me.SetProgramMessage("Cargando campos del libro")
                    If Not Me.NewBookFieldsXtraUC Is Nothing Then
                        Me.pnlCamposLibro.Controls.Remove(Me.NewBookFieldsXtraUC)
                        Me.NewBookFieldsXtraUC.Dispose()
                    End If
                    If Not Me.ma Is Nothing Then
                        Me.pnlCamposConvenio.Controls.Remove(Me.ma)
                        Me.ma.Dispose()
                    End If
                    ' The book-field control is built from the selected agreement's value.
                    Me.NewBookFieldsXtraUC = New BookFieldsXtraUserControl(Me.CboConvenios.EditValue)
                    NewBookFieldsXtraUC.EnableCheck = False
                    NewBookFieldsXtraUC.Dock = DockStyle.Fill
                    Me.pnlCamposLibro.Controls.Add(NewBookFieldsXtraUC)

                    ' Built without arguments and replacing the previous instance. The list read
                    ' at confirmation therefore comes from the control created for the latest
                    ' agreement.
                    Me.ma = New BookFieldsXtraUserControl
                    ma.EnableCheck = False
                    ma.Dock = DockStyle.Fill
                    ma.GroupControl1.Text = "Campos a exportar para el convenio."
                    Me.pnlCamposConvenio.Controls.Add(ma)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al cargar los campos del libro. Se retorna excepción: {0}", ex.Message))
            Finally
                Me.SetProgramMessage(String.Empty)
            End Try
        End Sub

#End Region

    ''' <summary>
    ''' Control showing the selected agreement's book fields in pnlCamposLibro; it is replaced each
    ''' time the agreement changes.
    ''' </summary>
    Friend WithEvents NewBookFieldsXtraUC As BookFieldsXtraUserControl
    End Class

End Namespace
