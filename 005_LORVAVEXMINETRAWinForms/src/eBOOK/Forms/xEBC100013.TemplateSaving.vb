Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls

Namespace eBook.Forms
Partial Public Class xEBC100013
    Inherits eBookGeneralRibbonForm

#Region "Private Methods"
    Private Sub guardarPlantilla()
        Dim intTemplateId As Integer = 0
        Dim lngx As String = String.Empty

        Try
            Me.Cursor = Cursors.WaitCursor
            P_WRN.Visible = True

            If Not bNuevoExcel Then
                actualizarLibroExcel()
                actualizarHojasExcel()
            End If

            P_WRN.Text = Global.y.a(183051544)
            Application.DoEvents()

            If txt_nombre.Text = String.Empty Then
                MessageBox.Show(Global.y.a(183051641), Global.y.a(183240714), MessageBoxButtons.OK, MessageBoxIcon.Information)
                txt_nombre.Focus()
                Exit Sub
            End If

            If Not bNuevaPlantilla Then
                If CLS_PLANTILLA.prilazaIfTemplateExists(txt_nombre.Text.Trim) Then
                    MessageBox.Show(Global.y.a(183051695), Global.y.a(183240714), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txt_nombre.Focus()
                    Exit Sub
                End If
            End If

            If tab_pLayout.TabPages(0).Controls.Count = 0 Then
                MessageBox.Show(Global.y.a(183051767), Global.y.a(183240714), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim sX1234 As String = DeterminarExistenciaCampo()
            If sX1234 <> String.Empty Then
                MessageBox.Show(String.Format(Global.y.a(183048718), sX1234), Global.y.a(183403545), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Not ValidadorUnicosCampo() Then
                Exit Sub
            End If

            restablecerSeleccion()

            pnlControles_.VerticalScroll.Value = 0
            pnlControles_.HorizontalScroll.Value = 0


            ' Actualizando
            If Not bNuevaPlantilla Then
                P_WRN.Text = Global.y.a(183048792)
                Application.DoEvents()

                If Not CLS_Datos_Plantilla Is Nothing Then
                    ' Fijando descripción del Libro Electrónico
                    CLS_Datos_Plantilla.Description = txt_nombre.Text

                    CLS_Datos_Plantilla.PnlHeight = tab_pLayout.Height

                    CLS_Datos_Plantilla.Pages = iPages

                    ' Verificando controles complementarios
                    Dim xExcelPage As TabPage
                    For Each xExcelPage In tab_pLayout.TabPages
                        For Each ctrX As Control In xExcelPage.Controls
                            If GetType(CTRL_ComplementaryDataGridView).Equals(ctrX.GetType) Then
                                ' Fijando dimensiones del control complementario de desgata
                                If CLS_Datos_Plantilla.ComplementaryControls Is Nothing Then CLS_Datos_Plantilla.ComplementaryControls = New List(Of EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo)
                                ' Ahora, fijando las propiedades del control
                                With CType(ctrX, CTRL_ComplementaryDataGridView)
                                    CLS_Datos_Plantilla.ComplementaryControls.Add(.ControlConfig)
                                End With
                            End If
                        Next
                    Next

                    ' Guardando informacion del libro electronico
                    CLS_Datos_Plantilla.Save()
                End If

                P_WRN.Text = Global.y.a(183048892)
                Application.DoEvents()
                grabarEstructuraTablas(CInt(dts_Ds.Tables(Global.y.a(183052186)).Rows(0).Item(Global.y.a(183056490))))

                P_WRN.Text = Global.y.a(183048860)
                Application.DoEvents()
                If Not bNuevoExcel Then
                    actualizarBD() 'Llamado al método que actualiza la base de datos
                End If
                MessageBox.Show(Global.y.a(183048903), Global.y.a(183049011), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                ' Insertando un nuevo libro
                intTemplateId = insertarNuevoExcel()
                CLS_CONFIGIMPORTEXCEL.replaceConfigInfo(intTemplateId, dataSonfig)
                CLS_EXCEL_IMPORT_CNF.replaceConfigInfo(intTemplateId, dts_sheetSonfig)
                MessageBox.Show(Global.y.a(183048968) & intTemplateId, Global.y.a(183049011), MessageBoxButtons.OK, MessageBoxIcon.Information)
                lngx = txt_nombre.Text.Trim

            End If

            P_WRN.Visible = False
            Application.DoEvents()

            tsdDescripcion.Enabled = True
            tsdDescripcion.Text = String.Empty
            txt_nombre.Text = String.Empty
            dts_Ds.Clear()
            tsdDescripcion.Focus()
            CLS_Datos_Plantilla = Nothing

            limpiarContenedor()
            limpiarArreglos()
            DialogResult = DialogResult.OK

            If Not bNuevoExcel Then
                If Not bImportInProgress Then
                    If Not bNuevaPlantilla Then
                        If intTemplateId > 0 Then
                            If Not lngx = String.Empty Then
                                If MessageBox.Show(Global.y.a(183049080), Global.y.a(183245817), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                                    ' Presentación del formulario de configuración de consultas
                                    Dim fX As New EC200020 With {.Book_Description = lngx}
                                    fX.txt_Descripcion.Text = lngx
                                    fX.TemplateId = intTemplateId
                                    fX.ShowDialog()
                                    fX.Dispose()

                                End If
                            End If
                        End If
                    End If
                Else
                    Dispose()
                End If
            Else
                Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(Global.y.a(183049128), ex.TargetSite.Name.Trim, ex.Message), Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            P_WRN.Visible = False
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End Try
    End Sub

    Private Sub grabarEstructuraTablas(ByVal intTemplateId As Integer)
        Dim objControl As Control
        Dim objControlTmp As CLS_Controles
        Dim lnxTextBoxColumn As CLS_TextBoxColumn
        Dim wxDta As New DataAccess.CLS_DATA(sLog)
        Dim intX As Integer = 0

        Try
            Try
                ' Actualizando: (Secction) Configuración de Tablas
                CType(Ds_Adp, DataAccess.CLS_SQL_DATA).DataAdapter.Update(dts_Ds.Tables(Global.y.a(183421528)))

                CType(Ds_adp_Grid, DataAccess.CLS_SQL_DATA).DataAdapter.Update(dts_Ds.Tables(Global.y.a(183053644)))

                CType(Ds_adp_DataXlm, DataAccess.CLS_SQL_DATA).DataAdapter.Update(dts_Ds.Tables(Global.y.a(183053657)))

            Catch ex As Exception
                MessageBox.Show(Global.y.a(183049108) + ex.Message + Global.y.a(183049189), Global.y.a(183282555), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

            End Try

            For Each ObjPageExcelT As TabPage In tab_pLayout.TabPages
                For Each objControl In ObjPageExcelT.Controls
                    If GetType(CLS_Controles).Equals(objControl.GetType) Then
                        objControlTmp = CType(objControl, CLS_Controles)

                        With objControlTmp
                            .ID_Plantilla = intTemplateId
                            .PAGEINDEX = intX

                            If objControlTmp.ID_Datos <> 0 Then
                                .Update_()
                            Else
                                If Not objControlTmp.Nombre.Trim = String.Empty Then .Insert()
                            End If
                        End With

                        objControlTmp = Nothing
                    ElseIf GetType(CTRL_ComplementaryDataGridView).Equals(objControl.GetType) Then
                        Dim cx As CTRL_ComplementaryDataGridView = CType(objControl, CTRL_ComplementaryDataGridView)
                        With cx.ControlConfig
                            .CoordX = cx.Location.X
                            .CoordY = cx.Location.Y
                            .ControlType = EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.DataGridViewControl
                            .Height = cx.Height
                            .Name = cx.Name
                            .PageIndex = CShort(intX)
                            .TemplateId = intTemplateId
                            Call New BusinessLayer.InternalBooks.CLS_ComplementaryTemplateControls().Save(cx.ControlConfig)
                        End With
                    ElseIf GetType(CTRL_ComplementaryLabelXtraUserControl).Equals(objControl.GetType) Then
                        Dim cx As CTRL_ComplementaryLabelXtraUserControl = CType(objControl, CTRL_ComplementaryLabelXtraUserControl)
                        With cx.ControlConfig
                            .CoordX = cx.Location.X
                            .CoordY = cx.Location.Y
                            .ControlType = EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.labelControl
                            .Height = cx.Height
                            .Width = cx.Width
                            .Name = cx.Name
                            .Caption = cx.lbl_Caption.Text
                            .PageIndex = CShort(intX)
                            .TemplateId = intTemplateId
                            Call New BusinessLayer.InternalBooks.CLS_ComplementaryTemplateControls().Save(cx.ControlConfig)
                        End With
                    End If
                Next
                intX += 1
            Next

            For Each lnxTextBoxColumn In TableStyle1.GridColumnStyles
                'Si tiene ID_Datos diferente de Cero Entonces es update, pues se recuperó de la BD
                If lnxTextBoxColumn.ID_Datos <> 0 Then
                    lnxTextBoxColumn.Update_()
                Else
                    lnxTextBoxColumn.ID_Plantilla = intTemplateId
                    'INSERT
                    If Not lnxTextBoxColumn.Nombre.Trim = String.Empty Then lnxTextBoxColumn.Insert_()
                End If
                lnxTextBoxColumn = Nothing
            Next

        Catch ex As Exception
            MessageBox.Show(String.Format(Global.y.a(183049155), ex.Message), Global.y.a(183282555), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub actualizarBD()
        Dim xstr As String
        Dim dtx As DataTable

        Try
            xstr = Global.y.a(183048229) & dts_Ds.Tables(Global.y.a(183052186)).Rows(0).Item(Global.y.a(183056490))
            dtx = SqlHelper.ExecuteDatatable(xstr, sLog)
            Dim drModelo As DataRow
            If Not dtx Is Nothing Then
                If dtx.Rows.Count > 0 Then

                    xstr = String.Format(Global.y.a(183048323), dtx.Rows(0).Item(Global.y.a(183027033)).ToString.Trim, dtx.Rows(0).Item(Global.y.a(183027115)).ToString.Trim)
                    Objdt_ModeloTablas = SqlHelper.ExecuteDatatable(xstr, sLog)

                    If Not Objdt_ModeloTablas Is Nothing Then
                        Dim drCambio() As DataRow = dtCambios.Select(Global.y.a(183048503), String.Empty, DataViewRowState.CurrentRows)
                        Dim drFila As DataRow
                        Dim z As Integer
                        For z = 0 To drCambio.Length - 1
                            drFila = drCambio(z)
                            If Not drFila.Item(Global.y.a(183053488)).ToString.Trim = String.Empty AndAlso Not drFila.Item(Global.y.a(183053442)).ToString.Trim = String.Empty Then
                                If ExisteCampo(drFila.Item(Global.y.a(183053442)).ToString.Trim) Then
                                    Select Case drFila.Item(Global.y.a(183053488)).ToString.Trim.ToUpper
                                        Case Global.y.a(183307476)
                                            For Each drModelo In dtx.Rows
                                                xstr = Global.y.a(183048452) & drModelo.Item(Global.y.a(183027033)).ToString.Trim & Global.y.a(183048472) & drFila.Item(Global.y.a(183053442)).ToString.Trim & Global.y.a(183252991)
                                                SqlHelper.ExecuteNonQuery(xstr, sLog)
                                                Contador_Campos(drFila.Item(Global.y.a(183053442)).ToString.Trim)
                                            Next

                                        Case Global.y.a(183328360)
                                            For Each drModelo In dtx.Rows
                                                xstr = Global.y.a(183048452) & drModelo.Item(Global.y.a(183027115)).ToString.Trim & Global.y.a(183048472) & drFila.Item(Global.y.a(183053442)).ToString.Trim & Global.y.a(183252991)
                                                SqlHelper.ExecuteNonQuery(xstr, sLog)
                                                Contador_Campos(drFila.Item(Global.y.a(183053442)).ToString.Trim)
                                            Next

                                    End Select
                                End If
                            End If
                        Next

                        Dim objControl As Object
                        Dim objControlTmp As CLS_Controles
                        Dim lnxTextBoxColumn As CLS_TextBoxColumn

                        'LAYOUT
                        'Agregando nuevos Campos
                        Dim ObjPageExcelT As TabPage

                        For Each ObjPageExcelT In tab_pLayout.TabPages
                            For Each objControl In ObjPageExcelT.Controls
                                If GetType(CLS_Controles).Equals(objControl.GetType) AndAlso objControl.ID_Datos = 0 AndAlso Not ExisteCampo(objControl.Nombre) Then
                                    For Each drModelo In dtx.Rows
                                        agregarCampoTabla(objControl, drModelo.Item(Global.y.a(183027033)).ToString.Trim)
                                    Next
                                End If
                            Next
                        Next

                        ' Agregando nuevas columnas de Tableros
                        For Each lnxTextBoxColumn In TableStyle1.GridColumnStyles
                            If lnxTextBoxColumn.ID_Datos = 0 AndAlso Not ExisteCampo(lnxTextBoxColumn.Nombre) Then
                                For Each drModelo In dtx.Rows
                                    agregarCampoTabla(lnxTextBoxColumn, drModelo.Item(Global.y.a(183027115)).ToString.Trim)
                                Next
                            End If
                        Next

                        'Modificando Campos
                        For Each ObjPageExcelT In tab_pLayout.TabPages
                            For Each objControl In ObjPageExcelT.Controls
                                If GetType(CLS_Controles).Equals(objControl.GetType) Then
                                    objControlTmp = CType(objControl, CLS_Controles)
                                    If objControlTmp.ID_Datos <> 0 Then
                                        If objControlTmp.TipoCampo = Global.y.a(183282184) OrElse objControlTmp.TipoCampo = Global.y.a(183282273) Then
                                            If objControlTmp.CambiaLongitud AndAlso objControlTmp.Longitud > 0 AndAlso
                                               Not objControlTmp.Nombre = String.Empty AndAlso ExisteCampo(objControlTmp.Nombre.ToString.Trim) Then
                                                ' Actualizar en la tabla de Datos
                                                For Each drFila In dtx.Rows
                                                    xstr = Global.y.a(183048452) & drFila.Item(Global.y.a(183027033)).ToString.Trim &
                                                           Global.y.a(183048562) & objControlTmp.Nombre.ToString.Trim & Global.y.a(183048517) &
                                                           If(objControlTmp.Longitud > 4000, Global.y.a(183048539), objControlTmp.Longitud) &
                                                           Global.y.a(183306183)
                                                    SqlHelper.ExecuteNonQuery(xstr, sLog)
                                                Next
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        Next

                        ' Modificando Tableros
                        For Each lnxTextBoxColumn In TableStyle1.GridColumnStyles
                            'Si tiene ID_Datos diferente de Cero Entonces es update, pues se recuperó de la BD
                            If lnxTextBoxColumn.ID_Datos <> 0 Then
                                If lnxTextBoxColumn.TipoCampo = Global.y.a(183282184) OrElse lnxTextBoxColumn.TipoCampo = Global.y.a(183282273) Then
                                    If lnxTextBoxColumn.CambiaLongitud AndAlso lnxTextBoxColumn.Longitud > 0 AndAlso
                                       Not lnxTextBoxColumn.Nombre = String.Empty AndAlso ExisteCampo(lnxTextBoxColumn.Nombre.ToString.Trim) Then
                                        For Each drFila In dtx.Rows
                                            xstr = Global.y.a(183048452) & drFila.Item(Global.y.a(183027115)).ToString.Trim & Global.y.a(183048562) &
                                                   lnxTextBoxColumn.Nombre.ToString.Trim & Global.y.a(183048517) &
                                                   If(lnxTextBoxColumn.Longitud > 4000, Global.y.a(183048539), lnxTextBoxColumn.Longitud) &
                                                   Global.y.a(183306183)
                                            SqlHelper.ExecuteNonQuery(xstr, sLog)
                                        Next
                                    End If
                                End If
                            End If
                        Next

                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Global.y.a(183048609) & ex.TargetSite.Name & Global.y.a(183282541) & ex.Message, Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
End Namespace
