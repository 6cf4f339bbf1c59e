Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.commons
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.EVRERA

Namespace eBOOK.Forms
    Partial Public Class xEBC140015
        Inherits eBookGeneralRibbonForm

        ''' <summary>
        ''' Filter dialog, created on first use in ShowFilterDialog and reused afterwards, so later
        ''' openings get the same instance.
        ''' </summary>
        Private I As xEBC410011
        ''' <summary>
        ''' Template loaded by LoadComboTemplate; the filter dialog gets its field list only when
        ''' this is set.
        ''' </summary>
        Private K As CLS_Template
        ''' <summary>
        ''' M, N and O are appended to in AddCalculatedFieldGridTables with one '&amp;'-terminated
        ''' entry per template field: description, field name and column position.
        ''' </summary>
        Private M As String
        Private N As String
        Private O As String
        ''' <summary>
        ''' Template fields from the last column build, already sorted by tab index.
        ''' </summary>
        Private R As CLS_Template_Field_Collection
        ''' <summary>
        ''' Fixed book fields, which always take the first grid columns.
        ''' </summary>
        Private S As CLS_Template_Field_Collection
        ''' <summary>
        ''' Dataset whose HeaderTable is bound to the grid.
        ''' </summary>
        Private T As CLS_BookDataset

        ''' <summary>
        ''' Drops the rows already shown before the grid is rebound to a new dataset. When currentBook is
        ''' Nothing, nothing is cleared or loaded.
        ''' </summary>
        Private Sub LoadCalculatedCells(ByVal criteria As String, ByVal index As Integer)
            Try
                If currentBook IsNot Nothing Then
                    If GridDetail.DataSource IsNot Nothing Then
                        ' Clearing the old table first means no stale rows stay visible if
                        ' building the new dataset fails.
                        CType(GridDetail.DataSource, DataTable).Clear()
                    End If

                    ' The V-less constructor is used when V is empty; otherwise V is passed first.
                    If String.IsNullOrEmpty(V) Then
                        T = New CLS_BookDataset(Book, criteria)
                    Else
                        T = New CLS_BookDataset(V, Book, criteria)
                    End If

                    GridDetail.DataSource = T.HeaderTable

                    If GridDetail.DataSource IsNot Nothing Then
                        ' AcceptChanges leaves every loaded row Unchanged. The DefaultView flags
                        ' stop the grid from adding or deleting rows.
                        CType(GridDetail.DataSource, DataTable).AcceptChanges()
                        CType(GridDetail.DataSource, DataTable).DefaultView.AllowNew = False
                        CType(GridDetail.DataSource, DataTable).DefaultView.AllowDelete = False
                    End If
                End If
            Catch ex As Exception
                ' The exception is shown and swallowed, so the caller carries on as if the load
                ' had returned.
                MessageBox.Show("Function: " & ex.TargetSite.Name & Chr(13) & ex.Message, "Error at Application", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ' Devuelve si alguna de las columnas es editable
        Private Function HasEditableColumns() As Boolean
            ' With no data source, execution leaves the Try without a Return, and the function
            ' yields False, its default value.
            Try
                If GridDetail.DataSource IsNot Nothing Then
                    ' Each style is cast to CLS_GridColumnEnable. A style of another type throws,
                    ' and the handler then also yields False.
                    For Each dgc As CLS_GridColumnEnable In GridDetail.TableStyles(0).GridColumnStyles
                        If dgc.Editable Then
                            Return True
                        End If
                    Next
                    Return False
                End If
            Catch ex As Exception
                MessageBox.Show("Function: " & ex.TargetSite.Name & Chr(13) & ex.Message, "Error at Application", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Filtering is offered only when no column is editable. Otherwise the user is told to
        ''' query calculated cells first.
        ''' </summary>
        Private Sub ShowFilterDialog()
            Try
                If Not HasEditableColumns() Then
                    'filtro
                    If I Is Nothing Then
                        I = New xEBC410011
                        If K IsNot Nothing Then
                            ' The dialog lists the fixed fields followed by the template's fields,
                            ' joined with + and then sorted by tab index.
                            I.Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(
                                New CLS_Book().GetFixedFields("eBookGeneralRibbonForm") +
                                CLS_Template_Field_Collection.getTemplateFields(K.Id, "eBookGeneralRibbonForm"))
                        End If
                    End If
                    ' Modal, so the code below reads the result only after the dialog closes.
                    I.ShowDialog()

                    If I.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        FilterTextEdit.Text = I.FilterString.Trim

                        ' A blank filter ends here without searching, although the text box has
                        ' already been overwritten.
                        If FilterTextEdit.Text.Trim = String.Empty Then
                            Exit Sub
                        End If

                        ' The search reuses the button handler, so it follows the same refresh
                        ' path as a click.
                        RunSearchButton_Click(RunSearchButton, New System.EventArgs)
                    End If
                Else
                    MessageBox.Show("Se requiere consultar celdas previamente calculadas")
                End If
            Catch ex As Exception
                MessageBox.Show("Function: " & ex.TargetSite.Name & Chr(13) & ex.Message, "Error at Application", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Gathers the zero-width columns into a two-column table and offers them in the ayudaF4x_
        ''' picker. The chosen column is widened to 80 so it shows again.
        ''' </summary>
        Private Sub ShowHiddenColumnsHelp()
            Try
                ' Both awu above zero and a current book are required. Otherwise the form warns
                ' and disposes itself.
                If awu > 0 AndAlso currentBook IsNot Nothing Then
                    Dim dtColumn As DataTable
                    dtColumn = New DataTable
                    With dtColumn
                        .Columns.Add("ColorDico", GetType(String))
                        .Columns.Add("tblMapeo", GetType(String))
                    End With

                    With GridDetail
                        ' Every style is cast to DataGridTextBoxColumn; a style of another type
                        ' throws into the handler below.
                        For Each gcs As DataGridTextBoxColumn In .TableStyles(0).GridColumnStyles
                            ' Width 0 marks a hidden column; AddCalculatedFieldGridTables gives it
                            ' to every fixed field except MODELO.
                            If gcs.Width = 0 Then
                                Dim drNewb As DataRow = dtColumn.NewRow
                                With drNewb
                                    .Item("ColorDico") = gcs.HeaderText
                                    .Item("tblMapeo") = gcs.MappingName
                                End With
                                dtColumn.Rows.Add(drNewb)
                            End If
                        Next
                    End With

                    Dim drAyuda As DataRow = Funciones.ayudaF4x_(dtColumn, String.Empty, "ebook_columnas", "ColorDico", "tblMapeo", String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)

                    If Not drAyuda Is Nothing Then
                        ' The picked row's tblMapeo value is the column's MappingName, which is
                        ' used as the key into GridColumnStyles.
                        GridDetail.TableStyles(0).GridColumnStyles(drAyuda.Item("tblMapeo").ToString.Trim).Width = 80
                    End If

                Else
                    MessageBox.Show("Debe seleccionar por lo menos un Libro ", "Error at Application", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' The form closes itself when no book is available.
                    Me.Dispose()
                End If

            Catch ex As Exception
                MessageBox.Show("Function: " & ex.TargetSite.Name & Chr(13) & ex.Message, "Error at Application", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        End Sub

        Private Sub AddCalculatedFieldGridTables()
            ' A fresh style is built on each call and replaces the old one only if template fields
            ' are found.
            Dim gts As New DataGridTableStyle
            ' The two counters rise together in every branch, so they stay equal. O records
            ' fieldIndex before it increases. Example: with 3 fixed fields, the first template
            ' field is stored as "3&".
            Dim fieldIndex As Integer = 0, columnIndex As Integer = 0
            Dim dgc As CLS_GridColumnEnable
            Dim tf As CLS_Template_Fields
            Try
                If currentBook IsNot Nothing Then

                    Me.SetProgramMessage("Generando Columnas de B.D. . .")
                    ' DoEvents lets the status text paint before the field queries run.
                    System.Windows.Forms.Application.DoEvents()

                    'Agrego los campos del libro (Tipo de Documento, Codigo, Fecha de Creación de Libro)
                    S = New CLS_Book().GetFixedFields("eBookGeneralRibbonForm")
                    If String.IsNullOrEmpty(V) Then
                        R = CLS_Template_Field_Collection.getTemplateFields(W, "eBookGeneralRibbonForm")
                    Else
                        R = CLS_Template_Field_Collection.getTemplateFields(W, "eBookGeneralRibbonForm", V)
                    End If

                    ' Sorting happens before the loop, so column order follows tab index, not
                    ' query order.
                    R = CLS_Template_Field_Collection.SortFieldsByTabIndex(R)

                    Me.SetProgramMessage(String.Empty)
                    System.Windows.Forms.Application.DoEvents()

                    ' With no template fields, the grid keeps its previous styles and even the
                    ' fixed fields are not added.
                    If R IsNot Nothing AndAlso R.Count > 0 Then

                        For Each tf In S
                            If tf IsNot Nothing Then
                                dgc = New CLS_GridColumnEnable(columnIndex)
                                dgc.HeaderText = tf.Description
                                dgc.MappingName = tf.FieldName
                                dgc.NullText = String.Empty
                                dgc.ReadOnly = True
                                ' Fixed fields are hidden except MODELO, matched after Trim and
                                ' ToUpper, which gets width 80. IIf returns Object, and the result
                                ' is converted to the Integer width.
                                dgc.Width = IIf(tf.FieldName.Trim.ToUpper = "MODELO", 80, 0)
                                gts.GridColumnStyles.Add(dgc)
                                columnIndex += 1
                                fieldIndex += 1
                            End If
                        Next
                        For Each tf In R
                            If tf IsNot Nothing Then

                                ' Concatenating onto Nothing in VB yields the new text. Example:
                                ' starting empty, fields A and B leave N as "A&B&".
                                M = M & tf.Description & "&"
                                N = N & tf.FieldName & "&"
                                O = O & CStr(fieldIndex) & "&"

                                ' The field type is trimmed and upper-cased and then matched
                                ' against the constants. Text, code and numeric fields get their
                                ' own column classes; the code and numeric ones also get the
                                ' status bar item.
                                If tf.FieldType.Trim.ToUpper = CommonConstants.FieldTypeTextName Then
                                    Dim dgt As New CLS_GRIDTEXTO(columnIndex, tf)
                                    gts.GridColumnStyles.Add(dgt)
                                    columnIndex += 1
                                Else
                                    If tf.FieldType.Trim.ToUpper = CommonConstants.FieldTypeCodeName Then
                                        Dim dgc2 As New CLS_GRIDCLAVE(columnIndex, tf)
                                        dgc2.StaBarPnl = ProgramMessageBarStaticItem
                                        gts.GridColumnStyles.Add(dgc2)
                                        columnIndex += 1
                                    Else
                                        If tf.FieldType.Trim.ToUpper = CommonConstants.FieldTypeNumericName Then
                                            Dim dgN As New CLS_GRIDNUMERO(columnIndex, tf)
                                            dgN.StaBarPnl = ProgramMessageBarStaticItem
                                            gts.GridColumnStyles.Add(dgN)
                                            columnIndex += 1
                                        Else
                                            ' Any other type gets a read-only plain column at
                                            ' width 80.
                                            dgc = New CLS_GridColumnEnable(columnIndex)
                                            dgc.HeaderText = tf.Description
                                            dgc.MappingName = tf.FieldName
                                            dgc.NullText = String.Empty
                                            dgc.ReadOnly = True
                                            If tf.FieldType.Trim.ToUpper = CommonConstants.FieldTypeDateName Then
                                                ' Date fields show the time as well only when
                                                ' HourType is set.
                                                dgc.Format = IIf(tf.HourType, CommonConstants.DateTimeFormat, CommonConstants.DateFormat)
                                            End If
                                            dgc.Width = 80
                                            gts.GridColumnStyles.Add(dgc)
                                            columnIndex += 1
                                        End If
                                    End If
                                End If

                                fieldIndex += 1

                            End If
                        Next


                        ' The style maps to the bound table's name. If nothing is bound yet, the
                        ' MappingName stays empty.
                        If GridDetail.DataSource IsNot Nothing Then gts.MappingName = CType(GridDetail.DataSource, DataTable).TableName
                        ' Clearing first keeps this style at TableStyles(0), the index the other
                        ' methods read.
                        GridDetail.TableStyles.Clear()
                        GridDetail.TableStyles.Add(gts)

                        If GridDetail.DataSource IsNot Nothing Then
                            CType(GridDetail.DataSource, DataTable).DefaultView.AllowNew = False
                            CType(GridDetail.DataSource, DataTable).DefaultView.AllowDelete = False
                        End If


                    End If
                Else
                    MessageBox.Show("Debe seleccionar por lo menos un Libro ", "Error at Application", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.Dispose()
                End If

            Catch ex As Exception
                ' Unlike the other handlers, this one also shows the stack trace.
                MessageBox.Show("Function: " & ex.TargetSite.Name & Chr(13) & ex.Message & Chr(13) & ex.StackTrace, "Error at Application", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Sub

        ''' <summary>
        ''' Turns off the template combo and the search button; EnableControls below turns both back
        ''' on.
        ''' </summary>
        Private Sub DisableControls()
            Me.CmbTemplate.Enabled = False
            Me.RunSearchButton.Enabled = False
        End Sub

        Private Sub EnableControls()
            Me.CmbTemplate.Enabled = True
            Me.RunSearchButton.Enabled = True
        End Sub

        ''' <summary>
        ''' Fills CmbBooks from a table with at most one row, holding a book id and name, and sets K
        ''' and possibly W.
        ''' </summary>
        Private Sub LoadComboTemplate()
            Dim dt As DataTable
            Dim dr As DataRow

            Try
                dt = New DataTable

                With dt
                    .Columns.Add(CommonConstants.PrimaryKeyFieldName, GetType(Integer))
                    .Columns.Add(CommonConstants.TemplateFieldComboName, GetType(String))
                End With

                ' With awu positive the current book drives everything. W comes from the book's
                ' TemplateId only when Template is 0.
                If awu > 0 Then
                    If Template = 0 Then
                        W = currentBook.TemplateId
                    End If

                    dr = dt.NewRow

                    dr(CommonConstants.PrimaryKeyFieldName) = currentBook.Id
                    dr(CommonConstants.TemplateFieldComboName) = currentBook.Name

                    dt.Rows.Add(dr)

                    Me.CmbBooks.DataSource = dt
                    Me.CmbBooks.DisplayMember = CommonConstants.TemplateFieldComboName
                    Me.CmbBooks.ValueMember = CommonConstants.PrimaryKeyFieldName
                    Me.CmbBooks.SelectedIndex = 0
                    ' A single fixed book, so the combo is locked.
                    Me.CmbBooks.Enabled = False

                    If String.IsNullOrEmpty(V) Then
                        K = New CLS_Template(W)
                    Else
                        K = New CLS_Template(W, V)
                    End If
                ElseIf W > 0 Then
                    K = New CLS_Template(W)

                    If K.ParentTemplate > 0 AndAlso K.BookId > 0 Then
                        dr = dt.NewRow
                        dr(CommonConstants.PrimaryKeyFieldName) = K.BookId
                        dr(CommonConstants.TemplateFieldComboName) = New CLS_Book().GetBookName(K.BookId)
                        dt.Rows.Add(dr)
                    End If

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Me.CmbBooks.DataSource = dt
                        Me.CmbBooks.DisplayMember = CommonConstants.TemplateFieldComboName
                        Me.CmbBooks.ValueMember = CommonConstants.PrimaryKeyFieldName
                        Me.CmbBooks.SelectedIndex = 0
                    End If

                    ' The combo stays enabled only when the bound table has more than one row.
                    Me.CmbBooks.Enabled = IIf(Me.CmbBooks.DataSource IsNot Nothing AndAlso CType(Me.CmbBooks.DataSource, DataTable).Rows.Count > 1, True, False)
                Else
                    ' With neither a book nor a template, the form informs the user and disposes
                    ' itself.
                    MessageBox.Show("No hay libro ni plantilla seleccionados", "Error at Application", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Dispose()
                End If

            Catch ex As Exception
                MessageBox.Show("Function: " & ex.TargetSite.Name & Chr(13) & ex.Message, "Error at Application", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private Sub ChangeReportsBarVisibility()
            ' Reports stay hidden; the workspace button follows ea alone.
            ReportsBarButtonItem.Visibility = BarItemVisibility.Never
            WorkSpaceBarButtonItem.Visibility = If(ea, BarItemVisibility.Always, BarItemVisibility.Never)
        End Sub

        ''' <summary>
        ''' currentBook must be set. Every button is first reset to hidden or disabled, then re-shown only
        ''' when its conditions hold.
        ''' </summary>
        Private Sub CheckProgrammingBookButtons()

            TsbtnGenerarLibro.Visibility = BarItemVisibility.Never
            ToolStripButton3.Visibility = BarItemVisibility.Never

            ' The generate buttons need both a workspace book and ea.
            If currentBook.IsWorkSpace AndAlso ea Then
                TsbtnGenerarLibro.Visibility = BarItemVisibility.Always
                ToolStripButton3.Visibility = BarItemVisibility.Always
            End If

            EnabledDataGridButton.Enabled = False
            InvalidDataButton.Visibility = BarItemVisibility.Never
            ValidDataButton.Visibility = BarItemVisibility.Never

            Dim strPath As String

            ' The related file name is looked up by book id. Its length decides below whether the
            ' Excel tools appear.
            strPath = (New CLS_Book).GetRelatedFileName(currentBook.Id)

            If currentBook.IsExcelBook Then
                ' Only an Excel book with a non-empty related path enables the grid button and
                ' shows both validity buttons.
                If strPath.Length > 0 Then
                    EnabledDataGridButton.Enabled = True
                    InvalidDataButton.Visibility = BarItemVisibility.Always
                    ValidDataButton.Visibility = BarItemVisibility.Always
                End If
            End If
        End Sub

        ' The members that the parts call and none held: whether a load is running, the first load by the
        ' form's filter, the grid menu's "Mostrar Todo" and the search button.
        Private _OnProcess As Boolean

        ''' <summary>True while the book's rows are being loaded.</summary>
        Private Function eBookIsOnProcess() As Boolean
            Return _OnProcess
        End Function

        ''' <summary>Loads the book's rows under the form's PredefinedFilter, as the first activation does.</summary>
        Private Sub LoadCalculatedCells(ByVal filterId As Integer)
            ' The flag stays True for the whole load. The Finally clears it even if the inner
            ' method throws.
            _OnProcess = True
            Try
                ' A Nothing PredefinedFilter becomes an empty criteria string, and filterId is
                ' passed through as the index.
                LoadCalculatedCells(If(PredefinedFilter, String.Empty), filterId)
            Finally
                _OnProcess = False
            End Try
        End Sub

        ''' <summary>Shows every hidden column again, at the width the visible ones take.</summary>
        Private Sub mnuMostrarTodo_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' Without a table style there are no columns to reveal.
            If GridDetail.TableStyles.Count = 0 Then Exit Sub
            For Each column As DataGridColumnStyle In GridDetail.TableStyles(0).GridColumnStyles
                ' Zero width is the hidden marker used elsewhere. Hidden columns come back at 80,
                ' and the others keep their current width.
                If column.Width = 0 Then column.Width = 80
            Next
        End Sub

        ''' <summary>The search button refreshes the rows under the filter typed.</summary>
        Private Sub RunSearchButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RunSearchButton.Click
            ' The same sender and arguments are forwarded unchanged to refreshbt.
            refreshbt(sender, e)
        End Sub

    End Class

End Namespace
