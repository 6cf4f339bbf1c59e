Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList

Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects

Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBook
    Partial Public Class FrmPropiedades
        Inherits System.Windows.Forms.Form

        Private Sub CargaValoresDefault(ByVal Carga As Boolean)
            Try

                If Carga Then

                    If csw.Tabla_BNG <> 0 Then
                        Dim Odata As New LORVAVEX.EVRERA.dataaccess.CLS_DATA(CONFIG.SystemConnectionString)
                        Dim dtsBNG As DataSet = New DataSet("Datos")

                        CType(Odata, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).SetDataAdapter_("Select * From bok" & csw.Tabla_BNG)
                        CType(Odata, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).DataAdapter.Fill(dtsBNG, "Table")

                        If dtsBNG.Tables("Table").Rows.Count > 0 Then

                            If Not dtsBNG.Tables("Table").Rows(0).Item(7).Equals(DBNull.Value) AndAlso dtsBNG.Tables("Table").Rows(0).Item(7).Trim <> String.Empty Then

                                With Me
                                    Dim aux As Char() = dtsBNG.Tables("Table").Rows(0).Item(6).Trim.ToCharArray(11, dtsBNG.Tables("Table").Rows(0).Item(6).Trim.Length - 11)
                                    .txtTablaVirtual.Text = aux
                                    .txtNombreCampoBNG.Tag = dtsBNG.Tables("Table").Rows(0).Item(11).Trim
                                    .txtNombreCampoBNG.Text = dtsBNG.Tables("Table").Rows(0).Item(5).Trim
                                    .Codigo_Clasificacion_Jerarquica = dtsBNG.Tables("Table").Rows(0).Item(7).Trim
                                    .Codigo_Especifico = dtsBNG.Tables("Table").Rows(0).Item(8).Trim
                                    .Nombre_Clasificacion_Jerarquica = dtsBNG.Tables("Table").Rows(0).Item(9).Trim
                                    .Nombre_Clasificacion_Especifica = dtsBNG.Tables("Table").Rows(0).Item(12).Trim
                                    .ListaValores = dtsBNG.Tables("Table").Rows(0).Item(13).Trim
                                End With

                            Else

                                Dim aux As Char() = dtsBNG.Tables("Table").Rows(0).Item(6).Trim.ToCharArray(8, dtsBNG.Tables("Table").Rows(0).Item(6).Trim.Length - 8)
                                txtTablaVirtual.Text = aux
                                txtTablaVirtual.Tag = (New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book()).GetBookId(dtsBNG.Tables("Table").Rows(0).Item(1).ToString.Trim())

                                txtNombreCampoBNG.Tag = dtsBNG.Tables("Table").Rows(0).Item(11).Trim
                                txtNombreCampoBNG.Text = dtsBNG.Tables("Table").Rows(0).Item(5).Trim

                            End If

                        End If

                    End If

                    If csw.Configuracion <> 0 Then
                        Dim Odata As New LORVAVEX.EVRERA.dataAccess.CLS_DATA(CONFIG.SystemConnectionString)
                        Dim dtsBNG As DataSet = New DataSet("Datos")

                        CType(Odata, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).SetDataAdapter_("Select * From bok" & csw.Configuracion)
                        CType(Odata, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).DataAdapter.Fill(dtsBNG, "Table")

                        If dtsBNG.Tables("Table").Rows.Count > 0 Then

                            txtConfiguracionVirtual.Text = dtsBNG.Tables("Table").Rows(0).Item(6).Trim
                            txtConfiguracionVirtual.Tag = dtsBNG.Tables("Table").Rows(0).Item(0)

                        End If

                    End If


                    If csw.TablaPassword <> 0 Then
                        Dim Odata As New LORVAVEX.EVRERA.dataaccess.CLS_DATA(CONFIG.SystemConnectionString)
                        Dim dtsBNG As DataSet = New DataSet("Datos")

                        CType(Odata, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).SetDataAdapter_("Select * From bok" & csw.TablaPassword)
                        CType(Odata, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).DataAdapter.Fill(dtsBNG, "Table")

                        If dtsBNG.Tables("Table").Rows.Count > 0 Then
                            txtTablaPassword.Text = dtsBNG.Tables("Table").Rows(0).Item(6).Trim
                            txtTablaPassword.Tag = dtsBNG.Tables("Table").Rows(0).Item(0)
                        End If

                    End If

                    txtMensaje.Text = csw.Descripcion.Trim
                    cmbObligatorio.SelectedIndex = CType(csw.Obligatorio.Trim, Integer)
                    cmbDuplicado.SelectedIndex = CType(csw.Duplicado.Trim, Integer)
                    txtNoTabulacion.Text = csw.TabIndex
                    txtAnchoCelda.Text = csw.Width
                    TxtValDefault.Text = csw.DefValue
                    ubcCampoLlaveBNG.SelectedIndex = ubcCampoLlaveBNG.FindString(csw.Es_Campo_Llave_BNG.Trim())
                    cmbOculto.SelectedIndex = IIf(String.Compare(csw.Oculto.Trim(), "SI", True) = 0, 1, 0)
                    cmbActualizaChecaBNG.SelectedIndex = IIf(String.Compare(csw.ActualizaCheca.Trim(), "SI", True) = 0, 0, 1)
                    cmbSoloLectura.SelectedIndex = IIf(String.Compare(csw.SoloLectura.Trim(), "SI", True) = 0, 1, 0)
                    cmbCampoPadre.SelectedValue = csw.Campo_Padre
                    txtCampoFiltro.Text = csw.Campo_Filtro.Trim
                    cmbPassword.SelectedIndex = cmbPassword.FindString(csw.Password.Trim)
                    cmbWebService.SelectedIndex = cmbWebService.FindString(csw.WebService.Trim)
                    cmbRelacional.SelectedIndex = csw.Relacional.Trim
                    txtNombre.Text = csw.Nombre
                    txtDocumentacion.Text = csw.Documentacion
                    txtValidacionEspecial.Text = csw.ValidacionEspecial
                    txtFuncion.Text = csw.FuncionEspecial
                    cmbFuncionAutomatica.SelectedIndex = cmbFuncionAutomatica.FindString(csw.FuncionAutomatica.Trim)

                    cmbVariable.SelectedIndex = csw.EnvironmentVariable

                    txtParameterIn.Text = csw.FunctionInParameters
                    txtParameterOut.Text = csw.FunctionOutParameters

                    If ((txtNombre.Text.Trim <> String.Empty) AndAlso (csw.ID_Datos)) OrElse f_C_to_Collection Then
                        txtNombre.Enabled = False
                    Else
                        txtNombre.Enabled = True
                    End If
                Else

                    If txtTablaVirtual.Text <> String.Empty And txtTablaVirtual.Text <> "Seleccione" Then

                        Dim Ocmd As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(CONFIG.SystemConnectionString)
                        Dim OData As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(CONFIG.SystemConnectionString)
                        Dim dts As New DataSet("Datos")

                        Dim BorrarCampo As Boolean = False

                        Dim Tabla As String = String.Empty

                        If Codigo_Clasificacion_Jerarquica = String.Empty Then

                            If txtTablaVirtual.Tag IsNot Nothing AndAlso IsNumeric(txtTablaVirtual.Tag) AndAlso CType(txtTablaVirtual.Tag, Integer) > 0 Then

                                Dim LBook As CLS_BookInfo = (New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book()).GetBook(txtTablaVirtual.Tag)

                                If LBook.HeaderTableName <> String.Empty Then

                                    CType(Ocmd, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).SetDataAdapter_("Select * From " & LBook.HeaderTableName & " Where 1 = 2")

                                    CType(Ocmd, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).DataAdapter.Fill(dts, "Encabezado")

                                    For Each oColumn As DataColumn In dts.Tables("Encabezado").Columns

                                        If oColumn.ColumnName = txtNombreCampoBNG.Tag Then
                                            BorrarCampo = True
                                            Exit For
                                        End If

                                    Next

                                    If BorrarCampo Then

                                        Tabla = LBook.HeaderTableName

                                    Else

                                        Tabla = LBook.DetailTableName

                                    End If
                                End If

                            End If

                            CType(OData, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).SetDataAdapter_("Select * From bok" & txtTablaVirtual.Tag & "where TbInt_Boo = " & txtNombreCampoBNG.Tag & " And HIN_CveTab = " & "Virtual " & txtTablaVirtual.Text & "' And  HIN_NomTab ='" & Tabla & "' And TbSmallInt_Boo = '" & txtNombreCampoBNG.Tag & "' And TbDes_Boo = '" & txtNombreCampoBNG.Text & "'")

                        Else

                            Tabla = txtTablaVirtual.Text

                            CType(OData, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).SetDataAdapter_("Select * From bok where TbInt_Boo = " & txtNombreCampoBNG.Text & " And HIN_CveTab = '" & txtTablaVirtual.Text & "' And  HIN_NomTab ='" & Tabla & "' And TbSmallInt_Boo = '" & txtNombreCampoBNG.Text & "' And TbDes_Boo = '" & txtNombreCampoBNG.Text & "'")

                        End If


                        Try

                            If BorrarCampo AndAlso Tabla.Trim() <> String.Empty Then

                                CType(OData, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).DataAdapter.Fill(dts, "Table")

                                If dts.Tables("Table").Rows.Count = 0 Then

                                    If Codigo_Clasificacion_Jerarquica = String.Empty Then

                                        Dim dtRow As DataRow = dts.Tables("Table").NewRow()
                                        dtRow.Item(2) = txtTablaVirtual.Tag & "where TbInt_Boo = " & txtNombreCampoBNG.Tag
                                        dtRow.Item(6) = "Virtual " & txtTablaVirtual.Text
                                        dtRow.Item(1) = Tabla
                                        dtRow.Item(11) = txtNombreCampoBNG.Tag
                                        dtRow.Item(5) = txtNombreCampoBNG.Text
                                        dts.Tables("Table").Rows.Add(dtRow)
                                        CType(OData, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).DataAdapter.Update(dts.Tables("Table"))

                                        dts.Tables("Table").Clear()

                                        CType(OData, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).DataAdapter.Fill(dts, "Table")
                                        For Each dtRow In dts.Tables("Table").Rows

                                            csw.Tabla_BNG = dtRow.Item(0)
                                            csw.Nombre_Campo_BNG = txtNombreCampoBNG.Tag

                                        Next
                                    Else

                                        Dim dtRow As DataRow = dts.Tables("Table").NewRow()
                                        dtRow.Item(2) = "Virtual " & txtNombreCampoBNG.Text
                                        dtRow.Item(6) = "Virtual " & txtTablaVirtual.Text
                                        dtRow.Item(1) = Tabla
                                        dtRow.Item(11) = txtNombreCampoBNG.Text
                                        dtRow.Item(5) = txtNombreCampoBNG.Text
                                        dtRow.Item(7) = Codigo_Clasificacion_Jerarquica
                                        dtRow.Item(8) = Codigo_Especifico
                                        dtRow.Item(9) = Nombre_Clasificacion_Jerarquica
                                        dtRow.Item(12) = Nombre_Clasificacion_Especifica
                                        dtRow.Item(13) = ListaValores
                                        dts.Tables("Table").Rows.Add(dtRow)
                                        CType(OData, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).DataAdapter.Update(dts.Tables("Table"))

                                        dts.Tables("Table").Clear()

                                        CType(OData, LORVAVEX.EVRERA.dataAccess.CLS_SQL_DATA).DataAdapter.Fill(dts, "Table")
                                        For Each dtRow In dts.Tables("Table").Rows

                                            csv.Tabla_BNG = dtRow.Item(0)
                                            csv.Nombre_Campo_BNG = txtNombreCampoBNG.Text

                                        Next


                                    End If


                                Else
                                    csw.Tabla_BNG = dts.Tables("Table").Rows(0).Item(0)
                                    csw.Nombre_Campo_BNG = dts.Tables("Table").Rows(0).Item(11)
                                End If

                            End If


                        Catch ex As Exception
                            System.Windows.Forms.MessageBox.Show("Error al crear el campo virtual: " & ex.Message, "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End Try

                    Else

                        csw.Tabla_BNG = txtTablaVirtual.Tag
                        csw.Nombre_Campo_BNG = txtNombreCampoBNG.Text

                    End If

                    csw.Descripcion = txtMensaje.Text
                    csw.Obligatorio = cmbObligatorio.SelectedIndex
                    csw.Duplicado = cmbDuplicado.SelectedIndex

                    csw.Configuracion = txtConfiguracionVirtual.Tag

                    csw.TabIndex = txtNoTabulacion.Text
                    csw.Width = txtAnchoCelda.Text
                    csw.DefValue = TxtValDefault.Text
                    csw.Es_Campo_Llave_BNG = ubcCampoLlaveBNG.GetItemText(ubcCampoLlaveBNG.SelectedItem)
                    csw.Oculto = cmbOculto.SelectedText
                    csw.ActualizaCheca = cmbActualizaChecaBNG.SelectedText
                    csw.SoloLectura = cmbSoloLectura.Text
                    csw.Campo_Padre = cmbCampoPadre.SelectedValue
                    csw.Campo_Filtro = txtCampoFiltro.Text
                    csw.Password = cmbPassword.GetItemText(cmbPassword.SelectedItem)
                    csw.TablaPassword = txtTablaPassword.Tag
                    csw.WebService = cmbWebService.GetItemText(cmbWebService.SelectedItem)
                    csw.Relacional = cmbRelacional.SelectedIndex
                    csw.Nombre = txtNombre.Text
                    csw.Documentacion = txtDocumentacion.Text.Trim
                    csw.ValidacionEspecial = txtValidacionEspecial.Text.Trim
                    csw.FuncionEspecial = txtFuncion.Text.Trim

                    csw.FuncionAutomatica = cmbFuncionAutomatica.GetItemText(cmbFuncionAutomatica.SelectedItem)
                    csw.EnvironmentVariable = cmbVariable.SelectedIndex

                    csw.FunctionInParameters = txtParameterIn.Text
                    csw.FunctionOutParameters = txtParameterOut.Text

                    If String.Compare(csw.Oculto, "SI", True) = 0 Then
                        csw.OcultaColumna()
                    Else
                        csw.MuestraColumna()
                    End If

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Existe una incosistencia en el método: ""{0}"": {1}", ex.TargetSite.Name, ex.Message), "Atención", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub


    End Class
End Namespace
