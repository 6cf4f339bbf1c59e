' Lets the user pair fields of a consulted book with fields of its target drive, and keeps those
' pairs in an in-memory table shown in a grid. When a book is loaded, each side's field list is
' filled from the template of its own book. Double-clicking a field on either side stages it in
' one of two text boxes, and the Tag of that text box holds the field's key. AddEDRSource accepts
' a pair only when both staged keys match, then inserts or updates a row in DtbTargetFieldContent.
' The activation, book-load and double-click handlers clear the shared bEnableEvents flag while
' they run, so any of them raised meanwhile returns without doing work.
Imports LORVAVEX.MINETRA
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Controls

Partial Public Class xEBC540011
    Inherits eBookGeneralRibbonForm
#Region " Componentes "
    Friend WithEvents pbLibro As System.Windows.Forms.PictureBox
    Friend WithEvents grpCampos As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Field list of the target drive; double-clicking one of its rows stages that field in
    ''' txtFieldContent.
    ''' </summary>
    Friend WithEvents bfxFields2 As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    ''' <summary>
    ''' Field list of the consulted book; double-clicking one of its rows stages that field in
    ''' txtFieldName.
    ''' </summary>
    Friend WithEvents bfxFields1 As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BookFieldsXtraUserControl
    Friend WithEvents DtsDriveTarget As System.Data.DataSet
    ''' <summary>
    ''' Accepted pairs: each row stores the staged name text and content text, and AddEDRSource
    ''' finds existing rows by the content text.
    ''' </summary>
    Friend WithEvents DtbTargetFieldContent As System.Data.DataTable
    Friend WithEvents DtcFieldName As System.Data.DataColumn
    Friend WithEvents DtcFieldDescription As System.Data.DataColumn
    Friend WithEvents DtbDriveTargetItems As System.Data.DataTable
    Friend WithEvents DtcGroupName As System.Data.DataColumn
    Friend WithEvents DtcGroupText As System.Data.DataColumn
    Friend WithEvents DtbTargetObjects As System.Data.DataTable
    Friend WithEvents DtcObjectType As System.Data.DataColumn
    Friend WithEvents DtcObjectID As System.Data.DataColumn
    ''' <summary>
    ''' Rebound to DtbTargetFieldContent after every accepted pair so the newest row can be brought
    ''' into view.
    ''' </summary>
    Friend WithEvents grdGroupContent As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvGroupContent As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents picInfo As System.Windows.Forms.PictureBox
    Friend WithEvents grdTargets As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvDrivesTargets As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grdDriveTarget As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvSourcesTargets As DevExpress.XtraGrid.Views.Grid.GridView
