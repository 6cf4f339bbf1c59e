' Shows a grid of book templates and provides ribbon actions on it: print preview, Excel export,
' creating, editing, cloning and deleting templates, and opening the books built from the selected
' template. Most handlers use the same guard. They clear bEnableEvents so a second click is
' ignored while one action runs, show a wait cursor, report failures in a message box, and restore
' the flag, cursor and status message in Finally. Actions that act on a template require
' SelectedTemplateId greater than zero. Actions that change templates call LoadData only when
' their dialog returns OK, so the grid refreshes only after an accepted change.
Imports LORVAVEX.EVRERA.Forms.Generic
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Common.Classes

Namespace eBook.Forms
Partial Public Class xEBD100010

    Inherits eBookGeneralRibbonForm

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus, so bStart limits this setup to the first
    ''' activation. It is cleared before the work starts, so a failure here is not retried on later
    ''' activations. The setup puts the form's Name in the ribbon status caption and opens the
    ''' grid's find panel, so the user can filter templates right away.
    ''' </summary>
    Private Sub xEBD100010_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Name
                Try
                    Me.Show()
                    Me.SelectTemplateUserControl.GridView.ShowFindPanel()
                Catch ex As Exception
                    MessageBox.Show(String.Format("Error al ejecutar la búsqueda: {0}", ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the print preview of the template grid, using the same re-entry guard as the other
    ''' ribbon actions.
    ''' </summary>
    Private Sub XPrinter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles xPrinter.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                SelectTemplateUserControl.GridView.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al tratar de imprimir la tabla: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Exports the whole grid control to an Excel file and opens it. The error text it shows is the
    ''' same wording the print action uses.
    ''' </summary>
    Private Sub XExcel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles xExcel.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                CLS_Excel.ExportAndOpenExcelFile(SelectTemplateUserControl.GridControl)
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al tratar de imprimir la tabla: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Building xEBC100013 without an id opens it to create a template. The inner Finally disposes
    ''' the dialog even when LoadData throws, and the outer Catch then reports that error.
    ''' </summary>
    Private Sub XNuevaPlantillaLibro_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles xNuevaPlantillaLibro.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                Dim FrmOpen As New xEBC100013
                Try
                    If FrmOpen.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        Me.SelectTemplateUserControl.LoadData()
                    End If
                Finally
                    FrmOpen.Dispose()
                End Try
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al crear una nueva plantilla de libro: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Passing the selected id to xEBC100013 opens that template for editing. When no template is
    ''' selected (id zero or less), nothing happens and no message is shown.
    ''' </summary>
    Private Sub XModificarPlantillaLibro_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles xModificarPlantillaLibro.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                If Me.SelectTemplateUserControl.SelectedTemplateId > 0 Then
                    Dim FrmOpen As New xEBC100013(Me.SelectTemplateUserControl.SelectedTemplateId)
                    Try
                        If FrmOpen.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            Me.SelectTemplateUserControl.LoadData()
                        End If
                    Finally
                        FrmOpen.Dispose()
                    End Try
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("Error al modificar una plantilla de libro: {0}", ex.Message))
            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a template goes through the ribbon button's PerformClick, so it reuses the
    ''' edit handler and its guard. A double-click made while another action is running is therefore
    ''' ignored.
    ''' </summary>
    Private Sub SelectTemplateUserControl_SelectTemplateDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectTemplateUserControl.SelectTemplateDoubleClick
        Me.xModificarPlantillaLibro.PerformClick()
    End Sub

    ''' <summary>
    ''' DeleteTemplate catches and reports its own exceptions and handles its own confirmation, so
    ''' its Boolean result is not used here. The Catch below only sees errors raised outside it.
    ''' </summary>
    Private Sub XEliminarPlantillaLibro_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles xEliminarPlantillaLibro.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Eliminar Plantilla de Libro...")
                DeleteTemplate()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Cloning opens the same template dialog for the selected id, with BePrepareForCopyTemplate
    ''' set before ShowDialog. The grid reloads only when the copy is confirmed. Using disposes the
    ''' dialog on every path.
    ''' </summary>
    Private Sub XClonarPlantillaLibro_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles xClonarPlantillaLibro.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                If Me.SelectTemplateUserControl.SelectedTemplateId > 0 Then
                    SetProgramMessage("Copiar Plantilla Libro...")
                    Using FrmCopy As New xEBC100013(Me.SelectTemplateUserControl.SelectedTemplateId) With {.BePrepareForCopyTemplate = True}
                        If FrmCopy.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            Me.SelectTemplateUserControl.LoadData()
                        End If
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Finds the books built from the selected template and opens one of them in xEBC110014. If
    ''' there are no books, nothing opens. If there is one, it opens directly. If there are several,
    ''' the user picks one from a lookup.
    ''' </summary>
    Private Sub XCreacionLibro_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles xCreacionLibro.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                If Me.SelectTemplateUserControl.SelectedTemplateId > 0 Then
                    SetProgramMessage("Creación de libro...")
                    Dim FrmBookInfo As New CLS_BookInfo
                    Dim dbBookInfo As List(Of CLS_BookInfo)

                    ' The filter object sets only TemplateId, so FindBy matches books on that
                    ' template.
                    FrmBookInfo.TemplateId = Me.SelectTemplateUserControl.SelectedTemplateId

                    dbBookInfo = New CLS_Book().FindBy(FrmBookInfo)

                    ' Zero means no book was chosen. It stays zero when the lookup is cancelled or
                    ' left empty, and then no book window opens.
                    Dim bookId As Integer = 0

                    If Not dbBookInfo Is Nothing AndAlso dbBookInfo.Count > 0 Then
                        If dbBookInfo.Count = 1 Then
                            bookId = dbBookInfo(0).Id
                        Else
                            ' Example: with three matching books, the lookup lists their Name and
                            ' Description, shows Name in the editor, and returns the chosen book's
                            ' Id as EditValue.
                            Using FrmSimpleLookUp As New LORVAVEX.EVRERA.Forms.Generic.xFrmSimpleLookUpSelector
                                FrmSimpleLookUp.LookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Nombre"))
                                FrmSimpleLookUp.LookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Descripción"))
                                FrmSimpleLookUp.LookUpEdit.Properties.DisplayMember = "Name"
                                FrmSimpleLookUp.LookUpEdit.Properties.ValueMember = "Id"
                                FrmSimpleLookUp.LookUpEdit.Properties.DataSource = dbBookInfo

                                FrmSimpleLookUp.InstructionsLabelControl.Text = "Por favor seleccione el libro que desea abrir, o cancele la operación"
                                FrmSimpleLookUp.LabelControl.Text = "Libros"

                                ' EditValue is checked for Nothing before CInt, so a dialog
                                ' confirmed with nothing selected leaves bookId at zero instead of
                                ' failing.
                                If FrmSimpleLookUp.ShowDialog = Windows.Forms.DialogResult.OK AndAlso Not FrmSimpleLookUp.LookUpEdit.EditValue Is Nothing Then
                                    bookId = CInt(FrmSimpleLookUp.LookUpEdit.EditValue)
                                End If
                            End Using
                        End If

                        If bookId > 0 Then
                            Using FrmXEBC110014 As New xEBC110014 With {.BookId = bookId}
                                FrmXEBC110014.ShowDialog()
                            End Using
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage(String.Empty)
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Picks a book in the same way as the creation action and opens it in xEBC140015. This handler
    ''' does not use the bEnableEvents guard or the wait cursor. It only checks that the grid has a
    ''' focused row, and it passes SelectedTemplateId as the filter.
    ''' </summary>
    Private Sub XEstimacionLibro_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles xEstimacionLibro.ItemClick
        Try
            Dim FrmBookInfo As CLS_BookInfo
            Dim dbBookInfo As List(Of CLS_BookInfo)
            Dim bookInfoId As Integer

            If Not Me.SelectTemplateUserControl.GridView.GetFocusedRow Is Nothing Then
                SetProgramMessage("Creación de libro...")
                FrmBookInfo = New CLS_BookInfo
                FrmBookInfo.TemplateId = Me.SelectTemplateUserControl.SelectedTemplateId
                dbBookInfo = New CLS_Book().FindBy(FrmBookInfo)

                If Not dbBookInfo Is Nothing Then
                    If dbBookInfo.Count > 0 Then
                        bookInfoId = 0
                        If dbBookInfo.Count = 1 Then
                            bookInfoId = dbBookInfo(0).Id
                        Else
                            Using FrmSimpleLookUp As New LORVAVEX.EVRERA.Forms.Generic.xFrmSimpleLookUpSelector
                                FrmSimpleLookUp.LookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Nombre"))
                                FrmSimpleLookUp.LookUpEdit.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Descripción"))
                                FrmSimpleLookUp.LookUpEdit.Properties.DisplayMember = "Name"
                                FrmSimpleLookUp.LookUpEdit.Properties.ValueMember = "Id"
                                FrmSimpleLookUp.LookUpEdit.Properties.DataSource = dbBookInfo

                                FrmSimpleLookUp.InstructionsLabelControl.Text = "Por favor seleccione el libro que desea abrir, o cancele la operación"
                                FrmSimpleLookUp.LabelControl.Text = "Libros"

                                If FrmSimpleLookUp.ShowDialog = Windows.Forms.DialogResult.OK AndAlso Not FrmSimpleLookUp.LookUpEdit.EditValue Is Nothing Then
                                    bookInfoId = CInt(FrmSimpleLookUp.LookUpEdit.EditValue)
                                End If
                            End Using
                        End If

                        ' The book window opens with column editing allowed and Busqueda off. The
                        ' Finally disposes it even if a property assignment or ShowDialog throws.
                        If bookInfoId > 0 Then
                            Dim FrmXEBC140015 As New xEBC140015
                            Try
                                FrmXEBC140015.Book = bookInfoId
                                FrmXEBC140015.allowEditColumns = True
                                FrmXEBC140015.Busqueda = False
                                FrmXEBC140015.ShowDialog()
                            Finally
                                FrmXEBC140015.Dispose()
                            End Try
                        End If

                    End If
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Error al abrir el libro:" & ex.Message)
        Finally
            SetProgramMessage(String.Empty)
        End Try

    End Sub

    ''' <summary>
    ''' This action only opens the grid's find panel; it does not use the guard.
    ''' </summary>
    Private Sub XDefinirCargos_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles xDefinirCargos.ItemClick
        Me.SelectTemplateUserControl.GridView.ShowFindPanel()
    End Sub

#Region "Spec Methods"
    ''' <summary>
    ''' Permite realizar la operación de borrado de la plantilla de libro seleccionada.
    ''' </summary>
    ''' <returns>Booleano de resultado de la operación</returns>
    Private Function DeleteTemplate() As Boolean
        ' Deletion takes two steps. The user must confirm, and no book may still use the template.
        ' Only then is the template loaded by id and DeleteLogic is called. The function returns
        ' True only after a completed delete. Every other path, including a caught exception, ends
        ' without a Return and yields False.
        Try
            If Me.SelectTemplateUserControl.SelectedTemplateId > 0 Then
                If MessageBox.Show("¿Desea eliminar la plantilla de libro seleccionada?", "Eliminar Plantilla de Libro", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim FrmBookInfo As New CLS_BookInfo
                    Dim dbBookInfo As List(Of CLS_BookInfo)
                    Dim FrmTemplate As CLS_Template

                    FrmBookInfo.TemplateId = Me.SelectTemplateUserControl.SelectedTemplateId

                    dbBookInfo = New CLS_Book().FindBy(FrmBookInfo)

                    ' Example: if FindBy returns two books for the template, the delete branch is
                    ' skipped and the message names the first book, trimmed. The template and the
                    ' grid stay unchanged.
                    If dbBookInfo Is Nothing OrElse dbBookInfo.Count = 0 Then
                        FrmTemplate = New CLS_Template(Me.SelectTemplateUserControl.SelectedTemplateId)
                        If Not FrmTemplate Is Nothing Then
                            FrmTemplate.DeleteLogic()
                            MessageBox.Show("La plantilla ha sido eliminada exitosamente", "Eliminar Plantilla de Libro", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' The grid reloads after the delete so the removed template no longer
                            ' appears in the list.
                            Me.SelectTemplateUserControl.LoadData()
                            Return True
                        Else
                            MessageBox.Show("La plantilla no pudo ser eliminada")
                        End If
                    Else
                        If dbBookInfo IsNot Nothing AndAlso dbBookInfo.Count > 0 Then
                            MessageBox.Show(String.Format("La plantilla {0} no puede ser eliminada porque está siendo utilizada en libros activos", CStr(dbBookInfo(0).Name).Trim), "Eliminar Plantilla de Libro", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            ' TargetSite gives the name of the method that threw, so the message shows where
            ' inside the delete the failure happened.
            MessageBox.Show("Se ha presentado el siguiente error al tratar de eliminar la plantilla de libro" & vbCr & ex.TargetSite.Name & ": " & ex.Message, "Eliminar Plantilla de Libro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

End Class
End Namespace
