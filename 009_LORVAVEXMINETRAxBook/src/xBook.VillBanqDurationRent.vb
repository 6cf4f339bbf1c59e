' Computes an event's length in days and a room rent figure for a banquet workbook. It scans every
' sheet's columns for hosted ActiveX controls, picks them out by site name, reads inputs from some
' and writes results into others. The duration step reads two date pickers and writes a day count
' into the txtDurac control. The rent step reads txtDurac back along with the rate and from-date
' fields, queries tblMenuItems, and writes a price into both daily-rent controls. Errors are shown
' in message boxes and end the method with False.
Imports LORVAVEX.EVRERA.DataAccess

Partial Public Class xBook

    ''' <summary>
    ''' Calls the three CamBanq steps in a fixed order, duration, then rent, then totals, passing
    ''' each the same Book and sender.
    ''' </summary>
    Public Shared Function CamBanqEventoDuracPrecio(ByVal Book, ByVal sender) As Boolean
        CamBanqDuracionEvento(Book, sender)
        CamBanqRentaSalon(Book, sender)
        CamBanqTotales(Book, sender)
    End Function

    ''' <summary>
    ''' Returns True once the day count is computed. It returns False only if something outside the
    ''' per-control Try blocks throws.
    ''' </summary>
    Public Shared Function VillBanqDuracionEvento(ByVal Book, ByVal sender) As Boolean
        Dim xdato
        Dim fechaini As DateTime
        Dim fechafin As DateTime
        Dim duracEvento As Integer
        Dim lyrExcel = Nothing

        Try
            If Not (Book Is Nothing) Then
                ' Checks every column of every sheet, but only objects whose base type is AxHost
                ' count as hosted controls. If several controls share a site name, the last one
                ' found wins.
                For Each item In Book.Workbook.Sheets
                    For Each xdato In item.Columns
                        If xdato.GetType.BaseType.Name.ToString.Trim = "AxHost" Then
                            Select Case xdato.Controls.Item.Site.Name
                                Case "DateTimePicker1"
                                    Try
                                        fechaini = CType(xdato.DateTimePicker, DateTimePicker).Value()
                                    Catch ex As Exception
                                        MessageBox.Show("La fecha de finalización de eventos" + ex.Message())
                                    End Try
                                Case "DateTimePicker2"
                                    Try
                                        fechafin = CType(xdato.DateTimePicker, DateTimePicker).Value()
                                    Catch ex As Exception
                                        MessageBox.Show("La fecha de inicio de eventos" + ex.Message())
                                    End Try
                                Case "txtDurac"
                                    Try
                                        ' Only the host is kept here. It is written after the
                                        ' scan, so both dates are known whatever the column order.
                                        lyrExcel = xdato
                                    Catch ex As Exception
                                        MessageBox.Show("La fecha de inicio de eventos" + ex.Message())
                                    End Try
                            End Select
                        End If
                    Next
                Next
            End If
            ' Adds one day to the end date, once, when the start is later. For example, a start on
            ' the 12th and an end on the 10th at the same time give an end of the 11th and a
            ' result of -1. If neither picker is found, both dates stay DateTime.MinValue and the
            ' result is 0.
            If fechaini > fechafin Then fechafin = DateAdd(DateInterval.Day, 1, fechafin)
            ' For example, a start on the 10th and an end on the 12th at the same time of day give
            ' 2.
            duracEvento = DateDiff("d", fechaini, fechafin)
            ' Skipped when no txtDurac control was found, so the computed value is then discarded.
            If Not IsNothing(lyrExcel) Then lyrExcel.Control.Value() = duracEvento
            Return True
        Catch ex As Exception
            MessageBox.Show("La fecha de inicio de eventos" + ex.Message() + " - " + ex.StackTrace())
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns False if a query or the final write throws. This includes the case where a
    ''' daily-rent control was never found, because its variable is still Nothing when it is written
    ''' to.
    ''' </summary>
    Public Shared Function VillBanqRentaSalon(ByVal Book, ByVal sender) As Boolean
        Dim xdato
        Dim cSQL As String
        Dim oDataTable As DataTable
        Dim Description As String
        Dim RoomCode As String
        Dim RentaAnterior As Integer
        Dim RentaDetActual
        Dim RentaDetAnterior
        Description = String.Empty
        RoomCode = String.Empty
        cSQL = String.Empty
        Try
            If Not (Book Is Nothing) Then
                For Each item In Book.Workbook.Sheets
                    For Each xdato In item.Columns
                        ' A failure on one control is shown and the scan moves to the next column.
                        ' The variable for that field keeps its initial value.
                        Try
                            If xdato.GetType.BaseType.Name.ToString.Trim = "AxHost" Then
                                Select Case xdato.Controls.Item.Site.Name
                                    Case "txtRate"
                                        DoNothing(xdato.Controls.Item.Site.Name)
                                        Description = xdato.Control.Value.ToString
                                    Case "txtDurac"
                                        DoNothing(xdato.Controls.Item.Site.Name)
                                        ' The duration text is converted to Integer on assignment.
                                        ' Text that is not a number throws and is caught by the
                                        ' inner handler.
                                        RentaAnterior = xdato.Control.Value.ToString
                                    Case "urRentDailytotal"
                                        DoNothing(xdato.Controls.Item.Site.Name & ": " & item.Value)
                                        RentaDetActual = xdato
                                    Case "urRentDaily"
                                        DoNothing(xdato.Controls.Item.Site.Name & ": " & item.Value)
                                        RentaDetAnterior = xdato
                                    Case "txtFromDate"
                                        DoNothing(xdato.Controls.Item.Site.Name & ": " & item.Value)
                                        RoomCode = xdato.Control.Value.ToString
                                End Select
                            End If
                        Catch ex As Exception
                            MessageBox.Show("La fecha de procesar txtFromDate" + ex.Message())
                        End Try
                    Next
                Next
            End If
            cSQL = "Select Top(1) SayDesc1 from tblMenuItems"
            ' Single quotes are doubled in both values before they are embedded. All three queries
            ' use this same menu-name and variable-name filter.
            cSQL = cSQL & " where (Menuname= '" & Replace(Description, "'", "''") & "'  And  VariableName ='" & Replace(RoomCode, "'", "''") & "')"
            DoNothing("Consultando General " & cSQL & " | " & LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            oDataTable = SqlHelper.ExecuteDatatable(cSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

            If Not oDataTable Is Nothing Then
                If oDataTable.Rows.Count > 0 Then
                    ' SayDesc1 serves as a night limit. If no row matches, nothing is written and
                    ' the method still returns True.
                    Dim Depto1 As Integer = oDataTable.Rows(0).Item("SayDesc1")
                    DoNothing("Consultando General" & Str(Depto1))
                    oDataTable.Clear()
                    Dim v1Noches As Integer = 0

                    Dim v2Noches As Integer = 0


                    ' Nights beyond the limit go into v1Noches. v2Noches becomes the count of rows
                    ' that match the filter.
                    If RentaAnterior > Depto1 Then
                        v1Noches = RentaAnterior - Depto1
                        cSQL = "select count(*) as MovCantidad "
                        cSQL = cSQL & " from tblMenuItems"
                        cSQL = cSQL & " where (Menuname= '" & Replace(Description, "'", "''") & "'  And  VariableName ='" & Replace(RoomCode, "'", "''") & "')"

                        oDataTable = SqlHelper.ExecuteDatatable(cSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                        If oDataTable IsNot Nothing Then
                            If oDataTable.Rows.Count > 0 Then
                                v2Noches = oDataTable.Rows(0).Item("MovCantidad")
                            End If
                        End If
                        DoNothing("Renta de Noches con Deptos" & Str(v2Noches))
                        oDataTable.Clear()
                    End If
                    ' Caps the duration at the limit. For example, 5 nights with a limit of 3
                    ' gives 3, and 2 nights with a limit of 3 gives 2.
                    Dim TotalNoches As Integer = RentaAnterior - v1Noches

                    DoNothing("Renta Actual" & Str(TotalNoches))
                    cSQL = "select count(*) as MovCantidad "
                    cSQL = cSQL & " from tblMenuItems"
                    cSQL = cSQL & " where (Menuname= '" & Replace(Description, "'", "''") & "'  And  VariableName ='" & Replace(RoomCode, "'", "''") & "')"


                    ' Str puts a leading space before non-negative numbers, so 3 is compared as '
                    ' 3'.
                    cSQL = cSQL & " and value ='" & Str(TotalNoches) & "'"

                    DoNothing("Consultando  General " & cSQL & " | " & LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    oDataTable = SqlHelper.ExecuteDatatable(cSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    DoNothing("Totales " & cSQL)
                    If oDataTable IsNot Nothing Then
                        If oDataTable.Rows.Count > 0 Then
                            ' For example, a duration of 5, a limit of 3, 4 filter matches and 1
                            ' row with value ' 3' give 1 + 4 * 2 = 9. When the duration is at or
                            ' under the limit, the result is just the value-match count.
                            Dim ResultadoPrecio As Integer = oDataTable.Rows(0).Item("MovCantidad") + (v2Noches * v1Noches)
                            DoNothing("SQl" & Str(ResultadoPrecio))
                            ' Both daily-rent controls receive the same figure.
                            RentaDetActual.Control.Value() = ResultadoPrecio
                            RentaDetAnterior.Control.Value() = ResultadoPrecio
                        End If
                    End If

                End If
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("La fecha de inicio de eventos" + ex.Message() & " - " & ex.StackTrace())
            Return False
        End Try
    End Function

End Class
