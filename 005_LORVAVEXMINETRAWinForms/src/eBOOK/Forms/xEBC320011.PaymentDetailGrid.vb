' Runs the payment-detail grid of the xEBC320011 form, backed by a DataTable read from a
' per-document SQL table. Loading happens in three steps: _FncLoadDatosGenerales creates the table
' if needed and fills _Tabla, _FncLoadControls binds the grid to it sorted by COD_CARACTERISTICA,
' and _FncLoadListas reads levels and the header table from _MyControl. Each step runs only while
' _BuscarInformacion is True, and each clears that flag on failure so the later steps are skipped.
' A right-click on the grid stores the clicked row in _RegistroUpdate, which the delete and insert
' handlers then use, so the mouse handler must run before either menu action.
Imports MINETRA.CORE
Imports MINETRA.CORE.[FUNCTION]
Imports MINETRA.LOGIC
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.FORMS
Imports LORVAVEX.MINETRA.CoreFoundation.FORMS.COREForm
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]
Namespace eBook.Forms
    Partial Public Class xEBC320011
        Inherits eBookGeneralRibbonForm

        Private COL_ID As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
#Region "CAMPOS"
        Private _CodigoEBCIferencia As Integer
        ''' <summary>
        ''' In-memory copy of the generated table. The grid shows it through DefaultView, and the
        ''' insert handlers renumber its rows through Select.
        ''' </summary>
        Private _Tabla As DataTable
        Private _tblNiveles As DataTable
        Private _TblWorkSpaces As DataTable
        Private _tblObrasEBC As DataTable
        Private _TblControl As DataTable
        ''' <summary>
        ''' Gate shared by every loading step. It is set to False by any failure or missing data,
        ''' and later steps then do nothing.
        ''' </summary>
        Private _BuscarInformacion As Boolean
        Private _MyControl As CLS_TABLEROCONTROL
        Private _MyTab_Enc As String
        Private _DAT As CLS_DATA
        ''' <summary>
        ''' Data-source row index captured on the last right-click. It is the position used by
        ''' DELETE_Click, ADD_Click and _FncAgregaConceptos.
        ''' </summary>
        Private _RegistroUpdate As Integer
