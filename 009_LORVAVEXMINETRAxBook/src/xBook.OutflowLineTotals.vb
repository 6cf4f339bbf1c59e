' Recalculates the totals of an inventory outflow form each time a detail row is edited.
' ProcessOutflowRow takes the form and its detail grid and checks the current row through
' Inventarios_ValidaUnidadSalida and ValidateRowQuantity. It then fills the row's total and
' discount amount cells and sums those cells over every grid row. The sums, the general discount
' and the tax feed the form's SubTotal, DescuentoGeneral, MontoIva, Total and ReferenciaPedido
' fields. Total minus the withholding and discount fields becomes MontoPago. The result is False
' only when one of the two validations fails or an exception is caught.
Imports LORVAVEX.MINETRA

Partial Public Class xBook

    ''' <summary>
    ''' Returns True when grid is not a DataGridView, when the row lacks quantity, item or price, or
    ''' when the sale type is rejected, so callers treat those cases as accepted even though no
    ''' total was recalculated.
    ''' </summary>
    Private Shared Function ProcessOutflowRow(ByVal formulario As Object, ByVal grid As Object) As Boolean
        Dim grdDetalle As DataGridView
        Try
            Try
                grdDetalle = CType(grid, DataGridView)
            Catch ex As Exception
                ProcessOutflowRow = True
                Exit Function
            End Try

            ' Work starts only once both quantity and item are filled; Convert.ToString turns
            ' DBNull into an empty string, so the Trim test already rejects it before IsDBNull
            ' runs.
            If Convert.ToString(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.Cantidad).Value).Trim <> String.Empty AndAlso Not IsDBNull(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.Cantidad).Value) _
               AndAlso Convert.ToString(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.IdItem).Value).Trim <> String.Empty AndAlso Not IsDBNull(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.IdItem).Value) Then
                ' The unit check runs before the sale type test, so a bad unit blocks the row even
                ' on a form whose sale type would be rejected.
                If Not Inventarios_ValidaUnidadSalida(formulario, grid) Then
                    ProcessOutflowRow = False
                    Exit Function
                End If

                Dim strTipoVenta As String = formulario.Campos.Value(Inventarios_Campos.TipoVenta).ToString.Trim
                ' An empty or VentaExenta sale type shows a notice and returns True, leaving every
                ' grid cell and form total as it was.
                If strTipoVenta = String.Empty Or strTipoVenta = VentaExenta Then
                    MessageBox.Show(msg_tipo_venta_no_valido, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    ProcessOutflowRow = True
                    Exit Function
                End If

                Dim MontoIVAItem As Double = 0.0
                Dim ReferenciaPedido As Double = 0.0
                Dim MontoDescuentoItem As Double = 0.0
                Dim MontoDescuentoGeneral As Double = 0.0
                Dim SubTotal As Double = 0.0
                Dim MontoIVAUnidad As Double = 0.0
                Dim MontoTotal As Double = 0.0
                Dim DescuentoGeneral As Double = 0.0

                Dim strTipoDescuentoGeneral As String = formulario.Campos.Value(Inventarios_Campos.TipoDescuentoGeneral).ToString.Trim
                Dim PorDescuentoGeneral As Double = 0.0
                ' The form-level value defaults to 0 when blank; under MontoExonerado below it is
                ' used as a fixed amount rather than a percentage.
                If Not String.IsNullOrEmpty(formulario.Campos.Value(Inventarios_Campos.PorDescuentoGeneral)) Then
                    PorDescuentoGeneral = CDbl(formulario.Campos.Value(Inventarios_Campos.PorDescuentoGeneral))
                End If

                'Capturamos los Datos que Ingreso el Usuario
                Dim Cantidad As Double = 0.0
                Dim PrecioUnidad As Double = 0.0
                Dim MontoTotalItem As Double = 0.0
                Dim PorcIVA As Double = 0.0

                ' Price must also be present here; without it the calculations are skipped, yet
                ' the method still returns True at the end.
                If Convert.ToString(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.Cantidad).Value).Trim <> String.Empty AndAlso _
                   Convert.ToString(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.PrecioUnidad).Value).Trim <> String.Empty AndAlso _
                   Not IsDBNull(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.Cantidad).Value) AndAlso _
                   Not IsDBNull(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.PrecioUnidad).Value) AndAlso _
                   Convert.ToString(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.IdItem).Value).Trim <> String.Empty AndAlso _
                   Not IsDBNull(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.IdItem).Value) Then

                    If Not ValidateRowQuantity(formulario, grid) Then
                        ProcessOutflowRow = False
                        Exit Function
                    End If

                    ' Non-numeric text in either cell makes CDbl throw, which lands in the outer
                    ' Catch and ends the function with False after an error message.
                    Cantidad = CDbl(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.Cantidad).Value)
                    PrecioUnidad = CDbl(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.PrecioUnidad).Value)
                    Dim strTipoDescuento As String = formulario.Campos.Value(Inventarios_Campos.TipoDescuento).ToString.Trim

                    ' The tax rate and the current tax field fall back to 0 on any conversion
                    ' failure; MontoIVAUnidad keeps the form's existing tax unless a discount type
                    ' below replaces it.
                    Try
                        PorcIVA = CDbl(formulario.Campos.Value(Inventarios_Campos.PorcIVA).ToString.Trim)
                    Catch
                        PorcIVA = 0.0
                    End Try

                    Try
                        MontoIVAUnidad = CDbl(formulario.Campos.Value(Inventarios_Campos.MontoIva).ToString.Trim)
                    Catch
                        MontoIVAUnidad = 0.0
                    End Try

                    'Realizamos los Calculos
                    'Calculo el Total del Item
                    MontoTotalItem = Cantidad * PrecioUnidad
                    ' The row total is written to the grid before the loop, so the sum below
                    ' already includes the edited row's new value; for example, quantity 3 at
                    ' price 12.5 gives 37.5.
                    grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.Total).Value = Math.Round(MontoTotalItem, 5)

                    Dim PorDescuentoItem As Double = 0.0
                    Dim PorDescuentoGeneralFila As Double = 0.0
                    If Not IsDBNull(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.PorDescuentoItem).Value) Then
                        PorDescuentoItem = CDbl(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.PorDescuentoItem).Value)
                    End If

                    If Not IsDBNull(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.PorDescuentoGeneral).Value) Then
                        PorDescuentoGeneralFila = CDbl(grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.PorDescuentoGeneral).Value)
                    End If

                    ' Both discounts are percentages of quantity times price, rounded to 5
                    ' decimals; with 10 in PorDescuentoItem the example row gets 3.75.
                    MontoDescuentoItem = Math.Round(((PorDescuentoItem / 100) * (Cantidad * PrecioUnidad)), 5)
                    MontoDescuentoGeneral = Math.Round(((PorDescuentoGeneralFila / 100) * (Cantidad * PrecioUnidad)), 5)

                    grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.MontoDescuentoItem).Value = MontoDescuentoItem
                    grdDetalle.CurrentRow.Cells(Inventarios_GridDetalle.MontoDescuentoGeneral).Value = MontoDescuentoGeneral

                    Dim ReferenciaPV As Double = 0.0
                    Dim ReferenciaPedidoItem As Double = 0.0
                    ' Every grid row is summed, and cells that cannot be converted count as 0.
                    ' MontoDescuento carries each row's Total, ReferenciaPV its item discount
                    ' amount and ReferenciaPedidoItem its general discount amount.
                    For Each FilaDetalle As DataGridViewRow In grdDetalle.Rows
                        Dim MontoDescuento As Double
                        Try
                            MontoDescuento = CDbl(FilaDetalle.Cells(Inventarios_GridDetalle.Total).Value)
                        Catch
                            MontoDescuento = 0.0
                        End Try

                        Try
                            ReferenciaPV = CDbl(FilaDetalle.Cells(Inventarios_GridDetalle.MontoDescuentoItem).Value)
                        Catch
                            ReferenciaPV = 0.0
                        End Try

                        Try
                            ReferenciaPedidoItem = CDbl(FilaDetalle.Cells(Inventarios_GridDetalle.MontoDescuentoGeneral).Value)
                        Catch
                            ReferenciaPedidoItem = 0.0
                        End Try

                        SubTotal = SubTotal + MontoDescuento
                        MontoIVAItem = MontoIVAItem + ReferenciaPV
                        ReferenciaPedido = ReferenciaPedido + ReferenciaPedidoItem
                    Next

                    ' A general discount type outside these three cases leaves DescuentoGeneral at
                    ' 0. For example, PorcExonerado with 5 on a SubTotal of 100 gives 5, while
                    ' MontoExonerado with 5 gives 5 whatever the SubTotal.
                    Select Case strTipoDescuentoGeneral
                        Case VentaExenta
                            DescuentoGeneral = 0.0
                        Case PorcExonerado
                            DescuentoGeneral = SubTotal * (PorDescuentoGeneral / 100)
                        Case MontoExonerado
                            DescuentoGeneral = PorDescuentoGeneral
                    End Select

                    ' Under PorcExonerado the tax is recomputed on the discounted subtotal and the
                    ' tax field is locked. With a SubTotal of 100, a general discount of 5 and a
                    ' rate of 13, the tax is 95 × 0.13 = 12.35. Discount types other than this one
                    ' and MontoExonerado keep the tax read from the form.
                    If strTipoDescuento = PorcExonerado Then
                        MontoIVAUnidad = (SubTotal - DescuentoGeneral) * (PorcIVA / 100)
                        formulario.Campos.SetFieldReadOnly(Inventarios_Campos.MontoIva, True)
                    End If

                    ' Under MontoExonerado the tax becomes the summed item discount amounts from
                    ' the grid.
                    If strTipoDescuento = MontoExonerado Then
                        MontoIVAUnidad = MontoIVAItem
                    End If

                    ' The summed row general discount amounts are added, while the form-level
                    ' DescuentoGeneral is subtracted; continuing the example with no row general
                    ' discounts, 100 + 12.35 - 5 = 107.35.
                    MontoTotal = SubTotal + MontoIVAUnidad - DescuentoGeneral + ReferenciaPedido
                    'Pasamos los Valores al Formulario
                    formulario.Campos.SetFieldValue(Inventarios_Campos.SubTotal, Math.Round(SubTotal, 5).ToString)
                    formulario.Campos.SetFieldValue(Inventarios_Campos.DescuentoGeneral, Math.Round(DescuentoGeneral, 5).ToString)
                    formulario.Campos.SetFieldValue(Inventarios_Campos.MontoIva, Math.Round(MontoIVAUnidad, 5).ToString)
                    formulario.Campos.SetFieldValue(Inventarios_Campos.Total, Math.Round(MontoTotal, 5).ToString)
                    formulario.Campos.SetFieldValue(Inventarios_Campos.ReferenciaPedido, Math.Round(ReferenciaPedido, 5).ToString)

                    ' Total is read back from the form after being set, so MontoPago starts from
                    ' the value rounded to 5 decimals; each deduction field that is null or empty
                    ' counts as 0.
                    Dim TotalItem As Double = CDbl(formulario.Campos.Value(Inventarios_Campos.Total))
                    Dim IvaAdicional As Double = CDbl(IIf(String.IsNullOrEmpty(formulario.Campos.Value(Inventarios_Campos.IvaAdicional)), 0, formulario.Campos.Value(Inventarios_Campos.IvaAdicional)))
                    Dim PercepcionIva As Double = CDbl(IIf(String.IsNullOrEmpty(formulario.Campos.Value(Inventarios_Campos.PercepcionIva)), 0, formulario.Campos.Value(Inventarios_Campos.PercepcionIva)))
                    Dim RetencionIva As Double = CDbl(IIf(String.IsNullOrEmpty(formulario.Campos.Value(Inventarios_Campos.RetencionIva)), 0, formulario.Campos.Value(Inventarios_Campos.RetencionIva)))
                    Dim RetencionRenta As Double = CDbl(IIf(String.IsNullOrEmpty(formulario.Campos.Value(Inventarios_Campos.RetencionRenta)), 0, formulario.Campos.Value(Inventarios_Campos.RetencionRenta)))
                    Dim DescuentoItem As Double = CDbl(IIf(String.IsNullOrEmpty(formulario.Campos.Value(Inventarios_Campos.DescuentoItem)), 0, formulario.Campos.Value(Inventarios_Campos.DescuentoItem)))
                    ' MontoPago is that Total minus additional tax, perception, both withholdings
                    ' and DescuentoItem, and it is written without rounding.
                    Dim MontoTotalPago As Double = TotalItem - IvaAdicional - PercepcionIva - RetencionIva - RetencionRenta - DescuentoItem

                    formulario.Campos.SetFieldValue(Inventarios_Campos.MontoPago, MontoTotalPago.ToString)
                End If
            End If
            ProcessOutflowRow = True
        Catch ex As Exception
            ' After the message the function ends with its default result, False, and any fields
            ' already written keep their new values.
            MsgBox(String.Format(ex_obtencion_detalle_factura, ex.Message))
        End Try
    End Function

End Class
