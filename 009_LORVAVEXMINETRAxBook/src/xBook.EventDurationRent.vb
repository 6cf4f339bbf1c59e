' Two shared routines fill fields on a booking form by scanning Book's properties, and each one's
' properties in turn, for ActiveX-hosted items tagged by a marker string in their font value.
' DuracionEvento writes the day count between the FECHA_INICIAL and FECHA_FINAL pickers into the
' DNUXD item. RentaSalon reads the salon type and that DNUXD number, looks up the salon's tariff
' row in TAR_00700, and writes the computed rent into two items. Running DuracionEvento first
' means RentaSalon prices the current duration. Both show failures in a MessageBox and return
' False.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Partial Public Class xBook
    ''' <summary>Función que gestiona las duraciones del evento </summary>
    ''' <param name="Book"></param>
    ''' <param name="sender">Tipo de evento</param>
    ''' <returns>Devuelve un valor que indica si el proceso se realizo satisfactoriamente o no</returns>
    Public Shared Function DuracionEvento(Book As Object, sender As Object) As Boolean
        ' Any exception not caught by an inner handler ends up here, is shown as Error 5233 and
        ' makes the function return False.
        Try
            Dim control As Object = Nothing
            ' If no matching picker is found, a date keeps its DateTime default, so a missing pair
            ' yields zero days.
            Dim FechaEvento As DateTime
            Dim FechaOcurrenciaEvento As DateTime 'Fecha inicial en la que se colocaría el evento.
            If Book IsNot Nothing Then
                For Each contenedor As Object In CType(Book, Object).GetType().GetProperties()
                    For Each item As Object In CType(contenedor, Object).GetType().GetProperties()
                        ' Only items whose base type is named AxHost are checked; the marker that
                        ' identifies the field is read from the item's font value.
                        If CType(item, Object).GetType().BaseType.Name.ToString.Trim = "AxHost" Then
                            'CONFIGURACION DE FECHA PARA DATETIME PICKER
                            Dim styleName As Object = CType(item, Object).get_Font.Value
                            If (styleName = "FECHA_INICIAL") Then
                                Try
                                    ' A failed cast returns False at once, so the rest of the scan
                                    ' is skipped and DNUXD is not updated.
                                    FechaOcurrenciaEvento = CType(item, DateTimePicker).Value
                                Catch ex As Exception
                                    MessageBox.Show("Desde Evento: " + ex.Message)
                                    Return False
                                End Try
                            ElseIf (styleName = "FECHA_FINAL") Then
                                Try
                                    FechaEvento = CType(item, DateTimePicker).Value
                                Catch ex As Exception
                                    MessageBox.Show("Desde Evento: " + ex.Message)
                                    Return False
                                End Try
                            ElseIf (styleName = "DNUXD") Then
                                Try
                                    ' If several items carry the DNUXD marker, the last one
                                    ' scanned is the one written to.
                                    control = item
                                Catch ex As Exception
                                    MessageBox.Show("Desde Evento: " + ex.Message)
                                End Try
                            End If
                        End If
                    Next
                Next
            End If
            ' A start later than the end moves the end forward one day, for example start on day
            ' 10 and end on day 9 gives an end of day 10 and a count of 0.
            If FechaOcurrenciaEvento > FechaEvento Then
                FechaEvento = DateAdd(DateInterval.Day, 1, FechaEvento)
            End If
            ' The week arguments only matter for week intervals, so they do not change a day
            ' count.
            Dim NumeroDias As Integer = CType(DateDiff(DateInterval.Day, FechaOcurrenciaEvento, FechaEvento, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1), Integer)
            If Not IsNothing(control) Then
                ' The integer is assigned through late binding, and nothing is written when no
                ' DNUXD item was found.
                CType(control, Object).Text = NumeroDias
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("Error 5233: No se pueden establecer la duracion del evento con el error: " + vbCr + ex.Message + vbCr + ex.StackTrace)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' <para>Funcion que realiza el calculo de las rentas del Salon</para>
    ''' </summary>
    ''' <param name="Book">Libro sql (Libro Evento Real: libros.xls)</param>
    ''' <param name="sender">Evento seleccionado</param>
    ''' <returns>Retorna un valor de booleano que controla si la funcion se ha realizado satisfactoriamente</returns>
    Public Shared Function RentaSalon(Book As Object, sender As Object) As Boolean
        Dim control_duracion As Object = Nothing 'Duracion del Salon
        Dim valor_dia_salon As Object = Nothing 'Unidades del Salon
        Dim tag_salon As String = String.Empty
        Dim sqlString As String = String.Empty
        Dim res As DataTable 'Variable para devolver el resultado de la basedatos
        Dim nro_horas As Integer
        Dim unidades_adicionales As Integer
        ' DoNothing receives trace text here and at each later step.
        DoNothing("entrando en la funcion RentaSalones -")
        Try
            If Book IsNot Nothing Then
                For Each contenedor As Object In CType(Book, Object).GetType().GetProperties()
                    For Each item As Object In CType(contenedor, Object).GetType().GetProperties()
                        ' Each item has its own handler, so one failing item shows a message and
                        ' the scan goes on, unlike in DuracionEvento.
                        Try
                            If CType(item, Object).GetType().BaseType.Name.ToString.Trim = "AxHost" Then
                                Dim valor_campos As Object = CType(item, Object).get_Font.Value
                                If valor_campos = "TIPO_SALON" Then
                                    DoNothing(CType(item, Object).get_Font.Value)
                                    tag_salon = CType(item, Object).Text.ToString()
                                ElseIf valor_campos = "DNUXD" Then
                                    DoNothing(CType(item, Object).get_Font.Value)
                                    ' The DNUXD text is converted implicitly to Integer;
                                    ' non-numeric text throws and is reported by the inner
                                    ' handler.
                                    nro_horas = CType(item, Object).Text.ToString()
                                ElseIf valor_campos = "Costo_0070DurSal" Then
                                    DoNothing(CType(item, Object).get_Font.Value & ", el valor de font:  " & CType(contenedor, Object).Value)
                                    control_duracion = item
                                ElseIf valor_campos = "Cantidad_00700D" Then
                                    DoNothing(CType(item, Object).get_Font.Value & ", el valor de font:  " & CType(contenedor, Object).Value)
                                    valor_dia_salon = item
                                End If
                            End If
                        Catch ex As Exception
                            MessageBox.Show("Desde RentaSalon: " + ex.Message)
                        End Try
                    Next
                Next
            End If
            ' Single quotes are doubled so the salon description stays a SQL string literal;
            ' without a TIPO_SALON item it is empty.
            sqlString = "Select * From TAR_00700 Where DescripcionSalon = '" + Replace(tag_salon, "'", "''") + "'"
            DoNothing("la consulta a la base de datos consultaSQL: " + sqlString + " | Prop: " + CType(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString, String))
            res = SqlHelper.ExecuteDatatable(sqlString, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
            DoNothing("se realizo la consulta a la base de datos #rows: " + sqlString)
            If Not res Is Nothing Then
                If res.Rows.Count > 0 Then
                    DoNothing("el valor de res: " + CType(nro_horas, String))
                    ' From 1 to 4 hours the base RentaSalon price is used, and 0 or fewer hours
                    ' leave the amount at 0.
                    If nro_horas >= 1 And nro_horas <= 4 Then
                        unidades_adicionales = CType(res.Rows(0)("RentaSalon"), Integer)
                    End If
                    ' From 5 hours on, Renta_PorHoraAdicional replaces the base price rather than
                    ' adding to it.
                    If nro_horas >= 5 Then
                        unidades_adicionales = CType(res.Rows(0)("Renta_PorHoraAdicional"), Integer)
                    End If
                    DoNothing("el valor de res: " + CType(nro_horas, String) + " : " + CType(unidades_adicionales, String))
                    'Alcanzo el valor de horas mayor a 8 horas a partir de ese valor se adiciona
                    Select Case nro_horas - 8
                        ' At exactly 8 hours this adds 0, which keeps the 5–8 value. At 10 hours
                        ' the 5–8 value is kept and 2 ×
                        ' RentaAdicional_PorHoras is added.
                        Case Is >= 0
                            ' For 12 hours with Renta_PorHoraAdicional 500 and
                            ' RentaAdicional_PorHoras 50, the result is 500 + 50 × 4 = 700.
                            unidades_adicionales = CType(unidades_adicionales + res.Rows(0)("RentaAdicional_PorHoras") * (nro_horas - 8), Integer)

                    End Select
                    DoNothing("el valor de res: " + CType(nro_horas, String) + " : " + CType(unidades_adicionales, String))
                    ' Both items get the same amount; if either was not found, the late-bound call
                    ' on Nothing throws and the outer handler returns False.
                    control_duracion.Text() = CType(unidades_adicionales, Integer)
                    valor_dia_salon.Text() = CType(unidades_adicionales, Integer)
                End If
            End If
            ' True is also returned when no tariff row matched, in which case neither item is
            ' changed.
            Return True
        Catch ex As Exception
            MessageBox.Show("Error 5234: No se puede realizar la gestion de rentas para el salón con el error: " + vbCr + ex.Message + vbCr + ex.StackTrace)
            Return False
        End Try
    End Function
End Class
