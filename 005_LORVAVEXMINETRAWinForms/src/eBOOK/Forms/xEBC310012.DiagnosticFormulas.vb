' Validates and saves the definition of a diagnostic built from four DataTables, and drives the
' panels, buttons and pickers used while editing it. CrearDiagnostico runs the pre-checks, then
' ValidarVariables for name rules, then ValidarFormulas for expression rules. Only when all of
' these pass does it generate the stored procedure, record its name, and push the four tables
' through their data adapters. The fields bqc and bqd carry the form's mode between
' ConfigurarBotones, MostrarPanelOperacion and the final navigation step. The pickers
' SeleccionarVariable and EditarFormula write their choice into both the sending control and the
' current grid cell.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.xBook
Imports LORVAVEX.MINETRA.Core

Namespace eBook.Forms
Partial Public Class xEBC310012
    Inherits eBookGeneralRibbonForm

#Region "Declaraciones"

#Region "Controles"
    Private y As Button
#End Region


#Region "Datos"

#Region "Tables"

    ''' <summary>
    ''' In this code ca rows hold plain variables and da rows hold calculated variables, whose name
    ''' is in xColumna_COMPLETO and expression in xColumna_FORMULA. aa must have at least one
    ''' current row before a diagnostic can be created, and all four tables are saved together in
    ''' CrearDiagnostico.
    ''' </summary>
    Private aa, ba, ca, da As DataTable

#End Region

#Region "Vistas"
    ''' <summary>
    ''' Each of these is cast to CLS_SQL_DATA in CrearDiagnostico, and its DataAdapter saves the
    ''' table in the same position: ea saves aa, fa saves ba, ga saves ca and ha saves da.
    ''' </summary>
    Private ea, fa, ga, ha As LORVAVEX.EVRERA.DataAccess.CLS_DATA
#End Region

#End Region

#Region "Constantes"
    ''' <summary>
    ''' When True, ConfigurarBotones shows the alternate button layout, and CrearDiagnostico
    ''' disposes the form without opening xEBC320011.
    ''' </summary>
    Private bqc As Boolean
    ''' <summary>
    ''' Compared against ButtonsOperation.ADD and EDIT in MostrarPanelOperacion; any other value
    ''' falls back to the ADD layout.
    ''' </summary>
    Private bqd As Integer
#End Region

