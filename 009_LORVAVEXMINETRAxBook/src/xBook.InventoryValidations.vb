' Validates the current row of an inventory grid when goods leave stock. Each function takes the
' owning form, read late-bound through its spConsult property, and the grid control, and returns
' True to accept the row or False to reject it. The validators share one lookup chain: a
' costing-type code ("codigo_cos") from a "Costeo" dataset built on a presupuesto query keyed by
' the form's uni_peso value, then the physical Movimientos table name from bdc_tables, then
' quantity or cost figures compared with the grid's cells. Several checks end in a Yes/No message
' box, so the user's answer becomes the validation result.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Partial Public Class xBook


#Region "VALIDACIONES"


    ''' <summary>
    ''' Rejects the row only on one path: costing type PEPS, the form's uni_peso equal to Doc_Origen
    ''' of document 1, and the grid's uni_peso above existe plus _entradas. Most other paths,
    ''' including most errors, return True. Example: uni_peso 12.5, existe 8 and _entradas 3 give
    ''' 12.5 &gt; 11, so the message shows 11, the cell is reset to 8 and False is returned.
    ''' </summary>
    Public Shared Function Inventarios_ValidaUnidadSalida(ByVal ClientForm, ByVal ClaveControl) As Boolean
        Dim clase As DataGridView
        Dim clave_unidad As String
        Dim clave_articulo As String
        Try
            ' With late binding, a ClaveControl that is not a DataGridView makes this conversion
            ' throw, and the row is then accepted unchecked.
            clase = ClaveControl
        Catch ex As Exception
            Return True
        End Try

        ' Both uni_peso and clave must hold non-blank values before anything is queried. IsDBNull
        ' is tested first and AndAlso short-circuits, so the string tests never see DBNull.
        If Not IsDBNull(clase.CurrentRow.Cells("uni_peso").Value) AndAlso Not String.IsNullOrEmpty(clase.CurrentRow.Cells("uni_peso").Value) AndAlso
           clase.CurrentRow.Cells("uni_peso").Value.ToString().Trim <> String.Empty Then

            If Not IsDBNull(clase.CurrentRow.Cells("clave").Value) AndAlso Not String.IsNullOrEmpty(clase.CurrentRow.Cells("clave").Value) AndAlso
               clase.CurrentRow.Cells("clave").Value.ToString().Trim <> String.Empty Then
                Dim tabla_movimiento As String
                ' Loads document number 1 of book "1"; its header table dtEnc supplies Doc_Origen
                ' for the PEPS comparison below.
                Dim obj_doctos As New CLS_Book_Document(New CLS_Book().GetBook("1"))
                obj_doctos.SetNumDocto(1)

                ' Without a spConsult on the form there is nothing to read the unit from, so the
                ' row is accepted.
                If ClientForm.spConsult Is Nothing Then
                    Return True
                End If
                Dim unidad_consulta As String = ClientForm.spConsult.GetValue("uni_peso").ToString().Trim()
                ' "0" is treated the same as an empty unit; the user is told, but the function
                ' still returns True.
                If unidad_consulta = String.Empty Or unidad_consulta = "0" Then
                    MessageBox.Show("La Unidad de Medida de EMPAQUE no puede ser vacía.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True
                End If

                Try
                    clave_unidad = ClientForm.spConsult.GetValue("uni_peso").ToString().Trim()
                    clave_articulo = ClientForm.spConsult.GetValue("clave").ToString().Trim()
                    ' A blank article key becomes "0", which is then used as the suffix of the
                    ' bracketed Movimientos_ table name in the entries query.
                    If clave_articulo = String.Empty Then
                        clave_articulo = "0"
                    End If

                    ' Single quotes are doubled so the unit can sit inside the SQL string literal.
                    ' The costing code is then read from the first row of the dataset's
                    ' HeaderTable.
                    Dim sql As String = String.Format("Select existe from presupuesto_{0} where cve_arti='{1}'", "uni_peso", clave_unidad.Replace("'", "''"))
                    Dim existe As Double
                    Dim _entradas As Double
                    Dim tipo_costeo As String
                    Try
                        ' A missing row or column throws here; this is the one failure in this
                        ' function that rejects the row rather than accepting it.
                        tipo_costeo = CStr(New CLS_BookDataset("Costeo", sql).HeaderTable.Rows(0)("codigo_cos"))
                    Catch ex As Exception
                        MsgBox(String.Format("Error al obtener el Tipo de Costeo", ex.Message, sql), MsgBoxStyle.OkOnly)
                        Return False
                    End Try

                    ' Only PEPS costing goes on to the stock check; every other costing type
                    ' accepts.
                    If tipo_costeo.ToUpper = "PEPS" Then
                        ' Doc_Origen is held as an Integer, so the comparison with the string unit
                        ' is numeric. A non-numeric unit throws and lands in the outer Catch,
                        ' which accepts the row.
                        Dim fdsg As Integer = obj_doctos.dtEnc.Rows(0)("Doc_Origen")
                        If clave_unidad = fdsg Then
                            If Not String.IsNullOrEmpty(clase.CurrentRow.Cells("uni_peso").Value) AndAlso clase.CurrentRow.Cells("uni_peso").Value.ToString().Trim <> String.Empty Then
                                tabla_movimiento = CType(clase.CurrentRow.Cells("clave").Value, String)
                                Dim dt2 As New DataTable
                                Dim _TABLA As String = String.Empty
                                ' Resolves the physical movements table name; if no row or a blank
                                ' name comes back, _TABLA stays empty.
                                Dim _sql As String = "Select nom_table from bdc_tables where id_bdc=1 and nom_tablei='Movimientos'"
                                dt2 = SqlHelper.ExecuteDatatable(_sql, [GLOBAL].CONFIG.SystemConnectionString)
                                If Not dt2 Is Nothing AndAlso dt2.Rows.Count > 0 Then
                                    If dt2.Rows(0)("nom_table").ToString().Trim <> String.Empty Then
                                        _TABLA = dt2.Rows(0)("nom_table").ToString().Trim
                                    End If
                                End If

                                ' Sums imp_uneart over movements with cons_perp = 1 and Id_Movto
                                ' 14 to 18 inclusive, filtered by article key and date. Closing
                                ' brackets in the table suffix are doubled to keep the bracketed
                                ' name intact. A NULL sum, when no rows match, cannot convert to
                                ' Double and goes to the outer Catch.
                                _entradas = SqlHelper.ExecuteScalar(String.Format("Select Sum(imp_uneart) from [Movimientos_{0}] where cons_perp=1 and clave_arti = '{1}' and fecha <= '{2}' and Id_Movto between 14 and 18", clave_articulo.Replace("]", "]]"), tabla_movimiento.Replace("'", "''"), clave_unidad.Replace("'", "''")), [GLOBAL].CONFIG.SystemConnectionString)
                                ' Current stock is summed from the table named in bdc_tables for
                                ' the same article key.
                                existe = SqlHelper.ExecuteScalar(String.Format("Select SUM(existencia) From " + _TABLA + " where cve_arti='{0}'", tabla_movimiento.Replace("'", "''")), [GLOBAL].CONFIG.SystemConnectionString)

                                ' Both sides are rounded to 4 decimals, so differences smaller
                                ' than that do not trip the check.
                                If Math.Round(CDbl(clase.CurrentRow.Cells("uni_peso").Value), 4) > Math.Round(existe + _entradas, 4) Then
                                    MsgBox(String.Format("La existencia al costo promedio mínima en el Almacén es de: {0}", Math.Round(existe + _entradas, 4)), MsgBoxStyle.OkOnly)
                                    ' The cell is reset to existe alone, not to the existe +
                                    ' _entradas figure shown in the message.
                                    clase.CurrentRow.Cells("uni_peso").Value = existe
                                    Return False
                                End If

                            End If
                            Return True
                        Else
                            Return True
                        End If
                    Else
                        Return True

                    End If


                Catch ex As Exception
                    ' Any unexpected error is reported and the row is still accepted.
                    MsgBox(String.Format("Error al validar la Existencia Mínima.: {0}", ex.Message))
                    Return True
                End Try
            Else
                Return True
            End If
        Else
            Return True
        End If


    End Function
    ''' <summary>
    ''' Compares the row's exist1 with its existmin after rounding both to 4 decimals. Example:
    ''' 10.00004 against 10.00001 both round to 10.0000 and pass. When the Catch runs, the function
    ''' falls off its end and returns False.
    ''' </summary>
    Private Shared Function ValidateQuantityLimit(ByVal ClientForm, ByVal ClaveControl) As Boolean
        Dim gri2 As DataGridView
        Try
            gri2 = ClaveControl
        Catch ex As Exception
            Return True
        End Try

        Try
            If Not IsDBNull(gri2.CurrentRow.Cells("exist1").Value) AndAlso Not String.IsNullOrEmpty(gri2.CurrentRow.Cells("exist1").Value) AndAlso gri2.CurrentRow.Cells("exist1").Value.ToString().Trim <> String.Empty Then
                Dim columnaVal As Double = gri2.CurrentRow.Cells("exist1").Value
                ' A DBNull or non-numeric existmin throws on this conversion and ends in the
                ' Catch, which rejects.
                Dim columnaValAct As Double = gri2.CurrentRow.Cells("existmin").Value
                If Math.Round(columnaVal, 4) > Math.Round(columnaValAct, 4) Then
                    MsgBox(String.Format("La existencia actual no cubre la cantidad de salida.: {0}", Math.Round(columnaValAct, 4)))
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            MsgBox(String.Format("Error al validar la existencia actual.: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' For costing type ALMACEN, reads Minimo and Maximo from the first movement row of the article
    ''' and checks exist1 against them. An out-of-range value asks Yes/No, and the answer is
    ''' returned. No form consult, another costing type, no rows or a read error all accept.
    ''' </summary>
    Private Shared Function ConfirmQuantityRange(ByVal ClientForm, ByVal ClaveControl) As Boolean
        Dim grid As DataGridView
        Try
            grid = ClaveControl
        Catch ex As Exception
            Return True
        End Try

        Dim clave_articulo As String
        Try
            ' A grid with no current row, or a clave that cannot convert to String, throws here
            ' and the row is accepted.
            clave_articulo = grid.CurrentRow.Cells("clave").Value
        Catch ex As Exception
            Return True
        End Try

        If ClientForm.spConsult IsNot Nothing Then


            Dim _value As String = String.Empty
            Dim clave_unidad As String = ClientForm.spConsult.GetValue("uni_peso").ToString().Trim()
            Dim tipo_costeo As String


            Try
                Dim sql As String = String.Format("Select existe from presupuesto_{0} where cve_arti='{1}'", "uni_peso", clave_unidad.Replace("'", "''"))
                tipo_costeo = CStr(New CLS_BookDataset("Costeo", sql).HeaderTable.Rows(0)("codigo_cos"))
            Catch ex As Exception
                MsgBox(String.Format("Error al obtener el Almacen.: {0}", ex.Message, _value), MsgBoxStyle.OkOnly)
                Return False
            End Try

            If tipo_costeo.ToUpper().Trim() = "ALMACEN" Then
                _value = "Select nom_table from bdc_tables where id_bdc=1 and nom_tablei='Movimientos'"
                Dim dtTabla As DataTable = SqlHelper.ExecuteDatatable(_value, [GLOBAL].CONFIG.SystemConnectionString)
                ' If() substitutes an empty string for a Nothing key so that Replace cannot fail
                ' on it.
                _value = String.Format("Select Fecha, cve_alma, cons_perp, INV_INFINI as Entradas, 0 as Salidas, cve_mov from Movimientos_" + dtTabla.Rows(0)("nom_table").ToString().Trim() + " where cve_arti='{0}'", If(clave_articulo, String.Empty).Replace("'", "''"))

                Dim dt As DataTable = SqlHelper.ExecuteDatatable(_value, [GLOBAL].CONFIG.SystemConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                    Dim _minimo As Double
                    Dim _maximo As Double
                    Dim dr As DataRow
                    Try
                        dr = dt.Rows(0)
                        Dim cantidad As Double = grid.CurrentRow.Cells("exist1").Value
                        _minimo = CDbl(dr("Minimo").ToString)
                        _maximo = CDbl(dr("Maximo").ToString)

                        ' Both bounds are inclusive. Example: with minimum 5 and maximum 20, a
                        ' quantity of 3 asks about the minimum, 25 asks about the maximum, and 5
                        ' or 20 pass silently.
                        If cantidad < _minimo Or cantidad > _maximo Then
                            If cantidad < _minimo Then
                                Return MsgBox(String.Format("La existencia al costo promedio mínima en el Almacén es de: {0}", _minimo.ToString), MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                            Else
                                Return MsgBox(String.Format("La existencia al costo promedio máxima en el Almacén es de: {0}", _maximo.ToString), MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                            End If
                        End If
                    Catch ex As Exception
                        MsgBox("Error al obtener los valores mínimos y máximos.: " + ex.Message)
                    End Try

                End If

            End If

        End If


        ' Reached whenever no earlier branch decided, including after the Catch above.
        Return True
    End Function

    ''' <summary>
    ''' Returns False for every form, so any caller that defers to it rejects the row.
    ''' </summary>
    Private Shared Function IsOverrideAllowed(ByVal ClientForm As Object) As Boolean
        Return False


    End Function

    ''' <summary>
    ''' Runs two stages. The first stage, for costing ALMACEN with document 1's Doc_Origen equal to
    ''' "PEPS", does a min/max check whose Yes answer also depends on the user's level. The second
    ''' stage derives an average cost from the first movement row. For ALMACEN with a positive cost,
    ''' it compares the percentage gap between exist1 and that cost with max_peps and asks Yes/No
    ''' when the gap is larger.
    ''' </summary>
    Private Shared Function ValidateRowQuantity(ByVal ClientForm, ByVal ClaveControl) As Boolean
        Dim Bien_claveArticulo As DataGridView
        Dim clave_articulo As String
        Try
            Bien_claveArticulo = ClaveControl
        Catch ex As Exception
            Return True
        End Try

        Try
            clave_articulo = Bien_claveArticulo.CurrentRow.Cells("clave").Value
        Catch ex As Exception
            Return True
        End Try

        Try
            If Not String.IsNullOrEmpty(Bien_claveArticulo.CurrentRow.Cells("clave").Value) AndAlso Bien_claveArticulo.CurrentRow.Cells("clave").Value.ToString().Trim <> String.Empty Then

                Try
                    Dim columnaVal As Double = Bien_claveArticulo.CurrentRow.Cells("uni_peso").Value
                Catch ex As Exception
                End Try

                Dim dt As DataTable
                Dim dtTabla As DataTable
                Dim existencia As Double

                If ClientForm.spConsult IsNot Nothing Then

                    Dim _value As String = String.Empty
                    Dim clave_unidad As String = ClientForm.spConsult.GetValue("uni_peso").ToString().Trim()

                    Dim screan As String
                    Dim m_alma As String
                    Try

                        screan = String.Format("Select existe from presupuesto_{0} where cve_arti='{1}'", "uni_peso", clave_unidad.Replace("'", "''"))

                        m_alma = CStr(New CLS_BookDataset("Costeo", screan).HeaderTable.Rows(0)("codigo_cos"))
                    Catch ex As Exception
                        MsgBox(String.Format("Error al obtener el Almacen.: {0}", ex.Message, _value), MsgBoxStyle.OkOnly)
                        Return False
                    End Try

                    If m_alma IsNot Nothing AndAlso m_alma.ToUpper().Trim = "ALMACEN" Then

                        Dim obj_doctos As New CLS_Book_Document(New CLS_Book().GetBook("1"))
                        obj_doctos.SetNumDocto(1)

                        ' Doc_Origen is compared late-bound against the text "PEPS"; only that
                        ' value runs the min/max check.
                        If obj_doctos.dtEnc.Rows(0)("Doc_Origen") = "PEPS" Then

                            _value = "Select nom_table from bdc_tables where id_bdc=1 and nom_tablei='Movimientos'"
                            dtTabla = SqlHelper.ExecuteDatatable(_value, [GLOBAL].CONFIG.SystemConnectionString)
                            _value = String.Format("Select Fecha, cve_alma, cons_perp, INV_INFINI as Entradas, 0 as Salidas, cve_mov from Movimientos_" + dtTabla.Rows(0)("nom_table").ToString().Trim() + " where cve_arti='{0}'", clave_articulo.Replace("'", "''"))

                            dt = SqlHelper.ExecuteDatatable(_value, [GLOBAL].CONFIG.SystemConnectionString)
                            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                                Try

                                    Dim minimo As Double = 0
                                    Dim maximo As Double = 0

                                    Dim dr As DataRow

                                    dr = dt.Rows(0)
                                    Dim cantidad As Double = Bien_claveArticulo.CurrentRow.Cells("exist1").Value

                                    ' A null bound stays 0. For example, a null Maximo sends any
                                    ' quantity above 0 to the maximum prompt.
                                    If Not IsDBNull(dr("Minimo")) Then
                                        minimo = CDbl(dr("Minimo").ToString)
                                    End If
                                    If Not IsDBNull(dr("Maximo")) Then
                                        maximo = CDbl(dr("Maximo").ToString)
                                    End If

                                    If cantidad < minimo Or cantidad > maximo Then
                                        If cantidad < minimo Then
                                            If MsgBox(String.Format("La existencia al costo promedio mínima en el Almacén es de: {0}", minimo.ToString), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                                ' After a Yes, level 1 accepts, and any other level
                                                ' defers to IsOverrideAllowed, which rejects. A No
                                                ' rejects directly.
                                                If CType([GLOBAL].gUsuario, CLS_ELEMENTO).Nivel <> 1 Then
                                                    Return IsOverrideAllowed(ClientForm)
                                                Else : Return True
                                                End If
                                            Else : Return False
                                            End If
                                        Else
                                            If MsgBox(String.Format("La existencia al costo promedio máxima en el Almacén es de: {0}", maximo.ToString), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                                If CType([GLOBAL].gUsuario, CLS_ELEMENTO).Nivel <> 1 Then
                                                    Return IsOverrideAllowed(ClientForm)
                                                Else : Return True
                                                End If
                                            Else : Return False
                                            End If
                                        End If
                                    End If

                                Catch ex As Exception
                                    ' Errors in the min/max check are only reported; execution
                                    ' continues to the cost stage.
                                    MsgBox("Error al obtener los valores mínimos y máximos.: " + ex.Message)
                                End Try


                            End If

                        End If

                    End If

                    ' The cost stage runs for every costing type whenever spConsult exists,
                    ' including after the min/max check passed. It rejects when no movement rows
                    ' come back.
                    Try
                        _value = "Select nom_table from bdc_tables where id_bdc=1 and nom_tablei='Movimientos'"
                        dtTabla = SqlHelper.ExecuteDatatable(_value, [GLOBAL].CONFIG.SystemConnectionString)
                        _value = String.Format("Select Fecha, cve_alma, cons_perp, INV_INFINI as Entradas, 0 as Salidas, cve_mov from Movimientos_" + dtTabla.Rows(0)("nom_table").ToString().Trim() + " where cve_arti='{0}'", clave_articulo.Replace("'", "''"))

                        dt = SqlHelper.ExecuteDatatable(_value, [GLOBAL].CONFIG.SystemConnectionString)
                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                            Dim dr As DataRow = dt.Rows(0)
                            Try
                                ' Example: Importe 250 with Existencia 10 gives 25. With
                                ' Existencia 0 or less, Costo is kept. Any conversion failure sets
                                ' 0, which skips the deviation check below.
                                existencia = CDbl(dr("Costo").ToString)
                                If CDbl(dr("Existencia").ToString) > 0 Then
                                    existencia = CDbl(dr("Importe").ToString) / CDbl(dr("Existencia").ToString)
                                End If
                            Catch ex As Exception
                                existencia = 0
                            End Try
                        Else
                            Return False
                        End If
                    Catch ex As Exception
                        MsgBox(String.Format("Error al obtener la Existencia del Artículo.{0}", ex.Message, _value), MsgBoxStyle.OkOnly)
                        Return False
                    End Try

                    Try

                        If m_alma IsNot Nothing AndAlso m_alma.ToUpper().Trim = "ALMACEN" AndAlso existencia > 0 Then

                            Dim obj_doctos As New CLS_Book_Document(New CLS_Book().GetBook("1"))
                            obj_doctos.SetNumDocto(1)

                            Dim maxpe As Double

                            maxpe = obj_doctos.dtEnc.Rows(0)("max_peps")

                            Dim cantidad As Double = Bien_claveArticulo.CurrentRow.Cells("exist1").Value
                            ' Example: quantity 30 against cost 25 gives 5 * 100 / 30 ≈ 16.67,
                            ' which prompts when max_peps is 10. A quantity of 0 gives an infinite
                            ' Double rather than an exception, so it also prompts.
                            Dim vmaxpe As Double = (cantidad - existencia) * 100 / cantidad
                            ' Makes the deviation an absolute value, so quantities above and below
                            ' the cost are judged alike.
                            vmaxpe = IIf(vmaxpe >= 0, vmaxpe, vmaxpe * -1)

                            If vmaxpe > maxpe Then
                                Return MsgBox(String.Format("El Costo Promedio del Artículo es de: {0}", Math.Round(existencia, 5).ToString), MsgBoxStyle.YesNo) = MsgBoxResult.Yes
                            End If

                        End If

                    Catch ex As Exception
                        MsgBox(String.Format("Error al obtener el Maximo Porcentaje.{0}", ex.Message, _value), MsgBoxStyle.OkOnly)
                        Return False
                    End Try

                End If
                ' Reached when there is no spConsult or when every check in both stages let the
                ' row through.
                Return True
            Else
                ' A blank key is reported and the function falls off its end, returning False; the
                ' outer Catch also ends with False.
                MessageBox.Show(String.Format("La clave del {0} es requerida.", "Artículo"))
            End If

        Catch ex As Exception
            MsgBox(String.Format("Error al validar la Existencia Mínima.: {0}", ex.Message))
        End Try

    End Function

#End Region

End Class
