' Copies the settings of one field control between its settings object `csv` and this properties
' form, in the direction chosen by a Boolean. Reading fills the editors from `csv`, after first
' looking up the linked BNG field row in DS_TabEstForm_c, the help entries for the alternate
' configuration and additional info, and a view description. Writing finds or inserts the
' DS_TabEstForm_c row for the linked field, stores its id in `csv`, then copies every editor value
' back and shows or hides the control. The write pass picks between its two row shapes by whether
' `m_oType` is empty, and `m_oType` is set by the read pass only when the stored row has an oType.
' `TextoSql` escapes each value placed in the lookup query text.
Imports LORVAVEX.MINETRA.WinForms.eBook.Util
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.BusinessLayer

Namespace eBook
Partial Public Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns an empty string for Nothing or DBNull, otherwise the text with each single quote
    ''' doubled, so a'b becomes a''b and can sit inside a quoted SQL literal.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return String.Empty
        Return Replace(CStr(valor), "'", "''")
    End Function

    ''' <summary>
    ''' With leer True it loads the form from `csv` and the database; with False it saves the form
    ''' into `csv` and, for BNG fields, into DS_TabEstForm_c. Any exception not handled inside ends
    ''' the pass and is reported by the final Catch.
    ''' </summary>
    Private Sub SincronizarPropiedades(ByVal leer As Boolean)
        '------------------------------------------------------
        'Moviendo las propiedades al propiedades de la forma
        '------------------------------------------------------
        Try

            If leer Then
                '------------------------------------------
                'Al leer las propiedades dar prioridad a las almacenadas en la base de datos
                '------------------------------------------
                '------------------------------------------
                'Campos Llave BNG
                '------------------------------------------
                If csv.Tabla_BNG <> 0 Then
                    ' A fresh data access object on the system connection string reads the single
                    ' row whose Tab_est_form_id is the stored `csv.Tabla_BNG`.
                    Dim olds As New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                    Dim ds As New DataSet("FormInfo")
                    olds.SetDataAdapter_( _
                        "select * from DS_TabEstForm_c where " & _
                        "Tab_est_form_id = " & CStr(csv.Tabla_BNG))
                    olds.DataAdapter.Fill(ds, "FormInfo")
                    ' With no matching row, the BNG text boxes and the cached column metadata keep
                    ' their current values.
                    If ds.Tables("FormInfo").Rows.Count > 0 Then
                        ' A row with an oType was written by the data-object branch of the save
                        ' pass, whose Nombre_Campo_BNG has the three-letter prefix Tab. Other rows
                        ' carry the four-letter prefix Sbar.
                        If Not ds.Tables("FormInfo").Rows(0)("oType").Equals(DBNull.Value) AndAlso _
                            ds.Tables("FormInfo").Rows(0)("oType").ToCharArray <> String.Empty Then
                            Dim name As Char() = ds.Tables("FormInfo").Rows(0)("Nombre_Campo_BNG").ToCharArray
                            ' The first 3 characters of Nombre_Campo_BNG are dropped. A shorter
                            ' value makes New String throw, and the outer Catch reports it.
                            Dim FormName As String = New String( _
                                name, _
                                3, _
                                (ds.Tables("FormInfo").Rows(0)("Nombre_Campo_BNG").ToCharArray.Length - 3))
                            ' Stripping the prefix recovers the table text the save pass started
                            ' from, for example TabClientes gives Clientes.
                            Me.txtTablaBNG.Text = FormName
                            ' The Tag keeps the stored field name; the save pass compares it
                            ' against header table columns and builds Codigo from it.
                            Me.txtCampoBNG.Tag = ds.Tables("FormInfo").Rows(0)("Nombre_Campo").ToCharArray
                            Me.txtCampoBNG.Text = _
                                CStr(ds.Tables("FormInfo").Rows(0)("Descripcion").ToCharArray)
                            ' These five values are cached only for the save pass, which copies
                            ' them into a new data-object row.
                            Me.m_oType = CStr(ds.Tables("FormInfo").Rows(0)("oType").ToCharArray)
                            Me.m_TipoDatoBD = CStr(ds.Tables("FormInfo").Rows(0)("TipoDatoBD").ToCharArray)
                            Me.m_MaximoLongitudBD = CStr(ds.Tables("FormInfo").Rows(0)("MaximoLongitudBD").ToCharArray)
                            Me.m_ValorDefectoBD = CStr(ds.Tables("FormInfo").Rows(0)("ValorDefectoBD").ToCharArray)
                            Me.m_EsNullableBD = CStr(ds.Tables("FormInfo").Rows(0)("EsNullableBD").ToCharArray)
                        Else
                            ' Book-field rows are stored as Sbar plus the table text, so
                            ' SbarVentas gives Ventas here.
                            Dim name2 As Char() = ds.Tables("FormInfo").Rows(0)("Nombre_Campo_BNG").ToCharArray
                            ' The first 4 characters are dropped here; a shorter value throws the
                            ' same way.
                            Dim FormName2 As String = New String( _
                                name2, _
                                4, _
                                (ds.Tables("FormInfo").Rows(0)("Nombre_Campo_BNG").ToCharArray.Length - 4))
                            Me.txtTablaBNG.Text = FormName2
                            ' The book id is resolved from the stored link table name in
                            ' Nombre_Campo_BD; the save pass needs this numeric Tag to load the
                            ' book and choose its header or detail table.
                            Me.txtTablaBNG.Tag = (New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book).GetBookId(ds.Tables("FormInfo").Rows(0)("Nombre_Campo_BD").ToString.Trim)
                            Me.txtCampoBNG.Tag = ds.Tables("FormInfo").Rows(0)("Nombre_Campo").ToCharArray
                            Me.txtCampoBNG.Text = _
                                CStr(ds.Tables("FormInfo").Rows(0)("Descripcion").ToCharArray)
                        End If
                    End If
                End If
                '------------------------------------------
                'Configuracion Alternativa
                '------------------------------------------
                Dim tehs As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_HELP
                ' Zero means no alternate configuration. The text box is filled only when the help
                ' lookup returns an entry with a positive Id, and the Tag holds that Id for the
                ' save pass.
                If csv.Configuracion <> 0 Then
                    Dim tehi As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo = tehs.GetHelp(csv.Configuracion)
                    If tehi.Id > 0 Then
                        Me.txtConfiguracion.Text = tehi.Description
                        Me.txtConfiguracion.Tag = tehi.Id
                    End If
                End If
                '------------------------------------------
                'Informacion Adicional
                '------------------------------------------
                If csv.LinkToBook <> 0 Then
                    ' Reuses the same help object as the configuration lookup, with the same rule
                    ' that only a positive Id fills the text box and Tag.
                    Dim Info As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo = tehs.GetHelp(csv.LinkToBook)
                    If Info.Id > 0 Then
                        Me.txtLinkToBook.Text = Info.Description
                        Me.txtLinkToBook.Tag = Info.Id
                    End If
                End If
                '------------------------------------------
                'Cargando informacion a partir de la Vista
                '------------------------------------------
                If csv.LinkaVista <> 0 Then
                    ' `Vista_DAC` is a class-level data access object; the query keeps only rows
                    ' of control type 18 belonging to the linked form.
                    Dim dtEmpresas As New DataTable
                    Vista_DAC.SetDataAdapter_( _
                        "select Descripcion from DS_TabEstDatosEsp_v where " & _
                        "Tip_control_Id = 18 and  " & _
                        "Tab_est_form_id = " & CStr(csv.LinkaVista))

                    Vista_DAC.DataAdapter.Fill(dtEmpresas)

                    ' The Tag is set whenever a row exists, even if its Descripcion is null, so
                    ' the link survives a save.
                    If dtEmpresas.Rows.Count > 0 Then
                        If Not IsDBNull(dtEmpresas.Rows(0)("Descripcion")) Then
                            Me.txtLinkaVista.Text = Trim(CStr(dtEmpresas.Rows(0)("Descripcion")))
                        End If
                        Me.txtLinkaVista.Tag = csv.LinkaVista
                    End If
                End If
                Me.txtDescripcion.Text = csv.Descripcion.Trim
                ' Obligatorio is stored as the string of a combo index. A value that is not
                ' numeric makes CInt throw, and the final Catch stops the rest of the load.
                Me.cboObligatorio.SelectedIndex = CInt(csv.Obligatorio.Trim)
                ' The Boolean becomes index 1 for True and 0 for False; the save pass turns any
                ' nonzero index back into True.
                Me.cboUseColor.SelectedIndex = If(csv.UseColor, 1, 0)
                Me.cboDuplicado.SelectedIndex = CInt(csv.Duplicado.Trim)
                Me.cboCampoBase.SelectedIndex = CInt(csv.esCampoBase.Trim)
                Me.txtTabIndex.Text = CStr(csv.TabIndex)
                Me.txtWidth.Text = CStr(csv.Width)
                ' FindString matches the start of an item's text and returns -1 when nothing
                ' matches, which clears the selection.
                Me.cboCampoLlaveBNG.SelectedIndex = Me.cboCampoLlaveBNG.FindString(csv.Es_Campo_Llave_BNG.Trim)
                ' A stored Yes in any letter case selects index 1, and any other value selects 0.
                Me.cboOculto.SelectedIndex = _
                    CInt(IIf( _
                    String.Compare( _
                       csv.Oculto.Trim, _
                        "Yes", True) = 0, 1, 0))
                ' This mapping is the reverse of the others: Yes selects index 0 and anything else
                ' selects 1.
                Me.cboActualizaChecka.SelectedIndex = _
                    CInt(IIf( _
                    String.Compare( _
                    csv.ActualizaChecka.Trim, _
                    "Yes", True) = 0, 0, 1))
                ' Same mapping as Oculto: Yes selects index 1, and anything else selects 0.
                Me.cboSoloLectura.SelectedIndex = _
                    CInt(IIf( _
                    String.Compare( _
                    csv.SoloLectura.Trim, _
                    "Yes", True) = 0, 1, 0))

                ' Selection goes by value rather than by index, so it depends on the combo's value
                ' binding.
                Me.cboCampoPadre.SelectedValue = csv.Campo_Padre
                Me.txtCampoFiltro.Text = csv.Campo_Filtro.Trim
                Me.txtValidacion.Text = csv.Validacion.Trim
                Me.txtFormula.Text = csv.Formula.Trim
                Me.txtOrdenCalculo.Text = CStr(csv.OrdenCalculo)
                Me.cboRelacional.SelectedIndex = CInt(csv.Relacional.Trim)
                Me.txtNombre.Text = csv.Nombre
                Me.txtDocumentacion.Text = csv.Documentacion
                Me.txtValidacionEspecial.Text = csv.ValidacionEspecial
                Me.txtFuncionEspecial.Text = csv.FuncionEspecial
                Me.cboFuncionAutomatica.SelectedIndex = Me.cboFuncionAutomatica.FindString(csv.FuncionAutomatica.Trim)

                Me.txtDefValue.Text = csv.DefValue.ToString().Trim
                ' The enumeration value is used directly as the combo index, and the save pass
                ' casts the index back. The combo's item order must match the enumeration's
                ' values.
                Me.cboEnvironmentVariable.SelectedIndex = csv.EnvironmentVariable
                Me.txtDisplayFormat.Text = csv.DisplayFormat
                Me.txtFunctionInParameters.Text = csv.FunctionInParameters
                Me.txtFunctionOutParameters.Text = csv.FunctionOutParameters


                ' AndAlso binds tighter than OrElse. The name is locked when it is non-blank and
                ' the field has a data id, or whenever `m_NombreBloqueado` is set.
                If (Me.txtNombre.Text.Trim <> String.Empty) AndAlso _
                    (csv.ID_Datos <> 0) OrElse m_NombreBloqueado Then
                    Me.txtNombre.Enabled = False
                Else
                    Me.txtNombre.Enabled = True
                End If
            Else

                '----------------------------------------
                'Actualizar el campo en la base de datos
                '----------------------------------------
                Dim SqlInfo As CLS_DATA
                ' `SqlInfo` only probes a book header table's columns, while `Sqlhlp` both looks
                ' up and inserts the DS_TabEstForm_c row.
                Dim Sqlhlp As CLS_DATA
                Dim FormInfo As DataSet
                Dim LinkTable As String
                '----------------------------------------
                'Actualizar para campos BNG
                '----------------------------------------
                If Me.txtTablaBNG.Text <> String.Empty And _
                    Me.txtTablaBNG.Text <> "N/A" Then
                    ' This branch runs only when a real BNG table was chosen; an empty table name
                    ' or N/A skips to the direct assignment below.
                    SqlInfo = New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                    Sqlhlp = New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                    FormInfo = New DataSet("FormInfo")
                    Dim BookHeaderField As Boolean = False
                    LinkTable = String.Empty
                    ' Empty `m_oType` means a book field, whose link table is either the book's
                    ' header table or its detail table.
                    If m_oType = String.Empty Then
                        '------------------------------------------
                        'Verificar si es un campo del Libro o del Detalle
                        '------------------------------------------
                        If Me.txtTablaBNG.Tag IsNot Nothing AndAlso _
                            IsNumeric(Me.txtTablaBNG.Tag) AndAlso _
                            CInt(Me.txtTablaBNG.Tag) > 0 Then
                            ' Uses the book id placed in the Tag by the load pass. A missing or
                            ' non-positive Tag leaves LinkTable empty, and then no lookup or
                            ' insert happens.
                            Dim B As LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.CLS_BookInfo = _
                                (New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book).GetBook(CInt(Me.txtTablaBNG.Tag))
                            If B.HeaderTableName <> String.Empty Then
                                ' The condition 1 = 2 returns no rows, so the fill brings only the
                                ' header table's columns.
                                SqlInfo.SetDataAdapter_( _
                                    "select * from " & _
                                    B.HeaderTableName & _
                                    " where 1 = 2")
                                SqlInfo.DataAdapter.Fill(FormInfo, "FormInfo")
                                '----------------------------------------
                                'Verificando Si es HeaderTable 
                                '----------------------------------------
                                For Each tempCol As DataColumn In FormInfo.Tables("FormInfo").Columns
                                    ' A field found among the header columns links to the header
                                    ' table; otherwise it is assumed to be a detail field.
                                    If tempCol.ColumnName = Me.txtCampoBNG.Tag Then
                                        BookHeaderField = True
                                        Exit For
                                    End If
                                Next
                                If BookHeaderField Then
                                    LinkTable = B.HeaderTableName
                                Else
                                    LinkTable = B.DetailTableName
                                End If
                            End If
                        End If
                        ' Matches on the same five values the insert below writes, so a second
                        ' save finds the earlier row. For book 12, field Total and table Ventas it
                        ' looks for Codigo 12_Total and Nombre_Campo_BNG SbarVentas.
                        Sqlhlp.SetDataAdapter_( _
                            "select * from DS_TabEstForm_c where Codigo = '" & _
                            TextoSql(Me.txtTablaBNG.Tag) & "_" & TextoSql(Me.txtCampoBNG.Tag) & _
                            "' and Nombre_Campo_BNG = '" & "Sbar" & TextoSql(Me.txtTablaBNG.Text) & _
                            "' and Nombre_Campo_BD = '" & TextoSql(LinkTable) & _
                            "' and Nombre_Campo = '" & TextoSql(Me.txtCampoBNG.Tag) & _
                            "' and Descripcion = '" & TextoSql(Me.txtCampoBNG.Text) & "'")
                    Else
                        ' For data-object fields the table text itself is the link table, and
                        ' Codigo is NoData plus the field text.
                        LinkTable = Me.txtTablaBNG.Text
                        Sqlhlp.SetDataAdapter_( _
                            "select * from DS_TabEstForm_c where Codigo = 'NoData" & TextoSql(Me.txtCampoBNG.Text) & _
                            "' and Nombre_Campo_BNG = 'Tab" & TextoSql(Me.txtTablaBNG.Text) & _
                            "' and Nombre_Campo_BD = '" & TextoSql(LinkTable) & _
                            "' and Nombre_Campo = '" & TextoSql(Me.txtCampoBNG.Text) & _
                            "' and Descripcion = '" & TextoSql(Me.txtCampoBNG.Text) & "'")
                    End If
                    ' Database errors here are shown and swallowed, so the remaining properties
                    ' are still copied into `csv`.
                    Try
                        ' The lookup and any insert run only when a link table was resolved.
                        If LinkTable.Trim <> String.Empty Then
                            ' The lookup fills the same table used for the column probe, and an
                            ' empty result means the row must be inserted.
                            Sqlhlp.DataAdapter.Fill(FormInfo, "FormInfo")
                            '----------------------------------------
                            'Adicionar la informacion del campo
                            '----------------------------------------
                            If FormInfo.Tables("FormInfo").Rows.Count = 0 Then
                                '----------------------------------------
                                'Primero los campos que no almacenan datos
                                '----------------------------------------
                                If m_oType = String.Empty Then
                                    ' The new row is sent through the adapter's Update, then the
                                    ' table is cleared and refilled with the same query to pick up
                                    ' the Tab_est_form_id given by the database.
                                    Dim FormRow As DataRow = FormInfo.Tables("FormInfo").NewRow
                                    FormRow("Codigo") = Me.txtTablaBNG.Tag & "_" & Me.txtCampoBNG.Tag
                                    FormRow("Nombre_Campo_BNG") = "Sbar" & Me.txtTablaBNG.Text
                                    FormRow("Nombre_Campo_BD") = LinkTable
                                    FormRow("Nombre_Campo") = Me.txtCampoBNG.Tag
                                    FormRow("Descripcion") = Me.txtCampoBNG.Text
                                    FormInfo.Tables("FormInfo").Rows.Add(FormRow)
                                    Sqlhlp.DataAdapter.Update(FormInfo.Tables("FormInfo"))
                                    FormInfo.Tables("FormInfo").Clear()
                                    Sqlhlp.DataAdapter.Fill(FormInfo, "FormInfo")
                                    ' If several rows match, `csv` ends up with the id of the last
                                    ' one.
                                    For Each FormRow In FormInfo.Tables("FormInfo").Rows
                                        csv.Tabla_BNG = CInt(FormRow("Tab_est_form_id"))
                                        csv.Nombre_Campo_BNG = CStr(Me.txtCampoBNG.Tag)
                                    Next
                                Else
                                    '----------------------------------------
                                    'Los demas Datos objetos
                                    '-----------------------------------------
                                    Dim FormRow As DataRow = FormInfo.Tables("FormInfo").NewRow
                                    ' The data-object row also stores the column metadata cached
                                    ' by the load pass, which lets a later load take the oType
                                    ' branch.
                                    FormRow("Codigo") = "NoData" & Me.txtCampoBNG.Text
                                    FormRow("Nombre_Campo_BNG") = "Tab" & Me.txtTablaBNG.Text
                                    FormRow("Nombre_Campo_BD") = LinkTable
                                    FormRow("Nombre_Campo") = Me.txtCampoBNG.Text
                                    FormRow("Descripcion") = Me.txtCampoBNG.Text
                                    FormRow("oType") = m_oType
                                    FormRow("TipoDatoBD") = m_TipoDatoBD
                                    FormRow("MaximoLongitudBD") = m_MaximoLongitudBD
                                    FormRow("ValorDefectoBD") = m_ValorDefectoBD
                                    FormRow("EsNullableBD") = m_EsNullableBD
                                    FormInfo.Tables("FormInfo").Rows.Add(FormRow)
                                    Sqlhlp.DataAdapter.Update(FormInfo.Tables("FormInfo"))
                                    FormInfo.Tables("FormInfo").Clear()
                                    Sqlhlp.DataAdapter.Fill(FormInfo, "FormInfo")
                                    ' Refilling after the insert is what yields the new row's id;
                                    ' without it `csv.Tabla_BNG` would keep its old value.
                                    For Each FormRow In FormInfo.Tables("FormInfo").Rows
                                        csv.Tabla_BNG = CInt(FormRow("Tab_est_form_id"))
                                        csv.Nombre_Campo_BNG = Me.txtCampoBNG.Text
                                    Next
                                End If
                            Else
                                '----------------------------------------
                                'Actualizar el campo
                                '----------------------------------------
                                csv.Tabla_BNG = CInt(FormInfo.Tables("FormInfo").Rows(0)("Tab_est_form_id"))
                                ' An existing row is reused, and `csv` takes its id and stored
                                ' field name.
                                csv.Nombre_Campo_BNG = CStr(FormInfo.Tables("FormInfo").Rows(0)("Nombre_Campo"))
                            End If
                        End If
                    Catch ex As Exception
                        MessageBox.Show( _
                        "Se ha producido un error al actualizar la base de datos." & vbCrLf & ex.Message, _
                         "Error en la base de datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try
                Else

                    ' With no BNG table, CInt of a Nothing Tag gives 0, which the load pass treats
                    ' as no link.
                    csv.Tabla_BNG = CInt(Me.txtTablaBNG.Tag)
                    csv.Nombre_Campo_BNG = Me.txtCampoBNG.Text
                End If
                '------------------------------------------
                'Reordenando Campos 
                '------------------------------------------    
                If Trim(csv.esCampoBase) <> Me.cboCampoBase.Text Then
                    ' Runs only when the trimmed stored base-field flag differs from the combo
                    ' text, and it runs before the other properties in `csv` are overwritten.
                    RecorreCamposBase(Me.cboCampoBase.Text, csv, Me.cboCampoBase.Text)
                End If
                csv.Descripcion = Me.txtDescripcion.Text
                csv.Obligatorio = CStr(Me.cboObligatorio.SelectedIndex)
                ' A Nothing Tag becomes 0, clearing the link. Configuracion below instead keeps
                ' its old value when its Tag is not numeric.
                csv.LinkToBook = CInt(Me.txtLinkToBook.Tag)
                csv.UseColor = (Me.cboUseColor.SelectedIndex <> 0)
                If Me.txtConfiguracion.Tag IsNot Nothing AndAlso IsNumeric(Me.txtConfiguracion.Tag) Then
                    csv.Configuracion = CInt(Me.txtConfiguracion.Tag)
                End If
                csv.Duplicado = CStr(Me.cboDuplicado.SelectedIndex)
                ' Non-numeric text here makes CInt throw, so the final Catch skips every later
                ' assignment.
                csv.TabIndex = CInt(Me.txtTabIndex.Text)
                csv.Width = CInt(Me.txtWidth.Text)
                csv.Es_Campo_Llave_BNG = Me.cboCampoLlaveBNG.GetItemText(Me.cboCampoLlaveBNG.SelectedItem)
                csv.Oculto = Me.cboOculto.Text
                csv.ActualizaChecka = Me.cboActualizaChecka.Text
                csv.SoloLectura = Me.cboSoloLectura.Text
                csv.Campo_Padre = CStr(Me.cboCampoPadre.SelectedValue)
                csv.Campo_Filtro = Me.txtCampoFiltro.Text
                csv.Validacion = Me.txtValidacion.Text
                csv.Formula = Me.txtFormula.Text
                ' Non-numeric text falls back to 0 instead of throwing.
                csv.OrdenCalculo = CInt(IIf(IsNumeric(Me.txtOrdenCalculo.Text.Trim), Me.txtOrdenCalculo.Text.Trim, 0))
                csv.Relacional = CStr(Me.cboRelacional.SelectedIndex)
                csv.Nombre = Me.txtNombre.Text
                csv.Documentacion = Me.txtDocumentacion.Text.Trim
                csv.ValidacionEspecial = Me.txtValidacionEspecial.Text.Trim
                csv.FuncionEspecial = Me.txtFuncionEspecial.Text.Trim
                csv.FuncionAutomatica = Me.cboFuncionAutomatica.GetItemText(Me.cboFuncionAutomatica.SelectedItem)
                ' A Nothing Tag becomes 0, which the load pass reads as no linked view.
                csv.LinkaVista = CInt(Me.txtLinkaVista.Tag)
                csv.DefValue = Me.txtDefValue.Text.Trim
                csv.EnvironmentVariable = CType(Me.cboEnvironmentVariable.SelectedIndex, LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable)
                csv.DisplayFormat = Me.txtDisplayFormat.Text
                csv.FunctionInParameters = Me.txtFunctionInParameters.Text
                csv.FunctionOutParameters = Me.txtFunctionOutParameters.Text
                ' The stored text decides visibility with the same case-insensitive Yes test the
                ' load pass uses.
                If String.Compare(csv.Oculto, "Yes", True) = 0 Then
                    csv.OcultaControl()
                Else
                    csv.MuestraControl()
                End If
            End If

        Catch ex As Exception
            ' The message names the method where the exception arose, taken from the exception's
            ' TargetSite.
            MessageBox.Show( _
            "Error al Obtener las propiedades de " & ex.TargetSite.Name & " control: " & ex.Message, _
            "Constructor", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub
End Class
End Namespace
