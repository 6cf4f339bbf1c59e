' Moves one field definition, held in csv, between the properties form and the database in both
' directions. With RecargaControles true it fills the form's controls from csv and looks up link
' rows in DB_TABLA_TCB. With false it reads the controls back into csv, first finding or inserting
' the DB_TABLA_TCB link row. The load pass leaves values in control Tags and in the form fields
' NCampoAnteriorBNG, MaximoBNG, MinimoBNG, DefectoBNG and ConfiguracionBNG, and the save pass
' reads them, so a load should come before a save. The CoreFoundation.eBOOK import is compiled in
' only when the Network symbol is not defined.
#If Not Network Then
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
#End If
Namespace eBook
    Partial Public Class FrmPropiedades
        Inherits Form

        ''' <summary>
        ''' RecargaControles picks the direction: True copies csv into the controls, False copies
        ''' the controls back into csv. Any exception that the inner Try does not catch ends the
        ''' method at the outer Catch.
        ''' </summary>
        Private Sub CargaValoresObjeto(ByVal RecargaControles As Boolean)
            Try
                If RecargaControles Then
                    'Esto es para recuperar el nombre del campo en la tabla BNG
                    If csv.Tabla_BNG <> 0 Then
                        Dim insResult As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                        Dim dsResultadoConsulta As New DataSet("Datos")
                        insResult.SetDataAdapter_("SELECT " & COL_TOTALBNG_TCB & COL_COLUMNAS_TCB & COL_CANTERIOR_TCB & COL_CACTUAL_TCB & " FROM " & DB_TABLA_TCB & " WHERE " & COL_TABLABASE_TCB & "=" & csv.Tabla_BNG)
                        insResult.DataAdapter.Fill(dsResultadoConsulta, TABLA_DATASET)
                        If dsResultadoConsulta.Tables(TABLA_DATASET).Rows.Count > 0 Then
                            ' A non-blank previous-name column marks a row of the "ETA BNG:" kind.
                            ' Those rows carry max, min, default and configuration values that the
                            ' save pass copies into any new row it writes.
                            If Not dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_CANTERIOR_TCB).Equals(DBNull.Value) AndAlso dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_CANTERIOR_TCB).Trim <> String.Empty Then
                                ' Skips the first 11 characters of the trimmed columns text, so a
                                ' 20-character value leaves the last 9. A value shorter than 11
                                ' characters throws, and the outer Catch reports it.
                                Dim cColumnasBNG As Char() = dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_COLUMNAS_TCB).Trim.ToCharArray(11, dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_COLUMNAS_TCB).Trim.Length - 11)
                                txtEtaBNG.Text = New [String](cColumnasBNG)
                                txtEta.Tag = dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_CTABLABASE_TCB).Trim
                                txtEta.Text = dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_CACTUAL_TCB).Trim
                                ' These form fields are read again at 100 and 131 to pick the
                                ' previous-name path, and at 153-157 to fill the new row.
                                NCampoAnteriorBNG = dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_CANTERIOR_TCB).Trim
                                MaximoBNG = dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_MAX_TCB).Trim
                                MinimoBNG = dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_MIN_TCB).Trim
                                DefectoBNG = dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_DEFAULT_TCB).Trim
                                ConfiguracionBNG = dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_CONFIGURACION_TCB).Trim
                            Else
                                ' Rows without a previous name skip only 8 leading characters
                                ' before the text is shown.
                                Dim cColumnasBNG As Char() = dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_COLUMNAS_TCB).Trim.ToCharArray(8, dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_COLUMNAS_TCB).Trim.Length - 8)
                                txtEtaBNG.Text = New [String](cColumnasBNG)
                                ' The book id stored in the Tag lets the save pass call GetBook at
                                ' 102 and decide between the header and detail tables.
                                txtEtaBNG.Tag = (New BusinessLayer.CLS_Book).GetBookId(dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_TABLABASE_TCB).ToString.Trim)
                                txtEta.Tag = dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_CTABLABASE_TCB).Trim
                                txtEta.Text = dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_CACTUAL_TCB).Trim
                            End If
                        End If
                    End If
                    ' The configuration link is looked up in the same table. Its
                    ' COL_CCONFIGURACION_TCB value goes into txtEtaC.Tag, and 189 writes it back
                    ' to csv.Configuracion.
                    If csv.Configuracion <> 0 Then
                        Dim insResult As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                        Dim dsResultadoConsulta As New DataSet("Datos")
                        insResult.SetDataAdapter_("SELECT " & COL_TOTALBNG_TCB & COL_COLUMNAS_TCB & COL_CANTERIOR_TCB & COL_CACTUAL_TCB & " FROM " & DB_TABLA_TCB & " WHERE " & COL_TABLABASE_TCB & "=" & csv.Configuracion)
                        insResult.DataAdapter.Fill(dsResultadoConsulta, TABLA_DATASET)
                        If dsResultadoConsulta.Tables(TABLA_DATASET).Rows.Count > 0 Then
                            txtEtaC.Text = dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_COLUMNAS_TCB).Trim
                            txtEtaC.Tag = dsResultadoConsulta.Tables(TABLA_DATASET).Rows(0)(COL_CCONFIGURACION_TCB)
                        End If
                    End If

                    txtDescripcionBNG.Text = csv.Descripcion.Trim
                    ' These SelectedIndex assignments take trimmed strings and rely on implicit
                    ' conversion. Text that is not numeric throws and ends the load at the outer
                    ' Catch.
                    chbObligatorio.SelectedIndex = csv.Obligatorio.Trim
                    NPCombo1t.SelectedIndex = csv.esCampoBase.Trim
                    chbDuplicado.SelectedIndex = csv.Duplicado.Trim
                    chbMultiple.SelectedIndex = csv.Multiple.Trim
                    txtTabIndex.Text = csv.TabIndex
                    txtWidth.Text = csv.Width
                    chbEsCampoLlave.SelectedIndex = chbEsCampoLlave.FindString(csv.Es_Campo_Llave_BNG.Trim)
                    ' "verdadero" in any letter case selects index 1 for hidden and read-only, but
                    ' index 0 for ActualizaChecka at 58, so the two combos list their items in
                    ' opposite order.
                    txtCampoOculto.SelectedIndex = IIf(String.Compare(csv.Oculto.Trim, "verdadero", True) = 0, 1, 0)
                    txtActualizaCha.SelectedIndex = IIf(String.Compare(csv.ActualizaChecka.Trim, "verdadero", True) = 0, 0, 1)
                    txtMultilinea.SelectedIndex = IIf(csv.Multilinea() = True, 1, 0)
                    cmbFieldEmail.SelectedIndex = csv.FieldIsEmail
                    txtSoloLectura.SelectedIndex = IIf(String.Compare(csv.SoloLectura.Trim, "verdadero", True) = 0, 1, 0)
                    NPCombo1m.SelectedValue = csv.Campo_Padre()
                    txtCampoFiltro.Text = csv.Campo_Filtro.Trim
                    txtLongitud.Text = csv.Longitud
                    chbRelacional.SelectedIndex = csv.Relacional.Trim
                    txtNombre.Text = csv.Nombre
                    txtDocumentacion.Text = csv.Documentacion
                    txtValidacionEspecial.Text = csv.ValidacionEspecial
                    txtFuncionEspecial.Text = csv.FuncionEspecial
                    txtFuncionAutomatica.SelectedIndex = txtFuncionAutomatica.FindString(csv.FuncionAutomatica.Trim)
                    txtValorPredeterminado.Text = csv.DefValue.ToString.Trim
                    NavBarGroupItem1.SelectedIndex = csv.EnvironmentVariable
                    txtFunctionInParams.Text = csv.FunctionInParameters
                    txtFunctionOutParams.Text = csv.FunctionOutParameters

                    ' AndAlso binds tighter than OrElse. The name is locked when a named field
                    ' already has an ID_Datos, or whenever fCargaFicha is set.
                    If txtNombre.Text.Trim <> String.Empty AndAlso csv.ID_Datos <> 0 OrElse fCargaFicha = True Then
                        txtNombre.Enabled = False
                    Else
                        txtNombre.Enabled = True
                    End If

                    ' Memo fields hide the appearance and function groups, show a fixed length of
                    ' 200 and shrink the form by 50 pixels.
                    If csv.TipoCampo = "Memo" Then
                        BaseLayoutItem8.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                        lcgAparienciaControl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                        txtLongitud.Text = 200
                        navgControlFuncion.Visible = False
                        Me.Height = Me.Height - 50
                    End If
                Else
                    ' The link step runs only when a BNG name is present and is not
                    ' "Genera_Codigo". Otherwise 177 copies the Tag and text straight into csv.
                    If Me.txtEtaBNG.Text <> String.Empty And Me.txtEtaBNG.Text <> "Genera_Codigo" Then
                        Dim insData As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) 'Campo BNG
                        Dim insDataOwner As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) 'Owner
                        Dim dsCamposBNG As New DataSet("Datos")

                        Dim esTablaHeader As Boolean = False 'Indica si el Campo BNG esta en el Header
                        Dim sTablaBNG As String = String.Empty 'Almacena la Tabla Detalle o Header del eBook 

                        Dim dtrHeader As DataRow 'Tendra los datos del Header

                        ' An empty previous name means a book-based link. The table is resolved
                        ' from the book stored in txtEtaBNG.Tag.
                        If NCampoAnteriorBNG = String.Empty Then
                            ' If the Tag is missing, not numeric or not positive, sTablaBNG stays
                            ' empty and 128 skips the link entirely.
                            If Me.txtEtaBNG.Tag IsNot Nothing AndAlso IsNumeric(Me.txtEtaBNG.Tag.ToString.Trim) AndAlso CInt(Me.txtEtaBNG.Tag) > 0 Then
                                Dim objBook As EntityObjects.CLS_BookInfo = (New BusinessLayer.CLS_Book).GetBook(CInt(Me.txtEtaBNG.Tag))
                                If objBook.HeaderTableName <> String.Empty Then
                                    ' WHERE 1=2 returns no rows but still fills the column schema,
                                    ' which is all the header check at 107 needs.
                                    insData.SetDataAdapter_("SELECT * FROM " & objBook.HeaderTableName & " WHERE 1=2")
                                    insData.DataAdapter.Fill(dsCamposBNG, "Header")

                                    For Each dc As DataColumn In dsCamposBNG.Tables("Header").Columns
                                        If dc.ColumnName = Me.txtEta.Tag Then
                                            esTablaHeader = True : Exit For
                                        End If
                                    Next
                                    ' A column found among the header columns links to the header
                                    ' table. Any other column links to the detail table, even one
                                    ' the detail table does not have.
                                    If esTablaHeader Then
                                        sTablaBNG = objBook.HeaderTableName
                                    Else
                                        sTablaBNG = objBook.DetailTableName
                                    End If
                                End If
                            End If
                            ' Single quotes are doubled so the values can sit inside SQL string
                            ' literals. The key is the book id, the corporation prefix and the
                            ' column name joined together, and the columns text starts with "ETA:
                            ' ".
                            insDataOwner.SetDataAdapter_("SELECT * FROM " & DB_TABLA_TCB & " WHERE " & COL_CODIGO_TCB & "='" & Replace(CStr(Me.txtEtaBNG.Tag), "'", "''") & csComunesQueries.VCH_PREFIJO_CORPORACION & Replace(CStr(Me.txtEta.Tag), "'", "''") & "' AND " & COL_COLUMNAS_TCB & "='" & "ETA: " & Replace(Me.txtEtaBNG.Text, "'", "''") & "' AND " & COL_TABLABASE_TCB & "='" & Replace(sTablaBNG, "'", "''") & "' AND " & COL_CTABLABASE_TCB & "='" & Replace(CStr(Me.txtEta.Tag), "'", "''") & "' AND " & COL_CACTUAL_TCB & "='" & Replace(Me.txtEta.Text, "'", "''") & "'")
                        Else
                            ' On the previous-name path the BNG text is itself the table name, and
                            ' the key and columns use the "Eta: " and "ETA BNG: " prefixes.
                            sTablaBNG = Me.txtEtaBNG.Text
                            insDataOwner.SetDataAdapter_("SELECT * FROM " & DB_TABLA_TCB & " WHERE " & COL_CODIGO_TCB & "='Eta: " & Replace(Me.txtEta.Text, "'", "''") & "' AND " & COL_COLUMNAS_TCB & "='ETA BNG: " & Replace(Me.txtEtaBNG.Text, "'", "''") & "' AND " & COL_TABLABASE_TCB & "='" & Replace(sTablaBNG, "'", "''") & "' AND " & COL_CTABLABASE_TCB & "='" & Replace(Me.txtEta.Text, "'", "''") & "' AND " & COL_CACTUAL_TCB & "='" & Replace(Me.txtEta.Text, "'", "''") & "'")
                        End If

                        Try
                            ' Only a field whose table was resolved gets a link. Otherwise
                            ' csv.Tabla_BNG and Nombre_Campo_BNG keep their earlier values.
                            If sTablaBNG.Trim <> String.Empty Then
                                ' SELECT * gives the DataTable the full row schema, so NewRow
                                ' below has every column to set.
                                insDataOwner.DataAdapter.Fill(dsCamposBNG, TABLA_DATASET)
                                ' No match means there is no link row yet, so one is added through
                                ' the adapter's Update. An existing match is reused at 169.
                                If dsCamposBNG.Tables(TABLA_DATASET).Rows.Count = 0 Then
                                    If NCampoAnteriorBNG = String.Empty Then
                                        dtrHeader = dsCamposBNG.Tables(TABLA_DATASET).NewRow
                                        dtrHeader(COL_CODIGO_TCB) = Me.txtEtaBNG.Tag & csComunesQueries.VCH_PREFIJO_CORPORACION & Me.txtEta.Tag
                                        dtrHeader(COL_COLUMNAS_TCB) = "ETA: " & Me.txtEtaBNG.Text
                                        dtrHeader(COL_TABLABASE_TCB) = sTablaBNG
                                        dtrHeader(COL_CTABLABASE_TCB) = Me.txtEta.Tag
                                        dtrHeader(COL_CACTUAL_TCB) = Me.txtEta.Text
                                        dsCamposBNG.Tables(TABLA_DATASET).Rows.Add(dtrHeader)
                                        insDataOwner.DataAdapter.Update(dsCamposBNG.Tables(TABLA_DATASET))
                                        ' The table is cleared and refilled to read back the
                                        ' stored row, whose COL_CCONFIGURACION_TCB was not set
                                        ' here. If several rows match, the loop keeps the last
                                        ' one.
                                        dsCamposBNG.Tables(TABLA_DATASET).Clear()
                                        insDataOwner.DataAdapter.Fill(dsCamposBNG, TABLA_DATASET)
                                        For Each dtrHeader In dsCamposBNG.Tables(TABLA_DATASET).Rows
                                            csv.Tabla_BNG = dtrHeader(COL_CCONFIGURACION_TCB)
                                            csv.Nombre_Campo_BNG = Me.txtEta.Tag
                                        Next
                                    Else
                                        ' This row copies the values saved during the load at
                                        ' 24-28, so the new link keeps the earlier row's limits
                                        ' and settings.
                                        dtrHeader = dsCamposBNG.Tables(TABLA_DATASET).NewRow
                                        dtrHeader(COL_CODIGO_TCB) = "Eta: " & Me.txtEta.Text
                                        dtrHeader(COL_COLUMNAS_TCB) = "ETA BNG: " & Me.txtEtaBNG.Text
                                        dtrHeader(COL_TABLABASE_TCB) = sTablaBNG
                                        dtrHeader(COL_CTABLABASE_TCB) = Me.txtEta.Text
                                        dtrHeader(COL_CACTUAL_TCB) = Me.txtEta.Text
                                        dtrHeader(COL_CANTERIOR_TCB) = NCampoAnteriorBNG
                                        dtrHeader(COL_MAX_TCB) = MaximoBNG
                                        dtrHeader(COL_MIN_TCB) = MinimoBNG
                                        dtrHeader(COL_DEFAULT_TCB) = DefectoBNG
                                        dtrHeader(COL_CONFIGURACION_TCB) = ConfiguracionBNG
                                        dsCamposBNG.Tables(TABLA_DATASET).Rows.Add(dtrHeader)
                                        insDataOwner.DataAdapter.Update(dsCamposBNG.Tables(TABLA_DATASET))
                                        dsCamposBNG.Tables(TABLA_DATASET).Clear()
                                        insDataOwner.DataAdapter.Fill(dsCamposBNG, TABLA_DATASET)
                                        For Each dtrHeader In dsCamposBNG.Tables(TABLA_DATASET).Rows
                                            csv.Tabla_BNG = dtrHeader(COL_CCONFIGURACION_TCB)
                                            csv.Nombre_Campo_BNG = Me.txtEta.Text
                                        Next
                                    End If

                                Else
                                    csv.Tabla_BNG = dsCamposBNG.Tables(TABLA_DATASET).Rows(0)(COL_CCONFIGURACION_TCB)
                                    csv.Nombre_Campo_BNG = dsCamposBNG.Tables(TABLA_DATASET).Rows(0)(COL_CTABLABASE_TCB)
                                End If
                            End If
                        Catch ex As Exception
                            ' A link failure is only reported. The remaining properties are still
                            ' saved, and Tabla_BNG keeps its earlier value.
                            MessageBox.Show("Ha ocurrido el siguiente error al intentar grabar los datos BNG. " & vbCrLf & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End Try
                    Else
                        csv.Tabla_BNG = Me.txtEtaBNG.Tag
                        csv.Nombre_Campo_BNG = Me.txtEta.Text
                    End If

                    ' RecorreCamposBase is called only when the base-field selection differs from
                    ' the stored value.
                    If Trim(csv.esCampoBase) <> NPCombo1t.Text Then
                        RecorreCamposBase(NPCombo1t.Text, csv, NPCombo1t.Text)
                    End If

                    csv.Descripcion = Me.txtDescripcionBNG.Text
                    csv.Obligatorio = Me.chbObligatorio.SelectedIndex
                    csv.Duplicado = Me.chbDuplicado.SelectedIndex
                    csv.Multiple = Me.chbMultiple.SelectedIndex
                    ' The Tag set at 45 is written back, so a form never loaded with a
                    ' configuration link keeps whatever the Tag holds.
                    csv.Configuracion = Me.txtEtaC.Tag
                    csv.TabIndex = Me.txtTabIndex.Text
                    csv.Width = Me.txtWidth.Text
                    csv.Es_Campo_Llave_BNG = chbEsCampoLlave.GetItemText(chbEsCampoLlave.SelectedItem)
                    ' Oculto, ActualizaChecka and SoloLectura store the combo text, not the index,
                    ' and 222 compares that text.
                    csv.Oculto = Me.txtCampoOculto.Text
                    csv.ActualizaChecka = Me.txtActualizaCha.Text
                    csv.Multilinea() = (Me.txtMultilinea.SelectedIndex <> 0)
                    csv.FieldIsEmail = Me.cmbFieldEmail.SelectedIndex
                    csv.SoloLectura = Me.txtSoloLectura.Text
                    csv.Campo_Padre = Me.NPCombo1m.SelectedValue()
                    csv.Campo_Filtro = Me.txtCampoFiltro.Text
                    ' Text that is not numeric leaves csv.Longitud unchanged and shows no message.
                    If IsNumeric(Me.txtLongitud.Text.Trim) Then
                        If csv.ID_Datos <> 0 Then 'Si es un campo que ya existe
                            ' The string is compared with the stored number through implicit
                            ' conversion. With a stored 100, "50" is rejected with a message,
                            ' while "100" or "150" is accepted and flags CambiaLongitud.
                            If Me.txtLongitud.Text.Trim < csv.Longitud Then
                                MessageBox.Show("La longitud del campo no puede ser menor a la existente en el eBook", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                csv.Longitud = Me.txtLongitud.Text.Trim
                                csv.CambiaLongitud = True
                            End If
                        Else 'Si es un campo que no existe
                            ' A new field (ID_Datos = 0) takes any numeric length and does not set
                            ' CambiaLongitud.
                            csv.Longitud = Me.txtLongitud.Text.Trim
                        End If
                    End If
                    csv.Relacional = Me.chbRelacional.SelectedIndex
                    csv.Nombre = Me.txtNombre.Text
                    csv.Documentacion = Me.txtDocumentacion.Text.Trim
                    csv.ValidacionEspecial = Me.txtValidacionEspecial.Text.Trim
                    csv.FuncionEspecial = Me.txtFuncionEspecial.Text.Trim
                    csv.FuncionAutomatica = txtFuncionAutomatica.GetItemText(txtFuncionAutomatica.SelectedItem)
                    csv.DefValue = txtValorPredeterminado.Text.Trim
                    csv.EnvironmentVariable = NavBarGroupItem1.SelectedIndex
                    csv.FunctionInParameters = txtFunctionInParams.Text
                    csv.FunctionOutParameters = txtFunctionOutParams.Text
                    ' The hidden state is applied to the control once every property has been
                    ' assigned, using a case-insensitive match on "Verdadero".
                    If String.Compare(csv.Oculto, "Verdadero", True) = 0 Then
                        csv.OcultaControl()
                    Else
                        csv.MuestraControl()
                    End If
                End If
            Catch ex As Exception
                ' The message names the method where the exception was raised, which may be a
                ' called method and not this one.
                MessageBox.Show("Error en Procedimiento " & ex.TargetSite.Name & Chr(13) & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

    End Class
End Namespace
