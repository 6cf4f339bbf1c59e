Imports Core = LORVAVEX.MINETRA.CoreFoundation.eBook
Imports Data = LORVAVEX.EVRERA.DataAccess
Imports g = LORVAVEX.EVRERA.GLOBAL

Namespace eBook.Forms

    Partial Public Class xEBC310012
        Inherits eBookGeneralRibbonForm

#Region "Declaraciones"

        Private button3 As Button

        Private dtEBC31002 As DataTable
        Private dtEBC01466 As DataTable
        Private dtEBC01465 As DataTable
        Private dtEBC31001 As DataTable

        Private oDataEBC31002 As Data.CLS_DATA
        Private oDataEBC01466 As Data.CLS_DATA
        Private oDataEBC01465 As Data.CLS_DATA
        Private HayVariables As Boolean
        Private oDataEBC31001 As Data.CLS_DATA

        Private nIdComponente As Integer
        Private nConceptoGastoRef As Integer
        Private sTituloPropuesta As String
        Private sEstablecimiento As String

#End Region

#Region "Eventos"

        'Agrega un registro
        Private Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs)

            Try
                Dim drG As DataRow = dtEBC31001.NewRow()

                With drG

                    .Item("CD_VARIABLE") = String.Empty
                    .Item("TX_VARIABLE") = g.LITERALES.DESCONOCIDO

                    .Item("ID_COMPONENTE") = nIdComponente

                End With

                CargarGrillaDetalle(drG)

                drG.Item("CD_VARIABLE") = g.CODIGOS.PREFIJOS.VARIABLE & drG.Item(g.CAMPOS.ID_ITEM_CATG)

                dtEBC31001.Rows.Add(drG)

            Catch ex As Exception
                MessageBox.Show(g.MENSAJES.ERROR_INESPERADO & ex.TargetSite.Name & g.MENSAJES.ERROR_BASE & ex.Message, g.TITULOS.ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Sub

        'Quita la variable seleccionada en la grilla
        Private Sub VisualizarTipoVariables(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim oNode As New TreeNode

            Try

                If dtgVariables9.Item(dtgVariables9.CurrentRowIndex, 1).ToString().Trim <> String.Empty Then

                    If dtEBC31001.Rows.Count > 0 Then

                        Dim rows As DataRow() = dtEBC31001.Select(g.CAMPOS.COMPONENTE & nIdComponente & " AND " & g.CAMPOS.CODIGO_VARIABLE & " = '" & dtgVariables9.Item(dtgVariables9.CurrentRowIndex, 1).ToString().Replace("'", "''") & "'")

                        If rows.Length > 0 Then
                            Dim row As DataRow = rows(0)
                            rows(0).Delete()
                            dtgVariables11.Update()
                            Exit Sub
                        End If
                    End If

                Else

                    MessageBox.Show(g.MENSAJES.SIN_VARIABLES_COMPONENTE, g.TITULOS.ADVERTENCIA, MessageBoxButtons.OK, MessageBoxIcon.Warning)

                End If

            Catch ex As Exception
                MessageBox.Show(g.MENSAJES.ERROR_INESPERADO & ex.TargetSite.Name & g.MENSAJES.ERROR_BASE & ex.Message, g.TITULOS.ERROR, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Sub

        Private Sub Txt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            Try

                If Not Char.IsLetter(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True

            Catch ex As Exception

                MessageBox.Show(g.MENSAJES.ERROR_INESPERADO & ex.TargetSite.Name & g.MENSAJES.ERROR_BASE & ex.Message, _
                    g.TITULOS.ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End Sub


        Private Sub CargarEBC31001(nIdEBC01435 As Integer)

            Dim drEBC01435 As DataRow
            Dim dtConceptoGasto, dtEBC01435 As DataTable

            Try

                lblLoading.Text = g.MENSAJES.CARGANDO_REGISTROS

                Application.DoEvents()


                dtEBC01435 = Data.SqlHelper.ExecuteDatatable(g.CONSULTAS.EBC01435 & nIdEBC01435, g.Config.SystemConnectionString)

                If dtEBC01435 IsNot Nothing AndAlso dtEBC01435.Rows.Count > 0 Then

                    drEBC01435 = dtEBC01435.Rows(0)

                    If Not IsDBNull(drEBC01435.Item(g.CAMPOS.ID_COMPONENTE)) AndAlso Not IsDBNull(drEBC01435.Item(g.CAMPOS.CD_ENTIDAD)) Then

                        If Not IsDBNull(drEBC01435.Item(g.CAMPOS.ID_CONCEPTO_GASTO)) AndAlso IsNumeric(drEBC01435.Item(g.CAMPOS.ID_CONCEPTO_GASTO)) AndAlso drEBC01435.Item(g.CAMPOS.ID_CONCEPTO_GASTO) > 0 Then

                            nConceptoGastoRef = CInt(drEBC01435.Item(g.CAMPOS.ID_CONCEPTO_GASTO))
                            sEstablecimiento = drEBC01435.Item(g.CAMPOS.CD_ESTABLECIMIENTO).ToString().Trim()

                            lblLoading.Text = g.MENSAJES.CARGANDO_VARIABLES

                            Application.DoEvents()

                            oDataEBC31001.SetDataAdapter_(g.CONSULTAS.CONCEPTO_GASTO & nConceptoGastoRef)

                            dtConceptoGasto = New DataTable(g.TABLAS.PROGRAMAS.CONCEPTO_GASTO)

                            oDataEBC31001.DataAdapter.Fill(dtConceptoGasto)

                            If dtConceptoGasto.Rows.Count > 0 Then

                                drEBC01435 = dtConceptoGasto.Rows(0)

                                If Not IsDBNull(drEBC01435.Item(g.CAMPOS.TX_TITULO_PROPUESTA)) AndAlso drEBC01435.Item(g.CAMPOS.TX_TITULO_PROPUESTA).ToString().Trim() <> String.Empty Then

                                    lblLoading.Text = g.MENSAJES.CARGANDO_COLUMNAS

                                    Application.DoEvents()

                                    sTituloPropuesta = drEBC01435.Item(g.CAMPOS.TX_TITULO_PROPUESTA).ToString().Trim()

                                    oDataEBC31001.SetDataAdapter_(g.CONSULTAS.EBC31002 & sTituloPropuesta)

                                    Dim dt As New DataTable(g.TABLAS.PROGRAMAS.EBC31002)

                                    oDataEBC31001.DataAdapter.Fill(dt)

                                    If dt.Columns.Count > 0 Then

                                        For Each col As DataColumn In dt.Columns

                                            If Not IsColumnDisabled(col.ColumnName.Trim()) Then

                                                If Not Core.ModFunciones.isReservedName(col.ColumnName.Trim) OrElse _
                                                col.ColumnName.Trim.ToUpper = g.CAMPOS.COLUMNA_EXCEPTUADA Then
                                                    Dim Linea As New TreeNode
                                                    Linea.Text = Trim(col.ColumnName.Trim)
                                                    Linea.Tag = Trim(col.ColumnName.Trim)
                                                    Me.ColumnasTreeView.Nodes().Add(Linea)

                                                End If
                                            End If
                                        Next

                                        dtgVariables16.DataSource = dt

                                        dtgColumnas.DataSource = dt

                                    Else
                                        MessageBox.Show(g.MENSAJES.SIN_COLUMNAS_VARIABLE, g.TITULOS.ERROR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    End If

                                Else
                                    MessageBox.Show(g.MENSAJES.SIN_TITULO_PROPUESTA, g.TITULOS.ERROR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If

                            Else
                                MessageBox.Show(g.MENSAJES.SIN_REGISTROS_CONCEPTO & nConceptoGastoRef & g.MENSAJES.SUFIJO_REGISTROS, g.TITULOS.ERROR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If

                        Else
                            MessageBox.Show(g.MENSAJES.SIN_COD_COMPONENTE, g.TITULOS.ADVERTENCIA, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If

                    Else
                        MessageBox.Show(g.MENSAJES.SIN_COD_ESTABLECIMIENTO, g.TITULOS.ADVERTENCIA, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Else
                    MessageBox.Show("No fueron recuperados registros de la(s) relación(es) " & g.TABLAS.PROGRAMAS.EBC01435 & " ID.RELACIÓN = " & nIdComponente & " ...", g.TITULOS.ADVERTENCIA, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            Catch ex As Exception

                MessageBox.Show(g.MENSAJES.ERROR_INESPERADO & ex.TargetSite.Name & g.MENSAJES.ERROR_BASE & ex.Message, _
                    g.TITULOS.ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        End Sub

        Private Sub CargarGrillaDetalle()

            Dim tcsQuery0002(3) As DataGridTextBoxColumn

            'Grilla
            Try

                oDataEBC31002 = New Data.CLS_DATA(g.Config.SystemConnectionString)

                oDataEBC31002.SetDataAdapter_(g.CONSULTAS.POR_COMPONENTE & nIdComponente & " ORDER BY " & g.CAMPOS.CODIGO_VARIABLE)

                dtEBC31002 = New DataTable(g.TABLAS.PROGRAMAS.EBC31002)

                oDataEBC31002.DataAdapter.Fill(dtEBC31002)

                If dtEBC31002.Rows.Count > 0 Then

                    btnQuitarComponente11.Visible = True

                    btnAgregar.Enabled = False
                    btnClonar.Enabled = False
                    btnQuitar.Enabled = False

                    HayVariables = True


                End If

                'TABLA DE VARIABLES

                Dim colCodigoVariable As New CLS_GridColumnEnable(1)

                With colCodigoVariable
                    .HeaderText = g.ETIQUETAS.codigo
                    .MappingName = "CD_VARIABLE"
                    .NullText = String.Empty
                    .ReadOnly = True
                    .Editable = False
                    .Width = (dtgDetalle.Width - ((dtgDetalle.Width - dtgDetalle.RowHeaderWidth) * 0.6 + 5)) - dtgDetalle.RowHeaderWidth
                End With

                tsQuery0002.GridColumnStyles.Add(colCodigoVariable)

                tcsQuery0002(1) = New DataGridTextBoxColumn()

                tcsQuery0002(1).HeaderText = g.ETIQUETAS.descripcion
                tcsQuery0002(1).MappingName = g.CAMPOS.ID_ITEM_CATG
                tcsQuery0002(1).NullText = String.Empty
                tcsQuery0002(1).ReadOnly = True
                tcsQuery0002(1).Width = (dtgDetalle.Width - ((dtgDetalle.Width - dtgDetalle.RowHeaderWidth) * 0.8 + 5)) - dtgDetalle.RowHeaderWidth

                tsQuery0002.GridColumnStyles.Add(tcsQuery0002(1))

                tcsQuery0002(2) = New DataGridTextBoxColumn()

                tcsQuery0002(2).HeaderText = g.ETIQUETAS.etiqueta
                tcsQuery0002(2).MappingName = g.CAMPOS.ETIQUETA
                tcsQuery0002(2).TextBox.MaxLength = 200
                tcsQuery0002(2).NullText = g.CAMPOS.NULO_SIN_ETIQUETA
                tcsQuery0002(2).Width = (dtgDetalle.Width - ((dtgDetalle.Width - dtgDetalle.RowHeaderWidth) * 0.6 + 5)) - dtgDetalle.RowHeaderWidth

                tsQuery0002.GridColumnStyles.Add(tcsQuery0002(2))

                AddHandler tcsQuery0002(2).TextBox.KeyDown, AddressOf TxtEtiqueta_KeyDown
                AddHandler tcsQuery0002(2).TextBox.DoubleClick, AddressOf TxtEtiqueta_DoubleClick

                tsQuery0002.MappingName = dtEBC31002.TableName

                dtgDetalle.TableStyles.Clear()

                dtgDetalle.TableStyles.Add(tsQuery0002)

                ' bind to the Data 
                dtgDetalle.DataSource = dtEBC31002
            Catch ex As Exception

                MessageBox.Show(g.MENSAJES.ERROR_INESPERADO & ex.TargetSite.Name & g.MENSAJES.ERROR_BASE & ex.Message, _
                    g.TITULOS.ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End Sub

        Private Sub CargarGrillaCategorias()

            Dim tcsQuery0003(3) As DataGridTextBoxColumn

            Try

                oDataEBC01465 = New Data.CLS_DATA(g.Config.SystemConnectionString)

                oDataEBC01465.SetDataAdapter_(g.CONSULTAS.POR_COMPONENTE & nIdComponente & g.CONSULTAS.FILTRO_CATEGORIAS)

                dtEBC01465 = New DataTable(g.TABLAS.PROGRAMAS.EBC01465)

                oDataEBC01465.DataAdapter.Fill(dtEBC01465)

                If dtEBC01465.Rows.Count > 0 Then

                    btnQuitarComponente11.Visible = True

                    HayVariables = True


                End If

                Dim colCodigoCategoria As New CLS_GridColumnEnable(Me.tsQuery0004.GridColumnStyles.Count)

                With colCodigoCategoria
                    .Editable = False
                    .HeaderText = g.ETIQUETAS.codigo
                    .MappingName = "CD_VARIABLE"
                    .NullText = String.Empty
                    .ReadOnly = True
                    .Width = 130
                End With
                Me.tsQuery0004.GridColumnStyles.Add(colCodigoCategoria)

                tcsQuery0003(1) = New DataGridTextBoxColumn()

                tcsQuery0003(1).HeaderText = (g.ETIQUETAS.ordinal)
                tcsQuery0003(1).MappingName = (g.CAMPOS.ID_ITEM_CATG)
                tcsQuery0003(1).NullText = (String.Empty)
                tcsQuery0003(1).Alignment = HorizontalAlignment.Center
                tcsQuery0003(1).Width = 35

                Me.tsQuery0004.GridColumnStyles.Add(tcsQuery0003(1))

                AddHandler tcsQuery0003(1).TextBox.KeyPress, AddressOf TxtNumero_KeyPress
                AddHandler tcsQuery0003(1).TextBox.Leave, AddressOf TxtOrdinal_Leave

                tcsQuery0003(2) = New DataGridTextBoxColumn()

                tcsQuery0003(2).HeaderText = g.ETIQUETAS.descripcion
                tcsQuery0003(2).MappingName = g.CAMPOS.ETIQUETA
                tcsQuery0003(2).NullText = String.Empty
                tcsQuery0003(2).TextBox.MaxLength = 200
                tcsQuery0003(2).Width = 130

                Me.tsQuery0004.GridColumnStyles.Add(tcsQuery0003(2))

                AddHandler tcsQuery0003(2).TextBox.KeyPress, AddressOf Txt_KeyPress

                If dtEBC01465.Columns.Contains(g.CAMPOS.FL_VISUALIZAR) Then

                    Dim colVisible As New DataGridBoolColumn() ' VISUALIZAR
                    With colVisible
                        .HeaderText = g.ETIQUETAS.Visualizar
                        .MappingName = g.CAMPOS.FL_VISUALIZAR
                        .NullText = String.Empty
                        .NullValue = True
                        .AllowNull = False
                        .Width = 65
                    End With

                    Me.tsQuery0004.GridColumnStyles.Add(colVisible)

                End If

                Dim colHorizonte As New DataGridBoolColumn()

                With colHorizonte
                    .HeaderText = g.ETIQUETAS.horizonte
                    .MappingName = g.CAMPOS.FL_VALOR_HORIZONTAL
                    .NullText = String.Empty
                    .NullValue = False
                    .AllowNull = False
                    .Width = 50
                End With

                Me.tsQuery0004.GridColumnStyles.Add(colHorizonte)


                Me.tsQuery0004.MappingName = dtEBC01465.TableName

                Me.dtgVariables11.TableStyles.Clear()

                Me.dtgVariables11.TableStyles.Add(tsQuery0004)

                ' bind to the Data 
                Me.dtgVariables11.DataSource = dtEBC01465
                dtEBC01465.DefaultView.AllowNew = False
                dtEBC01465.DefaultView.AllowDelete = False

            Catch ex As Exception

                MessageBox.Show(g.MENSAJES.ERROR_INESPERADO & ex.TargetSite.Name & g.MENSAJES.ERROR_BASE & ex.Message, _
                    g.TITULOS.ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
        End Sub


        Private Sub CargarVariables()
            Try

                oDataEBC01466 = New Data.CLS_DATA(g.Config.SystemConnectionString)


                oDataEBC01466.SetDataAdapter_(g.CONSULTAS.POR_COMPONENTE & nIdComponente & g.CONSULTAS.FILTRO_VARIABLES)

                dtEBC01466 = New DataTable(g.TABLAS.PROGRAMAS.EBC01466)

                oDataEBC01466.DataAdapter.Fill(dtEBC01466)

                For Each row As DataRow In dtEBC01466.Rows
                    Dim Linea As New TreeNode

                    Linea.Text = Trim(row.Item("CD_VARIABLE"))
                    Linea.Tag = Trim(row.Item("CD_VARIABLE"))

                    Me.VariablesTreeView.Nodes().Add(Linea)
                    Me.btnQuitar.ImageIndex = 1
                Next
            Catch ex As Exception
                MessageBox.Show(g.MENSAJES.ERROR_INESPERADO & ex.TargetSite.Name & g.MENSAJES.ERROR_BASE & ex.Message, g.TITULOS.ERROR, _
                             MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
#End Region
    End Class
End Namespace
