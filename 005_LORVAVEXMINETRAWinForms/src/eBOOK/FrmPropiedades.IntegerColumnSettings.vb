' Moves one column's settings between the csw object and this form's editors; ProcesaDatos(True)
' fills the form and ProcesaDatos(False) copies the edited values back. On display, the column's
' TBNG02 row in the database sets the table and field captions and fills the iPost* fields. A
' later save reads those iPost* fields and the captions' Tag values, so a display call has to come
' before the matching save. On save, a matching TBNG02 row is looked up, inserted if missing, and
' its IDTBNG02 key is stored in csw.Tabla_BNG.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA

Imports DevExpress.XtraEditors.Repository
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects

Namespace eBook
Partial Public Class FrmPropiedades
    Inherits Form

    ''' <summary>
    ''' Any exception in either direction goes to the handler at the end, which shows the message,
    ''' so the steps after the failing one do not run.
    ''' </summary>
    Private Sub ProcesaDatos(ByVal desplegar As Boolean)
        Try
            'Rutina que despliega la informacion en la pantalla o guarda los datos en la base de datos
            If desplegar = True Then
                'Desplegando la informacion
                If csw.Tabla_BNG <> 0 Then
                    ' Uses its own CLS_DATA on the system connection. The view lookup further down
                    ' uses the shared dbVistas instead.
                    Dim rDatabase As New CLS_DATA([GLOBAL].CONFIG.SystemConnectionString)
                    Dim dtTable_BNG_Campo As New DataSet("dtTable_BNG_Campo")
                    rDatabase.SetDataAdapter_("SELECT * FROM TBNG02" & csw.Tabla_BNG)
                    rDatabase.DataAdapter.Fill(dtTable_BNG_Campo, "TBNG02")
                    ' Only the first returned row is read. With no rows, the table and field
                    ' captions keep what they already show.
                    If dtTable_BNG_Campo.Tables("TBNG02").Rows.Count > 0 Then
                        ' A non-null, non-blank BNG02_Lookup_Secundario marks a secondary lookup
                        ' field. Only that branch fills the iPost* fields that the save step
                        ' writes back.
                        If Not dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("BNG02_Lookup_Secundario").Equals(DBNull.Value) AndAlso dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("BNG02_Lookup_Secundario").ToString <> String.Empty Then
                            'Desplegando el nombre de la tabla
                            Dim dig As Char() = dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("IDTBNG01").ToString.Substring(11, (dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("IDTBNG01").ToString.Length - 11))
                            ' The table caption is IDTBNG01 without its first 11 characters, so
                            ' for "ABCDEFGHIJKXYZ" it shows "XYZ". A value shorter than 11
                            ' characters throws and ends up in the outer handler.
                            Tabla_BNG1.Text = New String(dig)
                            'Desplegando el nombre real del campo
                            Tabla_BNG12.Tag = dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("BNG02_RealName").ToString
                            'Desplegando el nombre del campo
                            Tabla_BNG12.Text = dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("BNG02_Name").ToString
                            'Datos del lookup
                            iPostLookupSecundario = dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("BNG02_Lookup_Secundario").ToString
                            iPostNombreVista = dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("BNG02_NombreVista").ToString
                            iPostCampoDescripcion = dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("BNG02_CampoDescripcion").ToString
                            iPostCampoValor = dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("BNG02_CampoValor").ToString
                            iPostDatosBrowse = dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("BNG02_DatosBrowse").ToString
                        Else
                            ' For ordinary fields only the first 8 characters are removed, so
                            ' "ABCDEFGHXYZ" gives "XYZ".
                            Dim dig As Char() = dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("IDTBNG01").ToString.Substring(8, (dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("IDTBNG01").ToString.Length - 8))
                            Tabla_BNG1.Text = New String(dig)
                            ' Only this branch stores a book id in Tabla_BNG1.Tag. The save step
                            ' uses that id to find the book's header and detail tables.
                            Tabla_BNG1.Tag = (New CLS_Book()).GetBookId(dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("BNG02_HeaderTable").ToString.Trim)
                            Tabla_BNG12.Tag = dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("BNG02_RealName").ToString
                            Tabla_BNG12.Text = dtTable_BNG_Campo.Tables("TBNG02").Rows(0).Item("BNG02_Name").ToString
                        End If
                    End If
                End If
                'About Help
                Dim aBOOK As New CLS_HELP
                ' A non-zero csw.Configuracion counts as set. The help entry is shown only when
                ' GetHelp returns an Id above 0, and the Id kept in the Tag is what the save step
                ' copies back.
                Dim otbl As CLS_TabEstInfo
                If csw.Configuracion Then
                    otbl = aBOOK.GetHelp(csw.Configuracion)
                    If otbl.Id > 0 Then
                        Help_Descripcion.Text = otbl.Description
                        Help_Descripcion.Tag = CInt(otbl.Id)
                    End If
                End If
                'About Link to Book
                Dim oBlinked As CLS_TabEstInfo
                ' Same pattern as the help entry, using the same CLS_HELP lookup. LinkToBook.Tag
                ' is later written straight back to csw.LinkToBook.
                If csw.LinkToBook Then
                    oBlinked = aBOOK.GetHelp(csw.LinkToBook)
                    If oBlinked.Id > 0 Then
                        LinkToBook.Text = oBlinked.Description
                        LinkToBook.Tag = CInt(oBlinked.Id)
                    End If
                End If
                'Desplegando el nombre de la vista al que pertenece
                If csw.LinkaVista Then
                    Dim rTable As New DataTable
                    ' The view is looked up by its IDTBNG01 key in TBNG01, and only its alias is
                    ' read.
                    dbVistas.SetDataAdapter_("SELECT IDTBNG01, BNG01_Alias FROM TBNG01 WHERE IDTBNG01=" & csw.LinkaVista)
                    dbVistas.DataAdapter.Fill(rTable)

                    If rTable.Rows.Count > 0 Then
                        ' A null alias leaves the caption as it is, but the Tag still gets the
                        ' link id. That way the save step keeps the link.
                        If Not IsDBNull(rTable.Rows(0)("BNG01_Alias")) Then
                            Nombre_Vista.Text = Trim(CStr(rTable.Rows(0)("BNG01_Alias")))
                        End If
                        Nombre_Vista.Tag = csw.LinkaVista
                    End If
                End If
                'Descripcion del catalogo
                Descripcion_Campo.Text = csw.Descripcion.Trim
                'Obligatorio
                Actualiza_Campo.SelectedIndex = csw.Obligatorio.Trim
                'Use Color
                UseColor.SelectedIndex = If(csw.UseColor, 1, 0)
                'Validar duplicado
                cmbxValidaDuplicado.SelectedIndex = csw.Duplicado.Trim
                'Index Campo
                IndexCampo.Text = csw.TabIndex
                'Width Column
                Width_Campo.Text = csw.Width
                'Es llave de Campo Back
                Es_Llave.SelectedIndex = Es_Llave.FindString(csw.Es_Campo_Llave_BNG.Trim)
                'Columna Oculta
                KeepHide.SelectedIndex = IIf(String.Compare(csw.Oculto.Trim, "Si", True) = 0, 1, 0)
                'Just when new record
                ColumnInsertOnly.SelectedIndex = IIf(String.Compare(csw.ActualizaCheca.Trim, "Si", True) = 0, 0, 1)
                'Solo Lectura
                SoloLectura.SelectedIndex = IIf(String.Compare(csw.SoloLectura.Trim, "Si", True) = 0, 1, 0)
                'Campo Padre
                Campo_Padre.SelectedValue = csw.Campo_Padre
                'Campo Filtro
                Campo_Filtro.Text = csw.Campo_Filtro.Trim
                'validacion
                Validacion.Text = csw.Validacion.Trim
                'Formula
                Formula.Text = csw.Formula.Trim
                'Orden Calculo
                Ordene_Calculo.Text = csw.OrdenCalculo
                'be relational
                Es_Relacional.SelectedIndex = csw.Relacional.Trim
                'Nombre Campo
                NombreCampo.Text = csw.Nombre
                'documentacion
                Documentacion.Text = csw.Documentacion
                'Validacion Especial
                ValidacionEspecial.Text = csw.ValidacionEspecial
                'Funcion Especial
                FuncionEspecial.Text = csw.FuncionEspecial
                'Funcion Automatica
                AutomaticFunction.SelectedIndex = AutomaticFunction.FindString(csw.FuncionAutomatica.Trim)
                'Default Value
                DefaultValue.Text = csw.DefValue.Trim
                'Totalizable
                If csw.Totalizable Then
                    ' Only a true value changes the list. When it is false the list keeps its
                    ' current selection, which is not reset to 0.
                    IsTotalizable.SelectedIndex = 1
                End If
                'Environment Variable
                EnvironmentVariable.SelectedIndex = csw.EnvironmentVariable
                'Display Format
                DisplayFormat.Text = csw.DisplayFormat
                'Funtion In Parameters
                FunctionInParameters.Text = csw.FunctionInParameters
                'Funtion Out Parameters
                FunctionOutParameters.Text = csw.FunctionOutParameters
                'Validamos si es campo puesto por el usuario despues de haber generado el libro
                If NombreCampo.Text.Trim <> String.Empty AndAlso csw.ID_Datos <> 0 OrElse EsCampoUsuario = True Then
                    NombreCampo.Enabled = False
                Else
                    NombreCampo.Enabled = True
                End If
            Else
                If Tabla_BNG1.Text <> String.Empty And Tabla_BNG1.Text <> "<Nuevo>" Then
                    Dim dbTBNG02 As New CLS_DATA([GLOBAL].CONFIG.SystemConnectionString)
                    Dim dbTBNG01 As New CLS_DATA([GLOBAL].CONFIG.SystemConnectionString)
                    Dim dtTBNG01 As New DataSet("dtTable_BNG_Campo")
                    Dim vDBNG01 As DataRow
                    ' Actualiza becomes True only when the field's real name, from
                    ' Tabla_BNG12.Tag, is a column of the book's header table. Without that, the
                    ' TBNG02 lookup below is not run.
                    Dim Actualiza As Boolean = False
                    Dim HeaderTBNG01 As String = String.Empty
                    ' An empty iPostLookupSecundario means the last display found an ordinary
                    ' field. Only this path sets Actualiza.
                    If iPostLookupSecundario = String.Empty Then
                        If Not Tabla_BNG1.Tag Is Nothing AndAlso IsNumeric(Tabla_BNG1.Tag) AndAlso CInt(Tabla_BNG1.Tag) > 0 Then
                            Dim oBook As CLS_BookInfo = (New CLS_Book).GetBook(CInt(Tabla_BNG1.Tag))
                            If oBook.HeaderTableName <> String.Empty Then
                                ' The condition 1=0 returns no rows, so the fill brings only the
                                ' table's column schema. That is enough to check column names.
                                dbTBNG02.SetDataAdapter_("SELECT * FROM " & oBook.HeaderTableName & " WHERE 1=0")
                                dbTBNG02.DataAdapter.Fill(dtTBNG01, "TABLE01")
                                For Each vDBNG02 As DataColumn In dtTBNG01.Tables("TABLE01").Columns
                                    If vDBNG02.ColumnName = Tabla_BNG12.Tag Then
                                        Actualiza = True
                                        Exit For
                                    End If
                                Next
                                ' A header column picks the header table name. Otherwise the
                                ' detail table is used.
                                If Actualiza = True Then
                                    HeaderTBNG01 = oBook.HeaderTableName
                                Else
                                    HeaderTBNG01 = oBook.DetailTableName
                                End If
                            End If
                        End If

                        ' Finds the TBNG02 row for this field. BNG02_Nombre is the book id and
                        ' real name joined by "|", for example 12 and "Qty" give "12|Qty". Single
                        ' quotes are doubled so they survive the SQL literal.
                        dbTBNG01.SetDataAdapter_("SELECT * FROM TBNG02 WHERE BNG02_Nombre='" & Replace(Tabla_BNG1.Tag & "|" & Tabla_BNG12.Tag, "'", "''") & "' AND IDTBNG01='" & "Tabla_" & Replace(Tabla_BNG1.Text, "'", "''") & "' AND BNG02_HeaderTable='" & Replace(HeaderTBNG01, "'", "''") & "' AND BNG02_RealName='" & Replace(CStr(Tabla_BNG12.Tag), "'", "''") & "' AND BNG02_Name='" & Replace(Tabla_BNG12.Text, "'", "''") & "' ORDER BY BNG02_Nombre ASC")
                    Else
                        ' For lookup fields the header table is the table caption itself. The key
                        ' fields are all built from the visible captions.
                        HeaderTBNG01 = Tabla_BNG1.Text
                        dbTBNG01.SetDataAdapter_("SELECT * FROM TBNG02 WHERE BNG02_Nombre='Tabla_" & Replace(Tabla_BNG12.Text, "'", "''") & "' AND IDTBNG01='Tabla_" & Replace(Tabla_BNG1.Text, "'", "''") & "' AND BNG02_HeaderTable='" & Replace(HeaderTBNG01, "'", "''") & "' AND BNG02_RealName='" & Replace(Tabla_BNG12.Text, "'", "''") & "' AND BNG02_Name='" & Replace(Tabla_BNG12.Text, "'", "''") & "' ORDER BY BNG02_Nombre ASC")
                    End If

                    Try
                        ' Both conditions are needed. With an empty header name, or no header
                        ' column match, csw.Tabla_BNG and Nombre_Campo_BNG are left unchanged by
                        ' this block.
                        If Actualiza AndAlso HeaderTBNG01.Trim <> String.Empty Then
                            dbTBNG01.DataAdapter.Fill(dtTBNG01, "TBNG02")
                            ' No matching row means the field is not registered yet, so a new
                            ' TBNG02 row is built from the same values that the query filtered on.
                            If dtTBNG01.Tables("TBNG02").Rows.Count = 0 Then
                                If iPostLookupSecundario = String.Empty Then
                                    vDBNG01 = dtTBNG01.Tables("TBNG02").NewRow
                                    vDBNG01("BNG02_Nombre") = Tabla_BNG1.Tag & "|" & Tabla_BNG12.Tag
                                    vDBNG01("IDTBNG01") = "Tabla_" + Tabla_BNG1.Text
                                    vDBNG01("BNG02_HeaderTable") = HeaderTBNG01
                                    vDBNG01("BNG02_RealName") = Tabla_BNG12.Tag
                                    vDBNG01("BNG02_Name") = Tabla_BNG12.Text
                                    dtTBNG01.Tables("TBNG02").Rows.Add(vDBNG01)
                                    ' The adapter writes the new row to the database. IDTBNG02 is
                                    ' not set on it, so the key has to be read back afterwards.
                                    dbTBNG01.DataAdapter.Update(dtTBNG01.Tables("TBNG02"))
                                    ' The table is cleared before refilling. Otherwise Fill would
                                    ' add the re-read row next to the one just inserted.
                                    dtTBNG01.Tables("TBNG02").Clear()

                                    dbTBNG01.DataAdapter.Fill(dtTBNG01, "TBNG02")
                                    ' Runs the same query again. If several rows match, the last
                                    ' one read decides csw.Tabla_BNG.
                                    For Each vDBNG01 In dtTBNG01.Tables("TBNG02").Rows
                                        csw.Tabla_BNG = CType(vDBNG01("IDTBNG02"), Int32)
                                        csw.Nombre_Campo_BNG = Tabla_BNG12.Tag
                                    Next
                                Else
                                    ' The lookup variant stores the field caption in every name
                                    ' column and also writes back the five iPost* values from the
                                    ' last display.
                                    vDBNG01 = dtTBNG01.Tables("TBNG02").NewRow
                                    vDBNG01("BNG02_Nombre") = "Tabla_" + Tabla_BNG12.Text
                                    vDBNG01("IDTBNG01") = "Tabla_" + Tabla_BNG1.Text
                                    vDBNG01("BNG02_HeaderTable") = HeaderTBNG01
                                    vDBNG01("BNG02_RealName") = Tabla_BNG12.Text
                                    vDBNG01("BNG02_Name") = Tabla_BNG12.Text
                                    vDBNG01("BNG02_Lookup_Secundario") = iPostLookupSecundario
                                    vDBNG01("BNG02_NombreVista") = iPostNombreVista
                                    vDBNG01("BNG02_CampoDescripcion") = iPostCampoDescripcion
                                    vDBNG01("BNG02_CampoValor") = iPostCampoValor
                                    vDBNG01("BNG02_DatosBrowse") = iPostDatosBrowse
                                    dtTBNG01.Tables("TBNG02").Rows.Add(vDBNG01)
                                    dbTBNG01.DataAdapter.Update(dtTBNG01.Tables("TBNG02"))
                                    dtTBNG01.Tables("TBNG02").Clear()

                                    dbTBNG01.DataAdapter.Fill(dtTBNG01, "TBNG02")
                                    For Each vDBNG01 In dtTBNG01.Tables("TBNG02").Rows
                                        csv.Tabla_BNG = CType(vDBNG01("IDTBNG02"), Int32)
                                        csv.Nombre_Campo_BNG = Tabla_BNG12.Text
                                    Next
                                End If
                                ' The new row's key has already been assigned, so the block leaves
                                ' here and skips the Rows(0) reads below.
                                Exit Try
                            End If
                            'Tabla
                            csw.Tabla_BNG = CType(dtTBNG01.Tables("TBNG02").Rows(0)("IDTBNG02"), Int32)
                            'Nombre de campo
                            csw.Nombre_Campo_BNG = CStr(dtTBNG01.Tables("TBNG02").Rows(0)("BNG02_RealName"))
                        End If
                    Catch ex As Exception
                        ' A failure in the lookup or insert is reported here. The settings after
                        ' this block are still copied.
                        MessageBox.Show("Error: " & ex.Message, "Inserting a Field", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    End Try
                Else
                    ' With no usable table caption, the Tag goes straight into the id and the
                    ' visible field caption becomes the name.
                    csw.Tabla_BNG = CType(Tabla_BNG1.Tag, Int32)
                    csw.Nombre_Campo_BNG = Tabla_BNG12.Text
                End If
                'Descripcion del catalogo
                csw.Descripcion = Descripcion_Campo.Text
                'Obligatorio
                csw.Obligatorio = Actualiza_Campo.SelectedIndex
                'Link to Book
                csw.LinkToBook = LinkToBook.Tag
                'Use Color
                csw.UseColor = UseColor.SelectedIndex
                'Configuracion
                If Not Help_Descripcion.Tag Is Nothing AndAlso IsNumeric(Help_Descripcion.Tag) Then
                    ' The previous Configuracion is kept unless the help Tag holds a number.
                    csw.Configuracion = CInt(Help_Descripcion.Tag)
                End If
                'Duplicado
                csw.Duplicado = cmbxValidaDuplicado.SelectedIndex
                'Index Campo
                csw.TabIndex = CType(IndexCampo.Text, Int32)
                'Width campo
                csw.Width = CType(Width_Campo.Text, Int32)
                'Es Llave de Datos
                csw.Es_Campo_Llave_BNG = Es_Llave.GetItemText(Es_Llave.SelectedItem)
                'Columna Oculta
                csw.Oculto = KeepHide.Text
                'Actualiza Campo
                csw.ActualizaCheca = Me.ColumnInsertOnly.Text
                'Solo Lectura
                csw.SoloLectura = SoloLectura.Text
                'Campo Padre
                csw.Campo_Padre = Campo_Padre.SelectedValue
                'Campo Filtro
                csw.Campo_Filtro = Campo_Filtro.Text
                'validacion
                csw.Validacion = Validacion.Text
                'Formula
                csw.Formula = Formula.Text
                'Ordena la Formula
                csw.OrdenCalculo = CInt(IIf(IsNumeric(Ordene_Calculo.Text.Trim), Ordene_Calculo.Text.Trim, 0))
                'Es Relacional
                csw.Relacional = Es_Relacional.SelectedIndex
                'Nombre del Campo
                csw.Nombre = NombreCampo.Text
                'Documentacion
                csw.Documentacion = Documentacion.Text.Trim
                'Validacion Especial
                csw.ValidacionEspecial = ValidacionEspecial.Text.Trim
                'Funcion Especial
                csw.FuncionEspecial = FuncionEspecial.Text.Trim
                'FuncionAutomatica
                csw.FuncionAutomatica = AutomaticFunction.GetItemText(AutomaticFunction.SelectedItem)
                'Link a vista
                csw.LinkaVista = Nombre_Vista.Tag
                'Default Value
                csw.DefValue = DefaultValue.Text.Trim
                'Totalizable
                csw.Totalizable = IIf((IsTotalizable.Text.Trim.ToUpper = "YES"), True, False)
                'Environment Variable
                csw.EnvironmentVariable = EnvironmentVariable.SelectedIndex
                'Display Format
                csw.DisplayFormat = DisplayFormat.Text
                'Funtion In Parameters
                csw.FunctionInParameters = FunctionInParameters.Text
                'Funtion Out Parameters
                csw.FunctionOutParameters = FunctionOutParameters.Text
                'Check wich it will be
                If String.Compare(csw.Oculto, "Si", True) = 0 Then
                    ' The stored Oculto text decides whether the column is hidden or shown, using
                    ' the same case-insensitive "Si" test as the display step.
                    csw.OcultaColumna()
                Else
                    csw.MuestraColumna()
                End If
            End If

        Catch ex As Exception
            ' TargetSite names the method that threw, which may be a called routine rather than
            ' ProcesaDatos.
            MessageBox.Show("Procedure: " + ex.TargetSite.Name + vbCrLf + ex.Message, "Lookup", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
End Namespace
