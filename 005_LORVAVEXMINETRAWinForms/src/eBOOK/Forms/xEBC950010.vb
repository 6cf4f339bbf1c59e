' Shows a contact directory as an editable grid, letting the user switch directories and act on
' contacts from the toolbar. On load, when ContactDirectoryInfo has a non-empty Code, it fills the
' directory picker and then builds a DirectoryXtraUser bound to a book dataset that holds only
' that directory's rows. Picking another directory fetches its config by Id and rebuilds the grid
' control through the same LoadDocuments path. The toolbar handlers pass their work to the current
' user control: new, edit, delete, find, print preview, Excel export and mailing the focused
' contact. Most handlers share one pattern: they clear the bEnableEvents flag on entry to block
' re-entry, show a wait cursor and a status message, and restore all three in Finally.
Imports LORVAVEX.MINETRA.CoreFoundation.Interfaces
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks

Namespace eBook.Forms

    Partial Public Class xEBC950010

#Region "Campos"

        Private bEnabledEvents As Boolean

#End Region

#Region "Objeto"
        ''' <summary>
        ''' The hosted grid editor. It stays Nothing until LoadDocuments first runs, so a toolbar
        ''' click before then hits a null reference and ends in that handler's Catch message. Each
        ''' reload swaps in a new instance, and WithEvents moves any Handles wiring to it.
        ''' </summary>
        Friend WithEvents _objUserControl As DirectoryXtraUser

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Must be set before LoadDocuments runs, since it reads Code for the row filter and
        ''' new-row default, BookId for the book, and Id for the picker's selected value.
        ''' </summary>
        Public Property ContactDirectoryInfo As EntityObjects.InternalBooks.CLS_ContactDirectoryConfigInfo

#End Region

#Region "Constructor"

        ''' <summary>
        ''' Constructor predeterminado
        ''' </summary>
        Public Sub New()
            ''Todas las llamadas al codigo son requeridas por el diseñador
            InitializeComponent()
            ''Agregue cualquier inicialización después de la llamada a InitializeComponent().
        End Sub

#End Region