#End Region
#Region " Eventos controles "
    Private Sub xEBC540011_Activated(ByVal sender As Object, ByVal e As System.EventArgs)
        ' bStart stays false while the work runs, so a second activation raised during it is
        ' skipped; Finally sets it back to true, so each later activation runs ConfigureFields
        ' again if bEnableEvents is true at that moment.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Try
                    FormNameBarStaticItem.Caption = Me.Name
                    SetProgramMessage("conectando campos...")
                    Me.ConfigureFields()
                Catch ex As System.Exception
                    ' A failure is only reported to the user and the form stays open; the Finally
                    ' block still restores the flags, cursor and status text.
                    System.Windows.Forms.MessageBox.Show(ex.Message(), "Minetra", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    bStart = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    SetProgramMessage(String.Empty)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Realiza la carga del libro consultado
    ''' </summary>
    Private Sub xEBC540011_BookLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        If bEnableEvents Then
            Try
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                bEnableEvents = False
                If Me.BookCode.SelectedValue IsNot Nothing Then
                    ' IsNumeric is checked before CInt, so a non-numeric value shows the
                    ' missing-book message instead of a cast error. A value such as "0" passes
                    ' IsNumeric but fails the > 0 test, so BookCode gets focus and nothing is
                    ' loaded.
                    If IsNumeric(Me.BookCode.SelectedValue) AndAlso CInt(Me.BookCode.SelectedValue) > 0 Then
                        ' The drive is checked only after the book is valid, and the same numeric
                        ' and positive rules apply; a failure moves the focus to DriveCode.
                        If Me.DriveCode.SelectedValue IsNot Nothing AndAlso IsNumeric(Me.DriveCode.SelectedValue) AndAlso CInt(Me.DriveCode.SelectedValue) > 0 Then
                            Me.ConnectDriveFields()
                        Else
                            System.Windows.Forms.MessageBox.Show("¡No existe la unidad destino del libro consultado!")
                            Me.DriveCode.Focus()
                        End If
                    Else
                        System.Windows.Forms.MessageBox.Show("¡No existe el libro consultado!")
                        Me.BookCode.Focus()
                    End If
                Else
                    System.Windows.Forms.MessageBox.Show("¡No existe el libro consultado!")
                    Me.BookCode.Focus()
                End If
            Catch ex As System.Exception
                System.Windows.Forms.MessageBox.Show(ex.Message(), "Minetra", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Finally
                ' Runs after every branch, including the message branches and exceptions, so the
                ' form never stays with events disabled.
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    Private Sub bfxFields1_FieldDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal intRow As Integer)
        If bEnableEvents Then
            Try
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                bEnableEvents = False
                ' A key match is required only when the other side has already staged a field,
                ' that is, when its Tag holds a string. The comparison trims and ignores case, so
                ' " ab " matches "AB". Exit Try keeps the earlier staging, and Finally still runs.
                If Me.txtFieldContent.Tag IsNot Nothing AndAlso GetType(System.String).Equals(Me.txtFieldContent.Tag.GetType) Then
                    If Me.txtFieldContent.Tag.ToString().Trim().ToUpper() <> Me.ActiveSourceField.lsvCampos.Items(intRow).SubItems(4).Text.Trim().ToUpper() Then
                        System.Windows.Forms.MessageBox.Show("¡No se puede cambiar la conexión del campo!") : Exit Try
                    End If
                End If
                ' SubItems(4) is the key that both sides must share; SubItems(3) is the text the
                ' user sees, and it is what ends up stored in the table.
                Me.txtFieldName.Tag = Me.ActiveSourceField.lsvCampos.Items(intRow).SubItems(4).Text
                Me.txtFieldName.Text = Me.ActiveSourceField.lsvCampos.Items(intRow).SubItems(3).Text
            Catch ex As System.Exception
                System.Windows.Forms.MessageBox.Show(ex.Message(), "Minetra", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

    Private Sub bfxFields2_FieldDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal intRow As Integer)
        If bEnableEvents Then
            Try
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                bEnableEvents = False
                ' Mirror of the book-side rule: a target field can be staged only if its key
                ' matches the field already staged from the book.
                If Me.txtFieldName.Tag IsNot Nothing AndAlso GetType(System.String).Equals(Me.txtFieldName.Tag.GetType) Then
                    If Me.txtFieldName.Tag.ToString().Trim().ToUpper() <> Me.ActiveSourceField2.lsvCampos.Items(intRow).SubItems(4).Text.Trim().ToUpper() Then
                        System.Windows.Forms.MessageBox.Show("¡No se puede cambiar la conexión del campo!") : Exit Try
                    End If
                End If
                Me.txtFieldContent.Tag = Me.ActiveSourceField2.lsvCampos.Items(intRow).SubItems(4).Text
                Me.txtFieldContent.Text = Me.ActiveSourceField2.lsvCampos.Items(intRow).SubItems(3).Text
            Catch ex As System.Exception
                System.Windows.Forms.MessageBox.Show(ex.Message(), "Minetra", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
                SetProgramMessage(String.Empty)
            End Try
        End If
    End Sub

#End Region
#Region " Otros eventos "
    Private Sub AddEDRSource(sender As Object, e As EventArgs)
        Try
            ' All five conditions must hold. Otherwise the method does nothing, gives no message
            ' and keeps the staged values. The Tag equality repeats the key rule that the
            ' double-click handlers enforce.
            If Not Me.txtFieldName.Text = String.Empty AndAlso Not Me.txtFieldContent.Text = String.Empty AndAlso Not Me.txtFieldName.Tag Is Nothing AndAlso Not Me.txtFieldContent.Tag Is Nothing AndAlso Me.txtFieldName.Tag = Me.txtFieldContent.Tag Then
                ' Single quotes are doubled for the DataTable filter syntax, so O'Brien becomes
                ' 'O''Brien'. Only current rows are searched, so deleted rows do not count as
                ' duplicates.
                Dim Drs() As DataRow = Me.DtbTargetFieldContent.Select(String.Concat("FIELD_DESCRIPTION='", Me.txtFieldContent.Text.Replace("'", "''"), "'"), Nothing, DataViewRowState.CurrentRows)
                ' No row has this content text yet, so the pair is added as a new row.
                If Drs.Length <= 0 Then
                    Dim Drc As DataRow = Me.DtbTargetFieldContent.NewRow()
                    Drc(Me.DtcFieldName.ColumnName) = Me.txtFieldName.Text
                    Drc(Me.DtcFieldDescription.ColumnName) = Me.txtFieldContent.Text
                    Me.DtbTargetFieldContent.Rows.Add(Drc)
                Else
                    ' A Yes answer overwrites every row that matched; a No answer leaves the table
                    ' unchanged.
                    If System.Windows.Forms.MessageBox.Show(String.Concat("Ya se definió la fuente ", Me.txtFieldContent.Text, ". ¿Desea actualizar el destino del campo?"), "Minetra", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                        Dim Dr As DataRow
                        For Each Dr In Drs
                            Dr(Me.DtcFieldName.ColumnName) = Me.txtFieldName.Text
                            Dr(Me.DtcFieldDescription.ColumnName) = Me.txtFieldContent.Text
                        Next
                    End If
                End If
                ' Staging is cleared in both branches, even when the user declines the update, so
                ' the next pair starts empty.
                Me.txtFieldName.Tag = Nothing : Me.txtFieldName.Text = String.Empty
                Me.txtFieldContent.Tag = Nothing : Me.txtFieldContent.Text = String.Empty
                Me.grdGroupContent.DataSource = Me.DtbTargetFieldContent
                ' Moves the grid to the last visible row, which shows a newly added pair.
                Me.grvGroupContent.MoveLastVisible()
            End If
        Catch ex As Exception
            ' Errors from the filter or from the row update are reported here, and the staged
            ' values are left as they were.
            System.Windows.Forms.MessageBox.Show(String.Concat("Imposible ingresar nuevas conexiones al formulario ¡", ex.Message))
        End Try
    End Sub

#End Region

#Region " Campos y libros "
    ''' <summary>Lista de campos del libro consultado (origen de la conexión).</summary>
    Private ReadOnly Property ActiveSourceField As BookFieldsXtraUserControl
        Get
            ' Double-click handlers read the rows of the book side through this property.
            Return Me.bfxFields1
        End Get
    End Property

    ''' <summary>Lista de campos de la unidad destino.</summary>
    Private ReadOnly Property ActiveSourceField2 As BookFieldsXtraUserControl
        Get
            Return Me.bfxFields2
        End Get
    End Property

    ''' <summary>Carga los libros en los combos de la forma.</summary>
    Private Sub ConfigureFields()
        ' Runs from the Activated handler; the combos must be filled before BookLoad can read
        ' their selected values.
        Me.LoadInfoBook()
    End Sub

    Private Shared Sub LoadBookFields(ByVal Target As BookFieldsXtraUserControl, ByVal BookId As Integer)
        ' Book must be assigned first because the next two lines read its Name and TemplateId. The
        ' fields are sorted by tab index, so the list follows the template's tab order.
        Target.Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(BookId)
        Target.GroupControl1.Text = Target.Book.Name
        Target.Fields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(Target.Book.TemplateId, "BookID"))
    End Sub

    ''' <summary>Muestra los campos del libro consultado y de su unidad destino.</summary>
    Private Sub ConnectDriveFields()
        ' BookLoad has already checked that both selected values are positive integers before this
        ' runs.
        LoadBookFields(Me.bfxFields1, CInt(Me.BookCode.SelectedValue))
        LoadBookFields(Me.bfxFields2, CInt(Me.DriveCode.SelectedValue))
    End Sub

    ''' <summary>Muestra los campos del libro base y del libro que contiene los campos en común.</summary>
    Private Sub LoadCamposComunesFromLibro()
        ' ucCamposLibro and ucCampos1A both receive the book selected in cmbLibroEncabezado1,
        ' while ucCampos1B receives the book selected in cmbLibroEncabezadoDetalle1.
        LoadBookFields(Me.ucCamposLibro, CInt(Me.cmbLibroEncabezado1.SelectedValue))
        LoadBookFields(Me.ucCampos1A, CInt(Me.cmbLibroEncabezado1.SelectedValue))
        LoadBookFields(Me.ucCampos1B, CInt(Me.cmbLibroEncabezadoDetalle1.SelectedValue))
    End Sub
#End Region

End Class
