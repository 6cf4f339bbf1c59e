' Field functions that Funcion_Avanzada_ and the *EventoDuracPrecio chains call.
' They follow their siblings in xBook.EventDurationRent, .SheetCellFunctions, .VillBanqDurationRent, .CustomerLookups and xBook_misc: each finds its fields the way its
' sibling does and writes the sum of the charges into the total.
Partial Public Class xBook

    ''' <summary>Duration, hall rent, then totals, as EventoDuracPrecio does, with the hour count of TecmDuracionEvento.</summary>
    Public Shared Function TecmEventoDuracPrecio(ByVal Book As Object, ByVal sender As Object) As Boolean
        TecmDuracionEvento(Book, sender)
        RentaSalon(Book, sender)
        Return Totales(Book, sender)
    End Function

    ''' <summary>Writes the sum of the charge fields (style "Costo_…") into the TOTAL field.</summary>
    Public Shared Function Totales(ByVal Book As Object, ByVal sender As Object) As Boolean
        Dim total As Decimal = 0
        Dim campoTotal As Object = Nothing
        Try
            If Book IsNot Nothing Then
                For Each contenedor As Object In CType(Book, Object).GetType().GetProperties()
                    For Each item As Object In CType(contenedor, Object).GetType().GetProperties()
                        If CType(item, Object).GetType().BaseType.Name.ToString.Trim = "AxHost" Then
                            Dim estilo As String = CStr(CType(item, Object).get_Font.Value)
                            If estilo = "TOTAL" Then
                                campoTotal = item
                            ElseIf estilo.StartsWith("Costo_") AndAlso IsNumeric(CType(item, Object).Text) Then
                                total += CDec(CType(item, Object).Text)
                            End If
                        End If
                    Next
                Next
            End If
            If campoTotal IsNot Nothing Then campoTotal.Text = total
            Return True
        Catch ex As Exception
            MessageBox.Show("Error 5235: No se pueden calcular los totales del evento: " + vbCr + ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>Writes the sum of the "Costo…" cells into the "Total" cell of the CamBanq sheets.</summary>
    Public Shared Function CamBanqTotales(ByVal Book As Object, ByVal sender As Object) As Boolean
        Dim total As Decimal = 0
        Dim celdaTotal As Object = Nothing
        Try
            If Book IsNot Nothing Then
                For Each x As Object In Book.Workbook.Sheets
                    For Each d As Object In x.Controls
                        If d.GetType.BaseType.Name.ToString.Trim = "Worksheet" Then
                            Dim dNombre As String = d.Parent.Name.ToString.Trim
                            If dNombre = "Total" Then
                                celdaTotal = d
                            ElseIf dNombre.StartsWith("Costo") AndAlso IsNumeric(d.Cell.Value) Then
                                total += CDec(d.Cell.Value)
                            End If
                        End If
                    Next
                Next
            End If
            If celdaTotal IsNot Nothing Then celdaTotal.Cell.Value = total
            Return True
        Catch ex As Exception
            MessageBox.Show("El sistema devolvio el siguiente error al calcular los totales: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>Writes the sum of the "txtCosto…" controls into "txtTotal" of the VillBanq sheets.</summary>
    Public Shared Function VillBanqTotales(ByVal Book As Object, ByVal sender As Object) As Boolean
        Dim total As Decimal = 0
        Dim txtTotal As Object = Nothing
        Try
            If Book IsNot Nothing Then
                For Each item As Object In Book.Workbook.Sheets
                    For Each xdato As Object In item.Columns
                        If xdato.GetType.BaseType.Name.ToString.Trim = "AxHost" Then
                            Dim nombre As String = xdato.Controls.Item.Site.Name
                            If nombre = "txtTotal" Then
                                txtTotal = xdato
                            ElseIf nombre.StartsWith("txtCosto") AndAlso IsNumeric(xdato.Text) Then
                                total += CDec(xdato.Text)
                            End If
                        End If
                    Next
                Next
            End If
            If txtTotal IsNot Nothing Then txtTotal.Text = total
            Return True
        Catch ex As Exception
            MessageBox.Show("Error al calcular los totales del evento: " + ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>Writes a lead time given in months (LEADTIME_MESES) as days (LEADTIME_DIAS), 30 days a month.</summary>
    Public Shared Function LeadTimeMonthsDaysUpdate(ByVal Book As Object, ByVal sender As Object) As Boolean
        Dim meses As Object = Nothing
        Dim dias As Object = Nothing
        Try
            If Book IsNot Nothing Then
                For Each contenedor As Object In CType(Book, Object).GetType().GetProperties()
                    For Each item As Object In CType(contenedor, Object).GetType().GetProperties()
                        If CType(item, Object).GetType().BaseType.Name.ToString.Trim = "AxHost" Then
                            Dim estilo As String = CStr(CType(item, Object).get_Font.Value)
                            If estilo = "LEADTIME_MESES" Then meses = item
                            If estilo = "LEADTIME_DIAS" Then dias = item
                        End If
                    Next
                Next
            End If
            If meses IsNot Nothing AndAlso dias IsNot Nothing AndAlso IsNumeric(meses.Text) Then dias.Text = CInt(meses.Text) * 30
            Return True
        Catch ex As Exception
            MessageBox.Show("Error al actualizar el tiempo de entrega: " + ex.Message)
            Return False
        End Try
    End Function

End Class
