' Shared handlers for xBook take a late-bound book and the object that raised the call, read or
' write cells on the book's current sheet or a grid, and show any error in a message box instead
' of rethrowing it. One locks or unlocks B17 from the F15 flag, one fills a grid row's unit price
' from a database function, two write amounts passed through CLS_Numeric.Num2Text into the
' sender's row, and one counts the hours between two date pickers found among the workbook rows.
' Because the parameters are Object, every member call is resolved at run time, which needs Option
' Strict Off.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA
Imports System.Text
Imports System.Data.SqlClient


Partial Public Class xBook

    ''' <summary>
    ''' Only a non-empty F15 changes anything: "SI" in any letter case unlocks B17, while any other
    ''' text locks it and sets it to 1. An empty F15 leaves B17 as it is.
    ''' </summary>
    Public Shared Function Aldevia_NoFacturar(ByVal Book As Object, ByVal sender As Object) As Boolean
        Try
            If Book.BI_xCurrentSheet IsNot Nothing Then
                If Not String.IsNullOrEmpty(Book.BI_xCurrentSheet.CellValue("F15").ToString.Trim) Then
                    If Book.BI_xCurrentSheet.CellValue("F15").ToString.Trim.ToUpper = "SI" Then
                        Book.BI_xCurrentSheet.CellLocked("B17", False)
                    Else
                        Book.BI_xCurrentSheet.CellLocked("B17", True)
                        Book.BI_xCurrentSheet.SetCellText("B17", 1)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("And LORVAVEX: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' The sender must be a DataGridView: the installation comes from the current row's
    ''' ctv_instalacion cell, the model from the current cell, and the price is written into the
    ''' PrecioUnitario cell of that same row.
    ''' </summary>
    Private Shared Function LookUpGridCellValue(ByVal Book As Object, ByVal sender As Object) As Boolean
        Dim dg As DataGridView
        Dim ctv_instalacion As String
        Dim ctv_modelo As String
        Dim sql As Text.StringBuilder
        Try
            If Book.BI_xCurrentSheet IsNot Nothing Then
                dg = CType(sender, DataGridView)
                ctv_instalacion = dg.CurrentRow.Cells("ctv_instalacion").Value
                ctv_modelo = dg.CurrentCell.Value
                sql = New System.Text.StringBuilder
                ' When the installation cell is empty, the query is skipped and the price cell is
                ' not touched.
                If ctv_instalacion IsNot Nothing Then
                    ' Both inputs go in as parameters rather than joined text, and the SELECT has
                    ' no FROM, so it returns a single row holding the function's value.
                    sql.Append("  SELECT dbo.fnc_obtenerPrecioUnitarioPedidoTV(@ctv_instalacion, @ctv_modelo) as PrecioUnitario ")
                    sql.Append("  ")
                    sql.Append("  ")
                    Dim preciounitario As String
                    ' The Using blocks close the connection and dispose the command even when the
                    ' query throws.
                    Using cn As New SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                        Using cmd As New SqlCommand(sql.ToString, cn)
                            cmd.Parameters.AddWithValue("@ctv_instalacion", ctv_instalacion)
                            ' A missing model is sent as an empty string.
                            cmd.Parameters.AddWithValue("@ctv_modelo", If(ctv_modelo, String.Empty))
                            cn.Open()
                            preciounitario = cmd.ExecuteScalar()
                        End Using
                    End Using
                    dg.CurrentRow.Cells("PrecioUnitario").Value = preciounitario.ToString
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Proceso LORVAVEX {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' B18 is rounded to cents, and only a positive total is written, into the cell named by the
    ''' sender's current row.
    ''' </summary>
    Public Shared Function TotalAPagarALetra(ByVal Book As Object, ByVal sender As Object) As Boolean

        Dim TotalVenta As Decimal
        Dim Resultado As String
        Dim LongitudActual As Integer, PrecioLetra As String
        Try
            If Book.BI_xCurrentSheet IsNot Nothing Then
                TotalVenta = Math.Round(CDbl(Book.BI_xCurrentSheet.CellValue("B18")), 2)
                If TotalVenta > 0 Then
                    ' For 1234.5 the format gives "1234.50", whose length is 7. Mid from position
                    ' 5 gives ".50", subtracting it leaves 1234 for Num2Text, and Mid(".50", 2)
                    ' adds "50/100 M.N.".
                    LongitudActual = Len(Format(TotalVenta, "#############.00"))
                    PrecioLetra = Mid(Format(TotalVenta, "#############.00"), LongitudActual - 2)
                    Resultado = CLS_Numeric.Num2Text(TotalVenta - PrecioLetra) & " PESOS " & Mid(PrecioLetra, Len(PrecioLetra) - 1) & "/100 M.N."
                    ' An empty result returns False and writes nothing.
                    If Resultado.Trim = String.Empty Then
                        Return False
                    End If
                    Book.BI_xCurrentSheet.SetCellText(sender.BI_xCurrentRow.Name, Resultado)
                    Return True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Proceso LORVAVEX: {0}", ex.Message))
        End Try
    End Function

    Public Shared Function NumeroALetra(ByVal Book As Object, ByVal Sender As Object) As Boolean
        Dim Valores As String()
        Dim Resultado As String
        Try
            ' Only the first value stored under "Cantidad" is used.
            Valores = Sender.BI_xCurrentRow.Cells.Values("Cantidad")
            If Valores IsNot Nothing AndAlso (Valores.Count > 0 AndAlso Not String.IsNullOrEmpty(Valores(0))) Then
                Resultado = Valores(0)
                ' The "$" and "MXN" marks are removed. The amount's whole part in words is written back to
                ' the same row.
                Resultado = Resultado.Replace("$", String.Empty).Replace("MXN", String.Empty)
                ' Fix truncates toward zero, so 1234.99 becomes 1234. Text that is still not
                ' numeric after the marks are removed ends in the Catch.
                Resultado = CLS_Numeric.Num2Text(Fix(CDbl(Resultado.Trim)))
                If Book.BI_xCurrentSheet IsNot Nothing Then
                    Book.BI_xCurrentSheet.SetValue(Sender.BI_xCurrentRow.Name, Resultado)
                    Return True
                End If
            Else
                MessageBox.Show("No es posible convertir el valor actual a letra")
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Globalnasa S.A. de C.V. {0}", ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' The three steps run in this fixed order with the same arguments, and their return values are
    ''' ignored.
    ''' </summary>
    Public Shared Function EventoDuracPrecio(ByVal Book As Object, ByVal sender As Object) As Boolean

        DuracionEvento(Book, sender)

        RentaSalon(Book, sender)

        Totales(Book, sender)

    End Function

    ''' <summary>
    ''' Every row of every worksheet is scanned, and each control cell is sorted by the editor type
    ''' name of its column's Tag. If more than one cell shares a kind, the last one found wins.
    ''' </summary>
    Public Shared Function TecmDuracionEvento(ByVal Book As Object, ByVal sender As Object) As Boolean

        Dim HorarioTotal As Object = Nothing
        Dim TotalHoras As Integer
        Dim InicioEvento As DateTime
        Dim FinEvento As DateTime
        Dim HoraInicio As Object

        Try
            If Book IsNot Nothing Then

                For Each Worksheet As Object In Book.BI_xWorkBook.BI_xWorkSheets

                    For Each Row As Object In Worksheet.BI_xRows

                        If Row.GetType.BaseType.Name.ToString.Trim = "DataGridViewControlCell" Then

                            ' HoraInicio holds an editor type name, not a time.
                            HoraInicio = Row.OwningColumn.Tag.EditorType.Name

                            Select Case HoraInicio
                                Case "DateTimeColumn"

                                    Try
                                        ' A failed cast shows a message and keeps the previous
                                        ' start value, which is DateTime.MinValue if none was
                                        ' found.
                                        InicioEvento = CType(Row.Control,
                                          System.Windows.Forms.DateTimePicker).Value
                                    Catch ex As Exception
                                        MessageBox.Show("DuracionEvento - Inicio " & ex.Message)
                                    End Try

                                Case "DateTimeEvent"

                                    Try
                                        FinEvento = CType(Row.Control,
                                          System.Windows.Forms.DateTimePicker).Value
                                    Catch ex As Exception
                                        MessageBox.Show("DuracionEvento - Inicio " & ex.Message)
                                    End Try

                                Case "Editor"
                                    Try
                                        ' The Editor cell is kept so that the hour count can be
                                        ' written into it later.
                                        HorarioTotal = Row
                                    Catch ex As Exception
                                        MessageBox.Show("DuracionEvento - Inicio 1 " & ex.Message)
                                    End Try

                            End Select

                        End If

                    Next Row
                Next Worksheet
            End If

            ' An end time before the start time counts as the next day, so 22:00 to 02:00 becomes
            ' four hours.
            If InicioEvento > FinEvento Then
                FinEvento = DateAdd(DateInterval.Day, 1, FinEvento)
            End If

            ' DateDiff with "h" counts hour boundaries crossed, so 10:50 to 11:10 gives 1.
            TotalHoras = DateDiff("h", InicioEvento, FinEvento)

            If IsNothing(HorarioTotal) = False Then
                ' When no Editor cell was found, nothing is written, but the function still
                ' returns True.
                HorarioTotal.Editor.Text = TotalHoras
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("DuracionEvento " & ex.Message & vbCrLf & ex.StackTrace)
            Return False
        End Try

    End Function

End Class
