' Event handlers for an invoice form read field values, look up invoices, products and customers
' through ConsultarTablaSegura, and write the results back to the form or open the invoice payment
' screen. Each handler takes the form and its triggering source as Object, so member access is
' late-bound and any failure is caught and shown in a message box prefixed with "xBook.".
' ShowInvoicePayment picks a credit number from the invoice's payment state before calling
' Funciones.frmPagosAfacturas. The two price handlers map a selector value to one of three product
' price columns, and the others fill the customer name and copy credit terms.
Imports System.Data.SqlClient

Imports LORVAVEX.MINETRA.Herramientas
Imports LORVAVEX.MINETRA.xBook.Herramientas
Imports LORVAVEX.MINETRA.xBook.Iconografia
Imports LORVAVEX.MINETRA.xBook.ValidaDatos
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL

Partial Public Class xBook

    ''' <summary>
    ''' Returns True whenever no exception occurs, whether or not the payment screen was opened, and
    ''' returns False only after an exception has been reported.
    ''' </summary>
    Private Shared Function ShowInvoicePayment(ByVal frm As Object, ByVal origen As Object) As Boolean
        Dim _NumeroFactura As String = String.Empty
        Dim _TipoFactura As String = String.Empty
        ' Starts at NroSerieDesconocido so that an invoice whose payment state matches neither
        ' branch still passes a credit number.
        Dim _NumeroCredito As String = NroSerieDesconocido
        Dim _fecha As Date

        Try

            _fecha = Now

            ' If Detalle is Nothing, both values stay empty and the method returns True without
            ' querying.
            If frm.Datos.Detalle IsNot Nothing Then
                _NumeroFactura = frm.Datos.Detalle.ObtenerValor("txtNumeroFactura").ToString().Trim()
                _TipoFactura = frm.Datos.Detalle.ObtenerValor("cbxTipoFactura").ToString().Trim()
            End If

            ' VB's And evaluates both sides, and both the number and the type must be non-empty to
            ' continue.
            If Not String.IsNullOrEmpty(_NumeroFactura) And Not String.IsNullOrEmpty(_TipoFactura) Then

                Dim dt As DataTable = Nothing
                dt = ConsultarTablaSegura("SELECT FAC.Observaciones,FAC.EstadoFactura FROM FACTURAS AS FAC " +
                                          "WHERE FAC.IdNumeroFactura=@NumeroFactura",
                                          New SqlParameter("@NumeroFactura", _NumeroFactura))

                If dt IsNot Nothing Then

                    If dt.Rows.Count > 0 Then

                        Dim _estadoPago As String = String.Empty
                        Dim _observaciones As String = dt.Rows(0)("Observaciones").ToString().Trim()
                        _estadoPago = dt.Rows(0)("EstadoFactura").ToString().Trim()

                        ' Only invoices whose Observaciones text equals _acompraA_ reach the
                        ' payment screen; any other value falls through to Return True.
                        If _observaciones = _acompraA_ Then

                            Dim _r As DataTable = Nothing

                            ' Cash and credit invoices use different stored procedures, but both
                            ' read IdNumeroCredito from the first row; when the procedure returns
                            ' no rows, the default is kept.
                            If _estadoPago = PAGOEFECTIVO Then
                                _r = ConsultarTablaSegura("EXEC Management.spBuscarFc_porNumero @NumeroFactura, @TipoFactura",
                                                          New SqlParameter("@NumeroFactura", _NumeroFactura),
                                                          New SqlParameter("@TipoFactura", _TipoFactura))
                                If _r IsNot Nothing Then
                                    If _r.Rows.Count > 0 Then
                                        _NumeroCredito = _r.Rows(0)("IdNumeroCredito").ToString().Trim()
                                    End If
                                End If
                            End If

                            If _estadoPago = PAGOCREDITO Then
                                _r = ConsultarTablaSegura("EXEC Management.spBuscarFc_porNumeroAndCliente @NumeroFactura, @TipoFactura",
                                                          New SqlParameter("@NumeroFactura", _NumeroFactura),
                                                          New SqlParameter("@TipoFactura", _TipoFactura))
                                If _r IsNot Nothing Then
                                    If _r.Rows.Count > 0 Then
                                        _NumeroCredito = _r.Rows(0)("IdNumeroCredito").ToString().Trim()
                                    End If
                                End If

                            End If

                            ' A DBNull or blank IdNumeroCredito becomes an empty string through
                            ' ToString, so it is reset to NroSerieDesconocido here.
                            If _NumeroCredito.ToString().Trim() = String.Empty Then _NumeroCredito = NroSerieDesconocido

                            ' The date passed is the Now value captured when the handler started.
                            Funciones.frmPagosAfacturas(_NumeroFactura, _TipoFactura, _NumeroCredito, _fecha, True)

                            Return True

                        End If

                    End If

                End If

            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("xBook. " & ex.Message)

        End Try

        Return False

    End Function

    ''' <summary>
    ''' Always returns False; when it succeeds, its effect is the values written to the grid's
    ''' current row.
    ''' </summary>
    Private Shared Function RefreshGridRowPrice(ByVal _formulario As Object, ByVal origen As Object) As Boolean
        Try

            Dim _dgv As DataGridView = Nothing

            Dim _formulariook As String = String.Empty
            Dim _codigoProducto As String = String.Empty
            Dim _montoProducto As Double = 0

            If _formulario.Campos IsNot Nothing Then

                Try
                    ' A failed cast is reported here and execution continues, and the outer Catch
                    ' reports any later error.
                    _dgv = DirectCast(origen, DataGridView)
                Catch ex As Exception
                    MessageBox.Show(String.Format("xBook. {0}", ex.Message))
                End Try

                _formulariook = _formulario.Campos.ObtenerValor("cbxFormulario").ToString().Trim()

                ' A blank codigo cell leaves _codigoProducto empty, which skips the lookup below.
                If _dgv.CurrentRow.Cells("codigo").Value.ToString().Trim() <> String.Empty Then _codigoProducto = _dgv.CurrentRow.Cells("codigo").Value.ToString().Trim()

            End If


            If Not String.IsNullOrEmpty(_codigoProducto) Then

                ' Example: with cbxFormulario blank, the selector becomes _preciofactura_, so
                ' precio_venta is used and that selector is also written to the formulario cell.
                If String.IsNullOrEmpty(_formulariook) Then _formulariook = _preciofactura_
                Dim _textoprecio As String = _dgv.CurrentRow.Cells("precio").Value.ToString().Trim()

                Dim dt As DataTable = Nothing
                dt = ConsultarTablaSegura("SELECT * FROM Producto WHERE kardex_id=@kardex", New SqlParameter("@kardex", _textoprecio))

                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then

                        ' Each selector picks one price column. The text is converted to Double
                        ' implicitly, so a non-numeric price raises an error that the Catch
                        ' reports. A selector matching none of the three leaves the amount at 0,
                        ' which is still written to monto.
                        If _formulariook = _preciofactura_ Then _montoProducto = dt.Rows(0)("precio_venta").ToString().Trim()
                        If _formulariook = _rprecio_ Then _montoProducto = dt.Rows(0)("precio_recompra").ToString().Trim()
                        If _formulariook = _acompraA_ Then _montoProducto = dt.Rows(0)("precio_compra").ToString().Trim()

                        _dgv.CurrentRow.Cells("formulario").Value = _formulariook
                        _dgv.CurrentRow.Cells("monto").Value = _montoProducto

                    End If
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("xBook. {0}", ex.Message))

        End Try

        Return False

    End Function

    ''' <summary>
    ''' Uses the same price mapping as RefreshGridRowPrice, but works on the form's data sections
    ''' and writes PrecioUnitario in the detail; always returns False.
    ''' </summary>
    Private Shared Function ApplyProductPrice(ByVal _formulario As Object, ByVal origen As Object) As Boolean
        Try

            Dim _formulariook As String = String.Empty
            Dim _codigoProducto As String = String.Empty
            Dim _montoProducto As Double = 0

            If _formulario.Datos.Encabezado IsNot Nothing And _formulario.Datos.Detalle IsNot Nothing Then

                _formulariook = _formulario.Datos.Encabezado.ObtenerValor("NombreCliente").ToString().Trim()
                _codigoProducto = _formulario.Datos.Detalle.ObtenerValor("precio").ToString().Trim()

            End If


            ' Nothing is looked up or written when the detail's precio value is blank.
            If Not String.IsNullOrEmpty(_codigoProducto) Then

                If String.IsNullOrEmpty(_formulariook) Then _formulariook = _preciofactura_

                Dim dt As DataTable = Nothing
                dt = ConsultarTablaSegura("SELECT * FROM Producto WHERE kardex_id=@kardex", New SqlParameter("@kardex", _codigoProducto))

                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then

                        ' Example: with an empty selector defaulted to _preciofactura_,
                        ' PrecioUnitario receives precio_venta; a selector matching none of the
                        ' three writes 0.
                        If _formulariook = _preciofactura_ Then _montoProducto = dt.Rows(0)("precio_venta").ToString().Trim()
                        If _formulariook = _rprecio_ Then _montoProducto = dt.Rows(0)("precio_recompra").ToString().Trim()
                        If _formulariook = _acompraA_ Then _montoProducto = dt.Rows(0)("precio_compra").ToString().Trim()

                        _formulario.Datos.Detalle.AsignarValor("PrecioUnitario", _montoProducto)

                    End If
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("xBook. Precio del producto: {0}", ex.Message))

        End Try

        Return False

    End Function

    ''' <summary>
    ''' Fills the header's NombreCliente from Clientes only when the name is blank and IdCliente is
    ''' set, so a name already present is never overwritten; always returns False.
    ''' </summary>
    Private Shared Function FillCustomerName(ByVal _formulario As Object, ByVal origen As Object) As Boolean
        Try

            Dim _nombreCliente As String = String.Empty
            Dim _idCliente As String = String.Empty

            If _formulario.Datos.Encabezado IsNot Nothing Then

                _nombreCliente = _formulario.Datos.Encabezado.ObtenerValor("NombreCliente").ToString().Trim()
                _idCliente = _formulario.Datos.Encabezado.ObtenerValor("IdCliente").ToString().Trim()

                If String.IsNullOrEmpty(_nombreCliente) And Not String.IsNullOrEmpty(_idCliente) Then

                    Dim dt As DataTable = Nothing
                    dt = ConsultarTablaSegura("SELECT NombreCliente FROM Clientes WHERE IdCliente=@IdCliente", New SqlParameter("@IdCliente", _idCliente))

                    If dt IsNot Nothing Then
                        ' If no client row matches the id, the name stays blank.
                        If dt.Rows.Count > 0 Then

                            Dim _valor As String = String.Empty
                            _valor = dt.Rows(0)("NombreCliente").ToString().Trim()

                            _formulario.Datos.Encabezado.AsignarValor("NombreCliente", _valor)

                        End If
                    End If

                End If

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("xBook. Cliente: {0}", ex.Message))

        End Try

        Return False

    End Function

    ''' <summary>
    ''' Copies the credit deadline and day count into FechaLimitePago and DiasPlazo only for credit
    ''' payments; always returns False.
    ''' </summary>
    Private Shared Function UpdateRecordFields(ByVal _formulario As Object, ByVal origen As Object) As Boolean
        Try

            If _formulario.Formulario.Campos IsNot Nothing Then

                Dim _tipo As String = _formulario.Formulario.Campos.ObtenerValor("TipoPago").ToString().Trim()
                Dim _fechaLimite As String = _formulario.Formulario.Campos.ObtenerValor("FechaLimite").ToString().Trim()
                Dim _plazo As String = _formulario.Formulario.Campos.ObtenerValor("DiasCredito").ToString().Trim()

                If Not String.IsNullOrEmpty(_tipo) Then

                    ' Matching is case-insensitive through ToUpper, so "credito" also matches.
                    ' Other payment types leave the target fields unchanged rather than clearing
                    ' them.
                    If _tipo.ToString().ToUpper() = "CREDITO" Then
                        _formulario.Formulario.Campos.AsignarValor("FechaLimitePago", _fechaLimite)
                        _formulario.Formulario.Campos.AsignarValor("DiasPlazo", _plazo)
                    End If

                End If

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("xBook. Fecha límite de pago: {0}", ex.Message))

        End Try

        Return False

    End Function

    ''' <summary>
    ''' Runs a parameterized query on a new connection built from CONFIG.SystemConnectionString and
    ''' returns the filled table. It never returns Nothing: no rows give an empty table, and errors
    ''' propagate to the caller's Try block.
    ''' </summary>
    Private Shared Function ConsultarTablaSegura(ByVal consulta As String, ByVal ParamArray parametros() As SqlParameter) As DataTable
        Dim tabla As New DataTable()

        Using conexion As New SqlConnection(CONFIG.SystemConnectionString)
            Using comando As New SqlCommand(consulta, conexion)
                ' Values travel as SqlParameter objects rather than concatenated text, so quotes
                ' inside invoice numbers or codes do not alter the SQL statement.
                comando.Parameters.AddRange(parametros)
                Using adaptador As New SqlDataAdapter(comando)
                    ' Fill opens the closed connection and closes it again, and the Using blocks
                    ' dispose the adapter, command and connection even when Fill throws.
                    adaptador.Fill(tabla)
                End Using
            End Using
        End Using

        Return tabla
    End Function

End Class
