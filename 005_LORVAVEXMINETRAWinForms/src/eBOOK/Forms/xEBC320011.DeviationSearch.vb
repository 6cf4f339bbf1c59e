' Loads a summary of the latest executions for the current work area into a text box, re-sorts a
' data table by the fields configured as primary keys, answers F4/F6 keys on lookup fields, checks
' typed search values and builds a table that maps variables to column names. The methods share
' form-level state: TRATAMIENTOS must be loaded before FiltrarDatos or ExisteColumna run,
' NO_CONFORMIDADES and COLUMNA_BUSQUEDA before a typed search value is checked, and
' FINALIZAR_RESULTADO_BUSQUEDA must be True before VariablesTabla builds anything. Long steps show
' the DevExpress wait form and close it in their Finally blocks.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSplashScreen
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Threading

Namespace eBook.Forms
    Partial Public Class xEBC320011
        Inherits eBookGeneralRibbonForm

#Region " Variables "

        Dim tbDuration As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

        ''' <summary>
        ''' VariablesTabla reads this table only to see whether it already has a CATEGORIA column,
        ''' which decides how many rows it adds.
        ''' </summary>
        Dim DATOS As DataTable
        ''' <summary>
        ''' Rows with CAMPO and LLAVE_PRIMARIA columns; FiltrarDatos takes its sort fields from here
        ''' and ExisteColumna searches CAMPO.
        ''' </summary>
        Dim TRATAMIENTOS As DataTable
        Dim PERIODOS As DataTable
        ''' <summary>
        ''' The table that a typed search value is checked against when the search field's message
        ''' is cleared.
        ''' </summary>
        Dim NO_CONFORMIDADES As DataTable
        ''' <summary>
        ''' Gates VariablesTabla; it is set to False when CargarDesviaciones or VariablesTabla
        ''' fails.
        ''' </summary>
        Dim FINALIZAR_RESULTADO_BUSQUEDA As Boolean
        ''' <summary>
        ''' Column name and its .NET type name (for example "System.String"); the type decides
        ''' whether the typed value is quoted in the Select filter.
        ''' </summary>
        Dim COLUMNA_BUSQUEDA As String
        Dim TIPO_COLUMNA_BUSQUEDA As String
        ''' <summary>
        ''' Supplies the current work area to CargarDesviaciones.
        ''' </summary>
        Dim TABLA_CONTROL As CLS_TABLEROCONTROL


#End Region

#Region " Eventos - Métodos "

#Region " 221109 Resueltos parámetros no reconocidos por TreeList "

        ''' <summary>
        ''' Joins one "Última &lt;Descripcion&gt; &lt;Ejecucion&gt; ..." entry per execution row of
        ''' the current work area into txtLiteralInfo; for rows A and B the text becomes "Última A
        ''' ... - Última B ...".
        ''' </summary>
        Private Sub CargarDesviaciones()
            Try
                Me.Cursor = Cursors.WaitCursor
                If Not SplashScreenManager.Default.IsSplashFormVisible Then
                    SplashScreenManager.Default.ShowWaitForm()
                End If
                SplashScreenManager.Default.SetWaitFormCaption("Cargando desviaciones...")
                SplashScreenManager.Default.SetWaitFormDescription("Sea paciento, la información se está cargando.")
                ' Lets the cursor and wait form repaint before the blocking query runs on the UI
                ' thread.
                Application.DoEvents()

                '-> Ubico el despliegue que se encuentra desplegado al momento de llamar el procedimiento
                Dim iAreaTrabajo As Integer = TABLA_CONTROL.getAreaTrabajo

                ' Cleared first so that the first entry gets no " - " separator, and so that the
                ' text stays empty when the area is zero or negative.
                txtLiteralInfo.Text = String.Empty

                '-> Carga el control con las desviaciones
                If iAreaTrabajo > 0 Then

                    ' The work area is an Integer, so the concatenation places a numeric literal
                    ' in the WHERE clause.
                    Dim tabla = SqlHelper.ExecuteDatatable("Select Ejecucion,Descripcion,Tipo_ejecucion from Calidad.Vista_Ejecucion where Area_Trabajo = " & iAreaTrabajo, [GLOBAL].CONFIG.SystemConnectionString)


                    For Each DrHijo As DataRow In tabla.Rows

                        ' Rows with a blank Ejecucion add nothing.
                        If DrHijo("Ejecucion").ToString.Trim <> String.Empty Then

                            ' For "Fecha" rows whose value parses as a date, the value is followed
                            ' by its time as HH:mm:ss.
                            If DrHijo("Tipo_ejecucion").ToString.Trim = "Fecha" AndAlso IsDate(DrHijo("Ejecucion").ToString.Trim) Then

                                ' Entries after the first are preceded by a " - " separator.
                                txtLiteralInfo.Text = txtLiteralInfo.Text & IIf(txtLiteralInfo.Text = String.Empty, "Última " & DrHijo("Descripcion").ToString.Trim & " " & DrHijo("Ejecucion").ToString.Trim & " " & Format(CDate(DrHijo("Ejecucion").ToString.Trim), "HH:mm:ss"), " - Última " & DrHijo("Descripcion").ToString.Trim & " " & DrHijo("Ejecucion").ToString.Trim & " " & Format(CDate(DrHijo("Ejecucion").ToString.Trim), "HH:mm:ss"))

                            Else

                                ' Non-date rows add the raw Ejecucion text where date rows put the
                                ' formatted time.
                                txtLiteralInfo.Text = txtLiteralInfo.Text & IIf(txtLiteralInfo.Text = String.Empty, "Última " & DrHijo("Descripcion").ToString.Trim & " " & DrHijo("Ejecucion").ToString.Trim & " " & DrHijo("Ejecucion").ToString.Trim, " - Última " & DrHijo("Descripcion").ToString.Trim & " " & DrHijo("Ejecucion").ToString.Trim & " " & DrHijo("Ejecucion").ToString.Trim)

                            End If

                        End If

                    Next

                End If

            Catch ex As Exception
                ' The message names the failing method through TargetSite, and the flag is reset.
                System.Windows.Forms.MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & Chr(13) & ex.Message, "Error Controlado", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                FINALIZAR_RESULTADO_BUSQUEDA = False
            Finally
                Me.Cursor = Cursors.Default

                ' Closes any visible wait form, even one that was already open before this call.
                If SplashScreenManager.Default.IsSplashFormVisible Then
                    SplashScreenManager.Default.CloseWaitForm()
                End If
                Application.DoEvents()
            End Try
        End Sub

        ''' <summary>
        ''' Despite the name, every row is kept: the result is a copy of a_datos sorted by the
        ''' TRATAMIENTOS fields flagged LLAVE_PRIMARIA = 1. It returns Nothing when a_datos is
        ''' Nothing, when no key fields exist or when an error occurs.
        ''' </summary>
        Private Function FiltrarDatos(a_datos As DataTable) As DataTable
            Try
                Dim filtro As String = String.Empty
                If Not a_datos Is Nothing Then

                    Me.Cursor = Cursors.WaitCursor
                    If Not SplashScreenManager.Default.IsSplashFormVisible Then
                        SplashScreenManager.Default.ShowWaitForm()
                    End If
                    SplashScreenManager.Default.SetWaitFormCaption("Filtrando datos...")
                    SplashScreenManager.Default.SetWaitFormDescription("Sea paciento, la información se está cargando.")
                    Application.DoEvents()

                    Dim llaves As DataRow()
                    ' Key rows are ordered by CAMPO, so the sort priority follows the alphabetical
                    ' order of the field names.
                    llaves = TRATAMIENTOS.Select("LLAVE_PRIMARIA = 1", "CAMPO")
                    If llaves.Length > 0 Then
                        For f As Integer = 0 To llaves.Length - 1
                            filtro = filtro & Trim(llaves(f)("CAMPO")) & ", "
                        Next
                        ' Drops the trailing ", "; with key fields B and A, "A, B, " becomes the
                        ' sort expression "A, B".
                        filtro = Mid(filtro, 1, filtro.Length - 2)

                        Dim tabla_nueva As New DataTable("TABLA_NCO")
                        ' Clone copies only the schema, so the result has a_datos's columns and no
                        ' rows.
                        tabla_nueva = a_datos.Clone()
                        ' An empty filter selects every row, and filtro is used as the sort order.
                        Dim resulado() As DataRow = a_datos.Select(String.Empty, filtro)
                        If resulado.Length > 0 Then
                            For f As Integer = 0 To resulado.Length - 1
                                tabla_nueva.ImportRow(resulado(f))
                            Next
                        End If

                        Return tabla_nueva
                    End If
                End If
                ' Reached when a_datos is Nothing or no field is flagged as a primary key.
                Return Nothing
            Catch ex As Exception
                MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & Chr(13) & ex.Message, "Error Controlado", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            Finally
                Me.Cursor = Cursors.Default

                If SplashScreenManager.Default.IsSplashFormVisible Then
                    SplashScreenManager.Default.CloseWaitForm()
                End If
                Application.DoEvents()
            End Try
        End Function

        ''' <summary>
        ''' F4 opens the search for the field and F6 removes its searches; both receive the edited
        ''' control.
        ''' </summary>
        Private Sub prilazaBuscar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            Try
                If e.KeyCode = Keys.F4 Then
                    ObtenerBusqueda(sender)
                End If
                If e.KeyCode = Keys.F6 Then
                    EliminaBusquedas(sender)
                End If

            Catch ex As Exception
                MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & Chr(13) & ex.Message, "Error Controlado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private Sub prilazaPeriodicidad_OnProgramMessage(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                ' The hint text holds several parts separated by "¦".
                SetProgramMessage("Doble click o [F4] para editar¦Edición de ¦Delete elimina variable")
            Catch ex As Exception
                MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & Chr(13) & ex.Message, "Error Controlado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private Sub prilazaPeriodicidad_OnClearProgramMessage(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                SetProgramMessage("")
            Catch ex As Exception
                MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & Chr(13) & ex.Message, "Error Controlado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' When the search field's message is cleared, the typed text is looked up in
        ''' NO_CONFORMIDADES and the user is told when nothing matches; the field itself is left
        ''' unchanged.
        ''' </summary>
        Private Sub prilazaBuscar_OnClearProgramMessage(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim resultado As DataRow()
            Try
                SetProgramMessage("")
                ' sender is late-bound, so .Text is resolved at run time; blank text skips the
                ' check.
                If sender.Text.Trim <> String.Empty Then
                    If Not String.IsNullOrEmpty(COLUMNA_BUSQUEDA) Then
                        If TIPO_COLUMNA_BUSQUEDA = "System.String" Or TIPO_COLUMNA_BUSQUEDA = "System.DateTime" Then
                            ' String and DateTime values are quoted with single quotes doubled, so
                            ' O'Neil becomes 'O''Neil'.
                            resultado = NO_CONFORMIDADES.Select(COLUMNA_BUSQUEDA & " = '" & Replace(sender.Text.ToString, "'", "''") & "'")
                        Else
                            ' Other types go in unquoted, so non-numeric text makes Select throw
                            ' and ends in the error message.
                            resultado = NO_CONFORMIDADES.Select(COLUMNA_BUSQUEDA & " = " & sender.Text.ToString)
                        End If
                        If resultado.Length = 0 Then
                            MessageBox.Show("No existen registros para el valor ingresado.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & Chr(13) & ex.Message, "Error Controlado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' F4 handlers on the result, result type and inspector fields each pass the control to
        ''' their own lookup.
        ''' </summary>
        Private Sub prilazaResultado_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            Try
                If e.KeyCode = Keys.F4 Then
                    ObtenerResultado(sender)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & Chr(13) & ex.Message, "Error Controlado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private Sub prilazaTipoResultado_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            Try
                If e.KeyCode = Keys.F4 Then
                    ObtenerTipoResultado(sender)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & Chr(13) & ex.Message, "Error Controlado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private Sub prilazaInspector_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            Try
                If e.KeyCode = Keys.F4 Then
                    ObtenerInspector(sender)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & Chr(13) & ex.Message, "Error Controlado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Rebuilds PERIODOS, which pairs each Var_ variable with its column name in fixed order.
        ''' The table gets 7 rows, or 11 when DATOS exists and has no CATEGORIA column.
        ''' </summary>
        Private Sub VariablesTabla()
            Try
                If FINALIZAR_RESULTADO_BUSQUEDA Then

                    '-> Creo la tabla con las columnas nos configuradas
                    PERIODOS = New DataTable 'nombre_columna,variable
                    ' A new table on each call discards the rows from any earlier build.
                    PERIODOS.Columns.Add(VARIABLE, GetType(String))
                    PERIODOS.Columns.Add(COLUMNA_HOMOLOGA, GetType(String))
                    Dim dr As DataRow = PERIODOS.NewRow
                    dr(VARIABLE) = Var_Titulo
                    dr(COLUMNA_HOMOLOGA) = TITULO
                    PERIODOS.Rows.Add(dr)

                    dr = PERIODOS.NewRow
                    dr(VARIABLE) = Var_Subtitulo
                    dr(COLUMNA_HOMOLOGA) = SUBTITULO
                    PERIODOS.Rows.Add(dr)

                    dr = PERIODOS.NewRow
                    dr(VARIABLE) = Var_Fecha_Hora
                    dr(COLUMNA_HOMOLOGA) = FECHA_HORA
                    PERIODOS.Rows.Add(dr)

                    dr = PERIODOS.NewRow
                    dr(VARIABLE) = Var_Seconds
                    dr(COLUMNA_HOMOLOGA) = SECONDS
                    PERIODOS.Rows.Add(dr)

                    dr = PERIODOS.NewRow
                    dr(VARIABLE) = Var_Clase
                    dr(COLUMNA_HOMOLOGA) = CLASE
                    PERIODOS.Rows.Add(dr)

                    dr = PERIODOS.NewRow
                    dr(VARIABLE) = Var_Proveedor
                    dr(COLUMNA_HOMOLOGA) = PROVEEDOR
                    PERIODOS.Rows.Add(dr)

                    If DATOS IsNot Nothing Then
                        ' Categoria and Subcategoria are added only when DATOS lacks a CATEGORIA
                        ' column; when DATOS is Nothing they are left out.
                        If Not DATOS.Columns.Contains(CATEGORIA) Then

                            dr = PERIODOS.NewRow
                            dr(VARIABLE) = Var_Categoria
                            dr(COLUMNA_HOMOLOGA) = CATEGORIA
                            PERIODOS.Rows.Add(dr)

                            dr = PERIODOS.NewRow
                            dr(VARIABLE) = Var_Subcategoria
                            dr(COLUMNA_HOMOLOGA) = SUBCATEGORIA
                            PERIODOS.Rows.Add(dr)
                        End If
                    End If

                    dr = PERIODOS.NewRow
                    dr(VARIABLE) = Var_Hora_Proceso
                    dr(COLUMNA_HOMOLOGA) = HORA_PROCESO
                    PERIODOS.Rows.Add(dr)

                    ' Same condition as above, placed after HORA_PROCESO so Origen and
                    ' Departamento come last.
                    If DATOS IsNot Nothing AndAlso Not DATOS.Columns.Contains(CATEGORIA) Then

                        dr = PERIODOS.NewRow
                        dr(VARIABLE) = Var_Origen
                        dr(COLUMNA_HOMOLOGA) = ORIGEN
                        PERIODOS.Rows.Add(dr)

                        dr = PERIODOS.NewRow
                        dr(VARIABLE) = Var_Departamento
                        dr(COLUMNA_HOMOLOGA) = DEPARTAMENTO
                        PERIODOS.Rows.Add(dr)
                    End If

                End If

            Catch ex As Exception
                MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & Chr(13) & ex.Message, "Error Controlado", MessageBoxButtons.OK, MessageBoxIcon.Error)
                FINALIZAR_RESULTADO_BUSQUEDA = False
            End Try
        End Sub

        ''' <summary>
        ''' Compares the trimmed name with each CAMPO, ignoring case, and stops at the first match.
        ''' </summary>
        Private Function ExisteColumna(variable As String) As Boolean
            Try
                Dim found As Boolean = False
                For Each dr As DataRow In TRATAMIENTOS.Rows
                    If UCase(variable.Trim) = UCase(Trim(dr("CAMPO"))) Then
                        found = True
                        Exit For
                    End If
                Next

                Return found
            Catch ex As Exception
                ' On any error, for example when TRATAMIENTOS is Nothing, the error is shown and
                ' True is returned.
                MessageBox.Show("Error en " & ex.TargetSite.Name & Chr(13) & ex.Message, "Error Controlado", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return True
            End Try
        End Function

        ''' <summary>
        ''' Starts CargarDatos_Thread and returns at once; a background thread does not keep the
        ''' process alive once the form has closed.
        ''' </summary>
        Private Sub CargarDatos()
            Try
                Dim proceso As New Thread(AddressOf CargarDatos_Thread) With {
                                .IsBackground = True
                            }
                proceso.Start()
            Catch ex As Exception
                MessageBox.Show("Error en " & ex.TargetSite.Name.Trim & Chr(13) & ex.Message, "Error Controlado", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

#End Region

#End Region

#Region " Propiedades "

#End Region

    End Class

End Namespace
