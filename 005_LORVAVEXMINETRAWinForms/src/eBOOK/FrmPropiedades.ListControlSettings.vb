' Moves the settings of one selected custom control (csv) between that control and this form's
' editors, in either direction. With leer_editando True it copies csv's properties into the
' editors and looks up WP_TABLES for three IDs: the field mapping, the configuration table and the
' section table. With False it finds or inserts a WP_TABLES mapping row for the chosen table and
' field, writes every editor value back to csv, then shows or hides the control. The form fields
' strTableStart, strColumnStart, strColSpan, strRowSpan and strAltura are filled by the read pass
' for positioned entries. In the save pass, strTableStart decides which kind of mapping row is
' searched for and inserted. Errors end in a message box and are not passed to the caller.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports DevExpress.XtraReports.UI
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.Presentation

Namespace eBook
Partial Public Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Metodo privado que realiza las operaciones necesarias
    ''' de acuerdo al tipo de control seleccionado
    ''' </summary>
    Private Sub ConfiguraControles(ByVal leer_editando As Boolean)
        ' Any failure in either direction ends here, except the mapping insert, which has its own
        ' handler at the inner Try.
        Try
            ' True loads csv into the editors when the dialog opens. False saves the editors back
            ' into csv.
            If leer_editando Then
                ' A zero Tabla_BNG means the control has no mapping. In that case tbxWPTable and
                ' tbxWPField are left as they are.
                If csv.Tabla_BNG <> 0 Then

                    ' Each lookup in this method builds its own data object from the system
                    ' connection string.
                    Dim cnn As CLS_SQL_DATA = New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                    Dim dsTablq As New DataSet("Tabla")
                    cnn.SetDataAdapter_("SELECT * FROM WP_TABLES WHERE ID_TABLESBNG = " & csv.Tabla_BNG)
                    cnn.DataAdapter.Fill(dsTablq, "Tabla")

                    ' If no row has this ID, the table and field editors stay unchanged.
                    If dsTablq.Tables("Tabla").Rows.Count > 0 Then
                        ' A non-empty TABLE_START marks a positioned entry, whose layout columns
                        ' are cached in form fields. Entries without it get a book id resolved
                        ' into tbxWPTable.Tag instead.
                        If dsTablq.Tables("Tabla").Rows(0).Item("TABLE_START").Equals(DBNull.Value) = False AndAlso dsTablq.Tables("Tabla").Rows(0).Item("TABLE_START").Trim <> String.Empty Then
                            Dim letras1 As Char()
                            ' Keeps only the first 11 characters of the trimmed NOMBRE_STRING. For
                            ' example, a 15-character name gives Remove(11, 4), which leaves 11
                            ' characters. Converting to Char() and back with New String rebuilds
                            ' the same text.
                            letras1 = CType(dsTablq.Tables("Tabla").Rows(0).Item("NOMBRE_STRING").Trim.Remove(11, (dsTablq.Tables("Tabla").Rows(0).Item("NOMBRE_STRING").Trim.Length - 11)), Char())

                            tbxWPTable.Text = New String(letras1)
                            ' Tag keeps DESCRIPCION, the column name that the save pass compares
                            ' against the header table's columns. Text shows NOMBRE_PROPIEDAD.
                            tbxWPField.Tag = dsTablq.Tables("Tabla").Rows(0).Item("DESCRIPCION").Trim
                            tbxWPField.Text = CType(dsTablq.Tables("Tabla").Rows(0).Item("NOMBRE_PROPIEDAD").Trim, String)

                            ' These cached values are read back in the save pass. A non-empty
                            ' strTableStart there selects the lookup and insert that carry these
                            ' layout columns.
                            strTableStart = dsTablq.Tables("Tabla").Rows(0).Item("TABLE_START").Trim
                            strColumnStart = dsTablq.Tables("Tabla").Rows(0).Item("COLUMN_START").Trim
                            strColSpan = dsTablq.Tables("Tabla").Rows(0).Item("COL_SPAN").Trim
                            strRowSpan = dsTablq.Tables("Tabla").Rows(0).Item("ROW_SPAN").Trim
                            strAltura = dsTablq.Tables("Tabla").Rows(0).Item("ALTO").Trim
                        Else
                            Dim letras1 As Char()
                            ' Book entries keep the first 8 characters. For a 12-character name,
                            ' Remove(8, 4) leaves 8.
                            letras1 = CType(dsTablq.Tables("Tabla").Rows(0).Item("NOMBRE_STRING").Trim.Remove(8, (dsTablq.Tables("Tabla").Rows(0).Item("NOMBRE_STRING").Trim.Length - 8)), Char())

                            tbxWPTable.Text = New String(letras1)
                            Dim oBookInst As New CLS_Book
                            ' The save pass needs this Tag to be a numeric book id greater than
                            ' zero before it can resolve the header or detail table.
                            tbxWPTable.Tag = oBookInst.GetBookId(dsTablq.Tables("Tabla").Rows(0).Item("NOMBRE_ENTIDAD").ToString.Trim)
                            tbxWPField.Tag = dsTablq.Tables("Tabla").Rows(0).Item("DESCRIPCION").Trim
                            tbxWPField.Text = CType(dsTablq.Tables("Tabla").Rows(0).Item("NOMBRE_PROPIEDAD").Trim, String)
                        End If
                    End If
                End If
                ' The ID is used as the condition, so a zero ID skips this lookup.
                If csv.Configuracion Then
                    Dim cnn_cfg As CLS_SQL_DATA = New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim dsConfig As New DataSet("Tabla")
                    cnn_cfg.SetDataAdapter_("SELECT * FROM WP_TABLES WHERE ID_TABLESBNG = " & csv.Configuracion)
                    cnn_cfg.DataAdapter.Fill(dsConfig, "Tabla")
                    If dsConfig.Tables("Tabla").Rows.Count > 0 Then
                        tbxWPConfig.Text = CType(dsConfig.Tables("Tabla").Rows(0).Item("NOMBRE_STRING").Trim, String)
                        ' The Tag holds the row ID, which the save pass writes back into
                        ' csv.Configuracion.
                        tbxWPConfig.Tag = dsConfig.Tables("Tabla").Rows(0).Item("ID_TABLESBNG")
                    End If
                End If
                If csv.TablaPassword Then
                    Dim cnn_sec As CLS_SQL_DATA = New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim dsSecciones As New DataSet("Tabla")
                    cnn_sec.SetDataAdapter_("SELECT * FROM WP_TABLES WHERE ID_TABLESBNG = " & csv.TablaPassword)
                    cnn_sec.DataAdapter.Fill(dsSecciones, "Tabla")
                    If dsSecciones.Tables("Tabla").Rows.Count > 0 Then
                        tbxWPSeccion.Text = CType(dsSecciones.Tables("Tabla").Rows(0).Item("NOMBRE_STRING").Trim, String)
                        ' The Tag holds the row ID, which the save pass writes back into
                        ' csv.TablaPassword.
                        tbxWPSeccion.Tag = dsSecciones.Tables("Tabla").Rows(0).Item("ID_TABLESBNG")
                    End If
                End If

                tbxDescripcion.Text = csv.Descripcion.Trim
                ' Stored text such as "1" is converted to a list index, so "1" selects the second
                ' item. The save pass stores SelectedIndex back in the same way.
                cbxObligatorio.SelectedIndex = csv.Obligatorio.Trim
                cbxCampoBase.SelectedIndex = csv.esCampoBase.Trim
                cbxDuplicado.SelectedIndex = csv.Duplicado.Trim
                tbxTabIndex.Text = DirectCast(csv, Control).TabIndex
                tbxWidth.Text = DirectCast(csv, Control).Width
                tbxDefValue.Text = csv.DefValue
                ' FindString returns -1 when the text is not in the list, which leaves the combo
                ' with no selection.
                cbxKeyField.SelectedIndex = cbxKeyField.FindString(csv.Es_Campo_Llave_BNG.Trim)
                ' "TRUE" in any letter case maps to index 1 here, but for ckbDinamico it maps to
                ' index 0. The save pass mirrors both mappings.
                cbxHidden.SelectedIndex = IIf(String.Compare(csv.Oculto.Trim, "TRUE", True) = 0, 1, 0)
                ckbDinamico.SelectedIndex = IIf(String.Compare(csv.ActualizaChecka.Trim, "TRUE", True) = 0, 0, 1)
                cbxSoloLectura.SelectedIndex = IIf(String.Compare(csv.SoloLectura.Trim, "TRUE", True) = 0, 1, 0)
                cbxPadre.SelectedValue = csv.Campo_Padre
                cbxCampoFiltro.Text = csv.Campo_Filtro.Trim
                cbxPassword.SelectedIndex = cbxPassword.FindString(csv.Password.Trim)
                cbxWebService.SelectedIndex = cbxWebService.FindString(csv.WebService.Trim)
                cbxRelacional.SelectedIndex = csv.Relacional.Trim
                tbxNombre.Text = csv.Nombre
                DirectCast(tbxDocumentacion, DevExpress.XtraEditors.TextEdit).Text = csv.Documentacion
                tbxValidacionEspecial.Text = csv.ValidacionEspecial
                tbxFuncionEspecial.Text = csv.FuncionEspecial
                tbxFuncionAutomatica.SelectedIndex = tbxFuncionAutomatica.FindString(csv.FuncionAutomatica.Trim)
                cbxEnvironmentVar.SelectedIndex = csv.EnvironmentVariable
                tbxFunctionInParameters.Text = csv.FunctionInParameters
                tbxFunctionOutParameters.Text = csv.FunctionOutParameters
                ' And binds tighter than OrElse. The name is locked when it is filled and ID_Datos
                ' is non-zero, or whenever blnEsModuloCreacion is set, even with an empty name.
                If tbxNombre.Text.Trim <> String.Empty AndAlso csv.ID_Datos <> 0 OrElse blnEsModuloCreacion Then
                    tbxNombre.Enabled = False
                Else
                    tbxNombre.Enabled = True
                End If

            Else
                ' An empty table or the "Eliminar" entry skips the lookup. In that case the Tag
                ' and field text are copied straight into csv.
                If tbxWPTable.Text <> String.Empty And tbxWPTable.Text <> "Eliminar" Then

                    ' This creates two separate data objects: dbConection reads the header table's
                    ' columns and dbBoleta works on WP_TABLES.
                    Dim dbConection, dbBoleta As New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim dsTabla As New DataSet("Tabla")
                    Dim HeaderTable As Boolean = False
                    Dim _sTable As String = String.Empty
                    ' With no table start, the field belongs to a book, and the query must find
                    ' out whether it lives in the book's header or detail table.
                    If strTableStart = String.Empty Then
                        ' Without a positive numeric book id, _sTable stays empty. The check
                        ' before the insert then skips the mapping entirely.
                        If tbxWPTable.Tag IsNot Nothing AndAlso IsNumeric(tbxWPTable.Tag) AndAlso CInt(tbxWPTable.Tag) > 0 Then
                            Dim oBoletasInst As New CLS_Book
                            Dim oBoleta As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = oBoletasInst.GetBook(tbxWPTable.Tag)
                            If Not (String.IsNullOrEmpty(oBoleta.HeaderTableName)) Then
                                ' At most one row is fetched. Only the column list is needed to
                                ' test membership.
                                dbConection.SetDataAdapter_("SELECT * FROM " & oBoleta.HeaderTableName & " WHERE ROWNUM <=1")
                                dbConection.DataAdapter.Fill(dsTabla, "Columnas")
                                Dim Column As DataColumn
                                For Each Column In dsTabla.Tables("Columnas").Columns
                                    ' The field is in the header table if its DESCRIPCION name
                                    ' matches a header column. Otherwise the detail table is used
                                    ' without checking it.
                                    If Column.ColumnName = tbxWPField.Tag Then
                                        HeaderTable = True
                                        Exit For
                                    End If
                                Next
                                If HeaderTable Then
                                    _sTable = oBoleta.HeaderTableName
                                Else
                                    _sTable = oBoleta.DetailTableName
                                End If
                            End If
                        End If

                        ' An existing mapping must match all five attributes. NOMBRE_TABLE is
                        ' built as book id, underscore, column name.
                        dbBoleta.SetDataAdapter_("SELECT * FROM WP_TABLES WHERE NOMBRE_TABLE = '" & TextoSQL(tbxWPTable.Tag) & "_" & TextoSQL(tbxWPField.Tag) & "' AND NOMBRE_STRING = '" & "BNG_" & TextoSQL(tbxWPTable.Text) & "' AND NOMBRE_ENTIDAD = '" & TextoSQL(_sTable) & "' AND DESCRIPCION = '" & TextoSQL(tbxWPField.Tag) & "' AND NOMBRE_PROPIEDAD = '" & TextoSQL(tbxWPField.Text) & "'")
                    Else
                        ' For positioned entries, the table text itself is the entity name, and
                        ' NOMBRE_TABLE and DESCRIPCION come from the field text.
                        _sTable = tbxWPTable.Text
                        dbBoleta.SetDataAdapter_("SELECT * FROM WP_TABLES WHERE NOMBRE_TABLE = 'BNG_" & TextoSQL(tbxWPField.Text) & "' AND NOMBRE_STRING = 'BNG_" & TextoSQL(tbxWPTable.Text) & "' AND NOMBRE_ENTIDAD = '" & TextoSQL(_sTable) & "' AND DESCRIPCION = '" & TextoSQL(tbxWPField.Text) & "' AND NOMBRE_PROPIEDAD = '" & TextoSQL(tbxWPField.Text) & "'")
                    End If

                    Try
                        ' Only a field whose table was resolved gets a mapping looked up or
                        ' registered. Otherwise csv.Tabla_BNG and csv.Nombre_Campo_BNG keep their
                        ' previous values.
                        If _sTable.Trim <> String.Empty Then
                            dbBoleta.DataAdapter.Fill(dsTabla, "Tabla")
                            ' No matching row means a new mapping is inserted, then the same query
                            ' is run again to read the ID the database gave it.
                            If dsTabla.Tables("Tabla").Rows.Count = 0 Then
                                If strTableStart = String.Empty Then
                                    Dim row As DataRow = dsTabla.Tables("Tabla").NewRow()
                                    row("NOMBRE_TABLE") = tbxWPTable.Tag & "_" & tbxWPField.Tag
                                    row("NOMBRE_STRING") = "BNG_" & tbxWPTable.Text
                                    row("NOMBRE_ENTIDAD") = _sTable
                                    row("DESCRIPCION") = tbxWPField.Tag
                                    row("NOMBRE_PROPIEDAD") = tbxWPField.Text
                                    dsTabla.Tables("Tabla").Rows.Add(row)
                                    ' Update sends the added row to the database through the same
                                    ' adapter whose SELECT is refilled next.
                                    dbBoleta.DataAdapter.Update(dsTabla.Tables("Tabla"))
                                    dsTabla.Tables("Tabla").Clear()
                                    dbBoleta.DataAdapter.Fill(dsTabla, "Tabla")
                                    ' If the refill returns several matching rows, the last one
                                    ' sets csv.Tabla_BNG.
                                    For Each row In dsTabla.Tables("Tabla").Rows
                                        csv.Tabla_BNG = row("ID_TABLESBNG")
                                        csv.Nombre_Campo_BNG = tbxWPField.Tag
                                    Next
                                Else
                                    Dim row As DataRow = dsTabla.Tables("Tabla").NewRow()
                                    ' This version stores the field text in NOMBRE_TABLE and
                                    ' DESCRIPCION and copies the cached layout values into the new
                                    ' row.
                                    row("NOMBRE_TABLE") = "BNG_" & tbxWPField.Text
                                    row("NOMBRE_STRING") = "BNG_" & tbxWPTable.Text
                                    row("NOMBRE_ENTIDAD") = _sTable
                                    row("DESCRIPCION") = tbxWPField.Text
                                    row("NOMBRE_PROPIEDAD") = tbxWPField.Text
                                    row("TABLE_START") = strTableStart
                                    row("COLUMN_START") = strColumnStart
                                    row("COL_SPAN") = strColSpan
                                    row("ROW_SPAN") = strRowSpan
                                    row("ALTO") = strAltura
                                    dsTabla.Tables("Tabla").Rows.Add(row)
                                    dbBoleta.DataAdapter.Update(dsTabla.Tables("Tabla"))
                                    dsTabla.Tables("Tabla").Clear()
                                    dbBoleta.DataAdapter.Fill(dsTabla, "Tabla")
                                    For Each row In dsTabla.Tables("Tabla").Rows
                                        csv.Tabla_BNG = row("ID_TABLESBNG")
                                        csv.Nombre_Campo_BNG = tbxWPField.Text
                                    Next
                                End If
                            Else
                                ' An existing mapping is reused from the first matching row. The
                                ' field name is taken from its DESCRIPCION.
                                csv.Tabla_BNG = dsTabla.Tables("Tabla").Rows(0).Item("ID_TABLESBNG")
                                csv.Nombre_Campo_BNG =
                                        dsTabla.Tables("Tabla").Rows(0).Item("DESCRIPCION")
                            End If
                        End If
                    Catch ex As Exception

                        ' A failed lookup or insert is only reported. The save continues and csv
                        ' keeps its previous mapping.
                        MessageBox.Show("Error al insertar los datos Tabla : " & ex.Message, "Asignaciones", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    End Try
                Else
                    ' The Tag is copied as is, so csv gets whatever id, or Nothing, the table
                    ' editor holds.
                    csv.Tabla_BNG = tbxWPTable.Tag
                    csv.Nombre_Campo_BNG = tbxWPField.Text
                End If

                ' csv.esCampoBase is not assigned later in this method. A change of the base-field
                ' choice is handed entirely to RecorreCamposBase.
                Dim tmpString As String = Trim(csv.esCampoBase)

                If tmpString <> cbxCampoBase.SelectedIndex.ToString Then
                    RecorreCamposBase(cbxCampoBase.SelectedIndex.ToString, csv, cbxCampoBase.SelectedIndex.ToString)
                End If

                csv.Descripcion = tbxDescripcion.Text
                csv.Obligatorio = cbxObligatorio.SelectedIndex
                csv.Duplicado = cbxDuplicado.SelectedIndex
                csv.Configuracion = tbxWPConfig.Tag
                ' The text is converted to a number here. Non-numeric text throws, and every
                ' assignment after this line is skipped.
                DirectCast(csv, Control).TabIndex = tbxTabIndex.Text
                DirectCast(csv, Control).Width = tbxWidth.Text
                csv.DefValue = tbxDefValue.Text
                csv.Es_Campo_Llave_BNG = cbxKeyField.GetItemText(cbxKeyField.SelectedItem)
                csv.Oculto = IIf(cbxHidden.SelectedIndex = 1, "TRUE", "FALSE")
                csv.ActualizaChecka = IIf(ckbDinamico.SelectedIndex = 0, "TRUE", "FALSE")
                ' Read only-ness was loaded as a list index, but it is stored here as the combo's
                ' displayed text.
                csv.SoloLectura = DirectCast(cbxSoloLectura, DevExpress.XtraEditors.TextEdit).Text
                csv.Campo_Padre = cbxPadre.SelectedValue
                csv.Campo_Filtro = cbxCampoFiltro.Text
                csv.Password = cbxPassword.GetItemText(cbxPassword.SelectedItem)
                csv.TablaPassword = tbxWPSeccion.Tag
                csv.WebService = cbxWebService.GetItemText(cbxWebService.SelectedItem)
                csv.Relacional = cbxRelacional.SelectedIndex
                csv.Nombre = tbxNombre.Text
                csv.Documentacion = DirectCast(tbxDocumentacion, DevExpress.XtraEditors.TextEdit).Text.Trim
                csv.ValidacionEspecial = tbxValidacionEspecial.Text.Trim
                csv.FuncionEspecial = tbxFuncionEspecial.Text.Trim
                csv.FuncionAutomatica = tbxFuncionAutomatica.GetItemText(tbxFuncionAutomatica.SelectedItem)
                csv.EnvironmentVariable = cbxEnvironmentVar.SelectedIndex
                csv.FunctionInParameters = tbxFunctionInParameters.Text
                csv.FunctionOutParameters = tbxFunctionOutParameters.Text
                ' Visibility is applied last, after Oculto has its new value.
                If String.Compare(csv.Oculto, "TRUE", True) = 0 Then
                    csv.OcultaControl()
                Else
                    csv.MuestraControl()
                End If

            End If
        Catch ex As Exception
            ' The message names the method that threw, taken from the exception's TargetSite.
            MessageBox.Show("Error en la asignación '" & ex.TargetSite.Name & "': " & ex.Message, "Configuración de Controles", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
End Namespace