#End Region
#Region "GRILLA"
        ''' <summary>
        ''' Lets through only digits and control keys such as Backspace. Setting Handled on any
        ''' other key stops it from reaching the editor.
        ''' </summary>
        Private Sub txtGD_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
            If Char.IsControl(e.KeyChar) = False AndAlso Char.IsDigit(e.KeyChar) = False Then
                e.Handled = True
            End If
        End Sub
        ''' <summary>
        ''' Sums VALORPRODUCTO over the whole table and assigns Total + 100 as the code of the
        ''' focused row, but only when that row's code is still blank. For example, values 50 and 70
        ''' give Total 120, so the code is 220. A null or non-numeric sum leaves Total at 0, and
        ''' CType rounds a decimal sum to an integer.
        ''' </summary>
        Private Sub GC_DETALLES_1_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
            Dim Total As Integer = 0
            Dim oRes As Object = CType(GC_DETALLES_1.DataSource, DataView).Table.Compute("SUM(VALORPRODUCTO)", String.Empty)
            If Not oRes Is Nothing Then
                If Not IsDBNull(oRes) Then
                    If IsNumeric(oRes) Then
                        Total = CType(oRes, Integer)
                    End If
                End If
            End If
            If GridView3.GetFocusedRowCellDisplayText(COD_CARACTERISTICA) = String.Empty Then
                GridView3.SetFocusedRowCellValue(COD_CARACTERISTICA, Total + 100)
            End If
        End Sub
        ''' <summary>
        ''' Acts on right-clicks only. GetDataSourceRowIndex turns the visual row handle into the
        ''' data index, which can differ because the view is sorted. The menu is cleared and rebuilt
        ''' on every click so its handlers do not pile up.
        ''' </summary>
        Private Sub GridView3_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)

            Dim Hit As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            Hit = GridView3.CalcHitInfo(e.X, e.Y)
            If e.Button = Windows.Forms.MouseButtons.Right Then
                GridView3.SelectRow(Hit.RowHandle)
                _RegistroUpdate = GridView3.GetDataSourceRowIndex(Hit.RowHandle)
                ContextMenuStrip1.Items.Clear()
                ContextMenuStrip1.Items.Add("Eliminar Pago", My.Resources.Delete, AddressOf DELETE_Click)
                ContextMenuStrip1.Items.Add("Adicionar Pago", Nothing, AddressOf ADD_Click)
                ContextMenuStrip1.Show(VGc_Detalles, VGc_Detalles.PointToClient(MousePosition))
                ' ContextMenuStrip.Show returns without waiting for a choice, so the highlight is
                ' removed as soon as the menu appears. The stored _RegistroUpdate is what the menu
                ' handlers use.
                GridView3.UnselectRow(Hit.RowHandle)
            End If
        End Sub
        Private Sub DELETE_Click(sender As Object, e As EventArgs)
            Try
                ' Guards against a stale index if rows were removed since the right-click.
                If _RegistroUpdate < GridView3.DataSource.Table.Rows.Count Then
                    Try
                        ' DataSource is reached through late binding as a DataView.
                        ' Item(index).Row gives the DataRow behind the visible row.
                        Dim oRowDEL As DataRow = CType(GridView3.DataSource.Item(_RegistroUpdate).Row, DataRow)
                        If MessageBox.Show("¿Desea Eliminar el Detalle? ", "Advertencia", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ' Delete only marks the row in the DataTable, and no database write
                            ' happens here. An error in this inner block is discarded without a
                            ' message.
                            oRowDEL.Delete()
                        End If
                    Catch ex As Exception
                    End Try
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.Message)
            End Try
        End Sub

        Private Sub ADD_Click(sender As Object, e As EventArgs)
            Try
                ' Same stale-index guard as deletion, but measured against the view count.
                If _RegistroUpdate < GridView3.DataSource.Count Then
                    Try
                        Dim CodCaracteristica As Integer = CInt(CType(GridView3.DataSource.Item(_RegistroUpdate).Row, DataRow).Item("COD_CARACTERISTICA"))
                        ' Every row whose code is at or above the clicked row's code moves up by 100
                        ' before the new row is added. For example, with a clicked code of 200,
                        ' rows 200, 300 and 400 become 300, 400 and 500, and the new row takes code 200.
                        Dim arrAux As DataRow() = _Tabla.Select("COD_CARACTERISTICA>=" & CStr(CodCaracteristica))
                        If arrAux Is Nothing = False Then
                            If arrAux.Length > 0 Then
                                For i As Integer = 0 To arrAux.Length - 1
                                    arrAux(i).Item("COD_CARACTERISTICA") += 100
                                Next
                            End If
                        End If
                        ' The new row gets empty strings for the NOT NULL text columns and no
                        ' VALORPRODUCTO. It takes the code the clicked row had before the shift.
                        Dim NewRow As DataRow = GridView3.DataSource.Table.NewRow
                        NewRow("COD_PROD_CARACTERISTICA") = String.Empty
                        NewRow("NOM_PROD_CARACTERISTICA") = String.Empty
                        NewRow("COD_DETALLE") = String.Empty
                        NewRow("COD_CARACTERISTICA") = CodCaracteristica
                        ' InsertAt places the row in the Rows collection. The grid's order still
                        ' comes from the COD_CARACTERISTICA sort.
                        GridView3.DataSource.Table.Rows.InsertAt(NewRow, _RegistroUpdate)
                    Catch ex As Exception
                    End Try
                End If
            Catch ex As Exception
                MessageBox.Show("No se pudo Agregar los Detalles del Pago " + ex.TargetSite.Name.Trim + " " + ex.Message, "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
        ''' <summary>
        ''' Inserts a concept row with the given code, product and value. Only codes strictly
        ''' greater than the given one move up by 100, so a row that already has that code keeps it
        ''' alongside the new one. For example, with code 200, rows 300 and 400 become 400 and 500.
        ''' </summary>
        Private Sub _FncAgregaConceptos(ByVal pstrCodCaracteristica As Integer, ByVal pstrCodProducto As String, ByVal pstrNomProducto As String, pcurValorProducto As String)
            Try
                Dim arrAux As DataRow() = _Tabla.Select("COD_CARACTERISTICA>" & CStr(pstrCodCaracteristica))
                If arrAux Is Nothing = False Then
                    If arrAux.Length > 0 Then
                        For i As Integer = 0 To arrAux.Length - 1
                            arrAux(i).Item("COD_CARACTERISTICA") += 100
                        Next
                    End If
                End If
                Dim NewRow As DataRow = GridView3.DataSource.Table.NewRow
                NewRow("COD_PROD_CARACTERISTICA") = pstrCodProducto
                NewRow("NOM_PROD_CARACTERISTICA") = pstrNomProducto
                NewRow("COD_DETALLE") = String.Empty
                NewRow("COD_CARACTERISTICA") = pstrCodCaracteristica
                ' The value arrives as a string and is converted to the column's type on
                ' assignment. Text that cannot convert raises an error, which the Catch reports.
                NewRow("VALORPRODUCTO") = pcurValorProducto
                GridView3.DataSource.Table.Rows.InsertAt(NewRow, _RegistroUpdate)
            Catch ex As Exception
                MessageBox.Show("No se pudo Agregar los Detalles del Pago " + ex.TargetSite.Name.Trim + " " + ex.Message, "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
#End Region
#Region "INFORMACION MOVIMIENTOS"
        ''' <summary>
        ''' Resolves the document's table name through CLS_TABLEROCONTROL, creates that table on
        ''' first use, and reads all its rows into _Tabla. It also leaves _MyControl set for
        ''' _FncLoadListas.
        ''' </summary>
        Private Sub _FncLoadDatosGenerales()
            Dim MyCodigoGenerado As String
            Try
                If _BuscarInformacion Then
                    Me.Cursor = Windows.Forms.Cursors.WaitCursor
                    If Not SplashScreenManager1.IsSplashFormVisible Then
                        SplashScreenManager1.ShowWaitForm()
                    End If
                    SplashScreenManager1.SetWaitFormCaption("Cargando")
                    SplashScreenManager1.SetWaitFormDescription("Por favor, espere")
                    Application.DoEvents()
                    _MyControl = New CLS_TABLEROCONTROL(_CodigoEBCIferencia, True)
                    MyCodigoGenerado = _MyControl.ARCHIVOCONFIGURACION
                    SetProgramMessage(String.Format("Documento {0}", MyCodigoGenerado))
                    If MyCodigoGenerado <> String.Empty Then
                        ' OBJECT_ID is NULL when no such object exists, so the table is created
                        ' only once. The name is placed straight into the SQL text, so it must be
                        ' a valid table identifier.
                        SqlHelper.ExecuteNonQuery("IF (OBJECT_ID('" & MyCodigoGenerado & "')  IS NULL)" &
                                                  "BEGIN " &
                                                  "   CREATE TABLE " & MyCodigoGenerado & "(" &
                                                  "       COD_DETALLE VARCHAR(250) NOT NULL, " &
                                                  "       COD_PROD_CARACTERISTICA VARCHAR(250) NOT NULL, " &
                                                  "       NOM_PROD_CARACTERISTICA VARCHAR(MAX) NULL, " &
                                                  "       COD_MOVIMIENTO VARCHAR(250) NOT NULL, " &
                                                  "       COD_CARACTERISTICA INT NOT NULL, " &
                                                  "       VALORPRODUCTO DECIMAL(18,2)) " &
                                                  "END ", CONFIG.SystemConnectionString)
                        _DAT = New CLS_DATA(CONFIG.SystemConnectionString)
                        CType(_DAT, CLS_SQL_DATA).SetDataAdapter_("SELECT * FROM " & MyCodigoGenerado)
                        _Tabla = New DataTable("TEMP_MOVIMIENTODETALLECLI")
                        Try
                            ' On a failed fill, _Tabla stays as the new, empty table and the flag
                            ' stops the later steps.
                            CType(_DAT, CLS_SQL_DATA).DataAdapter.Fill(_Tabla)
                        Catch ex As Exception
                            MessageBox.Show("No se pudo Obtener Información del Movimiento " + MyCodigoGenerado + ".", "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            _BuscarInformacion = False
                        End Try
                        If _Tabla IsNot Nothing Then
                            ' ESTADO is not part of the schema created above. It applies only to
                            ' tables that already have it, and makes new rows default to True.
                            If _Tabla.Columns.Contains("ESTADO") Then
                                _Tabla.Columns("ESTADO").DefaultValue = True
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("No se pudo Cargar Información del Movimiento " + ex.TargetSite.Name.Trim + " " + ex.Message, "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Error)
                _BuscarInformacion = False
            Finally
                ' The Finally runs on success, on error and on the early skip, so the cursor and
                ' wait form are always restored.
                Me.Cursor = Windows.Forms.Cursors.Default
                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.CloseWaitForm()
                End If
                Application.DoEvents()
            End Try
        End Sub
        Private Sub _FncLoadControls()
            Try
                If _BuscarInformacion Then

                    ' The admin band is shown only in advanced mode.
                    gridbands_management_Adm.Visible = Me.AdvancedMode

                    GC_DETALLES_1.DataSource = _Tabla.DefaultView
                    ' Sorting the DefaultView by code sets the order the rows appear in, whatever
                    ' their position in the DataTable.
                    _Tabla.DefaultView.Sort = "COD_CARACTERISTICA"
                End If
            Catch ex As Exception
                MessageBox.Show("No se pudo Mostrar la Información." + ex.TargetSite.Name.Trim + " " + ex.Message, "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Error)
                _BuscarInformacion = False
            Finally
                Me.Cursor = Windows.Forms.Cursors.Default
                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.CloseWaitForm()
                End If
                Application.DoEvents()
            End Try
        End Sub
        ''' <summary>
        ''' Needs _MyControl from _FncLoadDatosGenerales. It reads the levels, builds a
        ''' comma-separated Criterio from them, loads the header table and then calls
        ''' _FncLoadTblObras.
        ''' </summary>
        Private Sub _FncLoadListas()
            Try
                If _BuscarInformacion Then
                    Me.Cursor = Windows.Forms.Cursors.WaitCursor
                    If Not SplashScreenManager1.IsSplashFormVisible Then
                        SplashScreenManager1.ShowWaitForm()
                    End If
                    SplashScreenManager1.SetWaitFormCaption("Cargando Listas")
                    SplashScreenManager1.SetWaitFormDescription("Por favor, espere")
                    Application.DoEvents()
                    _tblNiveles = _MyControl.GetNiveles
                    Dim Criterio As String = String.Empty
                    ' A missing or empty level list stops loading. The Return still passes through
                    ' Finally, which closes the wait form.
                    If _tblNiveles Is Nothing OrElse _tblNiveles.Rows.Count <= 0 Then
                        MessageBox.Show("El Centro de Documentación no cuenta con Niveles ", "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        _BuscarInformacion = False
                        Return
                    End If
                    _tblNiveles.Rows(0).Item("DES_NIVEL").ToString.Trim()
                    ' Every level adds its DES_NIVEL. A TAX_BAS level with a CAMPO_ADICIONAL also
                    ' adds that field. For example, levels A (TAX_BAS, extra X) and B give
                    ' "A,X,B,".
                    For Each oRow As DataRow In _tblNiveles.Rows
                        If oRow("TIPO_CARACTERISTICA").ToString.Trim = "TAX_BAS" Then
                            If oRow("CAMPO_ADICIONAL").ToString.Trim <> String.Empty Then
                                Criterio = Criterio + oRow("DES_NIVEL").ToString.Trim + "," + oRow("CAMPO_ADICIONAL").ToString.Trim + ","
                            Else
                                Criterio = Criterio + oRow("DES_NIVEL").ToString.Trim + ","
                            End If
                        Else
                            Criterio = Criterio + oRow("DES_NIVEL").ToString.Trim + ","
                        End If
                    Next
                    ' CONCEPTOS
                    If Not SplashScreenManager1.IsSplashFormVisible Then
                        SplashScreenManager1.ShowWaitForm()
                    End If
                    SplashScreenManager1.SetWaitFormCaption("Cargando Productos")
                    SplashScreenManager1.SetWaitFormDescription("Por favor, espere")
                    Application.DoEvents()
                    _MyTab_Enc = _MyControl.WorkSpace.Book.TAB_ENC
                    ' Drops the trailing comma, so "A,X,B," becomes "A,X,B". The check above
                    ' guarantees at least one row, so the string holds at least one comma.
                    Criterio = Mid(Criterio, 1, Criterio.Length - 1)
                    ' Reads as (_MyTab_Enc = String.Empty) = False, so the branch runs when a
                    ' header table name exists.
                    If _MyTab_Enc = String.Empty = False Then
                        Dim T_ENC As String = "SELECT * FROM " & _MyTab_Enc & " WHERE DESCRIPCION IS NOT NULL"
                        ' Loads only the header rows whose DESCRIPCION is not null.
                        _TblWorkSpaces = SqlHelper.ExecuteDatatable(T_ENC, CONFIG.SystemConnectionString)
                    Else
                        MessageBox.Show("El Centro de Documentación no Especificado.", "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        _BuscarInformacion = False
                        Return
                    End If
                    Me._FncLoadTblObras()
                End If
            Catch ex As Exception
                MessageBox.Show("No se pudo Cargar las Listas " + ex.TargetSite.Name.Trim + " " + ex.Message, "Mensaje", MessageBoxButtons.OK, MessageBoxIcon.Error)
                _BuscarInformacion = False
            Finally
                Me.Cursor = Windows.Forms.Cursors.Default
                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.CloseWaitForm()
                End If
                Application.DoEvents()
            End Try
        End Sub

#End Region
    End Class
End Namespace
