' Moves one column's settings between the object held in csw and the property editors, in both
' directions, and links the column to a book table or schema table through the MINETRA_VIEW_FIELD
' catalogue. The display pass (True) reads the catalogue row whose FIELD_ID equals csw.Tabla_BNG,
' fills the editors, and caches the row's DEFAULT and relation values in the form fields. The save
' pass (False) uses those cached values to choose between the book path and the schema path. It
' then finds or inserts a catalogue row, writes its FORM_ID back into csw, and copies every editor
' into csw. The display pass must therefore run before the save pass on the same form instance.
Imports System.Globalization

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook
Partial Public Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only by the display pass from the catalogue DEFAULT column. On save, a non-empty value
    ''' selects the schema path; Nothing or empty selects the book path, because VB's = treats
    ''' Nothing as String.Empty.
    ''' </summary>
    Dim mDefault_BNG As String
    ''' <summary>
    ''' This and the next three fields hold the catalogue's REL_TABLE, REL_TEXT, REL_VALUE and
    ''' L1_FILTER values from the display pass. The save pass copies them unchanged into a newly
    ''' inserted schema-path row.
    ''' </summary>
    Dim mRelTable_BNG As String
    Dim mRelText_BNG As String
    Dim mRelValue_BNG As String
    Dim mDefaultL1Filter_BNG As String
    ''' <summary>
    ''' When True, the display pass disables the database-name editor whatever the other conditions
    ''' are.
    ''' </summary>
    Dim primer_campo_llave As Boolean
    Private lytViewProperties As DevExpress.XtraLayout.LayoutControlItem

