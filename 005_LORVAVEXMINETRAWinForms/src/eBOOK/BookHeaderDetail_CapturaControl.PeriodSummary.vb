' Manages the period header and totals of a capture screen whose header editors sit in
' pnlEncabezado and whose rows sit in objBookDataset.HeaderTable. Header controls are found by
' name or field name, and the month and year they show are checked against the stored Mes and Ano.
' CambiarMes sets Mes and Ano from a period dialog, and LimpiarCaptura puts them back into the
' editors after reloading the table. Recalcular copies non-empty header values into every current
' row, sums two amount columns and reports whether they match, while IniciarNuevaCaptura flips the
' sign of F4_Grupo and saves. Every method here catches its own errors and shows them in a message
' box instead of raising them.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook
Partial Public Class BookHeaderDetail_CapturaControl
    Inherits System.Windows.Forms.UserControl

#Region "Atributos"

    Dim btnReportes As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' Name of the column summed by Recalcular into txtRExtracontables; it is also matched against
    ''' header field names to pick up a typed override.
    ''' </summary>
    Dim strCampoMontoCLP As String
    ''' <summary>
    ''' Name of the column summed by Recalcular into txtRBancarias, compared against the
    ''' strCampoMontoCLP total.
    ''' </summary>
    Dim strCampoMontoRed As String
    ''' <summary>
    ''' Dataset shared by all routines: Recalcular writes its HeaderTable rows, IniciarNuevaCaptura
    ''' negates and saves them, and LimpiarCaptura reloads the table.
    ''' </summary>
    Dim objBookDataset As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
    Dim LocalTable_NativeName As String

    ''' <summary>
    ''' Public document objects; LimpiarCaptura reinitializes each one only when it is not Nothing,
    ''' and IsValidGeneric treats a Nothing document as valid.
    ''' </summary>
    Public objDocumentUI_Enc, objDocumentUI_Det As CLS_Book_Document

    ''' <summary>
    ''' Stored period month and year, set by CambiarMes, used to refill empty header editors and
    ''' compared with the editors to detect a period change.
    ''' </summary>
    Dim Mes As Integer
    Dim Ano As Integer
    ''' <summary>
    ''' Only ever reset to zero in LimpiarCaptura.
    ''' </summary>
    Dim TempValue As Integer

#End Region

#Region "Metodos Privados"

    ''' <summary>
    ''' Returns False only when the document exists and reports invalid data, or when the check
    ''' throws; a Nothing document counts as valid.
    ''' </summary>
    Private Function IsValidGeneric(ByVal objDocumentUI As CLS_Book_Document) As Boolean
        Dim _result As Boolean = True
        Try
            If Not objDocumentUI Is Nothing Then
                If Not objDocumentUI.DataIsValid Then
                    Return False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error al validar: " & ex.Message, "Error de Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return _result
    End Function
    Private Function IniciarNuevaCaptura() As Boolean
        Try
            Dim strMesActual As String = String.Empty
            Dim strAnoActual As String = String.Empty
            ' The loop variable is typed CTRL_BASE, so any other control type in the panel makes
            ' the cast throw, and the Catch below reports it.
            For Each ctrl As CTRL_BASE In Me.pnlEncabezado.Controls
                If ctrl.Name = "PERIODO_DIAS_CONTABLES_mes" Then
                    strMesActual = CType(ctrl, CTRL_BASE).Editor.EditValue
                End If
                If ctrl.Name = "PERIODO_DIAS_CONTABLES_ano" Then
                    strAnoActual = CType(ctrl, CTRL_BASE).Editor.EditValue

                End If
            Next

            ' CDbl of an empty editor value throws, so a blank month or year ends up in the Catch
            ' and the function returns False.
            If CDbl(strMesActual) <> Mes Or CDbl(strAnoActual) <> Ano Then
                MessageBox.Show("El mes actual se ha reiniciado para un nuevo sumario, " _
                                & " el mes esta ubicado en: " & Mes & Chr(13) & " El Año esta ubicado en: " & Ano & ".", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' And binds tighter than Or, so this reads (later month and same or later year) or
                ' later year. With Mes 5: editor month 7 in the same year prompts; editor month 3
                ' in the same year goes to the Else and returns False; month 2 of the next year
                ' prompts.
                If CDbl(strMesActual) > Mes And CDbl(strAnoActual) >= Ano Or CDbl(strAnoActual) > Ano Then
                    Dim myRes As DialogResult
                    myRes = MessageBox.Show("El sistema verificara si existen registros de un periodo distinto, si usted considera que existen, simplemente presione [No], o desea eliminarlos [Yes]", _
                                    String.Empty, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    ' Yes has an empty branch on purpose, letting execution fall through to the
                    ' sign flip below; No returns False without touching the data.
                    If myRes = Windows.Forms.DialogResult.Yes Then
                    Else
                        MessageBox.Show("El proceso no realizara ninguna modificación.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False

                    End If
                Else
                    MessageBox.Show("El proceso no realizara ninguna modificación.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
            End If


            ' Only current rows are selected, so deleted rows keep their F4_Grupo sign; negating
            ' twice restores the original value.
            For Each _ROW As DataRow In objBookDataset.HeaderTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                _ROW.Item("F4_Grupo") = _ROW.Item("F4_Grupo") * -1
            Next
            ' Saves the negated group values; if Update throws, the Catch shows the message and
            ' the function falls off its end, returning False.
            objBookDataset.Update()

            Return True
        Catch ex As Exception
            MessageBox.Show("Error al restaurar la captura: " & ex.Message)
        End Try
    End Function
    Private Function Recalcular() As Boolean
        Try

            Dim InfoControlAComparar As String

            Dim MontoCLP, MontoRed As Double

            Dim _fila As DataRow()

            Dim _fila_MontoCLP As Double = 0
            Dim _fila_MontoRed As Double = 0

            Dim nombreColumna As String

            ' Each header control's field name is also a column name in HeaderTable, and the
            ' assignment below relies on that match.
            For Each ctrl As CTRL_BASE In Me.pnlEncabezado.Controls
                nombreColumna = ctrl.Field.FieldName

                InfoControlAComparar = ctrl.Editor.EditValue

                If nombreColumna = "PERIODO_DIAS_CONTABLES_mes" Then
                    ' An empty month or year editor is refilled from Mes or Ano, but
                    ' InfoControlAComparar still holds the empty text, so the rows are not updated
                    ' for that field in this pass.
                    If InfoControlAComparar = String.Empty Then
                        ctrl.Editor.EditValue = Mes
                    End If
                End If
                If nombreColumna = "PERIODO_DIAS_CONTABLES_ano" Then
                    If InfoControlAComparar = String.Empty Then
                        ctrl.Editor.EditValue = Ano
                    End If
                End If

                For Each _ROW As DataRow In objBookDataset.HeaderTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                    ' Non-empty values overwrite the matching column in every current row, so all
                    ' rows end up sharing the header values.
                    If InfoControlAComparar <> String.Empty Then
                        _ROW.Item(nombreColumna) = InfoControlAComparar
                    End If
                Next

                If nombreColumna = strCampoMontoCLP AndAlso InfoControlAComparar <> String.Empty Then
                    _fila_MontoCLP = InfoControlAComparar
                End If

                If nombreColumna = strCampoMontoRed AndAlso InfoControlAComparar <> String.Empty Then
                    _fila_MontoRed = InfoControlAComparar
                End If

            Next

            MontoCLP = 0
            MontoRed = 0

            For Each column As DataColumn In objBookDataset.HeaderTable.Columns
                Select Case column.ColumnName
                    Case "Posicion"
                    Case Else
                End Select
            Next

            ' Totals cover current rows only, with DBNull counted as zero.
            _fila = objBookDataset.HeaderTable.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
            For Each _ROW As DataRow In _fila
                MontoCLP += IIf(IsDBNull(_ROW.Item(strCampoMontoCLP)), 0, _ROW.Item(strCampoMontoCLP))
                MontoRed += IIf(IsDBNull(_ROW.Item(strCampoMontoRed)), 0, _ROW.Item(strCampoMontoRed))
                ' Position is the 1-based index in the full Rows collection, which still holds
                ' rows marked deleted, so numbering can skip values.
                _ROW.Item("Posicion") = objBookDataset.HeaderTable.Rows.IndexOf(_ROW) + 1
            Next
            ' A positive amount typed in the header replaces the summed total; zero or negative
            ' typed values leave the sum in place.
            If _fila_MontoCLP > 0 Then
                MontoCLP = _fila_MontoCLP
            End If
            If _fila_MontoRed > 0 Then
                MontoRed = _fila_MontoRed
            End If
            Me.txtRBancarias.Text = Math.Round(MontoRed, 2)
            Me.txtRExtracontables.Text = Math.Round(MontoCLP, 2)
            ' Difference is bank total minus accounting total after both are rounded to two
            ' places, so 1000.004 and 1000.001 both show 1000 and give 0.
            Me.txtDiferencia.Text = Math.Round(MontoRed, 2) - Math.Round(MontoCLP, 2)
            ' Equality is tested on the rounded values, so the example above returns True; an
            ' exception returns the default False.
            If Math.Round(MontoCLP, 2) = Math.Round(MontoRed, 2) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show("Error al calcular totales :" & ex.Message)
        End Try
    End Function
    Private Sub LimpiarCaptura()
        Try
            ' Reloads the capture table by its fixed native name, discarding the rows currently
            ' shown.
            LocalTable_NativeName = "TABLA_CAPTURA"
            objBookDataset.FillTable(LocalTable_NativeName)

            For Each ctrl As CTRL_BASE In Me.pnlEncabezado.Controls
                ' Each editor is blanked and then given its default before the month and year are
                ' forced back to the stored Mes and Ano.
                ctrl.Editor.EditValue = String.Empty
                ctrl.InitDefaultValue(Nothing)
                If CType(ctrl, CTRL_BASE).Name = "PERIODO_DIAS_CONTABLES_mes" Then
                    CType(ctrl, CTRL_BASE).Editor.EditValue = Mes
                End If
                If CType(ctrl, CTRL_BASE).Name = "PERIODO_DIAS_CONTABLES_ano" Then
                    CType(ctrl, CTRL_BASE).Editor.EditValue = Ano
                End If
            Next

            ' A zero GrupoValue is what lets CambiarMes change the period again.
            GrupoValue = 0
            Me.txtFechaCartolaActual.Text = String.Empty
            Me.txtRExtracontables.Text = String.Empty
            Me.txtRBancarias.Text = String.Empty
            Me.txtFechaCartolaAnterior.Text = String.Empty

            If Me.objDocumentUI_Enc IsNot Nothing Then Me.objDocumentUI_Enc.InitializeEnvironmentVariables()
            If Me.objDocumentUI_Det IsNot Nothing Then Me.objDocumentUI_Det.InitializeEnvironmentVariables()
            Me.TempValue = 0
        Catch ex As Exception
            MessageBox.Show("Error al limpiar la pantalla :" & ex.Message)
        End Try
    End Sub
    Private Sub ReportContable()
        Dim dFechaInicio As DateTime
        Dim strFormatoEjecucion As String

        Me.Cursor = Cursors.WaitCursor
        Try
            ' This time-only literal equals DateTime.MinValue, which is the start date used if no
            ' day control is found.
            dFechaInicio = #12:00:00 AM#
            strFormatoEjecucion = String.Empty
            For Each ctrl As CTRL_BASE In Me.pnlEncabezado.Controls
                If ctrl.Name = "PERIODO_DIAS_CONTABLES_dia" Then
                    dFechaInicio = ctrl.Editor.EditValue
                End If

                If ctrl.Name = "PERIODO_DIAS_CONTABLES_formato" Then
                    strFormatoEjecucion = ctrl.Editor.EditValue
                End If
            Next
            Dim ClsReportBAL As New CLS_ReportBAL
            Dim oEntity As New CLS_ReportInfo
            ' Looks up report metadata by its fixed key and runs it by the Id it returns.
            oEntity = ClsReportBAL.GetReport("8")
            Dim dtParameterList As ArrayList
            dtParameterList = New ArrayList
            ' Parameters are positional: start date twice, format, Nothing, GrupoValue twice, then
            ' 0, so their order must match what the report reads.
            dtParameterList.Add(dFechaInicio)
            dtParameterList.Add(dFechaInicio)
            dtParameterList.Add(CType(strFormatoEjecucion, String))
            dtParameterList.Add(Nothing)
            dtParameterList.Add(CType(Me.GrupoValue, Integer))
            dtParameterList.Add(CType(Me.GrupoValue, Integer))
            dtParameterList.Add(0)

            Dim myClsReport As New CLS_Report
            myClsReport.PerformReport(oEntity.Id, dtParameterList, 0)
        Catch ex As Exception
            MessageBox.Show("error al generar reportes :" & ex.Message)
        Finally

            ' Runs whether or not the report fails, so the wait cursor never stays on.
            Me.Cursor = Cursors.Default

        End Try

    End Sub

#End Region

#Region "Metodos Publicos"

    Public Sub CambiarMes()
        Dim frm As frmSelecPeriod
        Dim vMes As Integer
        Dim vAno As Integer
        Dim Fecha As DateTime
        Try

            ' A positive GrupoValue marks the summary as closed, and the period cannot change;
            ' Exit Sub still runs the Finally, where frm is still Nothing.
            If Me.GrupoValue > 0 Then
                MessageBox.Show("El sumario actual ya esta cerrado. " & _
                                "No es posible cambiar el mes en un libro ya Cerrado. ", _
                                String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            frm = New frmSelecPeriod
            frm.ShowDialog()
            If frm.DialogResult() = Windows.Forms.DialogResult.OK Then
                vMes = frm.MesElegido
                vAno = frm.AnioElegido
                ' The day editor gets the first day of the chosen month; an invalid month or year
                ' makes this constructor throw into the Catch.
                Fecha = New DateTime(vAno, vMes, 1)
                For Each ctrl As CTRL_BASE In Me.pnlEncabezado.Controls
                    If CType(ctrl, CTRL_BASE).Name = "PERIODO_DIAS_CONTABLES_mes" Then
                        CType(ctrl, CTRL_BASE).Editor.EditValue = vMes
                    End If
                    If CType(ctrl, CTRL_BASE).Name = "PERIODO_DIAS_CONTABLES_ano" Then
                        CType(ctrl, CTRL_BASE).Editor.EditValue = vAno
                    End If
                    If CType(ctrl, CTRL_BASE).Name = "PERIODO_DIAS_CONTABLES_dia" Then
                        CType(ctrl, CTRL_BASE).Editor.EditValue = Fecha
                    End If

                    ' Set inside the loop, so Mes and Ano are stored only when the panel has at
                    ' least one control.
                    Mes = vMes
                    Ano = vAno
                Next
                MessageBox.Show("Nuevo Sumario:" + vMes.ToString().Trim() + "/" + vAno.ToString().Trim(), _
                        String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Sumario no Cambiado.", _
                   String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show("Error al realizar una nueva captura: " + ex.Message)

        Finally
            ' The Nothing check covers the early exit and a failure before the dialog is created.
            If frm IsNot Nothing Then frm.Dispose()
        End Try
    End Sub
    Private Sub CalculaDiferencias()
        Dim vMesActual As String
        Dim vAnoActual As String
        Dim Fecha As DateTime


        Try
            vMesActual = String.Empty
            vAnoActual = String.Empty
            Fecha = #12:00:00 AM#
            For Each ctrl As CTRL_BASE In Me.pnlEncabezado.Controls
                If CType(ctrl, CTRL_BASE).Name = "PERIODO_DIAS_CONTABLES_mes" Then
                    vMesActual = CType(ctrl, CTRL_BASE).Editor.EditValue
                End If
                If CType(ctrl, CTRL_BASE).Name = "PERIODO_DIAS_CONTABLES_ano" Then
                    vAnoActual = CType(ctrl, CTRL_BASE).Editor.EditValue
                End If
                If CType(ctrl, CTRL_BASE).Name = "PERIODO_DIAS_CONTABLES_dia" Then
                    Fecha = CType(ctrl, CTRL_BASE).Editor.EditValue

                End If
            Next
            ' Cleared first, so the marker text stays only when the check below finds it again.
            Me.txtFechaCartolaAnterior.Text = String.Empty
            ' When the editors match Mes and Ano, nothing is marked; a blank month or year makes
            ' CDbl throw into the Catch.
            If CDbl(vMesActual) <> Mes Or CDbl(vAnoActual) <> Ano Then
                ' The marker is written when the day editor's date is not after the stored period.
                ' With Mes 5 and editor month 4, a date in month 4 of the same year is marked; a
                ' date in month 6 is not.
                If Not ((DateAndTime.Month(Fecha) > Mes And Year(Fecha) = Ano) Or Year(Fecha) > Ano) Then

                    'No se puede calcular este documento con un documento de un período anterior

                    Me.txtFechaCartolaAnterior.Text = "recalculo de periodo posterior"

                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error al calcular diferencias: " & ex.Message)

        End Try
    End Sub


#End Region


End Class
End Namespace
