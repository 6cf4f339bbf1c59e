Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Sinf
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.Sinf
Imports LORVAVEX.EVRERA.Data

Namespace eBook.Forms
Public Class xEBD220010
    Private GeneralConfigBAL As CLS_GeneralConfigBAL = New CLS_GeneralConfigBAL
    Private GeneralConfigInfo As CLS_GeneralConfigInfo = New CLS_GeneralConfigInfo
    ''' <summary>
    ''' Created in the Load handler, so Cierre_Apertura and RecalculoDeConsolidadoAnterior depend on
    ''' Load having run first.
    ''' </summary>
    Private ContabilidadBAL As CLS_AccountingSystemBAL
    ''' <summary>
    ''' Start from the clock's month and year and stay that way only when CargarPeriodoDeProceso
    ''' finds no matching configuration row, or finds one whose VALOR is null.
    ''' </summary>
    Private MesCalculo As Integer = Now.Month
    Private AnioCalculo As Integer = Now.Year

    ''' <summary>
    ''' ProgramName and SectionName together are the PROGRAMA/SECCION key that
    ''' CargarPeriodoDeProceso and UpdateProcessMonth use; the consolidation routines reassign
    ''' SectionName to company keys while they work.
    ''' </summary>
    Public ProgramName As String = "CierreApertura"
    Public SectionName As String = "CierreApertura"
    ''' <summary>
    ''' Reset to True at the start of each Cierre_Apertura run and set to False when a validation
    ''' stops it, the year-end account dialog is cancelled, or an exception is caught.
    ''' </summary>
    Public lContinuarCierreEFcompleto As Boolean = True

    ''' <summary>
    ''' Must be set by the caller before the form loads and is compared against the TipoENTIDAD
    ''' values; any other value closes the form during load.
    ''' </summary>
    Property TipoDeProceso As String
    ''' <summary>
    ''' Used without a null test throughout (Clave, IdCapturaContable, EsEmpresaConsolidadora, book
    ''' ids), so the caller must assign it before the form is shown.
    ''' </summary>
    Property AccountingSystemInfo As CLS_AccountingSystemInfo

    ''' <summary>
    ''' When True, the Load handler runs the validations and the process at once, with no
    ''' confirmation prompt and no success message, and the consolidation steps in the click handler
    ''' are not reached.
    ''' </summary>
    Property prop_silencioso As Boolean = False
    Private lUsuariosActivos As Boolean = False


    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Load order matters: configuration, then the period from the config table, then the combos,
    ''' which need MesCalculo and AnioCalculo, then the active-user check, and only in silent mode
    ''' the process itself.
    ''' </summary>
    Private Sub xEBD220010_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        FormNameBarStaticItem.Caption = Name

        Dim tblAnios, tblMeses As DataTable
        Me.ContabilidadBAL = New CLS_AccountingSystemBAL

        Try

            'Obtiene la configuracion general
            Me.GeneralConfigInfo = Me.GeneralConfigBAL.GetEntityObject()

            ' VB string equality treats Nothing as equal to String.Empty, so an unassigned
            ' TipoDeProceso also ends up here.
            If Me.TipoDeProceso = String.Empty Then
                MessageBox.Show("No se puede determinar el tipo de proceso", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Dispose() : Me.Close()
                Return
            End If

            'Obtiene el mes y año de proceso
            CargarPeriodoDeProceso()

            tblAnios = New CLS_AniosBAL().GetSimpleHelpTable()
            tblMeses = New CLS_MesesBAL().GetSimpleHelpTable()

            cmbAnio.DataSource = tblAnios
            cmbAnio.DisplayMember = CLS_AniosBAL.Anio
            cmbAnio.ValueMember = CLS_AniosBAL.Anio
            ' Setting Text rather than SelectedValue shows the configured process year, which
            ' takes part in the ejercicio checks.
            cmbAnio.Text = AnioCalculo

            cmbPeriodo.DataSource = tblMeses
            cmbPeriodo.DisplayMember = CLS_MesesBAL.Mesnombre
            cmbPeriodo.ValueMember = CLS_MesesBAL.MesId

            ' The month index is MesCalculo - 1 because the list is zero based, so MesCalculo 3
            ' selects the third month row; only ejercicio lets the user change the year, and
            ' periodo locks both combos so the configured period is the one processed.
            Select Case Me.TipoDeProceso
                Case TipoENTIDAD.ejercicio
                    cmbAnio.Enabled = True
                    cmbPeriodo.SelectedIndex = MesCalculo - 1

                    btnOK.Caption = "Cerrar Ejercicio"
                Case TipoENTIDAD.año_siguiente
                    cmbAnio.Enabled = False
                    cmbPeriodo.SelectedIndex = MesCalculo - 1

                    btnOK.Caption = "Generar Saldos Siguiente Ejercicio"

                Case TipoENTIDAD.periodo
                    cmbAnio.Enabled = False
                    cmbPeriodo.SelectedIndex = MesCalculo - 1

                    btnOK.Caption = "Abrir Ejercicio"
                    cmbPeriodo.Enabled = False
                ' An unknown process type closes the form before the user check or any processing
                ' can run.
                Case Else
                    MessageBox.Show("No se puede validar el proceso señalado.")
                    Me.Dispose()
                    Me.Close()

                    Return
            End Select


            'Si hay usuarios que utilizan contabilidad se cierra
            Validacion_de_Usuarios_Contabilidad()
            ' Validacion_de_Usuarios_Contabilidad has already shown the user list and closed the
            ' form, so the load stops here.
            If lUsuariosActivos Then Return

            If prop_silencioso Then
                'Validaciones
                If Not ValidacionesPreviasAProcesoCierreApertura() Then
                    MessageBox.Show("Validaciones incorrectas. No se continuará con el cierre del ejercicio.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If

                'Inicia proceso
                Cierre_Apertura()
            End If

        Catch ex As Exception
            ' Any failure while setting up closes the form, so no process can run with half-loaded
            ' state.
            MessageBox.Show("Error al inicializar las propiedades." + ex.Message)
            Me.Dispose()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sequence: validations, confirmation, Cierre_Apertura, and then, only if the process was not
    ''' stopped, the consolidation work that the general configuration flag and the consolidator
    ''' setting call for.
    ''' </summary>
    Private Sub btnOK_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnOK.ItemClick

        Try

            'Validaciones
            If Not ValidacionesPreviasAProcesoCierreApertura() Then
                ' ValidacionesPreviasAProcesoCierreApertura has already explained the rejection in
                ' its own message box before this one is shown.
                MessageBox.Show("Proceso cancelado por el usuario", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            If MessageBox.Show(Message_Pregunta_Proceso_Cierre(), String.Empty, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Me.Cierre_Apertura()
                ' Consolidation steps run only when Cierre_Apertura reached its end without a
                ' validation stop, cancel or error.
                If Not lContinuarCierreEFcompleto Then Return

                'Valida el parametro sobre contabilidad consolidada
                If Me.GeneralConfigInfo.lValidaConsolidado_CierreApertura = eGlobal.SI Then
                    ' For periodo on a consolidating company, the external consolidation program
                    ' runs only when the consolidated balance book is defined.
                    If Me.TipoDeProceso = TipoENTIDAD.periodo And AccountingSystemInfo.EsEmpresaConsolidadora = eGlobal.SI Then

                        Dim lcls_book As New CLS_Book
                        Dim lcls_bookinfo As New CLS_BookInfo
                        lcls_bookinfo = lcls_book.GetBook(BooksConfig.BALANZACONSOLIDADA.Id)
                        If Not lcls_bookinfo Is Nothing Then
                            GeneraTablaDeConsolidadosSinActualizar()
                        End If

                    End If
                End If

                ' For ejercicio on a consolidating company, the periods of the consolidated
                ' companies are moved back before the consolidated table is cleared by later
                ' balance generation.
                If Me.GeneralConfigInfo.lValidaConsolidado_CierreApertura = eGlobal.SI AndAlso (Me.TipoDeProceso = TipoENTIDAD.ejercicio _
                    And AccountingSystemInfo.EsEmpresaConsolidadora = eGlobal.SI) Then

                    'Actualiza la tabla de consolidado anterior, para actualizar los consolidados antes de vaciar la tabla.
                    MessageBox.Show("La generación de saldos iniciales de la Consolidadora hará el proceso de la balanza Consolidada para generar saldos iniciales, y esto limpia la tabla de la balanza Consolidada, por lo cSe realizará ahora el proceso de la balanza Consolidada para que se pueda generar posteriormente los saldos iniciales requeridos para workflow.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    RecalculoDeConsolidadoAnterior()

                End If

            Else
                MessageBox.Show("Proceso cancelado por el usuario", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show("Error al realizar el cierre de ejercicio." + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Realización del cierre o apertura
    ''' </summary>
    Private Sub Cierre_Apertura()

        ' The wait cursor is restored in the Finally block, so it is reset on every exit path,
        ' including the early Exit Sub returns.
        Me.Cursor = Cursors.WaitCursor
        Dim Titulo As String
        Dim CierreApertura As xEBD340010
        Dim cuentaContable As String = String.Empty
        Try
            ' Reset first so that a value left False by an earlier, stopped run does not block the
            ' consolidation steps of this run.
            lContinuarCierreEFcompleto = True

            Select Case Me.TipoDeProceso
                Case TipoENTIDAD.ejercicio

                    '-Inserta el nuevo Mes en el Ejercicio
                    '-Inserta el nuevo año en la tabla de Ejercicios
                    ContabilidadBAL.ProgramName = Me.ProgramName
                    ' The month is written with AnioCalculo and the selected month, and the year
                    ' is then written separately with the year chosen in the combo.
                    ContabilidadBAL.ModificaMes(AccountingSystemInfo.Clave, Me.AnioCalculo, cmbPeriodo.SelectedValue)
                    ContabilidadBAL.ModificaAnio(AccountingSystemInfo.Clave, cmbAnio.SelectedValue)

                ' The same month is passed as start and end, so CierreMensualGeneraSaldos
                ' processes exactly one month and no closing account is given.
                Case TipoENTIDAD.año_siguiente

                    'Se utiliza la funcion que cierra el mes, ya que al cerrar el último mes del año
                    ' debiera de registrar los saldos
                    CierreMensualGeneraSaldos(cmbPeriodo.SelectedValue, cmbPeriodo.SelectedValue, String.Empty)

                Case TipoENTIDAD.periodo

                    ' The uncontabilized-invoice check runs only when the trial balance book
                    ' exists; when it does not, the period closes without this check.
                    Dim infobook As CLS_BookInfo = New CLS_Book().GetBook(BooksConfig.BalanzadeComprobacion.Id)

                    If infobook IsNot Nothing Then
                        '- Validar que no se hayan realizado FACTURAS pendientes de asentar 
                        '   que correspondan al Periodo o Mes en cuestion
                        Dim tblPolizas As DataTable
                        Dim lineasDeValidacion As String
                        tblPolizas = ValidarFacturasNoContabilizadas(infobook.HeaderTableName)
                        If tblPolizas IsNot Nothing Then
                            ' Any invoice row dated within the process month blocks the close; the
                            ' list shows book, date and concept for each one, and the flag is set
                            ' False so the caller skips consolidation.
                            If tblPolizas.Rows.Count > 0 Then
                                MessageBox.Show("Se debe asentar las Polizas pendientes, no se puede realizar el cierre de ejercicio", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                lineasDeValidacion = String.Empty
                                For Each rowPoliza As DataRow In tblPolizas.Rows
                                    lineasDeValidacion &= vbTab & "Libro: " & rowPoliza("Libro").ToString.Trim & "   Fecha: " & rowPoliza("FechaDePoliza").ToString.Trim & "  Concepto: " & rowPoliza("Concepto").ToString.Trim & vbNewLine
                                Next
                                Dim frmResultadoValidacion As New frmCierreValidacResult With {.msjeValidacion = lineasDeValidacion}
                                frmResultadoValidacion.ShowDialog()
                                lContinuarCierreEFcompleto = False
                                Exit Sub
                            End If
                        End If
                    End If

                    ' For a consolidating company every consolidated company must already be past
                    ' the consolidator's month before the period can be closed.
                    If Me.GeneralConfigInfo.lValidaConsolidado_CierreApertura = eGlobal.SI Then
                        If Me.TipoDeProceso = TipoENTIDAD.periodo _
                            And AccountingSystemInfo.EsEmpresaConsolidadora = eGlobal.SI Then

                            If Not ValidaConsolidadoPoliza_CierreApertura() Then
                                MessageBox.Show("No se puede cerrar el proceso, hay pólizas consolidadas que no estan en la Empresa Consolidadora.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                lContinuarCierreEFcompleto = False
                                Exit Sub
                            End If

                        End If
                    End If

                    ' In month 12 the user must choose an account in xEBD340010 for the year-end
                    ' close, and cancelling aborts the whole process; in other months the account
                    ' stays empty.
                    If MesCalculo = 12 Then 'Para el Cierre de Ejercicio
                        CierreApertura = New xEBD340010
                        If CierreApertura.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then lContinuarCierreEFcompleto = False : Exit Sub
                        cuentaContable = CierreApertura.SelectedAccount
                    End If

                    '- Genera los saldos del periodo
                    CierreMensualGeneraSaldos(cmbPeriodo.SelectedValue, cmbPeriodo.SelectedValue, cuentaContable)

                    '- Establece el periodo Actual, Sumándole 1. 
                    ContabilidadBAL.ProgramName = Me.ProgramName
                    ' The open month becomes the processed month plus one, so month 5 becomes 6;
                    ' when the period is 12 the value passed is 13.
                    ContabilidadBAL.ModificaMes(AccountingSystemInfo.Clave, AnioCalculo, cmbPeriodo.SelectedValue + 1)
            End Select

            ' The alert title is "Cierre-Apertura-Ejercicio Fiscal " for this form's own section,
            ' and otherwise the section name followed by "- Ejercicio Fiscal ".
            Dim CLS_AlertasConfigBAL As CLS_AlertasConfigBAL = New CLS_AlertasConfigBAL()
            Titulo = String.Empty
            If SectionName = "CierreApertura" Then
                'Nombre de modulo
                Titulo = "Cierre-Apertura"

                Titulo = Titulo + "-Ejercicio Fiscal "
            Else
                Titulo = SectionName
                Titulo = Titulo + "- Ejercicio Fiscal "
            End If
            ' Records the process month for this ProgramName and SectionName, after the month and
            ' balance updates above have gone through.
            CLS_AlertasConfigBAL.UpdateProcessMonth(Titulo, ProgramName, SectionName)
            If Not prop_silencioso Then
                MessageBox.Show("Proceso completado satisfactoriamente.", "¡Éxito!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' A successful run closes the form, even when it was started from the click handler,
            ' which then continues with its consolidation steps.
            Me.Dispose() : Me.Close()

        Catch ex As Exception
            ' Errors are shown and not rethrown; the flag tells btnOK_ItemClick not to go on.
            MessageBox.Show("Error al realizar el cierre de ejercicio." + ex.Message)
            lContinuarCierreEFcompleto = False

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Only sessions whose IdCaptura matches this company's IdCapturaContable count; sessions on
    ''' other captures do not block the process.
    ''' </summary>
    Private Sub Validacion_de_Usuarios_Contabilidad()
        Dim CLS_ActiveUsersBAL As New CLS_ActiveUsersBAL()

        Dim activeUsersList As New List(Of CLS_ActiveUsersEntity)

        activeUsersList = CLS_ActiveUsersBAL.GetEntityObjects()

        If (Not activeUsersList Is Nothing) Then
            If (activeUsersList.Count > 0) Then

                activeUsersList = activeUsersList.FindAll(Function(_active) _active.IdCaptura = Me.AccountingSystemInfo.IdCapturaContable)

                If (Not activeUsersList Is Nothing) Then
                    If (activeUsersList.Count > 0) Then

                        ' One line per active session, giving the user and the time that session
                        ' started.
                        Dim sb As New System.Text.StringBuilder()
                        With sb
                            .AppendLine("Lista de usuario(s) usando Sistema Integrado.")

                            For Each active As CLS_ActiveUsersEntity In activeUsersList
                                .AppendLine(String.Format("{0} : Acceso Iniciado a las {1}", active.UsuarioActivo, active.FechaDeInicio))
                            Next
                        End With

                        MessageBox.Show(sb.ToString())
                        ' The flag is what makes the Load handler stop after this call, because
                        ' Close alone does not end the handler.
                        lUsuariosActivos = True
                        Me.Close()

                    End If
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Exit Function returns the function's implicit value, which is False because nothing is
    ''' assigned to the function name, so every early exit rejects; only reaching the end returns
    ''' True.
    ''' </summary>
    Private Function ValidacionesPreviasAProcesoCierreApertura() As Boolean
        Dim Result As Boolean

        Select Case Me.TipoDeProceso

            Case TipoENTIDAD.ejercicio
                'El año en curso solo puede ser el mismo , o igual
                If cmbAnio.SelectedValue > AnioCalculo Then
                    MessageBox.Show("Solo se puede realizar el ejercicio para el periodo o el siguiente.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Result = False
                    Exit Function
                End If

                If cmbAnio.SelectedValue < Now.Year - 1 Then
                    MessageBox.Show("No se puede realizar el proceso de Ejercicio Anterior al Actual, solo puede ejecutar el Proceso del Año Actual y el del Siguiente.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Result = False
                    Exit Function
                End If

                If cmbAnio.SelectedValue = AnioCalculo Then
                    If cmbPeriodo.SelectedValue > MesCalculo Then
                        MessageBox.Show("No se puede realizar el ejercicio para un Periodo despues del Actual.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Result = False
                        Exit Function
                    ElseIf cmbPeriodo.SelectedValue = MesCalculo Then
                        MessageBox.Show("No se puede realizar el ejercicio para el mismo Periodo Actual. Puede ejecutar el ejercicio para un  Año siguiente", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Result = False
                        Exit Function
                    End If
                End If
            Case TipoENTIDAD.año_siguiente

                ' For año_siguiente the selected month must be at least MesCalculo, though the
                ' month combo is preset to exactly MesCalculo.
                If cmbPeriodo.SelectedValue < MesCalculo Then
                    MessageBox.Show("Solo se puede realizar el periodo para el mismo de en curso, o el siguiente.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Result = False
                    Exit Function
                End If

            ' The periodo process has no checks here; its checks run inside Cierre_Apertura.
            Case TipoENTIDAD.periodo
        End Select

        Result = True
        Return Result
    End Function

    ''' <summary>
    ''' Returns Nothing for an unknown process type, but Load closes the form for such a type before
    ''' the button can be used.
    ''' </summary>
    Private Function Message_Pregunta_Proceso_Cierre() As String
        Dim mensaje As String = Nothing
        Select Case Me.TipoDeProceso

            Case TipoENTIDAD.ejercicio
                mensaje = "¿ Desea realizar el cierre de Ejercicio para el periodo seleccionado?"
            Case TipoENTIDAD.año_siguiente
                mensaje = "¿ Desea generar los saldos iniciales del siguiente Ejercicio?"
            Case TipoENTIDAD.periodo
                mensaje = " ¿Desea realizar la apertura de periodo del Ejercicio Fiscal?"
            Case Else
        End Select
        Return mensaje
    End Function

#Region "Funciones de Tablas"

    ''' <summary>
    ''' Carga la tabla con las facturas  no contabilizadas
    ''' </summary>
    ''' <returns></returns>
    Private Function ValidarFacturasNoContabilizadas(ByVal NombreDeTabla As String) As DataTable
        ' NombreDeTabla is not used; the invoices come from CLS_ComprobanteBAL for the period
        ' reloaded by CargarPeriodoDeProceso.
        Dim tblFacturasNoContabilizadas As DataTable = Nothing

        Try
            Dim CLS_ProjectVariableBAL As New CLS_ProjectVariableBAL
            Dim CLS_ProjectVariableInfo As New CLS_ProjectVariableInfo
            Try

                ' Reloading overwrites MesCalculo and AnioCalculo with the configured period for
                ' the current SectionName before the invoice query.
                CargarPeriodoDeProceso()
                Dim tblFacturas As DataTable = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.Facturak.CLS_ComprobanteBAL().GetFacturasXContabilizar(AnioCalculo, MesCalculo)

                If tblFacturas IsNot Nothing Then
                    'filtra datos de fechas o excluye datos que llegan a ventas 
                    Dim lContadorDeFilas As Integer = 0
                    Dim LresultadosDeExclusion As DataRow()
                    Dim tblFacturasExcluidas As DataTable
                    ' The window is the last day of the previous month up to the first day of the
                    ' next month, with strict comparisons; for month 3 it is the last day of
                    ' February up to 1 April, so 1 April itself is excluded.
                    Dim lDateFechaInicial As Date = New Date(AnioCalculo, MesCalculo, 1).AddDays(-1) 'Fecha de inicio de periodo, ejemplo 31/12/2010, 30/01/2010
                    Dim lDateFechaFinal As Date = New Date(AnioCalculo, MesCalculo, 1).AddMonths(1)
                    ' Clone copies only the schema, so the returned table holds only the rows
                    ' imported from the date filter.
                    tblFacturasExcluidas = tblFacturas.Clone()

                    LresultadosDeExclusion = tblFacturas.Select(String.Format("FECHA_CONTABLE > '{0}' AND  FECHA_CONTABLE < '{1}'", lDateFechaInicial, lDateFechaFinal), [String].Empty, DataViewRowState.CurrentRows)

                    If LresultadosDeExclusion IsNot Nothing Then
                        If LresultadosDeExclusion.Count > 0 Then

                            For Each lRow As DataRow In LresultadosDeExclusion
                                tblFacturasExcluidas.ImportRow(lRow) 'Verifica los datos que si existen
                            Next

                        End If
                    End If
                    ' An empty table means no pending invoices in the period; Nothing comes back
                    ' only when the invoice query returned Nothing.
                    tblFacturasNoContabilizadas = tblFacturasExcluidas
                    Return tblFacturasNoContabilizadas
                Else
                    tblFacturasNoContabilizadas = Nothing
                    Return tblFacturasNoContabilizadas
                End If
            Catch ex As Exception
                ' Inner failures are raised again carrying only the message; the outer handler
                ' shows it and rethrows, so Cierre_Apertura's handler stops the process.
                Throw New Exception(ex.Message)
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, "mensaje", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Throw
        End Try

        tblFacturasNoContabilizadas = Nothing
        Return tblFacturasNoContabilizadas
    End Function

    ''' <summary>
    ''' The month loop is inclusive, so equal start and end months, as every caller passes, run the
    ''' balance calculation once; balances always use AnioCalculo, not the year in the combo.
    ''' </summary>
    Private Sub CierreMensualGeneraSaldos(ByVal prmPeriodoInicial As Integer, ByVal prmPeriodoFinal As Integer, ByVal cuentaContable As String)
        Try

            Dim CLS_SaldoBAL As New DefaultBooks.CLS_SaldoBAL
            ' The progress form is bound to the balance layer's ProgressTable, so writing to its
            ' first row updates the progress display.
            Dim frmProgress As New xFrmProgress(CLS_SaldoBAL.ProgressTable)

            frmProgress.Show()
            System.Windows.Forms.Application.DoEvents()

            ' The table needs one row, because the progress values below are always written to row
            ' 0.
            If CLS_SaldoBAL.ProgressTable IsNot Nothing Then
                If CLS_SaldoBAL.ProgressTable.Rows.Count <= 0 Then
                    CLS_SaldoBAL.ProgressTable.Rows.Add(CLS_SaldoBAL.ProgressTable.NewRow)
                End If
            End If

            Dim prTbRow As GeneralTables.ProgressTableRow = CLS_SaldoBAL.ProgressTable.Rows(0)
            ' Sets the bar's range to 0 to 12 and starts the increment at 5 before any month is
            ' processed.
            prTbRow("PROGRESS") = 0 : prTbRow("PROGRESSMAX") = 12 : prTbRow("PROGRESSINCREMENT") = 5
            prTbRow("PROGRESSMESSAGE") = "Calculando Saldos..."
            System.Windows.Forms.Application.DoEvents()
            For Mes As Integer = prmPeriodoInicial To prmPeriodoFinal
                prTbRow("PROGRESSMESSAGE") = "Generando Saldos para el Mes de " & Mes
                System.Windows.Forms.Application.DoEvents()

                Dim eBookBOOKCLS_Book As New CLS_Book
                ' Balances are produced for the trial balance book into the book whose name is
                ' looked up from IdBookSaldos, with the closing account used only when one was
                ' chosen.
                CLS_SaldoBAL.CierreMensualSaldosIniciales(Mes, AnioCalculo, AccountingSystemInfo.IdBalanzaComprobacion, eBookBOOKCLS_Book.GetBookName(AccountingSystemInfo.IdBookSaldos), cuentaContable)

                ' The increment is the month times ten, so month 4 writes 40.
                prTbRow("PROGRESSINCREMENT") = (Mes * 10)
                prTbRow("PROGRESSMESSAGE") = "Calculando Saldos para el Mes de " & Mes
                System.Windows.Forms.Application.DoEvents()

            Next


        Catch ex As Exception
            MessageBox.Show("Error al Generar Saldos." & ex.Message)
            ' Rethrown after the message so that Cierre_Apertura does not advance the month when
            ' balance generation fails.
            Throw
        Finally
            ' Only the splash wait form is closed here.
            If SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.CloseWaitForm()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Carga el mes y año de proceso configurados para el programa y la sección
    ''' </summary>
    Private Sub CargarPeriodoDeProceso()
        ' Both values come from active ALERTASCONFIG rows matched on PROGRAMA, SECCION and
        ' CONCEPTO 'MES' or 'ANIO'; a missing row or a null VALOR leaves the current field
        ' unchanged, which is why callers zero the fields first when they need to detect a missing
        ' row.
        Dim NombreDeTabla As String
        Dim tblPeriodos As DataTable
        Dim rowsMes As DataRow()
        Try
            NombreDeTabla = New CLS_Book().GetBook("ALERTASCONFIG").HeaderTableName
            tblPeriodos = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("SELECT * FROM " & NombreDeTabla & " WHERE ACTIVO = 1", LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

            If tblPeriodos IsNot Nothing Then
                If tblPeriodos.Rows.Count > 0 Then
                    rowsMes = tblPeriodos.Select("PROGRAMA = '" & ProgramName & "' AND SECCION = '" & SectionName & "' AND CONCEPTO = 'MES'")
                    If rowsMes IsNot Nothing Then
                        If rowsMes.Length > 0 Then
                            Me.MesCalculo = CInt(IIf(IsDBNull(rowsMes(0)("VALOR")), Me.MesCalculo, rowsMes(0)("VALOR")))
                        End If
                    End If

                    Dim rowsAnio As DataRow() = tblPeriodos.Select("PROGRAMA = '" & ProgramName & "' AND SECCION = '" & SectionName & "' AND CONCEPTO = 'ANIO'")
                    If rowsAnio IsNot Nothing AndAlso rowsAnio.Length > 0 Then
                        Me.AnioCalculo = CInt(IIf(IsDBNull(rowsAnio(0)("VALOR")), Me.AnioCalculo, rowsAnio(0)("VALOR")))
                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors are shown and swallowed, so the caller keeps whatever month and year were set
            ' before the call.
            MessageBox.Show("Error al cargar el periodo de proceso." & ex.Message)
        End Try
    End Sub

#End Region

#Region "Generacion de informacion de consolidadas"

    ''' <summary>
    ''' Runs GeneraConsolidados.exe from the application folder, passing the current user's login,
    ''' password and company key as space-separated arguments, and blocks until it exits; a value
    ''' containing a space would be split into separate arguments.
    ''' </summary>
    Private Sub GeneraTablaDeConsolidadosSinActualizar()
        Dim Clave As String
        Dim RutaDeEjecucion As String
        Try
            Clave = String.Empty
            Clave = Me.AccountingSystemInfo.Clave
            RutaDeEjecucion = Application.StartupPath

            Dim Argumentos As String = LORVAVEX.EVRERA.[GLOBAL].gUsuario.Login & " " & LORVAVEX.EVRERA.[GLOBAL].gUsuario.Password & " " & Clave
            Dim ProcesoConsolidado As New Process
            ProcesoConsolidado.StartInfo = New ProcessStartInfo(RutaDeEjecucion & "\GeneraConsolidados.exe", Argumentos)
            ProcesoConsolidado.StartInfo.WorkingDirectory = Environment.CurrentDirectory
            ProcesoConsolidado.Start()
            ProcesoConsolidado.WaitForExit()

        Catch ex As Exception
            MessageBox.Show("Error al generar los consolidados." & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Actualiza el periodo de las empresas consolidadas de acuerdo a la tabla consolidada
    ''' </summary>
    Private Sub RecalculoDeConsolidadoAnterior()
        ' Finds the earliest configured period among the companies open in each consolidation
        ' column, starting from the month and year chosen in the combos, and moves each column's
        ' company back to that period when its own period is later.
        Dim Titulo As String
        Dim tblConsolidado As DataTable = Nothing
        Try
            Dim ClaveConsolidadora As String = Me.AccountingSystemInfo.Clave
            ' These start from the combos and are only ever lowered, and they are not reset
            ' between columns, so an earlier period found under one column also applies to the
            ' columns after it.
            Dim MesProceso As Integer = CInt(cmbPeriodo.SelectedValue)
            Dim AnioProceso As Integer = CInt(cmbAnio.SelectedValue)
            Dim lcls_book As New CLS_Book
            Dim lcls_bookinfo As New CLS_BookInfo
            Dim NombreDeBook As String = BooksConfig.BALANZACONSOLIDADA.Id
            lcls_bookinfo = lcls_book.GetBook(NombreDeBook)

            If lcls_bookinfo Is Nothing Then
                MessageBox.Show("No existe el libro " & NombreDeBook & ".")
                Return
            End If

            tblConsolidado = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("Select * from " & lcls_bookinfo.HeaderTableName & " ORDER BY CLAVE", LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

            If tblConsolidado IsNot Nothing AndAlso tblConsolidado.Rows.Count > 0 Then
                Dim rowsConsolidadora As DataRow() = tblConsolidado.Select("CLAVE = '" & ClaveConsolidadora & "'")

                If rowsConsolidadora IsNot Nothing AndAlso rowsConsolidadora.Length > 0 Then
                    For Each lcolumn As DataColumn In tblConsolidado.Columns
                        ' A column counts only when the consolidator's own row holds "ABIERTO" in
                        ' it; the column name is then used as a company key for the period lookup
                        ' and the updates.
                        If rowsConsolidadora(0)(lcolumn.ColumnName).ToString.Trim = "ABIERTO" Then
                            Dim NombreDeColumna As String = lcolumn.ColumnName.ToString.Trim
                            Dim FechaConsolidada As Date
                            Dim rowsEmpresas As DataRow() = tblConsolidado.Select(lcolumn.ColumnName & " = 'ABIERTO'")
                            Dim FechaDeProceso As Date

                            For Each lrowEmpresa As DataRow In rowsEmpresas
                                Dim FechaDeRecalculo As New Date(AnioProceso, MesProceso, 1)
                                ' Pointing SectionName at the company key makes
                                ' CargarPeriodoDeProceso load that company's configured period
                                ' into MesCalculo and AnioCalculo.
                                SectionName = CStr(lrowEmpresa("CLAVE"))
                                CargarPeriodoDeProceso()
                                FechaConsolidada = New Date(AnioCalculo, MesCalculo, 1)
                                ' For example, with the combos on month 12 and open companies at
                                ' months 10 and 11 of the same year, the process date ends at
                                ' month 10.
                                If Date.Compare(FechaConsolidada, FechaDeRecalculo) < 0 Then
                                    MesProceso = DateAndTime.Month(FechaConsolidada)
                                    AnioProceso = Year(FechaConsolidada)
                                End If
                            Next

                            SectionName = NombreDeColumna
                            CargarPeriodoDeProceso()
                            Dim FechaActual As New Date(AnioCalculo, MesCalculo, 1)
                            FechaDeProceso = New Date(AnioProceso, MesProceso, 1)

                            ' The month, the year and the alert record are changed only when the
                            ' earliest open period is strictly earlier than the column company's
                            ' current period; equal or later periods are left alone.
                            If Date.Compare(FechaDeProceso, FechaActual) < 0 Then
                                SectionName = NombreDeColumna
                                ContabilidadBAL.ProgramName = "RecalculoConsolidado"
                                ContabilidadBAL.ModificaMes(NombreDeColumna, Year(FechaDeProceso), DateAndTime.Month(FechaDeProceso))
                                ContabilidadBAL.ModificaAnio(NombreDeColumna, Year(FechaDeProceso))

                                Dim CLS_AlertasConfigBAL As New CLS_AlertasConfigBAL
                                Titulo = String.Empty
                                If SectionName = "CierreApertura" Then
                                    Titulo = "Cierre-Apertura"
                                    Titulo = Titulo + "-Ejercicio Fiscal "
                                Else
                                    Titulo = SectionName
                                    Titulo = Titulo + "- Ejercicio Fiscal "
                                End If
                                CLS_AlertasConfigBAL.UpdateProcessMonth(Titulo, ProgramName, SectionName)
                            End If
                        End If
                    Next

                    ' Stamps the consolidator's row with the server time once all columns are
                    ' processed.
                    LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery("UPDATE " & lcls_bookinfo.HeaderTableName & " SET ACTUALIZACION = GETDATE()" & " WHERE CLAVE = '" & Replace(ClaveConsolidadora, "'", "''") & "'", LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                    MessageBox.Show("Consolidado de " & ClaveConsolidadora & " actualizado correctamente.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("No se encontró la empresa " & ClaveConsolidadora & " en la tabla " & NombreDeBook & ".")
                End If
            Else
                MessageBox.Show("No existe información en la tabla " & NombreDeBook & ".")
            End If

        Catch ex As Exception
            MessageBox.Show("Error al actualizar la tabla de consolidado." + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Passes only when every company whose CONSOLIDADORA is this company has a configured period
    ''' strictly after the consolidator's: with the consolidator on month 6, a company on month 7
    ''' passes and one on month 6 fails. The message lists every company checked, not only the
    ''' failing ones.
    ''' </summary>
    Private Function ValidaConsolidadoPoliza_CierreApertura() As Boolean

        'Valida que las empresas consolidadas tengan un periodo posterior al de la Consolidadora
        Dim lstrMensajeEmpresas As String
        Dim tblEmpresasConsolidadas As DataTable = Nothing
        lstrMensajeEmpresas = String.Empty
        lstrMensajeEmpresas &= "Empresas consolidadas con periodo no posterior al de la Consolidadora:" & vbNewLine
        Dim lbUltimoMesCorrectoParaConsolidacion As Boolean = True
        Dim Resultado As Boolean
        ' The section, month and year are saved because the loop repoints them at each company,
        ' and they are restored on both the success and the error path.
        Dim SeccionOriginal As String = SectionName
        Dim MesOriginal As Integer = Me.MesCalculo
        Dim AnioOriginal As Integer = Me.AnioCalculo

        Try
            Dim ClaveConsolidadora As String = Me.AccountingSystemInfo.Clave
            Dim MesConsolidadora As Integer = Me.MesCalculo
            Dim lcls_bookinfo As CLS_BookInfo
            Dim NombreDeBook, ClaveEmpresa As String
            Dim AnioEmpresa, MesEmpresa As Integer
            Dim FechaConsolidadora As New Date(Me.AnioCalculo, MesConsolidadora, 1)
            Dim lcls_book As New CLS_Book
            lcls_bookinfo = New CLS_BookInfo
            NombreDeBook = BooksConfig.BALANZACONSOLIDADA.Id
            lcls_bookinfo = lcls_book.GetBook(NombreDeBook)

            If lcls_bookinfo Is Nothing Then
                MessageBox.Show("No existe el libro " & NombreDeBook & ".")
                Return False
            End If

            tblEmpresasConsolidadas = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable("Select * from " & lcls_bookinfo.HeaderTableName & " WHERE CONSOLIDADORA = '" & Replace(ClaveConsolidadora, "'", "''") & "' ORDER BY CLAVE", LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

            If tblEmpresasConsolidadas IsNot Nothing AndAlso tblEmpresasConsolidadas.Rows.Count > 0 Then
                For Each lrowEmpresa As DataRow In tblEmpresasConsolidadas.Rows
                    ClaveEmpresa = lrowEmpresa("CLAVE").ToString.Trim
                    SectionName = ClaveEmpresa
                    ' Zeroing first makes a company with no configuration row show up as 0, and
                    ' OrElse stops the Date constructor from being called with zeros.
                    Me.MesCalculo = 0 : Me.AnioCalculo = 0
                    CargarPeriodoDeProceso()
                    AnioEmpresa = Me.AnioCalculo
                    MesEmpresa = Me.MesCalculo
                    If AnioEmpresa = 0 OrElse MesEmpresa = 0 OrElse Date.Compare(New Date(AnioEmpresa, MesEmpresa, 1), FechaConsolidadora) <= 0 Then
                        lbUltimoMesCorrectoParaConsolidacion = False
                    End If
                    lstrMensajeEmpresas = lstrMensajeEmpresas & vbTab & "Empresa: " & ClaveEmpresa & "   Mes: " & MesEmpresa & "   Año: " & AnioEmpresa & vbNewLine
                Next

                If Not lbUltimoMesCorrectoParaConsolidacion Then
                    Dim frmResultadoValidacion As New frmCierreValidacResult With {.msjeValidacion = lstrMensajeEmpresas}
                    frmResultadoValidacion.ShowDialog()
                End If
            Else
                MessageBox.Show("No existe información en la tabla " & NombreDeBook & ".")
            End If

            SectionName = SeccionOriginal
            Me.MesCalculo = MesOriginal : Me.AnioCalculo = AnioOriginal
            ' Reloads the consolidator's own period from the table after the saved values have
            ' been put back.
            CargarPeriodoDeProceso()
            Resultado = lbUltimoMesCorrectoParaConsolidacion

        Catch ex As Exception
            ' On error the function returns False, because Resultado is never assigned on this
            ' path; a missing book also returns False, while an empty company table returns True.
            MessageBox.Show("Error al validar las pólizas consolidadas." & ex.Message)
            SectionName = SeccionOriginal
            Me.MesCalculo = MesOriginal : Me.AnioCalculo = AnioOriginal
        End Try

        Return Resultado

    End Function

#End Region

End Class


End Namespace