#Region " METODOS Y FUNCIONES PARA BNG "

    ''' <summary>
    ''' Builds a numeric SQL literal using invariant culture, or NULL for input that is Nothing,
    ''' DBNull or not a number. For example, " 42 " gives "42" and "12.5" gives "12.5". "12,5" gives
    ''' "NULL" because NumberStyles.Float does not allow group separators. A column compared with
    ''' NULL in SQL matches no rows.
    ''' </summary>
    Private Shared Function FormatoNumeroSql(ByVal valor As Object) As String
        Dim numero As Decimal
        If valor IsNot Nothing AndAlso Not valor.Equals(DBNull.Value) AndAlso Decimal.TryParse(valor.ToString().Trim, NumberStyles.Float, CultureInfo.InvariantCulture, numero) Then
            Return numero.ToString(CultureInfo.InvariantCulture)
        End If
        Return "NULL"
    End Function

    ''' <summary>
    ''' True copies the column settings in csw into the editors; False writes the editors back into
    ''' csw and registers the link in MINETRA_VIEW_FIELD.
    ''' </summary>
    Private Sub sDespliegaPropiedades_BNG(ByVal iDespliega As Boolean)
        ' Any exception in either pass lands in the outer Catch, and every assignment after the
        ' failing line is skipped.
        Try
            If iDespliega = True Then
                Dim dsCatalogo As DataSet

                ' Without a stored link, the catalogue lookup is skipped and only the plain
                ' properties are shown.
                If (csw.Tabla_BNG <> Nothing) Then
                    Dim objData As New CLS_DATA(CONFIG.SystemConnectionString)
                    Dim ds As New DataSet("Datos")
                    dsCatalogo = ds
                    objData.SetDataAdapter_("Select * from MINETRA_VIEW_FIELD where FIELD_ID = " & FormatoNumeroSql(csw.Tabla_BNG))
                    objData.DataAdapter.Fill(dsCatalogo, "MINETRA_VIEW_FIELD")

                    ' A missing catalogue row leaves the link editors as they were.
                    If dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows.Count > 0 Then
                        ' A non-empty DEFAULT marks a schema-linked column. That branch also
                        ' caches the relation values that the save pass needs.
                        If Not dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("DEFAULT").Equals(DBNull.Value) AndAlso dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("DEFAULT").Trim <> String.Empty Then

                            ' Drops the first 11 characters of NAME, so a 15-character NAME shows
                            ' its last 4 characters. A NAME shorter than 11 characters makes
                            ' Substring throw into the outer Catch.
                            txtTablaBNG.Text = New String(dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("NAME").Trim.Substring(11, dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("NAME").Trim.Length - 11))
                            txtCampoBng.Tag = dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("TITLE").Trim
                            txtCampoBng.Text = dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("ALIAS").Trim


                            mDefault_BNG = dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("DEFAULT").Trim
                            mRelTable_BNG = dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("REL_TABLE").Trim
                            mRelText_BNG = dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("REL_TEXT").Trim
                            mRelValue_BNG = dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("REL_VALUE").Trim
                            mDefaultL1Filter_BNG = dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("L1_FILTER").Trim

                        Else

                            ' The book-linked branch drops 8 characters instead. It also turns
                            ' CAPTION into a book id held in txtTablaBNG.Tag, which the save pass
                            ' reads as the book to open.
                            txtTablaBNG.Text = New String(dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("NAME").Trim.Substring(8, dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("NAME").Trim.Length - 8))
                            txtTablaBNG.Tag = (New CLS_Book).GetBookId(dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("CAPTION").ToString.Trim)

                            txtCampoBng.Tag = dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("TITLE").Trim
                            txtCampoBng.Text = dsCatalogo.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("ALIAS").Trim
                        End If
                    End If
                End If


                txtCampoNombre.Text = csw.Descripcion.Trim
                txtCampoIndice.Text = CType(csw.TabIndex, String)
                ' Each combo selects the item found for the stored text. If FindString finds
                ' nothing, it returns -1 and no item is selected.
                cmbEs_Campo_Llave_BNG.SelectedIndex = cmbEs_Campo_Llave_BNG.FindString(csw.Es_Campo_Llave_BNG.Trim)
                cmbOculto.SelectedIndex = cmbOculto.FindString(csw.Oculto.Trim)
                cmbActualizaChecaVoB.SelectedIndex = cmbActualizaChecaVoB.FindString(csw.ActualizaCheca.Trim)
                cmbSoloLectura.SelectedIndex = cmbSoloLectura.FindString(csw.SoloLectura.Trim)
                ' Relacional is stored as the index written as text. The save pass writes
                ' SelectedIndex back the same way, and non-numeric text throws here.
                cmbRelacional.SelectedIndex = CType(csw.Relacional.Trim, Integer)
                txtCampoNomDBNG.Text = csw.Nombre
                txtDocumentacion.Text = csw.Documentacion
                txtValidacion.Text = csw.ValidacionEspecial
                TextEdit10.Text = csw.FuncionEspecial

                cmbTipoFuncionAutomatica.SelectedIndex = cmbTipoFuncionAutomatica.FindString(csw.FuncionAutomatica.Trim)
                ' A True HourType selects item 1 and False selects item 0, the reverse of the save
                ' mapping.
                cmb24Horas.SelectedIndex = CType(IIf(csw.HourType, 1, 0), Integer)
                ' Only "NOW", in any case, selects item 1; any other default selects item 0.
                cmbDefValue.SelectedIndex = CType(IIf(csw.DefValue.Trim.ToUpper = "NOW", 1, 0), Integer)

                cmbVariableEntorno.SelectedIndex = csw.EnvironmentVariable

                txtVariablesEntrada.Text = csw.FunctionInParameters
                txtVariablesSalida.Text = csw.FunctionOutParameters


                ' The database name is locked once it is filled in and ID_Datos is set, or when
                ' primer_campo_llave is True.
                If (txtCampoNomDBNG.Text.Trim <> String.Empty AndAlso csw.ID_Datos <> Nothing) OrElse primer_campo_llave = True Then
                    txtCampoNomDBNG.Enabled = False
                Else
                    txtCampoNomDBNG.Enabled = True
                End If
            Else
                ' An empty table or the "Ninguno" entry skips the catalogue entirely. The Else
                ' branch then copies the Tag and text straight into csw.
                If txtTablaBNG.Text <> String.Empty And txtTablaBNG.Text <> "Ninguno" Then

                    Dim objData As New CLS_DATA(CONFIG.SystemConnectionString)
                    Dim objCampo As New CLS_DATA(CONFIG.SystemConnectionString)
                    Dim dtsFeature As New DataSet("Datos")
                    Dim exists = False


                    Dim tableName As String = String.Empty
                    ' Book path, taken when the display pass cached no DEFAULT.
                    If mDefault_BNG = String.Empty Then
                        ' Only a positive numeric book id in the Tag lets tableName be resolved.
                        ' Otherwise tableName stays empty, and the catalogue step below does
                        ' nothing.
                        If txtTablaBNG.Tag IsNot Nothing AndAlso IsNumeric(txtTablaBNG.Tag) AndAlso CInt(txtTablaBNG.Tag) > 0 Then

                            Dim book = (New CLS_Book).GetBook(txtTablaBNG.Tag)


                            ' The query returns no rows, so Fill brings back only the header
                            ' table's column layout for the membership test below.
                            objData.SetDataAdapter_("select * from " & book.HeaderTableName & " a where rownum = 0")
                            objData.DataAdapter.Fill(dtsFeature, "Datos")


                            For Each dc As DataColumn In dtsFeature.Tables("Datos").Columns
                                If dc.ColumnName = txtCampoBng.Tag Then
                                    exists = True
                                    Exit For
                                End If
                            Next

                            ' If the column is found in the header table, that table is linked.
                            ' Otherwise the detail table is taken without being checked.
                            If exists Then
                                tableName = book.HeaderTableName
                            Else
                                tableName = book.DetailTableName
                            End If
                        End If

                        ' The lookup matches the book id and the upper-cased field and database
                        ' names. Single quotes are doubled so the literals stay intact.
                        objCampo.SetDataAdapter_("SELECT * FROM MINETRA_VIEW_FIELD WHERE FORM_ID = " & FormatoNumeroSql(txtTablaBNG.Tag) & " AND NAME ='" & UCase(txtCampoBng.Tag).Replace("'", "''") & "' AND VALUE_MEMBER ='" & UCase(txtCampoNomDBNG.Text).Replace("'", "''") & "'")

                    Else

                        ' Schema path: the table name is the editor text itself, and FORM_ID is
                        ' matched against the field's Tag.
                        tableName = txtTablaBNG.Text
                        objCampo.SetDataAdapter_("SELECT * FROM MINETRA_VIEW_FIELD WHERE FORM_ID = " & FormatoNumeroSql(txtCampoBng.Tag) & " AND NAME ='" & UCase(txtCampoNomDBNG.Text).Replace("'", "''") & "' AND VALUE_MEMBER ='" & UCase(tableName).Replace("'", "''") & "'")

                    End If



                    Try
                        ' The catalogue is written once the link has a table: the book's header or
                        ' detail table, or the schema's table.
                        If tableName.Trim <> String.Empty Then
                            ' Fills a second table in the same DataSet, alongside the "Datos"
                            ' layout table.
                            objCampo.DataAdapter.Fill(dtsFeature, "MINETRA_VIEW_FIELD")

                            ' No matching row means a new catalogue row is inserted. An existing
                            ' row is reused as it is.
                            If dtsFeature.Tables("MINETRA_VIEW_FIELD").Rows.Count = 0 Then

                                If mDefault_BNG = String.Empty Then
                                    Dim dr As DataRow = dtsFeature.Tables("MINETRA_VIEW_FIELD").NewRow
                                    dr.Item("VALUE_MEMBER") = txtTablaBNG.Tag & "" & txtCampoBng.Tag
                                    dr.Item("NAME") = "BN_CAMPO_" & txtTablaBNG.Text
                                    dr.Item("CAPTION") = tableName
                                    dr.Item("TITLE") = txtCampoBng.Tag
                                    dr.Item("ALIAS") = txtCampoBng.Text
                                    dtsFeature.Tables("MINETRA_VIEW_FIELD").Rows.Add(dr)



                                    ' Sends the new row through the same adapter, then clears and
                                    ' refills with the same select so that values filled in by the
                                    ' database are read back.
                                    objCampo.DataAdapter.Update(dtsFeature.Tables("MINETRA_VIEW_FIELD"))

                                    dtsFeature.Tables("MINETRA_VIEW_FIELD").Clear()
                                    objCampo.DataAdapter.Fill(dtsFeature, "MINETRA_VIEW_FIELD")

                                    ' Each returned row overwrites csw.Tabla_BNG, so the last row
                                    ' wins. If no row comes back, csw keeps its previous link.
                                    For Each dr In dtsFeature.Tables("MINETRA_VIEW_FIELD").Rows
                                        csw.Tabla_BNG = dr.Item("FORM_ID")
                                        csw.Nombre_Campo_BNG = txtCampoBng.Tag
                                    Next
                                Else

                                    ' The schema-path row carries the five values cached by the
                                    ' display pass. Saving without a prior display would write
                                    ' empty relation data.
                                    Dim dr As DataRow = dtsFeature.Tables("MINETRA_VIEW_FIELD").NewRow
                                    dr.Item("VALUE_MEMBER") = "BN_CONTROL_ESQUEMA" & "" & txtCampoBng.Text
                                    dr.Item("NAME") = "BN_CONTROL_TABLA" & "" & txtTablaBNG.Text
                                    dr.Item("CAPTION") = tableName
                                    dr.Item("TITLE") = txtCampoBng.Text
                                    dr.Item("ALIAS") = txtCampoBng.Text
                                    dr.Item("DEFAULT") = mDefault_BNG
                                    dr.Item("REL_TABLE") = mRelTable_BNG
                                    dr.Item("REL_TEXT") = mRelText_BNG
                                    dr.Item("REL_VALUE") = mRelValue_BNG
                                    dr.Item("L1_FILTER") = mDefaultL1Filter_BNG
                                    dtsFeature.Tables("MINETRA_VIEW_FIELD").Rows.Add(dr)


                                    objCampo.DataAdapter.Update(dtsFeature.Tables("MINETRA_VIEW_FIELD"))

                                    dtsFeature.Tables("MINETRA_VIEW_FIELD").Clear()
                                    objCampo.DataAdapter.Fill(dtsFeature, "MINETRA_VIEW_FIELD")


                                    For Each dr In dtsFeature.Tables("MINETRA_VIEW_FIELD").Rows
                                        csw.Tabla_BNG = dr.Item("FORM_ID")
                                        csw.Nombre_Campo_BNG = txtCampoBng.Text

                                    Next
                                End If


                            Else

                                ' An existing row supplies both the link id and the stored field
                                ' title.
                                csw.Tabla_BNG = dtsFeature.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("FORM_ID")
                                csw.Nombre_Campo_BNG = dtsFeature.Tables("MINETRA_VIEW_FIELD").Rows(0).Item("TITLE")


                            End If
                        End If
                    Catch ex As Exception
                        ' A catalogue failure only shows a warning; the plain properties below are
                        ' still written to csw.
                        MessageBox.Show("No se pudo encontrar la Tabla o Catalogo " & ex.Message, "Error en encontro la Tabla", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try


                Else

                    csw.Tabla_BNG = txtTablaBNG.Tag
                    csw.Nombre_Campo_BNG = txtCampoBng.Text

                End If


                csw.Descripcion = txtCampoNombre.Text
                ' Non-integer index text throws here into the outer Catch. The link has already
                ' been saved by then, but the rest of the properties are not.
                csw.TabIndex = CType(txtCampoIndice.Text, Integer)
                csw.Es_Campo_Llave_BNG = cmbEs_Campo_Llave_BNG.GetItemText(cmbEs_Campo_Llave_BNG.SelectedItem)
                csw.Oculto = cmbOculto.GetItemText(cmbOculto.SelectedItem)
                csw.ActualizaCheca = cmbActualizaChecaVoB.GetItemText(cmbActualizaChecaVoB.SelectedItem)
                csw.SoloLectura = cmbSoloLectura.GetItemText(cmbSoloLectura.SelectedItem)
                csw.Relacional = CType(cmbRelacional.SelectedIndex, String)
                csw.Nombre = txtCampoNomDBNG.Text
                csw.Documentacion = txtDocumentacion.Text.Trim
                csw.ValidacionEspecial = txtValidacion.Text.Trim
                csw.FuncionEspecial = TextEdit10.Text.Trim

                csw.FuncionAutomatica = cmbTipoFuncionAutomatica.GetItemText(cmbTipoFuncionAutomatica.SelectedItem)
                ' Index 0 means False and any other index means True. With nothing selected, the
                ' index is -1, which gives True.
                csw.HourType = CBool(IIf(cmb24Horas.SelectedIndex = 0, False, True))
                csw.DefValue = cmbDefValue.Text
                ' Stores the raw index, which is -1 when nothing is selected, matching how the
                ' display pass assigns it.
                csw.EnvironmentVariable = cmbVariableEntorno.SelectedIndex
                csw.FunctionInParameters = txtVariablesEntrada.Text
                csw.FunctionOutParameters = txtVariablesSalida.Text


                ' The comparison ignores case. Only "Siempre" hides the column; every other value
                ' shows it.
                If String.Compare(csw.Oculto, "Siempre", True) = 0 Then
                    csw.OcultaColumna()
                Else
                    csw.MuestraColumna()
                End If

            End If

        Catch ex As Exception
            ' The message names the method that threw, taken from the exception's TargetSite.
            MessageBox.Show("No se puede procesar la funcion " & ex.TargetSite.Name & " altered :" & ex.Message, "Error  ", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

#End Region

End Class
End Namespace
