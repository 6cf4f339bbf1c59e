' Moves one column's settings between this form's controls and the csw object, in both directions,
' and on saving makes sure a matching Tbl_requiConfig row exists. CargaDatosColumn(True) fills
' text boxes and combos from csw and from the Tbl_requiConfig rows it points to.
' CargaDatosColumn(False) writes the controls back into csw. The load call has to come first,
' because saving reads values that loading left behind: txt_TablaBNG.Tag, cmb_Campo.Tag,
' txt_Config.Tag and Sf, which decides whether the field is saved as a "Libro - " row or as a
' "Relacion - " row carrying five fk columns.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.Comunes.FORMS
Imports LORVAVEX.Comunes.CLASES
Imports LORVAVEX.Comunes.ClientFunctions
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBook
Partial Public Class FrmPropiedades
    Inherits Form

#Region "Metodos"
#Region "Datos"
    ''' <summary>
    ''' Campo selects the direction: True loads from csw into the controls, False saves from the
    ''' controls into csw. Errors in either direction end in one Stop message box and are not
    ''' rethrown.
    ''' </summary>
    Private Sub CargaDatosColumn(ByVal Campo As Boolean)
        Try
            If Campo Then
                'Carga la Configuracion
                If csw.Tabla_BNG <> 0 Then
                    ' Reads the configuration row whose Id_Configuracion equals csw.Tabla_BNG. If
                    ' no row matches, the table and field controls keep whatever they already
                    ' held.
                    Dim ds As New DataSet, dc As New CLS_DATA(CONFIG.SystemConnectionString)
                    dc.SetDataAdapter_("SELECT * FROM Tbl_requiConfig WHERE Id_Configuracion = " & csw.Tabla_BNG)
                    dc.DataAdapter.Fill(ds, "Table")
                    If ds.Tables("Table").Rows.Count > 0 Then
                        ' A non-blank fkCampo_BNG marks a relation row, since only the relation
                        ' path of the save branch writes the fk columns. A NULL is tested first so
                        ' that Trim is never called on DBNull.
                        If Not ds.Tables("Table").Rows(0).Item("fkCampo_BNG").Equals(DBNull.Value) AndAlso ds.Tables("Table").Rows(0).Item("fkCampo_BNG").Trim <> String.Empty Then
                            ' Drops the first 11 characters, the length of the "Relacion - "
                            ' prefix that saving adds. For example, "Relacion - Clientes" becomes
                            ' "Clientes".
                            Dim h As Char() = ds.Tables("Table").Rows(0).Item("Tabla_BNG").Trim.ToCharArray(11, ds.Tables("Table").Rows(0).Item("Tabla_BNG").Trim.Length - 11)
                            txt_TablaBNG.Text = New String(h)
                            cmb_Campo.Tag = ds.Tables("Table").Rows(0).Item("Campo_BNG").Trim
                            cmb_Campo.Text = ds.Tables("Table").Rows(0).Item("DescripCampo_BNG").Trim
                            'Llena las literales
                            Sf = ds.Tables("Table").Rows(0).Item("fkCampo_BNG").Trim
                            Tf = ds.Tables("Table").Rows(0).Item("fkTabla_BNG").Trim
                            Uf = ds.Tables("Table").Rows(0).Item("fkTablaDescrip").Trim
                            Vf = ds.Tables("Table").Rows(0).Item("fkLiteral_BNG").Trim
                            Wf = ds.Tables("Table").Rows(0).Item("fkDescripCampo_BNG").Trim
                        Else
                            ' Drops the 8-character "Libro - " prefix that the book path writes.
                            ' For example, "Libro - Ventas" becomes "Ventas".
                            Dim j As Char() = ds.Tables("Table").Rows(0).Item("Tabla_BNG").Trim.ToCharArray(8, ds.Tables("Table").Rows(0).Item("Tabla_BNG").Trim.Length - 8)
                            txt_TablaBNG.Text = New String(j)
                            ' Stores the book id found from TablaDescrip in the Tag. Saving later
                            ' reads it back through GetBook to find the header and detail tables.
                            txt_TablaBNG.Tag = New CLS_Book().GetBookId(ds.Tables("Table").Rows(0).Item("TablaDescrip").ToString.Trim)
                            cmb_Campo.Tag = ds.Tables("Table").Rows(0).Item("Campo_BNG").Trim
                            cmb_Campo.Text = ds.Tables("Table").Rows(0).Item("DescripCampo_BNG").Trim
                        End If
                    End If
                End If
                'Carga la Config_Edition si existe
                If csw.Configuracion <> 0 Then
                    ' A second lookup on the same table, this time by csw.Configuracion. The full
                    ' Tabla_BNG text is shown, and id_config goes into the Tag, which saving
                    ' converts back into csw.Configuracion.
                    Dim cfe As New DataSet, dc As New CLS_DATA(CONFIG.SystemConnectionString)
                    dc.SetDataAdapter_("SELECT * FROM Tbl_requiConfig WHERE Id_Configuracion = " & csw.Configuracion)
                    dc.DataAdapter.Fill(cfe, "Table")
                    If cfe.Tables("Table").Rows.Count > 0 Then
                        txt_Config.Text = cfe.Tables("Table").Rows(0).Item("Tabla_BNG").Trim
                        txt_Config.Tag = cfe.Tables("Table").Rows(0).Item("id_config")
                    End If
                End If


                txt_Descripcion.Text = csw.Descripcion.Trim
                ' The stored flags are numeric strings used directly as combo indexes, and saving
                ' writes SelectedIndex back. The values must therefore stay within the item count,
                ' or the assignment throws into the outer Catch.
                cmb_Obligatorio.SelectedIndex = CInt(csw.Obligatorio.Trim)
                cmb_Duplicado.SelectedIndex = CInt(csw.Duplicado.Trim)
                cmb_Multiple.SelectedIndex = CInt(csw.Multiple.Trim)

                txt_Ubica.Text = csw.TabIndex
                txt_Ancho.Text = csw.Width
                ' FindString returns -1 when no item starts with the stored text, and that leaves
                ' the combo with no selection instead of raising an error.
                cmb_EsLlave.SelectedIndex = cmb_EsLlave.FindString(csw.Es_Campo_Llave_BNG.Trim)
                ' A case-insensitive match on "Oculto" selects index 1, and anything else selects
                ' index 0. On saving, the combo's Text is stored, so the item texts must include
                ' "Oculto" for the value to survive a round trip.
                cmb_Oculto.SelectedIndex = IIf(String.Compare(csw.Oculto.Trim, "Oculto", True) = 0, 1, 0)
                cmb_NoActualiza.SelectedIndex = IIf(String.Compare(csw.ActualizaCheca.Trim, "Oculto", True) = 0, 0, 1)
                cmb_SoloLectura.SelectedIndex = IIf(String.Compare(csw.SoloLectura.Trim, "Oculto", True) = 0, 1, 0)
                NPCombo1m.SelectedValue = csw.Campo_Padre
                txt_CampoFiltro.Text = csw.Campo_Filtro.Trim
                txt_Longitud.Text = csw.Longitud

                cmb_Relacional.SelectedIndex = CInt(csw.Relacional.Trim)
                txt_Nombre.Text = csw.Nombre

                txt_Documentacion.Text = csw.Documentacion
                txt_ValidacionEspecial.Text = csw.ValidacionEspecial
                txt_Funcion.Text = csw.FuncionEspecial
                cmb_FuncionAutomatica.SelectedIndex = cmb_FuncionAutomatica.FindString(csw.FuncionAutomatica.Trim)
                txt_valorDefault.Text = csw.DefValue.ToString.Trim

                NavBarGroupItem1.SelectedIndex = csw.EnvironmentVariable
                txt_FunctionInParameters.Text = csw.FunctionInParameters
                txt_FunctionOutParameters.Text = csw.FunctionOutParameters
                ' AndAlso binds tighter than OrElse. The name is locked when it is non-blank and
                ' the column already has an ID_Datos, or whenever esControlDocumentosSimplificado
                ' is set.
                If (txt_Nombre.Text.Trim() <> String.Empty) AndAlso (csw.ID_Datos <> 0) OrElse (esControlDocumentosSimplificado) Then
                    txt_Nombre.Enabled = False
                Else
                    txt_Nombre.Enabled = True
                End If
                ' Plain text-box columns hide the result and reference groups and the values
                ' group, force the length to 200, and shrink the form by 50 pixels to take up the
                ' freed space.
                If csw.TipoCampo = "CUADRO DE TEXTO" Then
                    rgb_Resultado.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    rgp_Referencia.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    txt_Longitud.Text = 200
                    ng_Valores.Visible = False
                    Me.Height = Me.Height - 50
                End If
                Exit Sub
            Else
                ' The table lookup and insert run only when a real table is shown; the literal
                ' "Ninguna Asignada" counts as no table. Otherwise the Else branch copies the Tag
                ' and the combo text straight into csw.
                If (txt_TablaBNG.Text <> String.Empty) And (txt_TablaBNG.Text <> "Ninguna Asignada") Then
                    'Revisa si es tabla nueva
                    'Vamos sólo a actualizar los datos
                    Dim cCampos As New CLS_DATA(CONFIG.SystemConnectionString)
                    Dim cDatos As New CLS_DATA(CONFIG.SystemConnectionString)
                    Dim ds As New DataSet, dr As DataRow, Es_Header As Boolean = False, TablaBase As String = String.Empty
                    'aqui selecciona el libro y obtiene las tablas en base a ello
                    If Sf = String.Empty Then
                        If txt_TablaBNG.Tag IsNot Nothing Then
                            If IsNumeric(txt_TablaBNG.Tag) Then
                                If CInt(txt_TablaBNG.Tag) > 0 Then
                                    Dim Libro As EntityObjects.CLS_BookInfo
                                    Libro = New CLS_Book().GetBook(CInt(txt_TablaBNG.Tag))
                                    If Libro.HeaderTableName <> String.Empty Then
                                        'detecta si es campo de la tabla header o de la detail 
                                        cDatos.SetDataAdapter_("SELECT * FROM " & Libro.HeaderTableName & " WHERE 1 = 0")
                                        cDatos.DataAdapter.Fill(ds, "Encabezado")
                                        For Each d As DataColumn In ds.Tables("Encabezado").Columns
                                            If d.ColumnName = cmb_Campo.Tag Then
                                                Es_Header = True
                                                Exit For
                                            End If
                                        Next
                                        ' A field found among the header columns belongs to the
                                        ' header table; every other field is assumed to live in
                                        ' the detail table.
                                        If Es_Header Then
                                            TablaBase = Libro.HeaderTableName
                                        Else
                                            TablaBase = Libro.DetailTableName
                                        End If
                                    End If
                                End If
                            End If

                        End If
                        ' The ID_TABLA key is the book id, then "00", then the field name. For
                        ' example, book 5 and field Folio give "500Folio". The same values are
                        ' used when inserting, so a later save finds the row again.
                        cCampos.SetDataAdapter_("SELECT * FROM Tbl_requiConfig WHERE (ID_TABLA = '" & TextoSql(txt_TablaBNG.Tag) & "00" & TextoSql(cmb_Campo.Tag) & "') AND (Tabla_BNG = '" & "Libro - " & TextoSql(txt_TablaBNG.Text) & "') AND (TablaDescrip = '" & TextoSql(TablaBase) & "') AND (Campo_BNG = '" & TextoSql(cmb_Campo.Tag) & "') AND (DescripCampo_BNG = '" & TextoSql(cmb_Campo.Text) & "')")
                    Else
                        TablaBase = txt_TablaBNG.Text
                        cCampos.SetDataAdapter_("SELECT * FROM Tbl_requiConfig WHERE (ID_TABLA = 'ID_" & TextoSql(cmb_Campo.Text) & "') AND (Tabla_BNG = 'Relacion - " & TextoSql(txt_TablaBNG.Text) & "') AND (TablaDescrip = '" & TextoSql(TablaBase) & "') AND (Campo_BNG = '" & TextoSql(cmb_Campo.Text) & "') AND (DescripCampo_BNG = '" & TextoSql(cmb_Campo.Text) & "')")
                    End If
                    Try
                        ' When the book has no header table name, or the Tag is not a positive
                        ' number, TablaBase stays empty. No lookup or insert then happens, and
                        ' csw.Tabla_BNG keeps its previous value.
                        If TablaBase.Trim <> String.Empty Then
                            cCampos.DataAdapter.Fill(ds, "Table")

                            ' No matching row exists yet, so one is inserted through the adapter
                            ' and the same query is run again to read the id_config the database
                            ' assigned.
                            If ds.Tables("Table").Rows.Count = 0 Then
                                'inserta la nueva tabla/columna
                                If Sf = String.Empty Then
                                    dr = ds.Tables("Table").NewRow()
                                    dr.Item("ID_TABLA") = txt_TablaBNG.Tag & "00" & cmb_Campo.Tag
                                    dr.Item("Tabla_BNG") = "Libro - " & txt_TablaBNG.Text
                                    dr.Item("TablaDescrip") = TablaBase
                                    dr.Item("Campo_BNG") = cmb_Campo.Tag
                                    dr.Item("DescripCampo_BNG") = cmb_Campo.Text
                                    ds.Tables("Table").Rows.Add(dr)
                                    cCampos.DataAdapter.Update(ds.Tables("Table"))
                                    ' The table is cleared before refilling so that the refill
                                    ' does not merge with the row that was just added.
                                    ds.Tables("Table").Clear()
                                    cCampos.DataAdapter.Fill(ds, "Table")
                                    'debe selecionar el id de la nueva tabla creada en id_config
                                    For Each rw As DataRow In ds.Tables("Table").Rows
                                        csw.Tabla_BNG = rw.Item("id_config")
                                        csw.Nombre_Campo_BNG = cmb_Campo.Tag
                                    Next
                                Else
                                    dr = ds.Tables("Table").NewRow()

                                    dr.Item("ID_TABLA") = "ID_" & cmb_Campo.Text
                                    dr.Item("Tabla_BNG") = "Relacion - " & txt_TablaBNG.Text
                                    dr.Item("TablaDescrip") = TablaBase
                                    dr.Item("Campo_BNG") = cmb_Campo.Text
                                    dr.Item("DescripCampo_BNG") = cmb_Campo.Text
                                    dr.Item("fkCampo_BNG") = Sf
                                    dr.Item("fkTabla_BNG") = Tf
                                    dr.Item("fkTablaDescrip") = Uf
                                    dr.Item("fkLiteral_BNG") = Vf
                                    dr.Item("fkDescripCampo_BNG") = Wf
                                    ds.Tables("Table").Rows.Add(dr)
                                    cCampos.DataAdapter.Update(ds.Tables("Table"))
                                    ds.Tables("Table").Clear()
                                    cCampos.DataAdapter.Fill(ds, "Table")
                                    'debe selecionar el id de la nueva tabla creada en id_config
                                    For Each rw As DataRow In ds.Tables("Table").Rows
                                        csv.Tabla_BNG = rw.Item("id_config")
                                        csv.Nombre_Campo_BNG = cmb_Campo.Text
                                    Next
                                End If
                            Else
                                ' The row already exists, so its id and field name are reused and
                                ' no duplicate is inserted.
                                csw.Tabla_BNG = ds.Tables("Table").Rows(0).Item("id_config")
                                csw.Nombre_Campo_BNG = ds.Tables("Table").Rows(0).Item("Campo_BNG")
                            End If
                        End If
                    Catch ex As Exception
                        ' A failure here only shows a warning. The remaining properties below are
                        ' still copied into csw.
                        MessageBox.Show("Error al salvar la Tabla." & vbNewLine & ex.Message, "Error al Salvar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                Else
                    csw.Tabla_BNG = txt_TablaBNG.Tag
                    csw.Nombre_Campo_BNG = cmb_Campo.Text
                End If
                csw.Descripcion = txt_Descripcion.Text
                csw.Obligatorio = cmb_Obligatorio.SelectedIndex
                csw.Duplicado = cmb_Duplicado.SelectedIndex
                csw.Multiple = cmb_Multiple.SelectedIndex
                ' CInt of a Tag that was never set (Nothing) yields 0, which the load branch
                ' treats as having no Config_Edition.
                csw.Configuracion = CInt(txt_Config.Tag)
                csw.TabIndex = txt_Ubica.Text
                csw.Width = txt_Ancho.Text
                csw.Es_Campo_Llave_BNG = cmb_EsLlave.GetItemText(cmb_EsLlave.SelectedItem)

                csw.Oculto = cmb_Oculto.Text
                csw.ActualizaCheca = cmb_NoActualiza.Text
                csw.SoloLectura = cmb_SoloLectura.Text
                csw.Campo_Padre = NPCombo1m.SelectedValue
                csw.Campo_Filtro = txt_CampoFiltro.Text

                ' A non-numeric length is ignored and the stored value is kept. Once the column
                ' has data (ID_Datos not 0), the length may only grow. For example, with 50
                ' stored, typing 30 shows the message and keeps 50, while typing 80 stores 80 and
                ' sets CambiaLongitud.
                If IsNumeric(txt_Longitud.Text.Trim) Then
                    If csw.ID_Datos <> 0 Then
                        If txt_Longitud.Text.Trim < csw.Longitud Then
                            MessageBox.Show("La Longitud no se puede Redimensionar en un valor menor al especificado en Base de Datos.", "Valor Incorrecto", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            csw.Longitud = txt_Longitud.Text.Trim
                            csw.CambiaLongitud = True
                        End If
                    Else
                        csw.Longitud = txt_Longitud.Text.Trim
                    End If
                End If

                csw.Relacional = cmb_Relacional.SelectedIndex
                csw.Nombre = txt_Nombre.Text
                csw.Documentacion = txt_Documentacion.Text.Trim
                csw.ValidacionEspecial = txt_ValidacionEspecial.Text.Trim
                csw.FuncionEspecial = txt_Funcion.Text.Trim
                csw.FuncionAutomatica = cmb_FuncionAutomatica.GetItemText(cmb_FuncionAutomatica.SelectedItem)
                csw.DefValue = txt_valorDefault.Text.Trim
                csw.EnvironmentVariable = NavBarGroupItem1.SelectedIndex
                csw.FunctionInParameters = txt_FunctionInParameters.Text
                csw.FunctionOutParameters = txt_FunctionOutParameters.Text
                'Oculta la Columna en caso de ser necesario
                If String.Compare(csw.Oculto, "Oculto", True) = 0 Then
                    csw.OcultaColumna()
                Else
                    csw.MuestraColumna()
                End If
            End If
        Catch ex As Exception
            ' TargetSite names the method that actually threw, which may be a callee rather than
            ' this routine.
            MessageBox.Show("Error al intentar actualizar los datos al objeto local." & vbNewLine & ex.TargetSite.Name & "(): " & ex.Message, "Error al Actualizar Propiedades", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

    End Sub

#End Region
#End Region
End Class
End Namespace
