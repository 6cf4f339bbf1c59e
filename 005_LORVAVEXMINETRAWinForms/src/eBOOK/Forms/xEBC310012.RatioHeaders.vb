Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraNavBar.ViewInfo
Imports LORVAVEX.MINETRA.WinForms.Tools
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports SpreadsheetGear
Imports bcParser.NET
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports Microsoft.SqlServer.Management.Smo
Namespace eBook.Forms
Partial Public Class xEBC310012
    Inherits eBookGeneralRibbonForm


    ''' <summary>
    ''' Manages the ratio header designer: the title, header and period tables, plus the data access
    ''' object, feed one write routine that turns the designed headers into statements run against
    ''' the system connection. MODIFICARBASEURATNBS reads the titles and period header from the
    ''' in-memory tables, checks whether a record for Nom_Titulo exists, and runs different
    ''' statements for each case. The other handlers guard the entry boxes and grids. Numeric keys
    ''' are filtered, the image box ignores typing, and F4 opens the file picker. A ratio number
    ''' already held by another title sends the user back to the grid cell to its left.
    ''' </summary>
    Private Bt_Publish As Button
    Private DataRat As DataTable
    Private DataNbsRatEncabezadoPeriodo As DataTable
    Private DataNbsRatTitulo As DataTable
    Private DataNbsRatEncabezado As DataTable
    Private DataAccessEbook As CLS_DATA
    Private ConsecutivoRatNbs As Integer
    Private Id_Titulo As String
    Private Nom_Titulo As String

    Private Sub MODIFICARBASEURATNBS()
        Try
            '
            Dim ArrayOfRow As DataRow()
            Dim Sql As String
            Dim Encabezado As String = String.Empty
            Dim IdEncabezado As String = String.Empty
            Dim DesEncabezado As String = String.Empty
            Dim Campos As String = String.Empty
            Dim IdPeriodo As String = String.Empty
            Dim Valorupdate As String = String.Empty
            Dim Valores As String = String.Empty
            Dim EncabezadoPeriodo As String = String.Empty
            Dim Campo As String = String.Empty
            Dim ExistRecord As Boolean
            Dim Indice As Integer
            Dim CamposInsert As String
            Dim SqlUpdateRat As String
            '
            ArrayOfRow = DataNbsRatTitulo.Select(String.Empty, "NUM_ORDEN_TITULO,ID_TITULO", DataViewRowState.CurrentRows)
            '
            If ArrayOfRow.Length > 0 Then
                ' Each title's NOM_TITULO is trimmed and appended to three accumulators, building
                ' the header list, the id list and the description text in a single pass.
                For Each Fila As DataRow In ArrayOfRow
                    Encabezado = Encabezado & "," & Fila("NOM_TITULO").ToString().Trim() & ""
                    IdEncabezado = IdEncabezado & "," & Fila("NOM_TITULO").ToString().Trim() & ""
                    DesEncabezado = DesEncabezado & "" & Fila("NOM_TITULO").ToString().Trim() & ""
                Next
                ' Mid with length-minus-one keeps every character but the last; for a 5-character
                ' string it keeps the first 4.
                Encabezado = Microsoft.VisualBasic.Mid(Encabezado, 1, Encabezado.Length - 1)
                IdEncabezado = Microsoft.VisualBasic.Mid(IdEncabezado, 1, IdEncabezado.Length - 1)
                DesEncabezado = Microsoft.VisualBasic.Mid(DesEncabezado, 1, DesEncabezado.Length - 1)
            Else
                ' With no titles there is nothing to write, so the routine leaves before any query
                ' runs.
                Exit Sub
            End If
            '
            ArrayOfRow = DataNbsRatEncabezadoPeriodo.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
            '
            If ArrayOfRow.Length > 0 Then
                ' Only the first period row is used, even if the table holds several; an empty
                ' period table leaves IdPeriodo empty, which selects the shorter statement form in
                ' the loop below.
                IdPeriodo = IdPeriodo & "," & ArrayOfRow(0)("NOM_TITULO").ToString().Trim() & ""
                EncabezadoPeriodo = EncabezadoPeriodo & "," & ArrayOfRow(0)("NOM_TITULO").ToString().Trim() & ""
            Else
                IdPeriodo = String.Empty
                EncabezadoPeriodo = String.Empty
            End If
            '
            ArrayOfRow = DataRat.Select(String.Empty, "NUM_ORDEN_TITULO,ID_TITULO", DataViewRowState.CurrentRows)
            '
            If ArrayOfRow.Length > 0 Then
                CamposInsert = "" & IdEncabezado & "" & DesEncabezado & "" & Id_Titulo & ""
                Valorupdate = "" & IdEncabezado & "" & DesEncabezado & "" & Id_Titulo & ""
                '
                For Indice = 0 To ArrayOfRow.Length - 1
                    Campo = Campo & IIf(Indice = 0, "," & ArrayOfRow(Indice)("NOM_TITULO").ToString().Trim() & "" & (Indice + 1), "," & ArrayOfRow(Indice)("NOM_TITULO").ToString().Trim() & "" & (Indice + 1))
                    '
                    If IdPeriodo <> String.Empty Then
                        Valores = Valores & "" & (Indice + 1) & ""
                        Valores &= ""
                        Valores &= ""
                        Valores = Valores & CamposInsert & Campo & ""
                        Valores &= ""
                        Valores = Valores & CamposInsert & Campo & EncabezadoPeriodo & ""
                        Valores &= ""
                        Valores &= ""
                        Campos = Campos & "" & (Indice + 1) & ""
                        Campos &= ""
                        Campos &= ""
                        Campos = Campos & Valorupdate & Campo & ""
                        Campos &= ""
                        Campos = Campos & Valorupdate & Campo & IdPeriodo & ""
                        Campos &= ""
                        Campos &= ""
                    Else
                        Valores = Valores & "" & (Indice + 1) & ""
                        Valores = Valores & CamposInsert & Campo & ""
                        Valores &= ""
                        Campos = Campos & "" & (Indice + 1) & ""
                        Campos = Campos & Valorupdate & Campo & ""
                        Campos &= ""
                    End If
                Next
            End If
            '
            Sql = "" & Nom_Titulo & ""
            Sql &= ""
            CType(DataAccessEbook, CLS_SQL_DATA).SetDataAdapter_(Sql)
            Dim TblEbookUpdateRatNbs As New DataTable("TblEbookUpdateNbsRat")
            CType(DataAccessEbook, CLS_SQL_DATA).DataAdapter.Fill(TblEbookUpdateRatNbs)
            '
            If TblEbookUpdateRatNbs.Rows.Count > 0 Then
                'Se debe Actualizar el Registro
                SqlUpdateRat = "" & Nom_Titulo & ""
                ExistRecord = True
            Else
                SqlUpdateRat = "" & Nom_Titulo & ""
                ExistRecord = False
            End If
            '
            SqlHelper.ExecuteNonQuery("" & Now & "" & SqlUpdateRat & "" & Encabezado & "" & Nom_Titulo & "" & Campos & "" & Valores & "", [GLOBAL].CONFIG.SystemConnectionString)
            '
            If Not ExistRecord Then
                Sql = "" & Nom_Titulo & ""
                Sql &= ""
                CType(DataAccessEbook, CLS_SQL_DATA).SetDataAdapter_(Sql)
                ' The table is cleared before it is refilled, so the row count reflects only the
                ' new query.
                TblEbookUpdateRatNbs.Clear()
                CType(DataAccessEbook, CLS_SQL_DATA).DataAdapter.Fill(TblEbookUpdateRatNbs)
                If TblEbookUpdateRatNbs.Rows.Count > 0 Then
                    ExistRecord = True
                Else
                    ExistRecord = False
                End If
                Sql = "" & Nom_Titulo & "" & ConsecutivoRatNbs
                SqlHelper.ExecuteNonQuery(Sql, [GLOBAL].CONFIG.SystemConnectionString)
            End If
        Catch EX As Exception
            ' Any failure in the building or execution steps is caught here and shown with the
            ' failing method's name, so the caller never sees an exception.
            MessageBox.Show("MODIFICARBASE" + "." + EX.TargetSite.Name + ":" & EX.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    Private Sub cboperiodo_KeyPress(sender As Object, e As KeyPressEventArgs)
        Dim nKey As Short
        nKey = Asc(e.KeyChar)
        With sender
            ' SoloNumeros decides whether the key is accepted, given the key code and the current
            ' text; a false result discards the key by marking the event handled. The sender must
            ' be a TextBox or the cast throws.
            If Not CBool(SoloNumeros(nKey, CType(sender, TextBox).Text)) Then
                e.Handled = True
            End If
        End With
    End Sub

    Private Sub TXT_URL_IMAGEN_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Every key press is discarded, so the box can't be typed into.
        e.Handled = True
    End Sub
    Private Sub PressF4(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F4 Then
            ' F4 opens the same file selection as the biArchivos button.
            biArchivos_Click(sender)
        End If
    End Sub
    Private Sub txt_encabezado_GotFocus(sender As Object, e As EventArgs)
        SetProgramMessage("Introduzca aquí el encabezado de la estructura que está diseñando. El mismo hará referencia a el ingresado en la Base Normativa de Ratios de NBS.")
    End Sub
    Private Sub txt_encabezado_LostFocus(sender As Object, e As EventArgs)
        SetProgramMessage(String.Empty)
        ' The editor box is hidden as soon as focus leaves it, and the hint message is cleared.
        CType(sender, TextBox).Hide()
    End Sub
    Private Sub TXT_NO_RATIO_LostFocus(sender As Object, e As EventArgs)
        Try
            If CType(sender, TextBox).Text.Trim <> String.Empty Then
                'REVISAMOS SI EXISTE
                If DataNbsRatTitulo.Select("NUM_ORDEN_TITULO = " & CType(sender, TextBox).Text.Trim & " AND ID_TITULO <> '" & dgTitulosCabecera.Item(dgTitulosCabecera.CurrentRowIndex, 0).ToString.Trim & "'" & "", String.Empty, DataViewRowState.CurrentRows).Length > 0 Then
                    MessageBox.Show("EL RATIO INGRESADO YA EXISTE. SELECCIONE OTRO QUE NO ESTÉ INCLUIDO EN LA LISTA.", "Minetra - Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' After the warning the grid moves back and editing restarts one column to the
                    ' left of the current cell. With the cursor in column 2, column 1 is edited;
                    ' in column 0 there is no left column, so nothing is edited.
                    dgTitulosCabecera.NavigateBack()
                    Dim Columna As DataGridCell = dgTitulosCabecera.CurrentCell
                    If Columna.ColumnNumber - 1 >= 0 Then
                        dgTitulosCabecera.BeginEdit(dgtbs_titulos.GridColumnStyles(Columna.ColumnNumber - 1), dgTitulosCabecera.CurrentRowIndex)
                    End If
                End If
                '
            Else
                ' Blank input gets the same back-and-re-edit treatment as a duplicate, so the user
                ' is returned to the grid until a number is entered.
                MessageBox.Show("USTED NO HA INGRESADO UN VALOR VALIDO PARA EL NUMERO DE RATIO. POR FAVOR VERIFIQUE.", "Minetra - Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dgTitulosCabecera.NavigateBack()
                Dim Columna As DataGridCell = dgTitulosCabecera.CurrentCell
                If Columna.ColumnNumber - 1 >= 0 Then
                    dgTitulosCabecera.BeginEdit(dgtbs_titulos.GridColumnStyles(Columna.ColumnNumber - 1), dgTitulosCabecera.CurrentRowIndex)
                End If
            End If
        Catch EX As Exception
            MessageBox.Show("TXT_NO_RATIO_LostFocus" + "." + EX.TargetSite.Name + ":" & EX.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    Private Sub TXT_VARIABLE_LostFocus(sender As Object, e As EventArgs)
        Try
            If CType(sender, TextBox).Text.Trim <> String.Empty Then
                'REVISAMOS SI EXISTE
                If DataNbsRatTitulo.Select("NUM_ORDEN_TITULO = " & CType(sender, TextBox).Text.Trim & " AND ID_TITULO <> '" & dgVariablesCabecera.Item(dgVariablesCabecera.CurrentRowIndex, 0).ToString.Trim & "'" & "", String.Empty, DataViewRowState.CurrentRows).Length > 0 Then
                    MessageBox.Show("EL RATIO INGRESADO YA EXISTE. SELECCIONE OTRO QUE NO ESTÉ INCLUIDO EN LA LISTA.", "Minetra - Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    dgVariablesCabecera.NavigateBack()
                    Dim Columna As DataGridCell = dgVariablesCabecera.CurrentCell
                    If Columna.ColumnNumber - 1 >= 0 Then
                        dgVariablesCabecera.BeginEdit(dgtbs_variables.GridColumnStyles(Columna.ColumnNumber - 1), dgVariablesCabecera.CurrentRowIndex)
                    End If
                    ' Leaving here after the first conflict stops a second warning for the same
                    ' entry.
                    Exit Sub
                End If
                ' The header table is checked the same way, excluding the row that belongs to the
                ' current grid line, and a clash here is handled like a clash in the titles table.
                If DataNbsRatEncabezado.Select("NUM_ORDEN_TITULO = " & CType(sender, TextBox).Text.Trim & " AND ID_TITULO <> '" & dgVariablesCabecera.Item(dgVariablesCabecera.CurrentRowIndex, 0).ToString.Trim & "'" & "", String.Empty, DataViewRowState.CurrentRows).Length > 0 Then
                    MessageBox.Show("EL RATIO INGRESADO YA EXISTE. SELECCIONE OTRO QUE NO ESTÉ INCLUIDO EN LA LISTA.", "Minetra - Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    dgVariablesCabecera.NavigateBack()
                    Dim Columna As DataGridCell = dgVariablesCabecera.CurrentCell
                    If Columna.ColumnNumber - 1 >= 0 Then
                        dgVariablesCabecera.BeginEdit(dgtbs_variables.GridColumnStyles(Columna.ColumnNumber - 1), dgVariablesCabecera.CurrentRowIndex)
                    End If
                End If

            Else
                ' A blank variable number sends the user back to the variables grid, one column
                ' left of the current cell.
                MessageBox.Show("USTED NO HA INGRESADO UN VALOR VALIDO PARA EL NUMERO DE RATIO. POR FAVOR VERIFIQUE.", "Minetra - Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dgVariablesCabecera.NavigateBack()
                Dim Columna As DataGridCell = dgVariablesCabecera.CurrentCell
                If Columna.ColumnNumber - 1 >= 0 Then
                    dgVariablesCabecera.BeginEdit(dgtbs_variables.GridColumnStyles(Columna.ColumnNumber - 1), dgVariablesCabecera.CurrentRowIndex)
                End If
            End If

        Catch EX As Exception
            MessageBox.Show("TXT_VARIABLE_LostFocus" + "." + EX.TargetSite.Name + ":" & EX.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub
End Class
End Namespace