#Region "Variables"
    ''' <summary>
    ''' Used both as ID_TABLERO in the UPDATE statement and as IdTablero for the follow-up form.
    ''' </summary>
    Private ma As Integer
    ''' <summary>
    ''' Both are passed to CreateDashBoardBaseSP; pa is also appended to SPBASENAME to form the
    ''' stored procedure name.
    ''' </summary>
    Private oa, pa As String
#End Region

#End Region

#Region "Métodos"
    ''' <summary>
    ''' Checks formulas by letting ADO.NET parse them: every plain variable becomes a Double column,
    ''' then every calculated variable becomes a Double column whose Expression is its formula. An
    ''' invalid expression, or a reference to an unknown column, makes Columns.Add throw, and the
    ''' message shows that variable. If da has no rows, nothing is checked and the result is True.
    ''' </summary>
    Private Function ValidarFormulas() As Boolean
        Try
            If da.Rows.Count > 0 Then
                If ca.Rows.Count > 0 Then

                    ' This table is only a scratch parser and is never saved or returned.
                    Dim variablestemp As New DataTable("ColumnasSP")

                    ' Passing empty filter and sort strings with CurrentRows returns every row not
                    ' deleted, in table order.
                    Dim variables() As DataRow = ca.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)

                    Dim variable As DataRow

                    If variables.Length > 0 Then

                        For Each variable In variables

                            Dim dc As New DataColumn
                            dc.ColumnName = variable(xColumna_COMPLETO).ToString.Trim
                            dc.DataType = GetType(Double)
                            Try
                                ' A duplicate or otherwise invalid column name throws here, before
                                ' any formula is checked.
                                variablestemp.Columns.Add(dc)
                            Catch ex As Exception
                                MessageBox.Show("Se presento un error al crear la variable " & variable(xColumna_COMPLETO).ToString.Trim & " , segun el siguiente mensaje: " & ex.Message, noettl65t4ecdsa43xeg5dn, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Return False
                            End Try


                        Next

                    End If

                    ' Calculated columns are added after all plain ones and in row order, so a
                    ' formula can refer to any plain variable and to calculated variables listed
                    ' before it.
                    variables = da.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)

                    If variables.Length > 0 Then
                        For Each variable In variables

                            Dim dc As New DataColumn
                            dc.ColumnName = variable(xColumna_COMPLETO).ToString.Trim
                            dc.DataType = GetType(Double)

                            ' The Expression is parsed when the column is added, not when it is
                            ' assigned, which is why the Try wraps Add.
                            dc.Expression = variable(xColumna_FORMULA).ToString.Trim
                            Try
                                variablestemp.Columns.Add(dc)
                            Catch ex As Exception

                                MessageBox.Show("Se presento un error al crear la variable " & variable(xColumna_COMPLETO).ToString.Trim & " , segun el siguiente mensaje: " & ex.Message, noettl65t4ecdsa43xeg5dn, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Return False
                            End Try


                        Next
                    End If


                Else
                    ' Reached only when calculated variables exist but no plain variables do.
                    MessageBox.Show("No hay Variables de caracterización creadas para este Diagnostico." & NEWLINE & "Defina las Variables y Filtros en la opción de Caracterización.", noettl65t4ecdsa43xeg5dn, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("Error en el metodo " & ex.TargetSite.Name & ":" & NEWLINE _
           & ex.Message, yttredfo7hkmbnbtgo65u8dffe7689rhjf, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Rejects empty or repeated variable names across ca and then da, comparing trimmed,
    ''' upper-cased text. For example, "Edad" in ca and "EDAD " in da collide. Each new name is
    ''' checked against every name already collected, so the cost grows with the square of the row
    ''' count.
    ''' </summary>
    Private Function ValidarVariables() As Boolean
        Try

            If ca.Rows.Count > 0 Then

                Dim ColumnsSP As New DataTable("ColumnasSP")

                ' Holds the names accepted so far and is used only for the duplicate test.
                ColumnsSP.Columns.Add("COLUMNA", GetType(String))

                Dim variables() As DataRow = ca.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                Dim variable As DataRow

                If variables.Length > 0 Then

                    For Each variable In variables

                        ' An empty name stops validation at the first offending row.
                        If variable(xColumna_COMPLETO).ToString.Trim = String.Empty Then
                            MessageBox.Show("Debe completar el nombre de la variable en todas las filas de grilla Resumen de Variables para adicionar", noettl65t4ecdsa43xeg5dn, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If

                        If ColumnsSP.Rows.Count > 0 Then
                            For Each ColumnaSP As DataRow In ColumnsSP.Rows
                                If variable(xColumna_COMPLETO).ToString.ToUpper.Trim = ColumnaSP.Item("COLUMNA").ToString.ToUpper.Trim Then
                                    MessageBox.Show("Las variables no pueden repetirse.", noettl65t4ecdsa43xeg5dn, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Return False
                                End If

                            Next
                        End If

                        Dim FilaSP As DataRow = ColumnsSP.NewRow

                        ' Names are stored trimmed but in their original case; the comparison
                        ' upper-cases both sides.
                        FilaSP("COLUMNA") = variable(xColumna_COMPLETO).ToString.Trim

                        ColumnsSP.Rows.Add(FilaSP)


                    Next

                End If

                ' Calculated variables are checked against the plain names already collected, so a
                ' name that appears in both tables is a duplicate.
                variables = da.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)

                If variables.Length > 0 Then
                    For Each variable In variables

                        If Not variable(xColumna_COMPLETO).ToString.Trim = String.Empty Then
                            If ColumnsSP.Rows.Count > 0 Then
                                For Each ColumnaSP As DataRow In ColumnsSP.Rows
                                    If variable(xColumna_COMPLETO).ToString.ToUpper.Trim = ColumnaSP.Item("COLUMNA").ToString.ToUpper.Trim Then
                                        MessageBox.Show("Las variables no pueden repetirse.", noettl65t4ecdsa43xeg5dn, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Return False
                                    End If

                                Next
                            End If

                            Dim FilaSP As DataRow = ColumnsSP.NewRow

                            FilaSP("COLUMNA") = variable(xColumna_COMPLETO).ToString.Trim

                            ColumnsSP.Rows.Add(FilaSP)
                        Else
                            MessageBox.Show("Debe completar el nombre de la variable en todas las filas de grilla Resumen de Variables para adicionar", noettl65t4ecdsa43xeg5dn, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If
                    Next
                End If

            Else
                ' Without plain variables the check fails outright, even if calculated variables
                ' exist.
                MessageBox.Show("Para verificar la Integridad de las Variables del Diagnóstico, debe primero incluir la definición de las variables y filtros en la opción de caracterización", yet345f54htyujito7kjhut, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("Error en el metodo " & ex.TargetSite.Name & ":" & NEWLINE _
           & ex.Message, yttredfo7hkmbnbtgo65u8dffe7689rhjf, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs the cheap pre-checks first (at least one aa row, one ca row, and a non-empty formula on
    ''' every calculated row), then ValidarVariables, then ValidarFormulas. Only after all pass does
    ''' it generate the stored procedure, store its name and save the tables. The Finally block
    ''' hides the wait indicator and restores the cursor on every exit path, including the early
    ''' Exit Sub calls.
    ''' </summary>
    Private Sub CrearDiagnostico()
        Try

            Dim variables() As DataRow

            If aa.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows).Length = 0 Then
                MessageBox.Show("Debe crear al menos un área temática, para crear el diagnostico", noettl65t4ecdsa43xeg5dn, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If ca.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows).Length = 0 Then
                MessageBox.Show("Debe definir al menos una variable de caracterizavión para crear el Diagnóstico", noettl65t4ecdsa43xeg5dn, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If da.Rows.Count > 0 Then
                variables = da.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)

                ' The row number shown is j + 1, so the first calculated row is reported as row 1.
                For j As Integer = 0 To variables.Length - 1

                    If variables(j)(xColumna_FORMULA).ToString.Trim = String.Empty Then
                        MessageBox.Show("Debe definir al menos una fórmula para la variable de tipo Calculada" & NEWLINE &
                                        "Defina las variables de tipo Calculada correspondientes a la fila " & j + 1 & " en la sección de Variables Calculadas.", noettl65t4ecdsa43xeg5dn, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Next
            End If

            ' Name checks run before formula checks, so duplicate names are reported as such
            ' rather than as column-add errors.
            If (ValidarVariables()) Then

                If ValidarFormulas() Then


                    Cursor = Cursors.WaitCursor

                    k3tyudrm8rpsq9ks388kjel7lxknvje5PiDP.Text = Wait
                    k3tyudrm8rpsq9ks388kjel7lxknvje5PiDP.Visible = True

                    ' Generates the stored procedure from the in-memory tables before anything is
                    ' saved, so a failure here leaves the database tables unchanged.
                    CLS_TABLEROCONTROL.CreateDashBoardBaseSP(aa, ba, ca, oa, pa, CLS_TABLEROCONTROL.SPBASENAME & pa)

                    ' Single quotes in pa are doubled to keep the SQL literal intact; a name
                    ' O'Neil becomes 'O''Neil'. ma is inserted as a bare number.
                    LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(String.Format("UPDATE xEDA_TB_TABLERO SET PD_NOMBRE_SP = '{0}{1}' WHERE ID_TABLERO = {2}", CLS_TABLEROCONTROL.SPBASENAME, Replace(pa, "'", "''"), ma), LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

                    ' The four adapters run one after another with no shared transaction here, so
                    ' an exception midway leaves the earlier tables already saved.
                    DirectCast(ea, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Update(aa)
                    DirectCast(fa, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Update(ba)
                    DirectCast(ga, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Update(ca)
                    DirectCast(ha, LORVAVEX.EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Update(da)

                    DialogResult = Windows.Forms.DialogResult.OK
                    MessageBox.Show("El Diagnostico fue creado con éxito" & NEWLINE _
                                    & "El Administrador de Datos generará " & NEWLINE _
                                       & "en la Opción de Definición de Bases de Datos el nombre al SP correspondiente " & NEWLINE _
                                    , "Diagnóstico", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    ' In the non-bqc mode the next form opens modally with the same ID, and this
                    ' form is disposed only after that form closes.
                    If Not bqc Then

                        With New xEBC320011 With {.IdTablero = ma}
                            .ShowDialog()
                            .Dispose()
                        End With
                        Dispose()
                    Else
                        Dispose()
                    End If

                End If

            End If

        Catch ex As Exception
            MessageBox.Show("Error en el metodo " & ex.TargetSite.Name & ":" & NEWLINE _
           & ex.Message, yttredfo7hkmbnbtgo65u8dffe7689rhjf, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            k3tyudrm8rpsq9ks388kjel7lxknvje5PiDP.Visible = False
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Brings the panel that matches bqd to the front and sends the other back, then shows the
    ''' operation panel.
    ''' </summary>
    Private Sub MostrarPanelOperacion()
        Try
            Select Case bqd
                Case ButtonsOperation.ADD : PanelAdicionar.BringToFront() : k3tyudrm8rpsq9ks388kjel7lxknvje5PiDn.SendToBack()
                Case ButtonsOperation.EDIT : k3tyudrm8rpsq9ks388kjel7lxknvje5PiDn.BringToFront() : PanelAdicionar.SendToBack()
                Case Else : PanelAdicionar.BringToFront() : k3tyudrm8rpsq9ks388kjel7lxknvje5PiDn.SendToBack()

            End Select

            k3tyudrm8rpsq9ks388kjel7lxknvje5PiDS.Visible = True
            ' Lets the form repaint at once, so the panel change is visible before any longer work
            ' that follows.
            Application.DoEvents()

        Catch ex As Exception
            MessageBox.Show("Error en el metodo " & ex.TargetSite.Name & ":" & NEWLINE _
                  & ex.Message, yttredfo7hkmbnbtgo65u8dffe7689rhjf, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

    End Sub

    ''' <summary>
    ''' Sets two fixed visibility layouts chosen by bqc. The control ending in L is hidden in both
    ''' layouts, and the one ending in D is shown in both.
    ''' </summary>
    Private Sub ConfigurarBotones()
        Try

            If bqc Then
                k3tyudrm8rpsq9ks388kjel7lxknvje5PiDJ.Visible = False
                k3tyudrm8rpsq9ks388kjel7lxknvje5PiDL.Visible = False
                k3tyudrm8rpsq9ks388kjel7lxknvje5PiDK.Visible = True
                k3tyudrm8rpsq9ks388kjel7lxknvje5PiDC.Visible = False
                k3tyudrm8rpsq9ks388kjel7lxknvje5PiDD.Visible = True
                k3tyudrm8rpsq9ks388kjel7lxknvje5PiDE.Visible = True
                Return
            End If

            k3tyudrm8rpsq9ks388kjel7lxknvje5PiDJ.Visible = True
            k3tyudrm8rpsq9ks388kjel7lxknvje5PiDL.Visible = False
            k3tyudrm8rpsq9ks388kjel7lxknvje5PiDC.Visible = True
            k3tyudrm8rpsq9ks388kjel7lxknvje5PiDD.Visible = True
            k3tyudrm8rpsq9ks388kjel7lxknvje5PiDE.Visible = False


        Catch ex As Exception
            MessageBox.Show("Error en el metodo " & ex.TargetSite.Name & ":" & NEWLINE _
                  & ex.Message, yttredfo7hkmbnbtgo65u8dffe7689rhjf, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

    End Sub

    ''' <summary>
    ''' Offers a picker of tree-node names, leaving out names that already appear as an
    ''' xColumna_FORMULA value in a current aa row. The chosen name is written to both the sender's
    ''' Text and the current cell of the grid. Cancelling the picker, which returns Nothing, changes
    ''' nothing.
    ''' </summary>
    Private Sub SeleccionarVariable(ByVal control As Object)


        Try
            Dim variablestemp As New DataTable("VARIABLES_TEMP")
            variablestemp.Columns.Add(xColumna_COMPLETO, GetType(String))

            Dim rowvariable As DataRow, nodo As TreeNode

            For Each nodo In k3tyudrm8rpsq9ks388kjel7lxknvje5PiDea.Nodes

                Dim fila As DataRow = variablestemp.NewRow

                fila(xColumna_COMPLETO) = nodo.Text.Trim

                variablestemp.Rows.Add(fila)

            Next

            For Each rowvariable In aa.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                If Not IsDBNull(rowvariable(xColumna_FORMULA)) AndAlso Not rowvariable(xColumna_FORMULA).ToString.Trim = String.Empty Then
                    ' The filter text is built by wrapping the formula value between Sn and Nyc,
                    ' and only the first matching row is deleted, so a name listed twice in the
                    ' tree stays available once.
                    Dim variables() As DataRow = variablestemp.Select(Sn & rowvariable(xColumna_FORMULA).ToString.Trim & Nyc)
                    If variables.Length > 0 Then
                        variables(0).Delete()
                    End If
                End If
            Next


            'variablestemp [ EN ESTE PUNTO CONTIENE LAS OPCIONES DISPONIBLES PARA EL USUARIO ]

            rowvariable = LORVAVEX.EVRERA.Funciones.ayudaF4x_(variablestemp, String.Empty, xColumna_COMPLETO, xColumna_COMPLETO, xColumna_COMPLETO, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)

            If Not rowvariable Is Nothing Then
                'Ahora si asignamos la opción elegida al campo de la grilla
                control.Text = rowvariable(xColumna_COMPLETO).ToString.Trim
                ' The grid cell is set directly as well as the editor control, so the value is
                ' kept even if the editor does not commit it.
                k3tyudrm8rpsq9ks388kjel7lxknvje5PiDca.Item(k3tyudrm8rpsq9ks388kjel7lxknvje5PiDca.CurrentRowIndex, k3tyudrm8rpsq9ks388kjel7lxknvje5PiDca.CurrentCell.ColumnNumber) = rowvariable(xColumna_COMPLETO).ToString.Trim
            End If

        Catch ex As Exception
            MessageBox.Show("Error en el metodo " & ex.TargetSite.Name.Trim & ":" & NEWLINE _
                & ex.Message, yttredfo7hkmbnbtgo65u8dffe7689rhjf, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

    End Sub


    ''' <summary>
    ''' Opens the formula designer with ca as its variable source and the control's current Item as
    ''' the starting formula. After the dialog closes, the result is written back to the control and
    ''' to the current cell of the grid. Because control is typed as Object, Item is resolved at run
    ''' time.
    ''' </summary>
    Private Sub EditarFormula(ByVal control As Object)
        If ca.Rows.Count > 0 Then
            With New xEBC220014(ca, "Formula",
                control.Item.ToString, String.Empty, String.Empty, String.Empty)
                .ShowDialog()
                ' .FORMULA is copied back even when the dialog is cancelled, so the cell takes
                ' whatever value the designer exposes at that point.
                control.Item = .FORMULA
                DirectCast(k3tyudrm8rpsq9ks388kjel7lxknvje5PiDZ, DataGrid).Item(DirectCast(k3tyudrm8rpsq9ks388kjel7lxknvje5PiDZ, DataGrid).CurrentRowIndex, DirectCast(k3tyudrm8rpsq9ks388kjel7lxknvje5PiDZ, DataGrid).CurrentCell.ColumnNumber) = .FORMULA
                .Dispose()
            End With
        Else
            MessageBox.Show("Debe crear almenos una Variable para habilitar el diseñador de Fórmulas.", "Creador de Fórmulas", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Event-handler wrapper that passes the sender on as the control to update.
    ''' </summary>
    Private Sub SeleccionarVariable_Evento(ByVal sender As Object, ByVal e As EventArgs)
        SeleccionarVariable(sender)
    End Sub

    ''' <summary>
    ''' Event-handler wrapper that passes the sender on as the control whose Item holds the formula.
    ''' </summary>
    Private Sub EditarFormula_Evento(ByVal sender As Object, ByVal e As EventArgs)
        EditarFormula(sender)
    End Sub

#End Region

End Class
End Namespace
