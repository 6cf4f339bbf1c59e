Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace eBook
    Partial Public Class FrmPropiedades

        Inherits System.Windows.Forms.Form

        Private Sf As String
        Private Tf As String
        Private Uf As String
        Private Vf As String
        Private Wf As String

        Private Sub LoadValuesBNG(ByVal Dir As Boolean)

            Dim DS As DataSet
            Dim DA As CLS_DATA
            Dim s() As Char

            Try

                ' Carga valores de campo
                If Dir Then

                    If csv.Tabla_BNG Then

                        Dim DA2 As New CLS_DATA(CONFIG.SystemConnectionString)
                        Dim DS2 As New DataSet("Frm_CMP")

                        DA2.SetDataAdapter_("SELECT * FROM Frm_CMP WHERE Pk_Frm = " & csv.Tabla_BNG)
                        DA2.DataAdapter.Fill(DS2, "Frm_CMP")

                        If DS2.Tables("Frm_CMP").Rows.Count > 0 Then

                            If Not DS2.Tables("Frm_CMP").Rows(0)("Tipo_Dato").Equals(System.DBNull.Value) AndAlso DS2.Tables("Frm_CMP").Rows(0)("Tipo_Dato").Trim <> String.Empty Then

                                s = DS2.Tables("Frm_CMP").Rows(0)("Fk_Frm").Trim.ToCharArray(9, DS2.Tables("Frm_CMP").Rows(0)("Fk_Frm").Trim.Length - 9)
                                Me.lblTabla.Text = New String(s)
                                Me.lblCampo.Tag = DS2.Tables("Frm_CMP").Rows(0)("Nom_Cmp").Trim
                                Me.lblCampo.Text = DS2.Tables("Frm_CMP").Rows(0)("Descripcion").Trim
                                Me.Sf = DS2.Tables("Frm_CMP").Rows(0)("Tipo_Dato").Trim
                                Me.Tf = DS2.Tables("Frm_CMP").Rows(0)("Longitud").Trim
                                Me.Uf = DS2.Tables("Frm_CMP").Rows(0)("Escala").Trim
                                Me.Vf = DS2.Tables("Frm_CMP").Rows(0)("Libre").Trim
                                Me.Wf = DS2.Tables("Frm_CMP").Rows(0)("Pk_Tbl").Trim

                            Else

                                s = DS2.Tables("Frm_CMP").Rows(0)("Fk_Frm").Trim.ToCharArray(7, DS2.Tables("Frm_CMP").Rows(0)("Fk_Frm").Trim.Length - 7)
                                Me.lblTabla.Text = New String(s)
                                Me.lblTabla.Tag = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBookId(DS2.Tables("Frm_CMP").Rows(0)("Nombre_BNG").ToString.Trim)
                                Me.lblCampo.Tag = DS2.Tables("Frm_CMP").Rows(0)("Nom_Cmp").Trim
                                Me.lblCampo.Text = DS2.Tables("Frm_CMP").Rows(0)("Descripcion").Trim

                            End If

                        End If
                    End If

                    Me.txtDescripcion.Text = csv.Descripcion.Trim
                    Me.txtTabIndex.Text = CStr(CType(csv, Control).TabIndex)
                    Me.cboCampoBase.SelectedIndex = Me.cboCampoBase.FindStringExact(csv.esCampoBase.Trim)
                    Me.cboCampoLlave.SelectedIndex = Me.cboCampoLlave.FindString(csv.Es_Campo_Llave_BNG.Trim)
                    Me.cboOculto.SelectedIndex = Me.cboOculto.FindString(csv.Oculto.Trim)
                    Me.cboActualizaChecka.SelectedIndex = Me.cboActualizaChecka.FindString(csv.ActualizaChecka.Trim)
                    Me.cboSoloLectura.SelectedIndex = Me.cboSoloLectura.FindString(csv.SoloLectura.Trim)
                    Me.cboRelacional.SelectedIndex = CInt(csv.Relacional.Trim)
                    Me.txtNombre.Text = csv.Nombre
                    Me.txtDocumentacion.Text = csv.Documentacion
                    Me.txtValidacionEspecial.Text = csv.ValidacionEspecial
                    Me.txtFuncionEspecial.Text = csv.FuncionEspecial
                    Me.cboFuncionAutomatica.SelectedIndex = Me.cboFuncionAutomatica.FindString(csv.FuncionAutomatica.Trim)
                    Me.cboTipoHora.SelectedIndex = IIf(csv.HourType, 1, 0)
                    Me.cboValorDefecto.SelectedIndex = IIf(csv.DefValue.Trim.ToUpper = "TODAY", 1, 0)
                    Me.cboVariableEntorno.SelectedIndex = csv.EnvironmentVariable
                    Me.txtParametrosEntrada.Text = csv.FunctionInParameters
                    Me.txtParametrosSalida.Text = csv.FunctionOutParameters

                    If (Me.txtNombre.Text.Trim <> String.Empty AndAlso csv.ID_Datos) OrElse (Me.ag = True) Then
                        Me.txtNombre.Enabled = False
                    Else
                        Me.txtNombre.Enabled = True
                    End If

                    Exit Sub

                    ' Graba Valores de Campo
                Else

                    If (Me.lblTabla.Text <> String.Empty And Me.lblTabla.Text <> "Seleccione Tabla") Then
                        ' Crea Campo
                        Dim DA_BNG As New CLS_DATA(CONFIG.SystemConnectionString)
                        DA = New CLS_DATA(CONFIG.SystemConnectionString)
                        DS = New DataSet("Frm_CMP")
                        Dim NombreTablaPadre As String = String.Empty
                        Dim ExisteCampoEnTabla As Boolean = False

                        If Me.Sf = String.Empty Then

                            Dim bnBusiness As CoreFoundation.eBOOK.BusinessLayer.CLS_Book

                            If Me.lblTabla.Tag IsNot Nothing Then

                                If IsNumeric(Me.lblTabla.Tag) Then

                                    If CInt(Me.lblTabla.Tag) > 0 Then

                                        Dim bnLibro As CoreFoundation.eBOOK.EntityObjects.CLS_BookInfo

                                        bnBusiness = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                                        bnLibro = bnBusiness.GetBook(CInt(Me.lblTabla.Tag))
                                        If bnLibro.HeaderTableName <> String.Empty Then

                                            Dim DColumn As DataColumn

                                            DA_BNG.SetDataAdapter_("SELECT * FROM " & bnLibro.HeaderTableName & " WHERE 1=2")
                                            DA_BNG.DataAdapter.Fill(DS, "BNG_TABLA_DATOS")
                                            For Each DColumn In DS.Tables("BNG_TABLA_DATOS").Columns
                                                If DColumn.ColumnName = Me.lblCampo.Tag Then
                                                    ExisteCampoEnTabla = True
                                                    Exit For
                                                End If
                                            Next
                                            If ExisteCampoEnTabla Then
                                                NombreTablaPadre = bnLibro.HeaderTableName
                                            Else
                                                NombreTablaPadre = bnLibro.DetailTableName
                                            End If

                                        End If

                                    End If

                                End If

                            End If

                            DA.SetDataAdapter_("SELECT * FROM Frm_CMP WHERE Pk_Cmp = " & Chr(39) & _
                                      Me.lblTabla.Tag & ";;" & _
                                      Me.lblCampo.Tag & Chr(39))

                        Else

                            NombreTablaPadre = Me.lblTabla.Text
                            DA.SetDataAdapter_("INSERT INTO Frm_CMP (Pk_Cmp,Fk_Frm,Nombre_BNG,Nom_Cmp,Descripcion)" & _
                                               " VALUES ('" & Me.lblCampo.Text & "','" & _
                                               Me.lblTabla.Text & "','" & _
                                               NombreTablaPadre & "','" & _
                                               Me.lblCampo.Text & "','" & _
                                               Me.lblCampo.Text & "')")

                        End If

                        Try

                            If ExisteCampoEnTabla AndAlso NombreTablaPadre.Trim <> String.Empty Then

                                DA.DataAdapter.Fill(DS, "Frm_CMP")
                                If DS.Tables("Frm_CMP").Rows.Count = 0 Then

                                    If Me.Sf = String.Empty Then
                                        Dim dr As DataRow = DS.Tables("Frm_CMP").NewRow()
                                        dr("Pk_Cmp") = Me.lblTabla.Tag & ";;" & Me.lblCampo.Tag
                                        dr("Fk_Frm") = "Tabla: " & Me.lblTabla.Text
                                        dr("Nombre_BNG") = NombreTablaPadre
                                        dr("Nom_Cmp") = Me.lblCampo.Tag
                                        dr("Descripcion") = Me.lblCampo.Text
                                        DS.Tables("Frm_CMP").Rows.Add(dr)
                                        DA.DataAdapter.Update(DS.Tables("Frm_CMP"))
                                        DS.Tables("Frm_CMP").Clear()
                                        DA.DataAdapter.Fill(DS, "Frm_CMP")
                                        For Each dr In DS.Tables("Frm_CMP").Rows
                                            Me.csv.Tabla_BNG = dr("Pk_Frm")
                                            Me.csv.Nombre_Campo_BNG = Me.lblCampo.Tag
                                        Next
                                        Exit Try
                                    End If


                                    Dim dr2 As DataRow = DS.Tables("Frm_CMP").NewRow()
                                    dr2("Pk_Cmp") = "DETALLE; " & Me.lblCampo.Text
                                    dr2("Fk_Frm") = "DETALLE; " & Me.lblTabla.Text
                                    dr2("Nombre_BNG") = NombreTablaPadre
                                    dr2("Nom_Cmp") = Me.lblCampo.Text
                                    dr2("Descripcion") = Me.lblCampo.Text
                                    dr2("Tipo_Dato") = Me.Sf
                                    dr2("Longitud") = Me.Tf
                                    dr2("Escala") = Me.Uf
                                    dr2("Libre") = Me.Vf
                                    dr2("Pk_Tbl") = Me.Wf
                                    DS.Tables("Frm_CMP").Rows.Add(dr2)
                                    DA.DataAdapter.Update(DS.Tables("Frm_CMP"))
                                    DS.Tables("Frm_CMP").Clear()
                                    DA.DataAdapter.Fill(DS, "Frm_CMP")
                                    For Each dr2 In DS.Tables("Frm_CMP").Rows
                                        Me.csv.Tabla_BNG = dr2("Pk_Frm")
                                        Me.csv.Nombre_Campo_BNG = Me.lblCampo.Text
                                    Next
                                    Exit Try
                                End If

                                Me.csv.Tabla_BNG = CInt(DS.Tables("Frm_CMP").Rows(0)("Pk_Frm"))
                                Me.csv.Nombre_Campo_BNG = CStr(DS.Tables("Frm_CMP").Rows(0)("Nom_Cmp"))

                            End If

                        Catch ex As Exception
                            MessageBox.Show("Ocurrió una Excepción al crear o modificar la tabla padre." & ex.Message, "Excepción", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End Try

                    Else

                        Me.csv.Tabla_BNG = CType(Me.lblTabla.Tag, Integer)
                        Me.csv.Nombre_Campo_BNG = CType(Me.lblCampo.Text, String)

                    End If

                    ' Valida nombre de campo

                    If Trim(csv.esCampoBase) <> Me.cboCampoBase.GetItemText(Me.cboCampoBase.SelectedItem) Then
                        RecorreCamposBase(Me.cboCampoBase.GetItemText(Me.cboCampoBase.SelectedItem), csv, Me.cboCampoBase.GetItemText(Me.cboCampoBase.SelectedItem))
                    End If
                    Me.csv.Descripcion = Me.txtDescripcion.Text
                    CType(Me.csv, Control).TabIndex = CType(Me.txtTabIndex.Text, Integer)
                    Me.csv.Es_Campo_Llave_BNG = Me.cboCampoLlave.GetItemText(Me.cboCampoLlave.SelectedItem)
                    Me.csv.Oculto = Me.cboOculto.GetItemText(Me.cboOculto.SelectedItem)
                    Me.csv.ActualizaChecka = Me.cboActualizaChecka.GetItemText(Me.cboActualizaChecka.SelectedItem)
                    Me.csv.SoloLectura = Me.cboSoloLectura.GetItemText(Me.cboSoloLectura.SelectedItem)
                    Me.csv.Relacional = CStr(Me.cboRelacional.SelectedIndex)
                    Me.csv.Nombre = Me.txtNombre.Text
                    Me.csv.Documentacion = Me.txtDocumentacion.Text.Trim
                    Me.csv.ValidacionEspecial = Me.txtValidacionEspecial.Text.Trim
                    Me.csv.FuncionEspecial = Me.txtFuncionEspecial.Text.Trim
                    Me.csv.FuncionAutomatica = Me.cboFuncionAutomatica.GetItemText(Me.cboFuncionAutomatica.SelectedItem)
                    Me.csv.HourType = CBool(IIf(Me.cboTipoHora.SelectedIndex = 0, False, True))
                    Me.csv.DefValue = Me.cboValorDefecto.Text
                    Me.csv.EnvironmentVariable = Me.cboVariableEntorno.SelectedIndex
                    Me.csv.FunctionInParameters = Me.txtParametrosEntrada.Text
                    Me.csv.FunctionOutParameters = Me.txtParametrosSalida.Text

                    If String.Compare(Me.csv.Oculto, "Si", True) = 0 Then
                        Me.csv.OcultaControl()
                    Else
                        Me.csv.MuestraControl()
                    End If

                End If

            Catch ex As Exception
                MessageBox.Show("Ocurrió una Excepción al grabar las propiedades del control " & _
                           ex.TargetSite.Name & ControlChars.CrLf _
                           & ex.Message, "Excepción", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

        End Sub
    End Class

End Namespace
