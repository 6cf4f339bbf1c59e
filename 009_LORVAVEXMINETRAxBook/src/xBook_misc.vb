' Fills event figures in a workbook by scanning the controls on its sheets and matching each one
' by its parent's name. For each control whose base type is named Worksheet, the routines keep the
' values or target objects they need. The duration routine turns the start and end date pickers
' into a day count and writes it to the DiasDeDuracion cell. The rent routine reads that count
' back, together with the query type, to look up rates and write the rent. Each routine shows
' errors in a message box and returns False only when its outer handler catches one.
Imports LORVAVEX.EVRERA.DataAccess

Partial Public Class xBook

#Region "Obtener Fecha de Trabajo"


    ''' <summary>
    ''' Shows a prompt for every worksheet of the book's application and reads the DateTimePicker of
    ''' the one whose parent is named FechaTrabajo. A failed read is shown and the loop goes on, so
    ''' True is returned unless the scan itself throws.
    ''' </summary>
    Public Shared Function PRUEBA_ObtenerFecha(ByVal Book As Object, ByVal sender As Object) As Boolean
        Try
            If Book IsNot Nothing Then
                Dim dSheet As Object = Nothing

                For Each dSheet In Book.Application.Worksheets
                    MsgBox("Quiere validar: ")
                    ' Controls are recognised by the name of their base type, so only objects
                    ' deriving from a type named Worksheet are considered.
                    If dSheet.GetType.BaseType.Name.ToString.Trim = "Worksheet" Then
                        If dSheet.Parent.Name.ToString.Trim = "FechaTrabajo" Then
                            MsgBox("Si tiene: ")
                            Try
                                Dim dFecha As Date = CType(dSheet.Control, DateTimePicker).Value
                            Catch ex As Exception
                                MessageBox.Show("La lectura del control devuelve el siguiente error: " & ex.Message)
                                Exit Try
                            End Try
                        End If
                    End If
                Next dSheet
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("El sistema devolvio el siguiente error al buscar la fecha de trabajo: " & ex.Message & vbCrLf & ex.StackTrace)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Gathers both dates and the DiasDeDuracion target in one pass, then computes and writes the
    ''' day count after the loop.
    ''' </summary>
    Public Shared Function CamBanqDuracionEvento(ByVal Book As Object, ByVal sender As Object) As Boolean
        Dim dFechaInicio As Date
        Dim dFechaFinal As Date
        Dim dTipoConsulta As Object = Nothing
        Try
            Dim dDifDias As Integer

            If Book IsNot Nothing Then
                Dim x As Object = Nothing
                Dim d As Object = Nothing
                Dim dNombre As Object = Nothing

                ' Every sheet's controls are scanned, and a later match with the same parent name
                ' overwrites an earlier one.
                For Each x In Book.Workbook.Sheets
                    For Each d In x.Controls
                        If d.GetType.BaseType.Name.ToString.Trim = "Worksheet" Then
                            dNombre = d.Parent.Name.ToString.Trim
                            If dNombre = "FechaInicio" Then
                                Try
                                    dFechaInicio = CType(d.Control, DateTimePicker).Value
                                Catch ex As Exception
                                    MessageBox.Show("La lectura del control devuelve el siguiente error: " & ex.Message)
                                End Try
                            ElseIf dNombre = "FechaFinal" Then
                                Try
                                    dFechaFinal = CType(d.Control, DateTimePicker).Value
                                Catch ex As Exception
                                    MessageBox.Show("La lectura del control devuelve el siguiente error: " & ex.Message)
                                End Try
                            ElseIf dNombre = "DiasDeDuracion" Then
                                Try
                                    dTipoConsulta = d
                                Catch ex As Exception
                                    MessageBox.Show("La lectura del control devuelve el siguiente error: " & ex.Message)
                                End Try
                            End If
                        End If
                    Next
                Next x
            End If

            ' When the start is after the end, the end is moved one day later before counting. For
            ' example, a start on the 5th and an end on the 3rd becomes an end on the 4th and a
            ' count of -1. Dates that were not found keep Date's default value.
            If dFechaInicio > dFechaFinal Then dFechaFinal = DateAdd(DateInterval.Day, 1, dFechaFinal)
            ' DateDiff counts day boundaries crossed, so a start on the 10th and an end on the
            ' 12th gives 2.
            dDifDias = DateDiff(DateInterval.Day, dFechaInicio, dFechaFinal)

            ' AQUI SE DEVUELVE EL VALOR DE LOS DIAS TRANSCURRIDOS
            If Not IsNothing(dTipoConsulta) Then
                ' The count is written only when the target was found, through late binding on its
                ' Cell.
                dTipoConsulta.Cell.Value = dDifDias
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("El sistema devolvio el siguiente error al buscar la duracion del evento: " & ex.Message & vbCrLf & ex.StackTrace)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Looks up rates by query type and day count, then writes one rent amount to both the PESOS:
    ''' and DOLARES: targets.
    ''' </summary>
    Public Shared Function CamBanqRentaSalon(ByVal Book As Object, ByVal sender As Object) As Boolean
        Dim dRenta As Object = Nothing
        Dim dRentaDolares As Object = Nothing
        Dim dTipoConsulta As String = String.Empty
        Dim dSql As String = String.Empty
        Dim dDT As DataTable
        Dim dNoDias As Integer = 0
        Dim dRenSal As Integer
        Try
            If Book IsNot Nothing Then
                Dim x As Object = Nothing
                Dim d As Object = Nothing
                Dim dNombre As Object = Nothing

                For Each x In Book.Workbook.Sheets
                    For Each d In x.Controls
                        Try
                            If d.GetType.BaseType.Name.ToString.Trim = "Worksheet" Then
                                dNombre = d.Parent.Name.ToString.Trim
                                If dNombre = "TipoConsulta" Then
                                    DoNothing(d.Parent.Name.ToString.Trim)
                                    dTipoConsulta = d.Cell.Value.Text
                                ElseIf dNombre = "DiasDeDuracion" Then
                                    DoNothing(d.Parent.Name.ToString.Trim)
                                    ' The cell text is converted implicitly to Integer.
                                    ' Non-numeric text throws, the per-control handler shows the
                                    ' error, and the count stays 0.
                                    dNoDias = d.Cell.Value.Text
                                ElseIf dNombre = "PESOS:" Then
                                    ' The target objects are kept so that the computed rent can be
                                    ' written to them after the query.
                                    dRenta = d
                                    DoNothing(d.Parent.Name.ToString.Trim & ": " & x.Value)
                                ElseIf dNombre = "DOLARES:" Then
                                    dRentaDolares = d
                                    DoNothing(d.Parent.Name.ToString.Trim & ": " & x.Value)
                                End If
                            End If
                        Catch ex As Exception
                            MessageBox.Show("La lectura del control devuelve el siguiente error: " & ex.Message)
                        End Try
                    Next
                Next x
            End If
            ' Single quotes are doubled so that a query type containing an apostrophe stays inside
            ' the SQL literal.
            dSql = " SELECT SUMA_DIARIA_RENTASALON, SUMA_POR_DIA_RENTASALON, SUMA_DIA_ADICIONAL_RENTASALON FROM CATALOGO_RENTA_SALON WHERE TIPO_CONSULTA = '" & Replace(dTipoConsulta, "'", "''") & "' "
            DoNothing("SQL: " & dSql & " Conexion: " & LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            dDT = SqlHelper.ExecuteDatatable(dSql, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            DoNothing("SQL ejecutado: " & dSql)
            ' With no matching catalog row nothing is written, and the function still returns
            ' True.
            If dDT IsNot Nothing AndAlso dDT.Rows.Count > 0 Then
                DoNothing("Dias: " & dNoDias)
                ' The rate tier is chosen by day count. Three days takes the daily sum, six days
                ' takes the per-day sum, and zero or fewer days leaves the base at 0.
                If dNoDias >= 1 And dNoDias <= 4 Then
                    dRenSal = dDT.Rows(0).Item("SUMA_DIARIA_RENTASALON")
                End If
                If dNoDias >= 5 Then
                    dRenSal = dDT.Rows(0).Item("SUMA_POR_DIA_RENTASALON")
                End If

                DoNothing("Dias: " & dNoDias & "dia - renta salon:" & dRenSal)
                ' For 10 days with an additional-day sum of 500, dTotDias is 2 and 1000 is added.
                ' Above 8 days the per-day sum is the base. For exactly 8 days
                ' nothing is added.
                Dim dTotDias As Integer = dNoDias - 8
                ' For six days dTotDias is -2, so no additional-day amount is added.
                If dTotDias >= 0 Then
                    dRenSal = dRenSal + (dDT.Rows(0).Item("SUMA_DIA_ADICIONAL_RENTASALON") * dTotDias)
                End If
                DoNothing("Dias: " & dNoDias & "dia - renta salon:" & dRenSal)
                ' The same amount goes to the peso and dollar cells without conversion. If either
                ' target was not found, this access throws and the outer handler returns False.
                dRenta.Cell.Value = dRenSal
                dRentaDolares.Cell.Value = dRenSal
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("El sistema devolvio el siguiente error al buscar participantes: " & ex.Message & vbCrLf & ex.StackTrace)
            Return False
        End Try
    End Function
#End Region
End Class
