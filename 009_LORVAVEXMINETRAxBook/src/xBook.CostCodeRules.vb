' Shared helpers on xBook react to grid and record edits. One fills cost-code cells of the current
' DataGridView row from two database queries. One checks a pair of values on a late-bound record
' against an action read from a source object, then clears fields or shows notices. The rest show
' messages or rewrite a property reached through CallByName. These helpers share only the
' StringTable keys and CONFIG.SystemConnectionString. A True result lets the caller go on, and a
' False result, including the default False left by catch blocks with no Return, stops it.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]

Partial Public Class xBook
    ''' <summary>
    ''' Fills the current grid row from its code cell. The first query gives a single title code
    ''' from its first row, and the second query, built from that title and the row's code, gives
    ''' the cost data. The result is True when there is nothing to look up or the row was filled,
    ''' and False when the second query finds nothing or any step throws.
    ''' </summary>
    Private Shared Function LookupCellValues(ByVal dgv_Recursos As Object, ByVal dgv_mat As Object) As Boolean
        Dim dgv_Detalle As DataGridView
        Dim codigo_Relacionado As String
        Dim capitulo_Costos As DataTable
        Dim currencyFormat As Boolean

        Try
            Try
                ' With late binding this assignment is a runtime cast, so a non-grid argument
                ' returns True silently; a Nothing argument passes here and fails later at
                ' CurrentRow, ending in the outer catch with False.
                dgv_Detalle = dgv_mat
            Catch ex As Exception
                Return True
            End Try

            ' A DBNull cell becomes an empty string so the blank check below can run.
            codigo_Relacionado = IIf(IsDBNull(dgv_Detalle.CurrentRow.Cells(StringTable.a(-351916517)).Value), String.Empty, dgv_Detalle.CurrentRow.Cells(StringTable.a(-351916517)).Value)

            ' A row without a code is not an error, it only has nothing to look up.
            If codigo_Relacionado.Trim = String.Empty Then Return True

            ' Only column data of row 0 is used; with no rows or a blank value, codigo_titulo
            ' stays empty and the second query still runs with an empty title.
            capitulo_Costos = SqlHelper.ExecuteDatatable(StringTable.a(-351863355), CONFIG.SystemConnectionString)

            Dim codigo_titulo As String = String.Empty

            If Not capitulo_Costos Is Nothing AndAlso capitulo_Costos.Rows.Count > 0 Then
                If Not capitulo_Costos.Rows(0)(StringTable.a(-351863669)).ToString.Trim = String.Empty Then codigo_titulo = capitulo_Costos.Rows(0)(StringTable.a(-351863669)).ToString.Trim
            End If

            ' Single quotes are doubled because both values go straight into the SQL text, so A'1
            ' is sent as A''1.
            Dim _costos_por_Titulo As DataTable = SqlHelper.ExecuteDatatable(String.Format(StringTable.a(-351923424), codigo_titulo.Replace("'", "''"), codigo_Relacionado.Replace("'", "''")), CONFIG.SystemConnectionString)

            ' No matching cost row rejects the code with False and leaves the row's cells as they
            ' were.
            If _costos_por_Titulo.Rows.Count > 0 Then
                currencyFormat = _costos_por_Titulo.Rows(0)(StringTable.a(-351923387)).ToString.Trim = StringTable.a(-351906982)

                ' The target cell is editable only when the flag column matches the constant;
                ' otherwise it is locked and overwritten below.
                dgv_Detalle.CurrentRow.Cells(StringTable.a(-351874882)).ReadOnly = Not currencyFormat
                dgv_Detalle.CurrentRow.Cells(StringTable.a(-351923368)).Value = _costos_por_Titulo.Rows(0)(StringTable.a(-351923368)).ToString.Trim
                dgv_Detalle.CurrentRow.Cells(StringTable.a(-351923286)).Value = _costos_por_Titulo.Rows(0)(StringTable.a(-351923286)).ToString.Trim

                If Not currencyFormat Then
                    ' The value is the prefix cell, a dash, then the looked-up value: prefix 10
                    ' and looked-up 200 give 10-200, while a blank prefix gives just 200.
                    dgv_Detalle.CurrentRow.Cells(StringTable.a(-351874882)).Value = IIf(dgv_Detalle.CurrentRow.Cells(StringTable.a(-351922287)).Value.ToString.Trim <> String.Empty, dgv_Detalle.CurrentRow.Cells(StringTable.a(-351922287)).Value.ToString.Trim + "-", String.Empty) & _costos_por_Titulo.Rows(0)(StringTable.a(-351874882)).ToString.Trim
                Else
                    ' When the cell is editable but empty, it is seeded the same way as the locked
                    ' case.
                    If IIf(IsDBNull(dgv_Detalle.CurrentRow.Cells(StringTable.a(-351874882)).Value), String.Empty, dgv_Detalle.CurrentRow.Cells(StringTable.a(-351874882)).Value) = String.Empty Then
                        dgv_Detalle.CurrentRow.Cells(StringTable.a(-351874882)).Value = IIf(dgv_Detalle.CurrentRow.Cells(StringTable.a(-351922287)).Value.ToString.Trim <> String.Empty, dgv_Detalle.CurrentRow.Cells(StringTable.a(-351922287)).Value.ToString.Trim + "-", String.Empty) & _costos_por_Titulo.Rows(0)(StringTable.a(-351874882)).ToString.Trim
                    Else
                        ' An existing value keeps its user part and gets the current prefix. For
                        ' example, 200 splits into one piece and becomes 10-200, 05-200 takes
                        ' piece 1 and becomes 10-200, and 05-200-7 also becomes 10-200 because
                        ' pieces after index 1 are dropped.
                        Dim _valores = dgv_Detalle.CurrentRow.Cells(StringTable.a(-351874882)).Value.ToString.Trim.Split("-"c)

                        If Not IsNothing(_valores) Then

                            If _valores.Count = 1 Then
                                dgv_Detalle.CurrentRow.Cells(StringTable.a(-351874882)).Value = IIf(dgv_Detalle.CurrentRow.Cells(StringTable.a(-351922287)).Value.ToString.Trim <> String.Empty, dgv_Detalle.CurrentRow.Cells(StringTable.a(-351922287)).Value.ToString.Trim + "-", String.Empty) & _valores(0).Trim
                            Else
                                dgv_Detalle.CurrentRow.Cells(StringTable.a(-351874882)).Value = IIf(dgv_Detalle.CurrentRow.Cells(StringTable.a(-351922287)).Value.ToString.Trim <> String.Empty, dgv_Detalle.CurrentRow.Cells(StringTable.a(-351922287)).Value.ToString.Trim + "-", String.Empty) & _valores(1).Trim
                            End If
                        Else
                            dgv_Detalle.CurrentRow.Cells(StringTable.a(-351874882)).Value = String.Empty
                        End If

                    End If
                End If

            Else
                Return False
            End If

            Return True
        Catch ex As Exception
            ' Any failure in the lookup or cell writes is reported and turned into False.
            MsgBox(String.Format("Ocurrió un error al validar código: {0}", ex.Message))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads an action from origen and two field values from the record in contexto, all through
    ''' CallByName. Some value pairs are blocked: a message is shown, the second field is cleared
    ''' and the result is False. Other pairs only show a notice when a DataTable filter finds rows,
    ''' and still return True.
    ''' </summary>
    Private Shared Function ValidateRecordChange(ByVal origen As Object, ByVal contexto As Object) As Boolean
        Dim registro As Object
        Dim valorPrimario As String, valorSecundario As String
        Dim accion As String
        Dim tablaDatos As DataTable
        Dim filasEncontradas As DataRow()
        Dim tablaDetalle As DataTable

        Try
            ' When the intermediate object is Nothing, no check is made and the result is True.
            If CallByName(CallByName(origen, StringTable.a(-351874200), CallType.Get), StringTable.a(-351866351), CallType.Get) IsNot Nothing Then
                accion = CallByName(CallByName(CallByName(origen, StringTable.a(-351874200), CallType.Get), StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351923213)).ToString.Trim
                ' The same property name is read twice in a chain to reach the record object.
                registro = CallByName(CallByName(contexto, StringTable.a(-351923259), CallType.Get), StringTable.a(-351923259), CallType.Get)

                If registro IsNot Nothing Then
                    If Not String.IsNullOrEmpty(accion) Then
                        valorPrimario = CallByName(CallByName(registro, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351923248))
                        valorSecundario = CallByName(CallByName(registro, StringTable.a(-351866351), CallType.Get), StringTable.a(-351863007), CallType.Get, StringTable.a(-351923678))

                        ' An action matching none of the three cases passes with True.
                        Select Case accion
                            Case StringTable.a(-351923655)
                                If valorPrimario = StringTable.a(-351923689) And valorSecundario = StringTable.a(-351923612) Then
                                    MessageBox.Show(StringTable.a(-351923600), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    CallByName(CallByName(registro, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351923678), String.Empty)
                                    Return False
                                End If

                                If valorPrimario = StringTable.a(-351923689) And valorSecundario = StringTable.a(-351923577) Then
                                    MessageBox.Show(StringTable.a(-351923565), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    CallByName(CallByName(registro, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351923678), String.Empty)
                                    Return False
                                End If

                                ' This pair is not blocked under this action, and a matching row
                                ' only shows a notice.
                                If valorPrimario = StringTable.a(-351923930) And valorSecundario = StringTable.a(-351923612) Then
                                    tablaDatos = CallByName(CallByName(registro, StringTable.a(-351866206), CallType.Get), StringTable.a(-351923917), CallType.Get)

                                    If tablaDatos IsNot Nothing Then
                                        filasEncontradas = tablaDatos.Select(StringTable.a(-351923963))

                                        If filasEncontradas IsNot Nothing AndAlso filasEncontradas.Length > 0 Then
                                            MessageBox.Show(StringTable.a(-351923847), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If
                                    End If
                                End If

                            ' This action mirrors the first case with the roles swapped: it blocks
                            ' the pair that the first case only warns about, and only warns about
                            ' a pair the first case blocks.
                            Case StringTable.a(-351923712)
                                If valorPrimario = StringTable.a(-351923930) And valorSecundario = StringTable.a(-351923612) Then
                                    MessageBox.Show(StringTable.a(-351923733), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    CallByName(CallByName(registro, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351923678), String.Empty)
                                    Return False
                                End If

                                If valorPrimario = StringTable.a(-351923689) And valorSecundario = StringTable.a(-351923612) Then
                                    tablaDetalle = CallByName(CallByName(registro, StringTable.a(-351866206), CallType.Get), StringTable.a(-351923917), CallType.Get)

                                    If tablaDetalle IsNot Nothing Then
                                        Dim filasDetalle As DataRow() = tablaDetalle.Select(StringTable.a(-351924166))

                                        If filasDetalle IsNot Nothing AndAlso filasDetalle.Length > 0 Then
                                            MessageBox.Show(StringTable.a(-351924110), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If
                                    End If
                                End If

                            ' Under this action neither pair is blocked; each only shows its
                            ' notice when the filter finds rows.
                            Case StringTable.a(-351923701)
                                If valorPrimario = StringTable.a(-351923930) And valorSecundario = StringTable.a(-351923612) Then
                                    Dim tablaPrimaria As DataTable = CallByName(CallByName(registro, StringTable.a(-351866206), CallType.Get), StringTable.a(-351923917), CallType.Get)

                                    If tablaPrimaria IsNot Nothing Then
                                        Dim filasPrimarias As DataRow() = tablaPrimaria.Select(StringTable.a(-351923963))

                                        If filasPrimarias IsNot Nothing AndAlso filasPrimarias.Length > 0 Then
                                            MessageBox.Show(StringTable.a(-351923847), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If
                                    End If
                                End If

                                If valorPrimario = StringTable.a(-351923689) And valorSecundario = StringTable.a(-351923612) Then
                                    Dim tablaSecundaria As DataTable = CallByName(CallByName(registro, StringTable.a(-351866206), CallType.Get), StringTable.a(-351923917), CallType.Get)

                                    If tablaSecundaria IsNot Nothing Then
                                        Dim filasSecundarias As DataRow() = tablaSecundaria.Select(StringTable.a(-351924166))

                                        If filasSecundarias IsNot Nothing AndAlso filasSecundarias.Length > 0 Then
                                            MessageBox.Show(StringTable.a(-351924110), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' An empty action clears both fields, yet the method still returns True.
                        MessageBox.Show(StringTable.a(-351923992), String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        CallByName(CallByName(registro, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351923248), String.Empty)
                        CallByName(CallByName(registro, StringTable.a(-351866351), CallType.Get), StringTable.a(-351871187), CallType.Method, StringTable.a(-351923678), String.Empty)
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            ' After this message the function ends without a Return, so the caller receives False.
            MessageBox.Show(String.Format(StringTable.a(-351920335), ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Shows a fixed message and always lets the caller continue.
    ''' </summary>
    Private Shared Function ShowNotice() As Boolean
        MsgBox(StringTable.a(-351920360))
        Return True
    End Function

    ''' <summary>
    ''' Shows a message, then writes a fixed string into a property of a nested object. An exception
    ''' is shown and leads to the default False.
    ''' </summary>
    Private Shared Function ShowAndSetProperty(ByVal objeto As Object) As Boolean
        Try
            MsgBox(StringTable.a(-351920257))
            CallByName(CallByName(objeto, StringTable.a(-351870501), CallType.Get), StringTable.a(-351866806), CallType.Let, StringTable.a(-351920221))
            Return True
        Catch ex As Exception
            MessageBox.Show(StringTable.a(-351920209) + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' A Nothing argument changes nothing and still returns True.
    ''' </summary>
    Private Shared Function SetNamedProperty(ByVal objeto As Object) As Boolean
        Try
            If objeto IsNot Nothing Then
                ' Replaces the nested property with one of its own sub-properties, reading
                ' objeto.P.Q.R and writing it back to objeto.P.Q.
                CallByName(CallByName(objeto, StringTable.a(-351870501), CallType.Get), StringTable.a(-351866806), CallType.Let, CallByName(CallByName(CallByName(objeto, StringTable.a(-351870501), CallType.Get), StringTable.a(-351866806), CallType.Get), StringTable.a(-351920244), CallType.Get))
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(StringTable.a(-351920230) + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Adds a constant amount to a nested numeric property and writes the sum back as text. Both
    ''' conversions go through the current culture.
    ''' </summary>
    Private Shared Function AddRoundedAmount(ByVal origen As Object, ByVal objeto As Object) As Boolean
        Dim nuevoValor As Decimal

        Try
            If objeto IsNot Nothing Then
                ' Decimal.Round with two places uses banker's rounding, so a sum of 10.125 becomes
                ' 10.12 while 10.135 becomes 10.14.
                nuevoValor = Decimal.Round(Convert.ToDecimal(CallByName(CallByName(objeto, StringTable.a(-351870501), CallType.Get), StringTable.a(-351866806), CallType.Get)) + Convert.ToDecimal(StringTable.a(-351920135)), 2)
                CallByName(CallByName(objeto, StringTable.a(-351870501), CallType.Get), StringTable.a(-351866806), CallType.Let, nuevoValor.ToString)
            End If
            Return True
        Catch ex As Exception
            ' A value that cannot be converted to Decimal lands here, leaves the property
            ' unchanged and yields False.
            MessageBox.Show(StringTable.a(-351920190) + ex.Message)
        End Try
    End Function

    Private Shared Sub DoNothing(ByVal valor As String)
    End Sub
End Class
