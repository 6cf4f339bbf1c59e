' Validation helpers for an eBook form: they check the product grid before a document is produced,
' highlight mismatching cells and lock the form's editable controls. Each entry point reaches the
' form late-bound through an Object parameter, so member names such as grdProductos, txtNumFacts,
' txtArticulo and tpa are resolved only at run time. Rows are taken from the grid's DataTable. The
' cell-painting helpers are then given a running row index, which assumes that the nth current
' DataTable row is the nth grid row. Each method reports its own errors with a message box and
' then returns a failing value.
Imports System.Runtime.CompilerServices
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess

Partial Public Class BookEventHandlers


#Region "Compras"

    ''' <summary>
    ''' Valida que existe algún renglón en la tabla para generar una factura
    ''' </summary>
    ''' <remarks>Valida la existencia de los registros del grid</remarks>
    Public Shared Function ComprasValidDocument(ByVal eBookForm As Object) As Boolean
        Dim grdProductos As DataGridView
        Dim isvalid As Boolean
        Dim status As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
        Dim dr As DataRow()
        Dim dru As DataRow()
        Dim Dr1 As DataRow
        Dim IntCostoTotal As Double
        Dim IntImporte As Double
        Dim tipodocto As String
        Dim NumDctos As Integer
        Try

            grdProductos = CType(eBookForm.grdProductos, DataGridView)
            ' More than one grid row passes straight on to the document checks. Exactly one row is
            ' inspected. Zero rows are rejected with a message.
            If grdProductos.RowCount > 1 Then
            ElseIf grdProductos.RowCount = 1 Then
                ' An empty-string Cant_Enc shows the "at least one article" message. A blank value
                ' made of spaces only returns isvalid, which is never assigned and so is False,
                ' with no message.
                If String.Empty <> grdProductos.Rows(0).Cells("Cant_Enc").Value Then
                    If grdProductos.Rows(0).Cells("Cant_Enc").Value.ToString.Trim = String.Empty Then
                        Return isvalid
                    End If
                Else
                    MessageBox.Show(" Se Requiere  Por lo menos un articulo")
                    Return False
                End If
            Else
                MessageBox.Show(" Se Requiere  Por lo menos un articulo")
                Return False
            End If
            ' Loads the "ENC" book as document 1. Row 0 of its dtEnc names, in CL_FACTS,
            ' INVENTARIO and SALIDAS, which document number each of the three checks below applies
            ' to.
            status = New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New CLS_Book().GetBook("ENC"))
            status.SetNumDocto(1)
            ' CInt throws on a non-numeric txtNumFacts. The catch then shows a message and the
            ' function ends without a Return, yielding False.
            NumDctos = CInt(eBookForm.txtNumFacts.Text.ToString.Trim)
            tipodocto = eBookForm.txtArticulo.Text.ToString.Trim

            If status.dtEnc IsNot Nothing Then
                If status.dtEnc.Rows.Count > 0 Then
                    ' Compares the document number as text with the configured value, so a
                    ' txtNumFacts of "3" runs the price check only when CL_FACTS holds "3".
                    If NumDctos.ToString = status.dtEnc.Rows(0)("CL_FACTS") Then
                        ' An empty filter and sort with CurrentRows returns every row that is not
                        ' deleted, in table order.
                        dr = CType(grdProductos.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                        If dr IsNot Nothing AndAlso dr.Length > 0 Then
                            For i As Integer = 0 To dr.Length - 1
                                Dr1 = CType(dr(i), DataRow)
                                Dim strArticulo As String = Dr1("Descrip").ToString
                                Try
                                    ' A DBNull or non-numeric price falls into the catch and
                                    ' becomes 0. The row is then rejected just as a real zero
                                    ' price would be.
                                    IntCostoTotal = CDbl(Dr1("preciou")) 'Precio Unitario
                                Catch

                                    IntCostoTotal = 0.0#
                                End Try
                                If IntCostoTotal = 0.0# Then
                                    MessageBox.Show(String.Format("El articulo {0} debe tener un precio Unitario mayor que 0 (Cero)", strArticulo))
                                    Return False
                                End If
                            Next i
                        End If
                    End If
                End If
            End If


            If status.dtEnc IsNot Nothing Then
                If status.dtEnc.Rows.Count > 0 Then
                    If NumDctos.ToString = status.dtEnc.Rows(0)("INVENTARIO") Then
                        If grdProductos.Columns("ExisAlmacen").Visible Then
                            dr = CType(grdProductos.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                            If dr IsNot Nothing AndAlso dr.Length > 0 Then
                                For Each Dr1 In dr
                                    Dim strArticulo As String = Dr1("Descrip").ToString
                                    Dim IntCantidadInventario As Double = CDbl(Dr1("Inventario"))
                                    Dim IntExiste As Double = CDbl(Dr1("ExisAlmacen"))
                                    Dim IntCantEnc As Double = CDbl(Dr1("cant_enc"))
                                    ' Rows are rewritten before the comparison. Rows processed
                                    ' before a failing row keep their changes. For example,
                                    ' Inventario 10 and ExisAlmacen 7 give Producto 3, and
                                    ' Inventario is then overwritten with 7.
                                    Dr1("Producto") = IntCantidadInventario - IntExiste
                                    Dr1("pedido") = Dr1("Salidas")
                                    Dr1("Inventario") = Dr1("ExisAlmacen")
                                    ' Stock greater than the quantity sent rejects the row. For
                                    ' example, ExisAlmacen 7 with cant_enc 5 fails, while 5 with 5
                                    ' passes. A DBNull in any of these numeric columns makes CDbl
                                    ' throw, which ends in the catch.
                                    If IntExiste > IntCantEnc Then
                                        MsgBox("La cantidad del Renglon " & strArticulo & " NO PUEDE SER MAYOR A LA CANTIDAD DEL INVENTARIO", MsgBoxStyle.OkOnly)
                                        Return False
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If
            End If

            If status.dtEnc IsNot Nothing Then
                If status.dtEnc.Rows.Count > 0 Then
                    If NumDctos.ToString = status.dtEnc.Rows(0)("SALIDAS") Then
                        If grdProductos.Columns("Salidas").Visible Then
                            dru = CType(grdProductos.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                            ' These totals are declared outside the loop. A row with DBNull in
                            ' Salidas keeps the previous row's value.
                            Dim SalidaTotales As Integer = 0
                            Dim IntImp As Double = 0.0#
                            If dru IsNot Nothing AndAlso dru.Length > 0 Then
                                For Each Dr1 In dru

                                    ' For a txtArticulo of "ReqNoValid", the outgoing quantity is
                                    ' copied into Inventario before the row is checked.
                                    If tipodocto = "ReqNoValid" Then
                                        Dr1("Inventario") = Dr1("Salidas")
                                    End If
                                    Dim strArticulo As String = Dr1("Descrip").ToString
                                    If Not IsDBNull(Dr1("Salidas")) Then SalidaTotales = CInt(Dr1("Salidas").ToString)
                                    If Not IsDBNull(Dr1("Salidas")) Then IntImporte = CDbl(Dr1("Salidas"))
                                    If Not IsDBNull(Dr1("cant_enc")) Then IntImp = CDbl(Dr1("Cant_Enc").ToString) Else IntImp = 0.0#

                                    ' A row with outgoing quantity but no quantity sent is
                                    ' rejected. For example, Salidas 4 with cant_enc 0 or DBNull
                                    ' fails, while Salidas 0 with cant_enc 0 passes.
                                    If IntImp = 0 AndAlso SalidaTotales > 0 Then
                                        MsgBox("Por favor Verifique el Renglon " & strArticulo & " No puede ir en Cero en este Documento", MsgBoxStyle.OkOnly)
                                        Return False
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If
            End If
            ' Reached only when every check that applies to this document number has passed.
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format(" Error al validar factura del EScoreview {0}", ex.Message))
        End Try
    End Function

    ''' <summary>Funcion que compara los valores correspondientes a ViewCode
    ''' contra la cantidad que se envia al almacen y marca
    ''' los que no son correspondientes </summary>
    ''' <param name="code">Identificador del registro en ViewCode</param>
    ''' <property name="PrecioUnitario">precio unitario del articulo del grid</property>
    ''' <property name="numFila">Numero de la fila a comparar</property>
    ''' <remarks>Obtiene las equivalencias de cada producto</remarks>
    Public Shared Function PintaCamposErroneos(ByVal code As Object, ByRef grdProductos As DataGridView, ByVal numFila As Integer,
                                            ByVal nombreTabla As String, ByVal PrecioUnitario As Double, ByVal Diferencia As Double) As Integer
        ' Returns how many of the two checks failed for the row, from 0 to 2. Any exception yields
        ' 1, so the caller still counts the row as an error.
        Dim Errores As Integer = 0
        Dim rojo As New DataGridViewCellStyle
        rojo.BackColor = Color.Yellow
        Dim verde As New DataGridViewCellStyle
        verde.BackColor = Color.YellowGreen
        Dim amarillo As New DataGridViewCellStyle
        amarillo.BackColor = Color.Orange
        Dim ConContador As Integer = 0

        Dim result As Double = 0D

        Try
            ' The column name comes from nombreTabla and is placed into the SQL text as is. Only
            ' the barcode value is quoted, with single quotes doubled.
            Dim obj As Object = SqlHelper.ExecuteScalar(String.Format("select " + nombreTabla + " from ViewCode with (nolock) where Barcode = '{0}'", Convert.ToString(code).Replace("'", "''")),
                            LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            ' A DBNull result leaves result at 0. When no row matches, obj is Nothing, IsDBNull
            ' returns False, and obj.ToString throws into the catch, which returns 1.
            If Not IsDBNull(obj) Then
                result = CDbl(obj.ToString)
            End If
            ' Both values are rounded to 4 decimals before comparing, so 2.00004 and 2 count as
            ' equal. A mismatch turns cant_enc yellow.
            If Math.Round(result, 4) <> Math.Round(CDbl(grdProductos("cant_enc", numFila).Value), 4) Then
                grdProductos("cant_enc", numFila).Style = rojo
                ConContador += 1
            End If

            'Pintará de y verde y amarillo zonas con contenido erroneo.
            If PrecioUnitario = 0 And Not Diferencia = 0 Then
                ' A zero unit price together with a non-zero difference turns preciou
                ' yellow-green.
                grdProductos("preciou", numFila).Style = verde
                ConContador += 1
            End If
            Errores = ConContador

        Catch ex As Exception
            MessageBox.Show(String.Format(" Error. {0}", ex.Message))
            Errores = 1
        End Try
        Return Errores
    End Function

    ''' <summary>Funcion que compara la existencia en almacen
    ''' contra la cantidad que se envia y marca
    ''' los que no son correspondientes </summary>
    ''' <param name="code">Identificador del registro en ViewCode</param>
    ''' <remarks>Obtiene las equivalencias de cada producto</remarks>
    Public Shared Function PintaCamposAdvertencias(ByVal code As Object, ByRef grdProductos As DataGridView, ByVal numFila As Integer,
                                        ByVal nombreTabla As String, ByVal PrecioUnitario As Double) As Integer
        ' Returns 1 when the row's stock differs from the quantity sent and 0 otherwise. An
        ' exception also yields 1.
        Dim Errores As Integer = 0
        Dim amarillo As New DataGridViewCellStyle
        amarillo.BackColor = Color.Orange
        Dim ConContador As Integer = 0
        Try
            ' DBNull cells are written back into the grid as 0 before comparing, so this check
            ' alters the underlying data.
            If IsDBNull(grdProductos("ExisAlmacen", numFila).Value) Then
                grdProductos("ExisAlmacen", numFila).Value = 0
            End If

            If IsDBNull(grdProductos("cant_enc", numFila).Value) Then
                grdProductos("cant_enc", numFila).Value = 0
            End If

            ' Uses the same 4-decimal rounding as the quantity check. For example, ExisAlmacen 3
            ' against cant_enc 5 paints ExisAlmacen orange.
            If Math.Round(CDbl(grdProductos("ExisAlmacen", numFila).Value), 4) <> Math.Round(CDbl(grdProductos("cant_enc", numFila).Value), 4) Then
                grdProductos("ExisAlmacen", numFila).Style = amarillo
                ConContador += 1
            End If
            Return ConContador

        Catch ex As Exception
            MessageBox.Show(String.Format(" Error. {0}", ex.Message))
            Errores = 1
        End Try
        Return Errores
    End Function

    ''' <summary>Evento encargado de validar las existencias
    ''' del producto contra el grid de productos generados en voz alta</summary>
    ''' <remarks>Compara valores del grid de productos vs ED</remarks>
    Public Shared Function InventValidInventarioFisico(ByVal eBookForm As Object) As Boolean
        Dim counter As Integer = 0
        Dim warnings As Integer = 0
        Dim data As New DataTable
        Dim grdProductos As DataGridView
        Dim Drw As DataRow
        Dim nombreTabla As String

        Dim PrecioUnitario As Double = 0D
        Dim Diferencia As Double = 0D
        Try
            ' Reads the ViewCode column name from DocBooks record 10. If that record is missing,
            ' Rows(0) throws and the catch returns False.
            nombreTabla = SqlHelper.ExecuteDatatable("select nombretablavc from DocBooks with (nolock) where iddocbook = 10", LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString).Rows(0)("nombretablavc").ToString.Trim

            grdProductos = CType(eBookForm.grdProductos, DataGridView)
            ' A grid with one row or fewer is rejected before any row is checked.
            If grdProductos.RowCount <= 1 Then
                MessageBox.Show(" No Hay Productos Listos Para Procesar ")
                InventValidInventarioFisico = False
                Exit Function
            End If
            Dim r As DataRow() = CType(grdProductos.DataSource, DataTable).Select(String.Empty, String.Empty,
                                                                                      DataViewRowState.CurrentRows)
            If r IsNot Nothing AndAlso r.Length > 0 Then
                'espera realizar las dos validaciones,asignar el contador e
                'ir asignando el color en las validaciones.
                Dim contPrecioU As Integer = 0
                Dim contDif As Integer = 0
                For Each Drw In r
                    ' The descrip text is what gets looked up as the Barcode in ViewCode.
                    Dim CodeUM As String = Drw("descrip").ToString
                    ' Diferencia is declared outside the loop, so a DBNull Diferencia cell
                    ' reuses the value from the previous row. A DBNull price counts as 0.
                    If Not IsDBNull(Drw("preciou")) Then PrecioUnitario = CDbl(Drw("preciou")) Else PrecioUnitario = 0D
                    If Not IsDBNull(Drw("Diferencia")) Then Diferencia = CDbl(Drw("Diferencia"))
                    ' The row index passed here is contPrecioU, which advances once per DataTable
                    ' row, together with contDif.
                    Dim iError As Integer = PintaCamposErroneos(CodeUM, grdProductos, contPrecioU, nombreTabla, PrecioUnitario, Diferencia)

                    If iError > 0 Then
                        counter = counter + 1
                    End If
                    ' contPrecioU and contDif always hold the same value and both track the grid
                    ' row position.
                    contPrecioU += 1

                    Dim iAdv As Integer = PintaCamposAdvertencias(CodeUM, grdProductos, contDif, nombreTabla, PrecioUnitario)
                    If iAdv > 0 Then
                        warnings = warnings + 1
                    End If
                    contDif += 1
                Next
            End If

            ' Any row that fails a price or quantity check rejects the whole document, after all
            ' rows have been painted.
            If counter > 0 Then
                MsgBox(String.Format("Verique que todos los campo remarcados en {0} sean iguales,  verifique que todos los productos tengan precio y cantidades enviadas para la factura, verifique que todos los productos cuenten con inventario en almacen (rojo) y (verde). Intente nuevamente", "blanco"), MsgBoxStyle.OkOnly)
                counter = 0
                Return False
            End If
            If warnings > 0 Then
                ' Rows with only stock mismatches do not block the document. The user decides
                ' whether to continue.
                If MsgBox(String.Format("Algunos campos mostrados en {0} se modificaron con el valor de ViewCode , verifique que los datos sean correctos. Desea continuar?", "blanco"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Return True
                Else
                    Return False
                End If
            End If
            Return True

        Catch ex As Exception
            MessageBox.Show(String.Format("No es posible continuar debido a la siguiente descripcion de error:{0}", ex.Message))
            Return False
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Locks the form's detail controls when the first grid row's Name is a positive number, for
    ''' example "12". A blank, non-numeric or zero Name leaves the form untouched.
    ''' </summary>
    Public Shared Sub AldeviaDisableServiceControls(ByVal eBookForm As Object)

        Try
            If ((Not eBookForm Is Nothing) AndAlso (Not eBookForm.grdProductos Is Nothing) AndAlso (Not eBookForm.grdProductos.DataSource Is Nothing) AndAlso (eBookForm.grdProductos.DataSource.Rows.Count > 0)) Then

                With eBookForm

                    If ((Not String.IsNullOrEmpty(.grdProductos.DataSource.Rows(0)("Name").ToString.Trim)) AndAlso (IsNumeric(.grdProductos.DataSource.Rows(0)("Name")) AndAlso (CInt(.grdProductos.DataSource.Rows(0)("Name")) > 0) AndAlso (.tpa.Controls) IsNot Nothing)) Then

                        ' The type test is exact, so a class derived from TabControl or Panel
                        ' matches neither branch and nothing is changed.
                        If (GetType(TabControl) Is .tpa.Controls.GetType) Then

                            For Each oPage As Object In CType(.tpa.Controls, System.Windows.Forms.TabControl).TabPages
                                ' Passing True marks each control on every tab page read-only and
                                ' disables panels, following the rules in SetControlsEditable.
                                SetControlsEditable(oPage, True)
                            Next

                        ElseIf (GetType(System.Windows.Forms.Panel) Is .tpa.Controls.GetType) Then

                            SetControlsEditable(.tpa.Controls, True)

                        End If

                    End If
                End With
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("AldeviaDisableServiceControls:  {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Metodo encargado de obtener los controles de un contenedor especificado, y para cada uno de ellos validar si aplica un enable a true/false
    ''' </summary>
    Private Shared Sub SetControlsEditable(ByVal ViewEbookControls As Object, ByVal Enabled As Boolean)
        Try

            If (Not ViewEbookControls Is Nothing) Then
                ' Controls whose trimmed, upper-cased name appears here keep their current state.
                Dim Ignore_Controls As New ArrayList

                Ignore_Controls.Add("DOCUMENTOS")
                Ignore_Controls.Add("TODOS")
                Ignore_Controls.Add("NX")
                Ignore_Controls.Add("COMENTARIOS")
                Ignore_Controls.Add("CL_MONEDAS")
                Ignore_Controls.Add("ANEXOS")
                Ignore_Controls.Add("FACTURAS")
                Ignore_Controls.Add("CL_FACTS")
                Ignore_Controls.Add("CL_FACTURAS")
                Ignore_Controls.Add("VISIBLEENCABEZADO_CL_FACTS")
                Ignore_Controls.Add("BCL_FACTS")
                Ignore_Controls.Add("BCL_FACTURAS")
                Ignore_Controls.Add("LB_COM_NUM_FACTURA")
                Ignore_Controls.Add("LB_CL_MONEDAS")
                Ignore_Controls.Add("BT_CL_MONEDAS")

                ' The container is accessed late-bound, so it only needs a Controls member. A
                ' Nothing container is skipped with no message.
                For Each c As Object In ViewEbookControls.Controls
                    ' Controls named in the list are skipped and all others are changed.
                    ' Names are trimmed and upper-cased before the lookup, so a list entry only
                    ' matches if it is written in upper case.
                    If Ignore_Controls.Contains(c.name.ToString.Trim.ToUpper) Then
                        Continue For
                    End If

                    ' For panels the flag is inverted, so passing True disables a panel while
                    ' marking the other controls read-only.
                    If c.GetType.Name.Trim.ToUpper = "PANEL" Then
                        c.Properties.Enabled = Not (Enabled)
                    End If

                    ' Every unlisted control must expose Properties.ReadOnly. The first control
                    ' without it raises an error, and the controls after it in the loop are left
                    ' unchanged.
                    c.Properties.ReadOnly = Enabled

                Next

            End If

        Catch ex As Exception
            ' Any error stops processing at that control and is reported under this method's name.
            MessageBox.Show(String.Format("SetControlsEditable:  {0}", ex.Message))
        End Try

    End Sub


End Class