#Region "Eventos"
        ''' <summary>
        ''' Does nothing unless bEnableEvents is already True when the form loads, and it leaves the
        ''' flag True afterwards.
        ''' </summary>
        Private Sub xEBC760066_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                SetProgramMessage("Inicializando formulario de directorio de contactos")
                FormNameBarStaticItem.Caption = Me.Name
                Try
                    ' Without a config and a non-empty Code there is no filter to build, so the
                    ' form stays empty and no error is shown.
                    If ContactDirectoryInfo IsNot Nothing AndAlso _
                        Not String.IsNullOrEmpty(ContactDirectoryInfo.Code) Then
                        ' The picker is filled first. Its EditValue assignment can raise the
                        ' unguarded EditValueChanged handler, which reloads the config and
                        ' documents before LoadDocuments below runs again.
                        Me.LoadSearchLooUp()
                        Me.LoadDocuments()
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    ' Runs even after an error, so the toolbar and the cursor never stay locked.
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                    SetProgramMessage(String.Empty)
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Raised by ConsultancyBarButtonItem and NewBarButtonItem. Any pending edit is cancelled
        ''' before a new contact row is started.
        ''' </summary>
        Private Sub CancelBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ConsultancyBarButtonItem.ItemClick, NewBarButtonItem.ItemClick
            If Me.bEnableEvents Then

                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                SetProgramMessage("Visualizando contactos.")
                Try
                    ' Discards any half-entered row first, so the new row does not start on top of
                    ' unsaved input.
                    Me._objUserControl.CancelContact()
                    Me._objUserControl.AddNewContact()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    Me.bEnableEvents = True

                    Me.Cursor = Cursors.Default
                    SetProgramMessage(String.Empty)
                End Try
            End If
        End Sub

        ''' <summary>
        ''' The pending edit is cancelled before the focused contact is opened for editing.
        ''' </summary>
        Private Sub EditBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
            If Me.bEnableEvents Then

                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                SetProgramMessage("Modificando el directorio de contactos.")
                Try
                    Me._objUserControl.CancelContact()
                    Me._objUserControl.EditContact()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    Me.bEnableEvents = True

                    Me.Cursor = Cursors.Default
                    SetProgramMessage(String.Empty)
                End Try
            End If
        End Sub

        Private Sub DeleteBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
            If Me.bEnableEvents Then

                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                SetProgramMessage("Modificando el directorio de contactos.")

                Try
                    ' Delete is skipped while the control reports a new, unsaved row.
                    If Not Me._objUserControl.bNewRow Then
                        Me._objUserControl.DeleteContact()
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    Me.bEnableEvents = True

                    Me.Cursor = Cursors.Default
                    SetProgramMessage(String.Empty)
                End Try
            End If
        End Sub

        ''' <summary>
        ''' It only opens the grid's find panel.
        ''' </summary>
        Private Sub FindInformationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FindInformationBarButtonItem.ItemClick
            If Me.bEnableEvents Then

                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                SetProgramMessage("Modificando el directorio de contactos.")
                Try
                    ' Only the find panel UI opens here; the search itself happens in the grid as
                    ' the user types.
                    Me._objUserControl.GridView1.ShowFindPanel()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    Me.bEnableEvents = True

                    Me.Cursor = Cursors.Default
                    SetProgramMessage(String.Empty)
                End Try
            End If
        End Sub

        Private Sub ReportItemsBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ReportItemsBarButtonItem.ItemClick
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    SetProgramMessage("Generando vista preliminar...")
                    ' The preview shows the grid as it is now displayed, including the current
                    ' filter and sort.
                    Me._objUserControl.GridControl1.ShowPrintPreview()

                Catch ex As Exception
                    MessageBox.Show(String.Format("Error al cargar el documento: {0}", ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        Private Sub SaveReportItemPresentationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveReportItemPresentationBarButtonItem.ItemClick
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    SetProgramMessage("Exportando a Excel...")
                    ' Takes the whole grid control, so the export follows what the grid currently
                    ' displays.
                    CLS_Excel.ExportAndOpenExcelFile(Me._objUserControl.GridControl1)

                Catch ex As Exception
                    MessageBox.Show(String.Format("Error al exportar el documento: {0}", ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Has no bEnableEvents guard, so it also fires when LoadSearchLooUp assigns EditValue in
        ''' code, not only on a user pick.
        ''' </summary>
        Private Sub SearchLookUpEconomicEntityBarEditItem_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchLookUpEconomicEntityBarEditItem1.EditValueChanged
            Dim objDirectory As BusinessLayer.InternalBooks.CLS_ContactDirectoryConfigBAL
            Dim iDirectoryId As Integer
            Try
                Me.Cursor = Cursors.WaitCursor
                objDirectory = New BusinessLayer.InternalBooks.CLS_ContactDirectoryConfigBAL
                ' EditValue is an Object converted implicitly; an empty selection (Nothing)
                ' becomes 0, which is then passed to GetDirectoryConfig.
                iDirectoryId = Me.SearchLookUpEconomicEntityBarEditItem1.EditValue
                ' Replaces the whole config, so the next LoadDocuments uses the new directory's
                ' Code and BookId.
                Me.ContactDirectoryInfo = objDirectory.GetDirectoryConfig(iDirectoryId)

                Me.LoadDocuments()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End Sub

        ''' <summary>
        ''' Nothing happens when no row is focused.
        ''' </summary>
        Private Sub sendmailItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles sendmailItem.ItemClick
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                SetProgramMessage("Modificando el directorio de contactos.")
                Try
                    Me._objUserControl.CancelContact()
                    Dim EndUserBAL As New BusinessLayer.DefaultBooks.EndUser
                    Dim ContactEntity As New CLS_ContactUserInfo
                    ' Nothing is fetched without a focused row, but CancelContact above has
                    ' already run by then.
                    If Me._objUserControl.GridView1.GetFocusedRow IsNot Nothing Then
                        ' The contact key is read from the third-party column of the focused row.
                        ' For example, a value of 42 there fetches contact 42 from the current
                        ' directory's book.
                        Dim contactID As Integer = Me._objUserControl.GridView1.GetFocusedRowCellValue(COL_TIRD_PARTY_ID_CONTACTOS_EX)
                        ContactEntity = EndUserBAL.GetContactInfo(contactID, ContactDirectoryInfo.BookId)
                        ' ShowDialog blocks until the mail form closes, and Using then disposes
                        ' it.
                        Using objfrmemail As New xEBC940010()
                            objfrmemail.Destinatary = ContactEntity.Email
                            objfrmemail.ShowDialog()
                        End Using
                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    Me.bEnableEvents = True

                    Me.Cursor = Cursors.Default
                    SetProgramMessage(String.Empty)
                End Try
            End If

        End Sub
#End Region

#Region "Procedimientos Privados"

        ''' <summary>
        ''' Rebuilds the grid control from scratch instead of refreshing the old one, so no state
        ''' carries over from the previous directory.
        ''' </summary>
        Private Sub LoadDocuments()
            Dim sFilterWhithOutB4 As String
            Dim dsBooks As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
            Dim lstColumnsFilters As List(Of String)
            Try
                ' The old control is kept aside and removed from ClientPanel before it is
                ' disposed, so the panel never holds a disposed child.
                Dim objOldUserControl As DirectoryXtraUser = Me._objUserControl
                Me._objUserControl = New DirectoryXtraUser
                Me.ClientPanel.Controls.Clear()
                If objOldUserControl IsNot Nothing Then
                    objOldUserControl.Dispose()
                End If
                Me.ClientPanel.Controls.Add(Me._objUserControl)
                Me.Cursor = Cursors.WaitCursor

                'Cargamos los documentos
                sFilterWhithOutB4 = String.Format("minetra_admin.EBC71_CONTACT_DIRECTORY_ID = {0}", Me.ContactDirectoryInfo.Code)
                ' Only rows whose EBC71_CONTACT_DIRECTORY_ID equals Code are loaded. Code is
                ' placed unquoted, so Code "7" gives "minetra_admin.EBC71_CONTACT_DIRECTORY_ID =
                ' 7".
                dsBooks = New CoreFoundation.eBook.BusinessLayer.CLS_BookDataset(Me.ContactDirectoryInfo.BookId, sFilterWhithOutB4)
                ' New header rows get this directory's Code by default, so contacts added in the
                ' grid fall inside the filter above and show up after a reload.
                dsBooks.HeaderTable.Columns("EBC71_CONTACT_DIRECTORY_ID").DefaultValue = Me.ContactDirectoryInfo.Code
                ' Limits the control to these two columns: the third-party id column and the short
                ' name column.
                lstColumnsFilters = New List(Of String)
                lstColumnsFilters.Add(COL_TIRD_PARTY_ID_CONTACTOS_EX)
                lstColumnsFilters.Add(COLSHORTNAME)

                With Me._objUserControl
                    .BookDataset = dsBooks
                    .ColumnsFieldsName = lstColumnsFilters
                    .BookId = Me.ContactDirectoryInfo.BookId
                    .RibbonPageGroup1.Text = "Registros de Directorio"
                    ' Header fields are made read-only, so the directory link that the filter
                    ' depends on cannot be edited in the grid.
                    .objDocumentUI.objDocumentUI.ChangeHeaderFieldsReadOnlyProperty(True)
                    .Dock = DockStyle.Fill
                End With

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End Sub

        ''' <summary>
        ''' Binds the directory picker to the config help table and selects the current directory.
        ''' </summary>
        Private Sub LoadSearchLooUp()
            Dim dtLookUpEdit As DataTable
            Dim colDescriptionProductInfo As DevExpress.XtraEditors.Controls.LookUpColumnInfo
            Try
                Me.Cursor = Cursors.WaitCursor
                'Cargar los directorios de contactos
                dtLookUpEdit = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ContactDirectoryConfigBAL().GetSimpleHelpTable

                With CType(Me.SearchLookUpEconomicEntityBarEditItem1.Edit, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit)
                    colDescriptionProductInfo = New DevExpress.XtraEditors.Controls.LookUpColumnInfo
                    ' The help table's second column is shown to the user and its first is the
                    ' key, so this depends on that column order.
                    colDescriptionProductInfo.FieldName = dtLookUpEdit.Columns(1).ColumnName
                    colDescriptionProductInfo.Caption = "Nombre Directorio"
                    .Columns.Add(colDescriptionProductInfo)

                    'Display members
                    .DisplayMember = dtLookUpEdit.Columns(1).ColumnName
                    ' The picker's value is the key column, which is why EditValueChanged can pass
                    ' it straight to GetDirectoryConfig as an Id.
                    .ValueMember = dtLookUpEdit.Columns(0).ColumnName

                    .DataSource = dtLookUpEdit
                End With
                ' Selects by Id, while the grid filter uses Code. A change here can trigger
                ' EditValueChanged and a reload.
                Me.SearchLookUpEconomicEntityBarEditItem1.EditValue = Me.ContactDirectoryInfo.Id

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End Sub

#End Region

    End Class
End Namespace
