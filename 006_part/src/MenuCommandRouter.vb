Imports System.Data.SqlClient
Imports System.IO
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms
Imports LORVAVEX.MINETRA.WinForms.DORVOVIK.Forms
Imports LORVAVEX.MINETRA.WinForms.Prilaza_Net
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.WinForms.Welravia.Forms
Imports LORVAVEX.MINETRA.WinForms.Schedule.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

''' <summary>
''' Routes one menu option key to the routine that acts on it: opening a form or wizard, starting an
''' external program, or running a database action. PerformOption is the entry point. Some keys also
''' read extra arguments from ParameterList before calling their routine.
''' </summary>
Public NotInheritable Class MenuCommandRouter
    Inherits BaseMenuOptions

    ''' <summary>
    ''' The key string goes unchanged to the base constructor, and PerformOption later reads it from
    ''' m_OptionKeys.
    ''' </summary>
    Sub New(ByVal MenuOptionKeys As String)
        MyBase.New(MenuOptionKeys)
    End Sub

    ''' <summary>
    ''' Normalizes the key, then dispatches through one Select Case on the result. Several keys lead
    ''' to the same routine or form; for example, EBR140011 and OPCION_25 both open xEBR140011, and
    ''' EBD030010 and OPCION_27 both open xEBD100010. An unmatched key only shows a message box.
    ''' </summary>
    Public Overrides Sub PerformOption()

        ' Trimming before upper-casing lets " ebc120010 " and "EBC120010" select the same branch,
        ' since every Case label is unpadded upper case. An empty or all-space key ends up in Case
        ' Else.
        Dim sOption As String = Me.m_OptionKeys.Trim.ToUpper
        Select Case sOption

            Case "ESC320010"
                AbrirOpcionCatalogoFuenteDeEmpleos()

            Case "EBD030010"
                ABRIR_OPCION_GeneracionPeriodosContables()

            Case "EBC120010" 'Catálogo de Cuentas Contables
                ABRIR_OPCIONCatalogoCuentasContables()

            Case "EBC260010"
                ABRIR_OPCION_EquivalenciaDeMoneda()

            Case "EBC440013"
                ABRIR_OPCION_Publicaciones()

            Case "EBC590011"
                ABRIR_OPCION_Materias()

            Case "OPCION_01"
                AbrirOpcionAsistenteBaseDeDatos()

            Case "OPCION_02"
                AbrirOpcionImportacionExcel3()

            Case "EBC100013"
                ABRIR_OPCION_RegistrosContables()

            Case "ECC050010"
                ABRIR_OPCION_FunctionalEC300013()

            Case "EBC570011"
                ABRIR_OPCION_ImprimeBalanzaEquilibrio()

            Case "AUD000010"
                ABRIR_OPCION_AsistenteAuditoria()

            Case "EBC730011"
                MUESTRA_OPCION_Estado()

            Case "EBC750010" 'Catálogo de Ciudades
                MUESTRA_OPCION_Ciudad()

            Case "EBC800010"
                MUESTRA_OPCION_DivisaISO()

            Case "EBC760010" 'Catálogo de Marcas
                MUESTRA_OPCION_Marca()

            Case "EBC820010"
                ABRIR_OPCION_TiposDePublicacion()

            Case "EBC820020"
                MUESTRA_OPCION_ConfiguraConexion()

            Case "SCC120010" 'Calendario Telmebex
                MUESTRA_OPCION_Calendario()

            Case "SCC130011" 'Agenda
                ABRIR_OPCION_AGENDA()

            Case "OPCION_03"
                ABRIR_OPCION_AGENDASCHEDULE()

            Case "EBC900010" 'Pólizas Frecuentes
                MUESTRA_OPCION_PolizasFrecuentes()

            Case "EBC930010" 'Importar Plantillas de Sucursales
                MUESTRA_OPCION_ImportarPlantillas()

            Case "EBC970010" 'Dictamen Telmebex
                ABRIR_OPCION_DictamenTelmebex()

            Case "EBC280012" 'Catalogo de Agrupacion de sucursales Arbol
                CATALOGO_AGRUPACIONES_SUCURSALES_ARBOL()

            Case "EBC280011" 'Catálogo de agrupaciones de sucursales
                CATALOGO_AGRUPACIONES_SUCURSALES()

            Case "EBR140011"
                ABRIR_OPCION_ConsultarEstadosFinancieros()

            Case "EBR160011"
                ABRIR_OPCION_CapturarEstadosFinancieros()

            Case "OPCION_04"
                AbrirOpcionMenuPrincipal()

            Case "OPCION_05"
                AbrirOpcionMenuPrincipalOcupado()

            Case "EBC700011"
                ABRIR_OPCION_Zona()

            Case "EBM240010" 'triggers
                MUESTRA_OPCION_Triggers()

            Case "EBM000020" 'Revisión de Bibliotecas
                MUESTRA_OPCION_RevisarBiblioteca()

            Case "EBP160011"
                ABRIR_OPCION_Bonificaciones()

            Case "EBP170010"
                ABRIR_OPCION_Anticipos()

            Case "OPCION_06"
                AbrirOpcionImportacionExcel2()

            Case "OPCION_07"
                AbrirOpcionEditorDePlantillas()

            Case "OPCION_08"
                AbrirOpcionImportacionExcel()

            Case "OPCION_09"
                AbrirOpcionImportacion()

            Case "OPCION_10"
                AbrirOpcionPlantillaDeLibro2()

            Case "OPCION_11"
                AbrirOpcionPlantillaDeLibro()

            Case "OPCION_12"
                AbrirOpcionEC550010()

            Case "OPCION_13"
                VerifyNetworkTables()

            Case "OPCION_14"
                AbrirOpcionEncabezadoDeLibro()

            Case "EBR010012"
                ABRIR_OPCION_IncosistenciaPolizas()

            Case "OPCION_15"
                AbrirProgramaExterno1()

            Case "OPCION_16"
                AbrirProgramaExterno2()

            Case "OPCION_17"
                AbrirProgramaExterno3()

            Case "OPCION_18"
                AbrirProgramaExterno4()

            Case "OPCION_19"
                AbrirProgramaExterno5()

            Case "OPCION_20"
                AbrirProgramaLocal()

            Case "ESC100013"
                ActualizacionDeSaldos()

            Case "PWC270010"
                ABRIR_OPCION_ReporteModificacionesCorte()

            Case "EBC790010"
                ABRIR_OPCION_Rubros()

            Case "OPCION_21"
                GenerarReportesAuxiliaresDepto()

            Case "OPCION_22"
                Dim idFactura As String = Nothing
                Dim serie As String = Nothing
                ' Exactly two parameters are required, the invoice id first and the series second,
                ' each taken through ToString. Any other count shows a message and End stops the
                ' whole application, so AbrirOpcionGrabaCampo never runs with the Nothing
                ' defaults.
                If Me.ParameterList.Count = 2 Then
                    idFactura = Me.ParameterList(0).ToString()
                    serie = Me.ParameterList(1).ToString()
                Else
                    MessageBox.Show("TEXTO_01", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End
                End If
                AbrirOpcionGrabaCampo(idFactura, serie)

            Case "OPCION_23"
                Dim noPoliza As Integer = 0
                ' Exactly one parameter is required, and CInt converts it. A value such as "12"
                ' gives 12, while a non-numeric value throws before the form opens. Any other
                ' count ends the application after the message.
                If Me.ParameterList.Count = 1 Then
                    noPoliza = CInt(Me.ParameterList(0))
                Else
                    MessageBox.Show("TEXTO_02", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End
                End If
                AbrirOpcionDatosDePoliza(noPoliza)

            Case "OPCION_24"
                Dim clave As String = String.Empty
                Dim numDoc As Integer = 0
                ' Expects the key at position 0 and the document number at position 1, converted
                ' with CInt. Any other count shows the message and the application ends.
                If Me.ParameterList.Count = 2 Then
                    clave = Me.ParameterList(0)
                    numDoc = CInt(Me.ParameterList(1))
                Else
                    MessageBox.Show("TEXTO_03", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End
                End If
                AbrirOpcionNotaDeDocumento(clave, numDoc)

            Case "OPCION_25"
                ABRIR_OPCION_ConsultarEstadosFinancieros2()

            Case "OPCION_26"
                ABRIR_OPCION_CapturarEstadosFinancieros2()

            Case "OPCION_27"
                ABRIR_OPCION_GeneracionPeriodosContables2()

            Case "ESC120011"
                ABRIR_OPCION_DetallesDeContrato()

            Case "PWC280010"
                ABRIR_OPCION_ConciliacionBancos()

            Case "PWC290010"
                ABRIR_OPCION_CorteGeneral()

            Case "ESC140011"
                ABRIR_OPCION_Aranceles()

            Case "ESC150011"
                ABRIR_OPCION_ReferenciasWelravia()

            Case "OPCION_28"
                AbrirOpcionEBD140010()

            Case "EBC400011"
                ABRIR_OPCION_CatalogoTiposDeDeposito()

            Case "OPCION_29"
                Dim claveSistema As String = String.Empty
                ' This parameter is optional. With zero, two or more parameters, claveSistema
                ' stays empty, and AbrirOpcionRelacionCuentaDepto is still called with the empty
                ' key.
                If Me.ParameterList.Count = 1 Then
                    claveSistema = Me.ParameterList(0).ToString().Trim()
                End If
                AbrirOpcionRelacionCuentaDepto(claveSistema)

            Case "OPCION_30"
                AbrirOpcionProcesoSistemaContable2()

            Case "OPCION_31"
                AbrirOpcionProcesoSistemaContable()

            Case "EBD110010"
                GeneradorDePolizas()

            Case "OPCION_32"
                Dim conMensaje As Boolean = True
                ' Messages default to on. With exactly one parameter they stay on only when the
                ' trimmed parameter equals the fixed literal; any other single value turns them
                ' off.
                If Me.ParameterList.Count = 1 Then
                    conMensaje = Me.ParameterList(0).Trim() = "TEXTO_04"
                End If
                EjecutarRespaldo(conMensaje)

            Case "EBD070011"
                ABRIR_OPCION_EspiritBooks()

            Case "OPCION_33"
                AbrirOpcionEBD260010()

            Case "OPCION_34"
                AbrirOpcionEBD330010()

            Case "OPCION_35"
                AbrirOpcionEBD350010()

            Case "OPCION_36"
                AbrirOpcionAsistenteRevisarBiblioteca()

            Case "OPCION_37"
                Dim valor As String = String.Empty
                ' With two parameters the second becomes the value. With one parameter the value
                ' stays empty but the update still runs, for example key "X" gives
                ' ActualizarRegistro("X", ""). With no parameters nothing is updated, and with
                ' three or more the value stays empty while the first is still used as the key.
                If Me.ParameterList.Count = 2 Then
                    valor = Me.ParameterList(1).ToString().Trim()
                End If
                If Me.ParameterList.Count > 0 Then
                    ActualizarRegistro(Me.ParameterList(0).ToString().Trim(), valor)
                End If

            Case "OPCION_38"
                AbrirOpcionEBD450010()

            Case "OPCION_39"
                AbrirOpcionEBD480010()

            Case "OPCION_40"
                AbrirOpcionEBW100010()

            Case "OPCION_41"
                AbrirOpcionAsistenteDeBloques()

            Case "OPCION_42"
                ' Opened directly rather than through a helper routine, but still shown through
                ' MostrarForma.
                Me.MostrarForma(New xEBD600010)

            Case Else
                ' Reached by any key not listed above; it opens nothing and only informs the user.
                MessageBox.Show("Es un Libro nuevo")

        End Select

    End Sub

    ''' <summary>
    ''' Builds the command text by joining two fixed fragments with the key and the value, then runs
    ''' it once as a non-query on the system connection string. Any failure, whether opening the
    ''' connection or running the statement, is caught and shown as a message, so the caller never
    ''' sees an exception.
    ''' </summary>
    Private Sub ActualizarRegistro(ByVal clave As String, ByVal valor As String)
        Try
            ' Using disposes the command and the connection even when ExecuteNonQuery throws,
            ' before the Catch shows the message.
            Using cn As New SqlConnection([GLOBAL].CONFIG.SystemConnectionString)
                Using cmd As New SqlCommand("TEXTO_05" & clave & "TEXTO_06" & valor, cn)
                    cn.Open()
                    cmd.ExecuteNonQuery()
                    cn.Close()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    Private Sub AbrirProgramaLocal()
        ' Application.StartupPath is the folder of the running executable, so the file is looked
        ' for next to it rather than in the current directory.
        Dim ruta As String = String.Format("{0}\TEXTO_07", Application.StartupPath)
        If File.Exists(ruta) Then
            Process.Start(ruta)
            ' Returning here keeps the error message below for the case where the file does not
            ' exist.
            Exit Sub
        End If
        MessageBox.Show("TEXTO_08", "Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    ''' <summary>
    ''' The shared way most routines show a form. Without a parent form, the form runs modally and
    ''' ShowDialog blocks until it closes. With a parent form, it becomes an MDI child and Show
    ''' returns at once, so a caller's code after MostrarForma runs while the form is still open.
    ''' The parent must be an MDI container, because WinForms throws when MdiParent is set to any
    ''' other form.
    ''' </summary>
    Private Sub MostrarForma(ByVal forma As Form)
        If Me.ParentForm Is Nothing Then
            forma.ShowDialog()
        Else
            With forma
                .MdiParent = Me.ParentForm
            End With
            forma.Show()
        End If
    End Sub

#Region "GENERADOR DE POLIZAS"
    ''' <summary>
    ''' Does nothing when no parameters were passed. Otherwise the first parameter is a program id
    ''' that selects a stored procedure description and its parameter list. When the procedure has
    ''' parameters, a dialog receives both so the user can supply the values, and the routine
    ''' returns. When it has none, the procedure runs at once and a message follows.
    ''' </summary>
    Private Sub GeneradorDePolizas()

        If m_ParameterList.Count > 0 Then
            Dim parametros As List(Of CLS_ProgramParametersInfo)
            Dim procedimiento As CLS_ProceduresDbInfo
            ' CInt throws for a non-numeric first parameter, and nothing in this routine catches
            ' it, so the exception leaves PerformOption.
            Dim idPrograma As Integer = CInt(m_ParameterList(0))
            Dim procedimientosBal As New CLS_ProceduresDbBAL
            procedimiento = New CLS_ProceduresDbInfo
            Dim parametrosBal As New CLS_ProgramParametersBAL
            parametros = New List(Of CLS_ProgramParametersInfo)
            procedimiento = procedimientosBal.GetEntityObjects(idPrograma)
            parametros = parametrosBal.GetEntityObjectsList(idPrograma)
            Dim htParametros As Hashtable = Nothing
            ' A Nothing list and an empty list both skip the dialog and fall through to the direct
            ' execution below.
            If parametros IsNot Nothing Then
                If parametros.Count > 0 Then
                    Using oFrm As New xEBD190010
                        oFrm.ProcedureInfo = procedimiento
                        oFrm.ProgramParameters = parametros
                        oFrm.ShowDialog()
                    End Using
                    Exit Sub
                End If
            End If
            ' htParametros is still Nothing at this point, so the procedure is called by name
            ' without a parameter table, on the system connection string.
            SqlHelper.ExecuteStoredProcedure(procedimiento.Name, htParametros, [GLOBAL].CONFIG.SystemConnectionString, 0)
            MessageBox.Show("TEXTO_09", "Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

    End Sub
#End Region

#Region "TIPOS DE DEPÓSITO"

    Private Sub ABRIR_OPCION_CatalogoTiposDeDeposito()

        ' Shown through MostrarForma, so it becomes an MDI child whenever the router has a parent
        ' form, and a modal dialog otherwise.
        Dim frm As New xEBD200010
        Me.MostrarForma(frm)

    End Sub

#End Region

    ''' <summary>
    ''' Looks up the accounting system by key, and one of three things follows. If no system is
    ''' found, a message names the key. If the system's BookRelacionCuentaDepto is zero or negative,
    ''' a different message names the key. Only a positive value opens the form, with the system
    ''' attached. Any exception, including one from the lookup, is shown with a prefix instead of
    ''' propagating.
    ''' </summary>
    Private Sub AbrirOpcionRelacionCuentaDepto(ByVal clave As String)
        Try
            Dim sistemaBal As New CLS_AccountingSystemBAL
            Dim sistema As New CLS_AccountingSystemInfo
            sistema = sistemaBal.GetEntityObjects(clave)
            If sistema IsNot Nothing Then
                If sistema.BookRelacionCuentaDepto > 0 Then
                    ' Always shown modally with ShowDialog, bypassing MostrarForma, so this form
                    ' never becomes an MDI child even when a parent form exists.
                    Dim frm As New xEBD240010 With {.AccountingSystemInfo = sistema}
                    frm.ShowDialog()
                Else
                    MessageBox.Show("TEXTO_10" & clave & "TEXTO_11", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            Else
                MessageBox.Show("TEXTO_10" & clave & "TEXTO_12", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
            MessageBox.Show("TEXTO_13" & ex.Message)
        End Try
    End Sub

    Private Sub AbrirOpcionEBD140010()
        Me.MostrarForma(New xEBD140010)
    End Sub

    Private Sub ABRIR_OPCION_ReferenciasWelravia()
        Me.MostrarForma(New xESC150011)
    End Sub

    Private Sub ABRIR_OPCION_Aranceles()
        Me.MostrarForma(New xESC140011)
    End Sub

    Private Sub AbrirOpcionCatalogoFuenteDeEmpleos()
        ' Using disposes the form as soon as its modal dialog closes.
        Using frmCatalogoFuentesTrabajo As New xESC320010
            frmCatalogoFuentesTrabajo.ShowDialog()
        End Using
    End Sub

    Private Sub ABRIR_OPCION_GeneracionPeriodosContables()
        Me.MostrarForma(New xEBD100010)

    End Sub

    Private Sub AbrirOpcionGrabaCampo(ByVal idFactura As String, ByVal serie As String)
        ' IdFactura and Serie are set before MostrarForma, so they already hold the values from
        ' OPCION_22 when the form loads.
        Dim frm As New frmGrabaCampo
        frm.IdFactura = idFactura
        frm.Serie = serie
        Me.MostrarForma(frm)
    End Sub

    Private Sub AbrirOpcionDatosDePoliza(ByVal NoPoliza As Integer)
        Try
            Dim myNoPoliza As Integer = NoPoliza
            Dim myPoliza As xEBC850010
            myPoliza = New xEBC850010
            ' idConfigIntegrador is fixed at 1 for every call. ClientId receives the policy number
            ' parsed in OPCION_23.
            myPoliza.idConfigIntegrador = 1
            myPoliza.ClientId = myNoPoliza
            myPoliza.ShowDialog()
            myPoliza = Nothing
        Catch ex As Exception
            MessageBox.Show("TEXTO_14" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: empty key, zero document number, missing fixed book, then
    ''' no matching header row. Each failure shows its own message and stops. A negative document
    ''' number passes the zero check. On success, the note form is built from the header table of
    ''' the book whose id the matching row holds, and the note is saved only when the dialog returns
    ''' OK.
    ''' </summary>
    Private Sub AbrirOpcionNotaDeDocumento(ByVal clave As String, ByVal numDoc As Integer)
        Try
            If clave = String.Empty Then
                MessageBox.Show("TEXTO_15", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If
            If numDoc = 0 Then
                MessageBox.Show("TEXTO_16", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If
            Dim libroBal As New CLS_Book
            Dim libroInfo As CLS_BookInfo = libroBal.GetBook("TEXTO_17")
            If libroInfo Is Nothing Then
                MessageBox.Show("TEXTO_24", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If
            Dim dtLibro As DataTable = Nothing
            ' The query uses the header table of the book found above and runs on the book
            ' connection string, not the system connection string that ActualizarRegistro and
            ' GeneradorDePolizas use.
            dtLibro = SqlHelper.ExecuteDatatable("TEXTO_18" & libroInfo.HeaderTableName & "TEXTO_19" & clave & "TEXTO_20", [GLOBAL].CONFIG.CONN_STRING_BOOK)
            If dtLibro IsNot Nothing AndAlso dtLibro.Rows.Count > 0 Then
                Dim frmNota As xEBN180021
                Dim idLibro As Integer = 0
                ' Only the first row is used, even if several rows match the key. A DBNull in that
                ' column makes CInt throw, which the Catch turns into a message.
                idLibro = CInt(dtLibro.Rows(0)("TEXTO_21"))
                Dim libroNota As CLS_BookInfo = libroBal.GetBook(idLibro)
                frmNota = New xEBN180021(libroNota.HeaderTableName, numDoc)
                frmNota.ShowDialog()
                ' The form is closed but not disposed after ShowDialog, so its data can still be
                ' read here. Num_Doc is set again from numDoc right before SaveNote, and any other
                ' dialog result saves nothing.
                If frmNota IsNot Nothing AndAlso frmNota.DialogResult = DialogResult.OK Then
                    frmNota.Num_Doc = numDoc
                    frmNota.SaveNote()
                    frmNota = Nothing
                End If
            Else
                MessageBox.Show("TEXTO_22" & clave & "TEXTO_23", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
            MessageBox.Show("TEXTO_25" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Asks the account layer to get or create three report definitions: a monthly one, an annual
    ''' one by level, and a monthly one by level. All three calls share the same four trailing
    ''' arguments and differ only in the first. The completion message appears after all three calls
    ''' return.
    ''' </summary>
    Private Sub GenerarReportesAuxiliaresDepto()
        Dim cuentaBal As New CLS_CuentaContableBAL
        Dim reporteMensual As CLS_ReportInfo = cuentaBal.GetOrCreateAuxiliarMensualDeptoReport("TEXTO_26", "TEXTO_27", "TEXTO_28", "TEXTO_29", "TEXTO_30")
        Dim reporteAnualNivel As CLS_ReportInfo = cuentaBal.GetOrCreateAuxiliarAnualDeptoNivelReport("TEXTO_31", "TEXTO_27", "TEXTO_28", "TEXTO_29", "TEXTO_30")
        Dim reporteMensualNivel As CLS_ReportInfo = cuentaBal.GetOrCreateAuxiliarMensualDeptoNivelReport("TEXTO_32", "TEXTO_27", "TEXTO_28", "TEXTO_29", "TEXTO_30")
        MessageBox.Show("TEXTO_33", String.Empty)
    End Sub

    Private Sub ABRIR_OPCIONCatalogoCuentasContables()
        Me.MostrarForma(New xEBC120013)

    End Sub

    Private Sub ABRIR_OPCION_DictamenTelmebex()
        Me.MostrarForma(New xEBC970010)
    End Sub

    Private Sub ABRIR_OPCION_EquivalenciaDeMoneda()
        Me.MostrarForma(New xEBC260010)
    End Sub

    Private Sub ABRIR_OPCION_Publicaciones()
        ' The initializer sets both flags before MostrarForma runs, so the form starts with the
        ' selection panel hidden and variable filters allowed.
        Dim frm As New xEBC440013 With {.ShowSelectionPanel = False, .AllowVariableFilters = True}
        Me.MostrarForma(frm)
    End Sub

    Private Sub ABRIR_OPCION_Materias()
        Me.MostrarForma(New xEBC590011)
    End Sub

    Private Sub AbrirOpcionAsistenteBaseDeDatos()
        ' Modal, and disposed by Using once the wizard closes; it is never shown as an MDI child.
        Using frm As New DatabaseSetupWizard
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub AbrirOpcionImportacionExcel3()
        Using frm As New ExcelImportForm3
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub ABRIR_OPCION_RegistrosContables()
        ' A new virtual book is created first, and its id is passed to the form's constructor.
        Dim idLibroVirtual As Integer = CLS_VirtualBook.CreateVirtualBook(CLS_VirtualBook.eSourceType.VirtualBook)
        ' A zero or negative id opens nothing and shows no message.
        If idLibroVirtual > 0 Then
            Using frm As New xEBC100013(idLibroVirtual)
                ' esVirtual is set before ShowDialog so the form treats the id it received as a
                ' virtual book.
                frm.esVirtual = True
                frm.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub ABRIR_OPCION_FunctionalEC300013()
        Me.MostrarForma(New EC300013)
    End Sub

    Private Sub AbrirOpcionMenuPrincipal()
        Me.MostrarForma(New MainRibbonForm)
    End Sub

    Private Sub AbrirOpcionMenuPrincipalOcupado()
        Dim frm As New MainRibbonForm
        ' SetBusy(True) runs before the form is shown, so it appears already in the busy state.
        ' Apart from that, OPCION_05 matches OPCION_04.
        frm.SetBusy(True)
        Me.MostrarForma(frm)
    End Sub

    Private Sub ABRIR_OPCION_ImprimeBalanzaEquilibrio()
        Dim o As New xEBC570011
        Me.MostrarForma(o)

    End Sub

    Private Sub AbrirOpcionImportacionExcel2()
        Dim frm As New ExcelImportForm2
        Me.MostrarForma(frm)
    End Sub

    Private Sub AbrirOpcionEditorDePlantillas()
        Me.MostrarForma(New TemplateEditorForm)
    End Sub

    Private Sub AbrirOpcionImportacionExcel()
        Me.MostrarForma(New ExcelImportForm)
    End Sub

    Private Sub AbrirOpcionImportacion()
        Me.MostrarForma(New ImportForm)
    End Sub

    Private Sub AbrirOpcionPlantillaDeLibro2()
        Me.MostrarForma(New BookTemplateForm2)
    End Sub

    Private Sub AbrirOpcionPlantillaDeLibro()
        Me.MostrarForma(New BookTemplateForm)
    End Sub

    Private Sub AbrirOpcionEC550010()
        Me.MostrarForma(New EC550010)
    End Sub

#Region "AUDITORIA"

    Private Sub ABRIR_OPCION_AsistenteAuditoria()
        Me.MostrarForma(New xEBD160010)
    End Sub
#End Region

#Region "Abrir Opcion Zona"
    Private Sub ABRIR_OPCION_Zona()
        Me.MostrarForma(New xEBC700011)

    End Sub

#End Region

#Region "Abrir Opcion Estado"

    Private Sub MUESTRA_OPCION_Estado()

        Dim frm As New xEBC730011

        Me.MostrarForma(frm)

    End Sub

#End Region

#Region "Abrir Opcion Ciudad"

    Private Sub MUESTRA_OPCION_Ciudad()

        ' Opened with no button to start from: a new button's program and section are chosen in the editor's
        ' general group, which the list hands on as shown.
        Dim frm As New xEBC750010 With {.ShowGeneralInfoGroup = True}
        Me.MostrarForma(frm)

    End Sub

#End Region

#Region "SISTEMAS CONTABLES"

    Private Sub MUESTRA_OPCION_DivisaISO()
        Dim frm As New eBook.xEBC800010
        Me.MostrarForma(frm)

    End Sub

    Private Sub MUESTRA_OPCION_Marca()

        Dim frm As New eBook.xEBC760010
        Me.MostrarForma(frm)

    End Sub

    Private Sub MUESTRA_OPCION_ConfiguraConexion()
        Dim frm As New xEBC820020
        Me.MostrarForma(frm)
    End Sub

    Private Sub ABRIR_OPCION_Rubros()

        Dim frm As New eBook.xEBC790010
        Me.MostrarForma(frm)

    End Sub

    Private Sub ABRIR_OPCION_Bonificaciones()

        Dim frm As New eBook.xEBP160011
        Me.MostrarForma(frm)

    End Sub

    Private Sub ABRIR_OPCION_Anticipos()
        Me.MostrarForma(New eBook.xEBP170010)
    End Sub

#End Region

    Private Sub ABRIR_OPCION_TiposDePublicacion()

        Dim xcb As New xEBC820010
        Me.MostrarForma(xcb)
        ' Clearing xcb only drops this local reference; when the form was shown as an MDI child it
        ' stays open.
        xcb = Nothing
    End Sub

    Private Sub MUESTRA_OPCION_Calendario()
        Me.MostrarForma(New xSCC120010)
    End Sub

    ''' <summary>
    ''' The existence check looks in the application's startup folder. The launch itself uses the
    ''' bare file name with the current directory as the working directory. The current user's
    ''' initials and password are passed as quoted -i and -p arguments, followed by a quoted -path
    ''' argument that ends in a backslash.
    ''' </summary>
    Private Sub ABRIR_OPCION_AGENDA()

        Dim oProcess As New Process
        Dim oPsI As New ProcessStartInfo

        If Not File.Exists(String.Format("{0}\agendatelmebex.exe", Application.StartupPath)) Then
            MessageBox.Show("No se encuentra el ejecutable de la agenda.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        oPsI.FileName = "agendatelmebex.exe"
        oPsI.WorkingDirectory = Environment.CurrentDirectory
        oPsI.Arguments = String.Format("-i ""{0}"" -p ""{1}"" -path ""{2}\""", [GLOBAL].gUsuario.Iniciales, [GLOBAL].gUsuario.Password, "TEXTO_34")
        oProcess.StartInfo = oPsI
        oProcess.Start()

    End Sub

    ''' <summary>
    ''' Sets the user id and login from the global user before the modal dialog opens. Unlike most
    ''' routines here, it does not show errors itself: any exception is rethrown as a new Exception
    ''' with a prefixed message, so it reaches whoever called PerformOption.
    ''' </summary>
    Private Sub ABRIR_OPCION_AGENDASCHEDULE()

        Try
            Dim oForm As New xSCC130011
            oForm.UserId = [GLOBAL].gUsuario.ID
            oForm.UserLogin = [GLOBAL].gUsuario.Login
            oForm.ShowDialog()
        Catch ex As Exception
            Throw New Exception(String.Format("Ocurrio un error no Identificado al inicial el progama:{0}", ex.Message))
        End Try
    End Sub

    Private Sub MUESTRA_OPCION_Triggers()

        Dim oForm As New TriggersMinetra()
        Me.MostrarForma(oForm)

    End Sub

    Private Sub MUESTRA_OPCION_RevisarBiblioteca()
        ' Uses the same form as AbrirOpcionAsistenteRevisarBiblioteca. This version goes through
        ' MostrarForma, while that one is always modal and catches errors.
        Dim oFrm As New xAsisCheckBiblio()
        Me.MostrarForma(oFrm)
        oFrm = Nothing
    End Sub

    Private Sub MUESTRA_OPCION_PolizasFrecuentes()

        Dim frm As New xEBC900010
        Me.MostrarForma(frm)

    End Sub

    Private Sub MUESTRA_OPCION_ImportarPlantillas()

        Dim frm As New xEBC930010
        Me.MostrarForma(frm)

    End Sub

#Region "SUCURSALES"
    Private Sub CATALOGO_AGRUPACIONES_SUCURSALES_ARBOL()
        ' Without UseTabularView this opens the tree form that EBC280012 names. EBC280011 opens
        ' the same form with the flag set.
        Dim e As New xEBC280012
        Me.MostrarForma(e)
    End Sub

    Private Sub CATALOGO_AGRUPACIONES_SUCURSALES()
        Dim frm As New xEBC280012 With {.UseTabularView = True}
        Me.MostrarForma(frm)

    End Sub
#End Region

#Region "REPORTES"

#Region "CONSULTAR ESTADOS FINANCIEROS"
    Private Sub ABRIR_OPCION_ConsultarEstadosFinancieros()
        Dim frm As New xEBR140011
        Me.MostrarForma(frm)
    End Sub

    Private Sub ABRIR_OPCION_ConsultarEstadosFinancieros2()
        ' Has the same effect as ABRIR_OPCION_ConsultarEstadosFinancieros, so EBR140011 and
        ' OPCION_25 behave the same.
        Me.MostrarForma(New xEBR140011)
    End Sub
#End Region

#Region "CAPTURA DE ESTADOS FINANCIEROS"

    Private Sub ABRIR_OPCION_CapturarEstadosFinancieros()
        Dim frm As New xEBR160011
        Me.MostrarForma(frm)
    End Sub

    Private Sub ABRIR_OPCION_CapturarEstadosFinancieros2()
        ' Has the same effect as ABRIR_OPCION_CapturarEstadosFinancieros, so EBR160011 and
        ' OPCION_26 behave the same.
        Me.MostrarForma(New xEBR160011)
    End Sub

#End Region

#End Region

    Private Sub ABRIR_OPCION_GeneracionPeriodosContables2()
        ' Has the same effect as ABRIR_OPCION_GeneracionPeriodosContables, so EBD030010 and
        ' OPCION_27 open the same form.
        Me.MostrarForma(New xEBD100010)
    End Sub

#Region "DETALLES DE CONTRATO"
    Private Sub ABRIR_OPCION_DetallesDeContrato()
        Dim frmDetallesContrato As New xESC120011
        Me.MostrarForma(frmDetallesContrato)
    End Sub
#End Region

    Private Sub ABRIR_OPCION_ConciliacionBancos()
        Me.MostrarForma(New xPWC280010)
    End Sub

#Region "CORTES PRESUPUESTALES"
    Private Sub ABRIR_OPCION_CorteGeneral()
        Dim frm As New xPWC290010
        Me.MostrarForma(frm)
    End Sub
#End Region

#Region "ACTUALIZACION DE SALDOS PARA EL ACADEMICO"
    Private Sub ActualizacionDeSaldos()
        Dim frm As New xESC100013
        Me.MostrarForma(frm)

    End Sub

#End Region

#Region "CORTES PRESUPUESTALES"
    Private Sub ABRIR_OPCION_ReporteModificacionesCorte()
        Dim frm As New xPWC270010
        Me.MostrarForma(frm)
    End Sub
#End Region

    Private Sub AbrirOpcionEncabezadoDeLibro()
        Me.MostrarForma(New BookHeaderForm)
    End Sub

#Region "ABRIR_OPCION_IncosistenciaPolizas"

    Private Sub ABRIR_OPCION_IncosistenciaPolizas()
        ' Only shows this message; no form is opened and no data is touched.
        MessageBox.Show("Funcionalidad aún no disponible, enviar mensaje al desarrollador", "TEXTO_35")
    End Sub

#End Region

    Private Sub AbrirProgramaExterno1()
        ' Each of these launchers passes a fixed program name to DataUtilities.LaunchExecutable.
        ' The first three pass empty arguments.
        DataUtilities.LaunchExecutable("TEXTO_36", String.Empty)
    End Sub

    Private Sub AbrirProgramaExterno2()
        DataUtilities.LaunchExecutable("TEXTO_37", String.Empty)
    End Sub

    Private Sub AbrirProgramaExterno3()
        DataUtilities.LaunchExecutable("TEXTO_38", String.Empty)
    End Sub

    Private Sub AbrirProgramaExterno4()
        ' The option key EBC280012 is passed as the argument string.
        DataUtilities.LaunchExecutable("TEXTO_39", "EBC280012")
    End Sub

    Private Sub AbrirProgramaExterno5()
        ' The user's login and password are placed after the fixed leading argument, separated by
        ' single spaces.
        DataUtilities.LaunchExecutable("TEXTO_40", String.Format("TEXTO_41 {0} {1}", [GLOBAL].gUsuario.Login, [GLOBAL].gUsuario.Password))
    End Sub

    ''' <summary>
    ''' Public, so it can be called from outside as well as through OPCION_13. Work starts only
    ''' after the user answers Yes. Obsolete files are removed only when the table verification
    ''' returns without throwing; an exception skips the removal and goes straight to the message.
    ''' </summary>
    Public Sub VerifyNetworkTables()
        Try
            If MessageBox.Show("TEXTO_42", "TEXTO_43", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                CLS_PrilazaNet.PrilazaNetVerifyTables()
                Me.EliminarArchivosObsoletos()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("TEXTO_44 {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Splits on '=' and returns the second piece. For example, "modo=2" gives "2", "a=b=c" gives
    ''' "b" because text after a second '=' is dropped, and "modo" without '=' gives an empty
    ''' string. Passing Nothing makes Split throw, which shows a message and also returns an empty
    ''' string.
    ''' </summary>
    Private Function ObtenerValorDeParametro(ByVal parametro As String) As String
        Dim valor As String = String.Empty
        Try
            Dim partes As String() = parametro.Split(New Char() {"="c})
            If partes.Length < 2 Then
                valor = String.Empty
            Else
                valor = partes(1)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("TEXTO_45 {0}", ex.Message))
        End Try
        Return valor
    End Function

    ''' <summary>
    ''' Does nothing without parameters. Otherwise the first parameter is a numeric accounting
    ''' system id. The loaded system is given to the form, and its Clave becomes the section name. A
    ''' fixed program name and process type are also set, and the title carries the system's Nombre,
    ''' all before the form is shown.
    ''' </summary>
    Private Sub AbrirOpcionProcesoSistemaContable()
        Dim idSistema As Integer
        If m_ParameterList.Count > 0 Then
            Dim frm As New xEBD220010
                idSistema = CInt(m_ParameterList(0))
                Dim sistemaBal As New CLS_AccountingSystemBAL
                Dim sistema As New CLS_AccountingSystemInfo
                sistema = sistemaBal.GetEntityObjects(idSistema)
                frm.AccountingSystemInfo = sistema
                frm.ProgramName = "TEXTO_46"
                frm.SectionName = sistema.Clave
                frm.TipoDeProceso = "TEXTO_47"
                frm.Text = String.Format("TEXTO_49 {0}", sistema.Nombre)
                Me.MostrarForma(frm)
        End If
    End Sub

    ''' <summary>
    ''' Sets up the form exactly as AbrirOpcionProcesoSistemaContable does. Only the TipoDeProceso
    ''' literal differs, and that value is what distinguishes OPCION_30 from OPCION_31 for the form.
    ''' </summary>
    Private Sub AbrirOpcionProcesoSistemaContable2()
        Dim idSistema As Integer
        If m_ParameterList.Count > 0 AndAlso m_ParameterList.Count > 0 Then
            Dim frm As New xEBD220010
                idSistema = CInt(m_ParameterList(0))
                Dim sistemaBal As New CLS_AccountingSystemBAL
                Dim sistema As New CLS_AccountingSystemInfo
                sistema = sistemaBal.GetEntityObjects(idSistema)
                frm.AccountingSystemInfo = sistema
                frm.ProgramName = "TEXTO_46"
                frm.SectionName = sistema.Clave
                frm.TipoDeProceso = "TEXTO_48"
                frm.Text = String.Format("TEXTO_49 {0}", sistema.Nombre)
                Me.MostrarForma(frm)
        End If
    End Sub

    ''' <summary>
    ''' The flag from OPCION_32 goes straight to the backup. OPCION_32 sets it to True when no
    ''' parameter was given.
    ''' </summary>
    Private Sub EjecutarRespaldo(ByVal conMensaje As Boolean)
        Dim respaldo As New CLS_Backup
        respaldo.ExecuteBackUp(conMensaje)
    End Sub

#Region "MENU DE PARTICION"

    Private Sub ABRIR_OPCION_EspiritBooks()

        Try
            ' Modal and disposed by Using. Errors raised while building or showing the form are
            ' caught and shown rather than propagated.
            Using oFrm As New frmEspiritBooks
                oFrm.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido un error: " & ex.Message)
        End Try

    End Sub

#End Region

    Private Sub AbrirOpcionEBD260010()
        Try
            ' Modal and disposed by Using. Failures appear as a message with this routine's own
            ' prefix.
            Using oFrm As New xEBD260010
                oFrm.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show("TEXTO_50" & ex.Message)
        End Try
    End Sub

    Private Sub AbrirOpcionEBD350010()
        Try
            ' Modal and disposed by Using. Failures appear as a message with this routine's own
            ' prefix.
            Using oFrm As New xEBD350010
                oFrm.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show("TEXTO_51" & ex.Message)
        End Try
    End Sub

    Private Sub AbrirOpcionEBD330010()
        Try
            ' Modal and disposed by Using. Failures appear as a message with this routine's own
            ' prefix.
            Using oFrm As New xEBD330010
                oFrm.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show("TEXTO_52" & ex.Message)
        End Try
    End Sub

    Private Sub AbrirOpcionAsistenteRevisarBiblioteca()
        Try
            ' Always modal, whether or not a parent form exists. MUESTRA_OPCION_RevisarBiblioteca
            ' opens the same form through MostrarForma.
            Dim oFrm As New xAsisCheckBiblio
            oFrm.ShowDialog()
        Catch ex As Exception
            MessageBox.Show("TEXTO_51" & ex.Message)
        End Try
    End Sub

    Private Sub AbrirOpcionEBD450010()
        Try
            ' As an MDI child, Show returns at once, so this Try catches only errors raised while
            ' creating and showing the form, not later errors inside it.
            Me.MostrarForma(New xEBD450010)
        Catch ex As Exception
            MessageBox.Show("TEXTO_53" & ex.Message)
        End Try
    End Sub

    Private Sub AbrirOpcionEBD480010()
        Try
            ' Modal and disposed by Using. It shares its error prefix with AbrirOpcionEBD450010
            ' and AbrirOpcionEBW100010.
            Using oFrm As New xEBD480010
                oFrm.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show("TEXTO_53" & ex.Message)
        End Try
    End Sub

    Private Sub AbrirOpcionAsistenteDeBloques()
        ' Modal and disposed by Using. Unlike its neighbours, any error propagates out of
        ' PerformOption.
        Using frm As New BlockWizardForm
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Runs only after the network table verification. It deletes every file matching the fixed
    ''' pattern in a folder under the current directory, provided both the version comparison and
    ''' the directory check pass. The relative path in Directory.Exists is resolved against the
    ''' current directory. Any exception is swallowed without a message, so a failure part way
    ''' leaves earlier deletions done, later files in place, and VerifyNetworkTables unaware.
    ''' </summary>
    Private Sub EliminarArchivosObsoletos()
        Try
            Dim producto As New CLS_ProductInfo
            If producto.GetEntityObject().WelraviaVersion < "TEXTO_54" AndAlso Directory.Exists("TEXTO_55") Then
                Dim archivos As String() = Directory.GetFiles(String.Format("{0}\TEXTO_56", Environment.CurrentDirectory), "TEXTO_57")
                For Each archivo As String In archivos
                    File.Delete(archivo)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AbrirOpcionEBW100010()
        Try
            ' As in AbrirOpcionEBD450010, the Try covers only creating and showing the form when
            ' it opens as an MDI child.
            Me.MostrarForma(New xEBW100010)
        Catch ex As Exception
            MessageBox.Show("TEXTO_53" & ex.Message)
        End Try
    End Sub

End Class
