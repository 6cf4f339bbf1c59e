' Edits a board's configuration rows in a Windows Forms DataGrid and writes them back to the
' database. The Load handler runs a chain of loaders in a fixed order: configuration rows, then
' levels, account plan and complementary tabs, then the fixed nature list, then the header text,
' then the accumulated account table, then the grid styles. The chain shares the w_isLoading flag:
' each loader either skips its work or clears the flag on failure, and the flag's final value
' decides whether saving is enabled. The loaders also share the global data objects
' AppGlobals.PrimaryData and AppGlobals.SecondaryData, whose adapter select text each step
' replaces, so the call order matters. F4 and double-click lookups write chosen values into the
' current cell, and Save renumbers the order column before pushing the rows through the same
' adapter that filled them.
Option Compare Binary
Option Explicit On

#Region " IMPORTS "

Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA

Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports DevExpress.XtraBars

#End Region

Public NotInheritable Class TableEditorForm

#Region " VARIABLES "

    ''' <summary>
    '''     Variable Usada para Cargar el tab control de formulario
    ''' </summary>
    Private w_id_table_controls As Integer
    ''' <summary>
    ''' Set through SetShowExtendedColumns; when True, loadStylesDataGrid adds the ALLOWZEROS column
    ''' and its lookup handlers. The styles are built once during Load, so the value must be set
    ''' before the form is shown.
    ''' </summary>
    Private w_table_print_saldo As Boolean
    ''' <summary>
    ''' Determina el estilo del DataGrid
    ''' </summary>
    Private w_gridStyle As DataGridTableStyle
    ''' <summary>
    ''' Rows read through AppGlobals.SecondaryData in loadDatosConfig. The grid is bound to this
    ''' table's DefaultView, and ExcelFilesToBD sends the same table back through the same adapter.
    ''' </summary>
    Private w_table_config As DataTable
    ''' <summary>
    ''' Arms the one-time load: the constructor sets it to True, and the Load handler runs the
    ''' loaders only while it is True and clears it even when loading fails, so the data is never
    ''' loaded a second time.
    ''' </summary>
    Private w_checkChanges As Boolean
    ''' <summary>
    ''' Carga los Niveles
    ''' </summary>
    Private w_niveles As DataTable
    ''' <summary>
    ''' Almacena el plan de cuentas del tablero
    ''' </summary>
    Private w_plandecuentas As DataTable
    ''' <summary>
    ''' Almacena las cuentas concatenadas
    ''' </summary>
    Private w_table_acum As DataTable
    ''' <summary>
    ''' Almacena El detalle de las cuentas
    ''' </summary>
    Private w_cuentas As DataTable
    ''' <summary>
    ''' Carga los tabs complementarios de los tableros
    ''' </summary>
    Private w_tabs As DataTable
    ''' <summary>
    ''' Controla el proceso de cargado
    ''' </summary>
    Private w_isLoading As Boolean
    ''' <summary>
    ''' Lookup dialog for accounts, created on first use in MostrarCuenta and then reused, so its
    ''' selected key and tables carry over from one opening to the next.
    ''' </summary>
    Private w_DatosDataTable As DocumentTreeForm
    ''' <summary>
    ''' Carga el thread
    ''' </summary>
    Private w_thread As System.Threading.Thread
    ''' <summary>
    ''' Carga el libro de la base de datos
    ''' </summary>
    Private w_libro As String
    ''' <summary>
    ''' almacena las cuentas complementarias
    ''' </summary>
    Private w_CuentasComplementarias As String
    ''' <summary>
    ''' Holds the .NET type name (for example "System.String") of the plan column named by
    ''' w_CuentasComplementarias; txt_saldos_grd_Leave compares it to choose how to write the filter
    ''' value.
    ''' </summary>
    Private w_NATURALEZA_CUENTA As String
    ''' <summary>
    ''' Clase para el control de Tableros
    ''' </summary>
    Private w_clsTableroControl As CLS_TABLEROCONTROL
    ''' <summary>
    ''' Keeps the attribute string last passed to the process launched by the report button.
    ''' </summary>
    Private w_UrlDocumentation As String

    ''' <summary>
    ''' Parameterless delegate used to run CerrarLibroExcel through Control.Invoke on the thread
    ''' that owns the tree form.
    ''' </summary>
    Private Delegate Sub InvokeDelegate()

#End Region

    ''' <summary>
    ''' Setting w_checkChanges here is what lets the first Load event run the loading chain.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.w_checkChanges = True
    End Sub

#Region " METHODS "

    ''' <summary>
    ''' The id is passed to the CLS_TABLEROCONTROL constructor in loadDatosConfig, so it must be set
    ''' before the form loads.
    ''' </summary>
    Public Sub SetWorkArea(ByVal iId_Table As Integer)
        Me.w_id_table_controls = iId_Table

    End Sub

    Public Function GetShowExtendedColumns() As Boolean
        Return Me.w_table_print_saldo

    End Function

    ''' <summary>
    ''' Only read when the grid styles are built during Load, so a later change has no effect on the
    ''' columns already shown.
    ''' </summary>
    Public Sub SetShowExtendedColumns(ByVal b_table_print_saldo As Boolean)
        Me.w_table_print_saldo = b_table_print_saldo

    End Sub

#Region " MODULE FORM "

    ''' <summary>
    ''' Releases the levels, plan and accumulated tables, stops a running worker thread, and then
    ''' disposes the form. Each table is cleared before its reference is dropped, and the Nothing
    ''' checks let it run after any earlier release.
    ''' </summary>
    Private Sub SaveDatasetToExcel(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor

            Me.OverlayLabel.Text = "Guardando Datos del Tablero en Archivo Excel"
            Me.OverlayLabel.Visible = True
            Application.DoEvents()

            If Me.w_niveles IsNot Nothing Then
                Me.w_niveles.Clear()
                Me.w_niveles = Nothing
            End If

            If Me.w_plandecuentas IsNot Nothing Then
                Me.w_plandecuentas.Clear()
                Me.w_plandecuentas = Nothing
            End If

            If Me.w_table_acum IsNot Nothing Then
                Me.w_table_acum.Clear()
                Me.w_table_acum = Nothing
            End If

            ' Abort is requested only while the thread reports Running; a thread in any other
            ' state is left as it is.
            If Me.w_thread IsNot Nothing Then
                If Me.w_thread.ThreadState = Threading.ThreadState.Running Then
                    Me.w_thread.Abort()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR:" & ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            'Cierra y Libera la pantalla
            Me.OverlayLabel.Visible = False
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

        End Try

        ' Runs after the Finally block, so the form is disposed whether or not cleanup raised an
        ' error.
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Carga el Tablero del Formulario
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _NoCargarDatos_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        ' Load sequence: the loaders need the control object and the configuration table first,
        ' then the levels (which also fill the account plan and w_tabs), then the nature list
        ' (which checks the configuration table's columns), then the header built from the
        ' PrimaryData adapter left by the level step, and finally the accumulated table made from
        ' the plan.
        Try
            'Titulo de la Pantalla
            FormNameBarStaticItem.Caption = Me.Name

            If Me.w_checkChanges Then
                ' w_isLoading acts as the success flag for the whole chain: a failing loader sets
                ' it to False, later loaders test it, and the Finally block uses its final value
                ' to enable saving and the grid.
                Me.w_isLoading = True
                Me.w_checkChanges = False

                'Muestra la Pantalla
                Me.SaveButtonItem.Enabled = False 'Deshabilita la opcion guardar
                Me.OverlayLabel.Visible = True
                Application.DoEvents()

                'Carga Los datos
                Me.loadDatosConfig()
                Me.loadNivelesTableros()
                Me.loadListBoxCuentas()
                Me.loadPlandeCuentas()
                ' loadTableroData needs both w_niveles and w_plandecuentas, so it has to run after
                ' loadNivelesTableros has filled them.
                Me.w_table_acum = Me.loadTableroData(Me.w_plandecuentas)

                'Cierra la consulta
                If Me.w_plandecuentas IsNot Nothing Then
                    Me.w_plandecuentas.Clear()
                    Me.w_plandecuentas = Nothing
                End If

                Me.WindowState = FormWindowState.Maximized

                'Carga El datagrid
                Me.loadStylesDataGrid()
                ' If loadDatosConfig failed before creating w_clsTableroControl, this line throws
                ' and the Catch below reports it.
                Me.AllowZerosCheckBox.Checked = Me.w_clsTableroControl.ALLOWZEROS

                'Carga Mensaje Importante
                Me.IniciarVariablesGlobales()

            End If

        Catch ex As Exception
            MessageBox.Show("ERROR:" & ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            'Cierra y Libera la pantalla
            Me.w_checkChanges = False
            Me.OverlayLabel.Visible = False
            Application.DoEvents()

            'Habilita el Guardar Tablero
            Me.SaveButtonItem.Enabled = Me.w_isLoading
            Me.GridGroup.Enabled = Me.w_isLoading

        End Try

    End Sub

#Region " RIBBON PAGE BUTTON IMPRESION "

    ''' <summary>
    ''' Imprime e Libro desde la Pantalla Principal
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bbtnItem5_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
     Handles OpenReportItem.ItemClick
        ' Report button handler: it warns the user, builds a timestamped backup name in a working
        ' folder, and starts a process whose FileName is a key/value attribute string, not a plain
        ' path.
        Dim strFileName As String
        Dim strFilePath As String

        'Bloquea las teclas
        If Not Me.bEnableEvents Then
            Return
        End If

        'Deshabilita las teclas
        Me.bEnableEvents = False

        Try
            'Indca que el sistema esta Calculando
            Me.Cursor = Cursors.WaitCursor

            'Muestra el Proceso
            System.Windows.Forms.MessageBox.Show("No cierre el Libro de Excel, ni tampoco cierre la pantalla de Minetra..Gracias", "Mensaje de Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)

            'Asigna el Nombre del Libro
            strFileName = String.Format("BackUp_Tableros_[{0}]_.xlsx", Format(Now, "ddMMyyyyHHmmss"))
            ' Environment.CurrentDirectory is the process working directory, which need not be the
            ' application folder, so the output folder moves if the working directory changes.
            strFilePath = String.Format("{0}\ArchivosElectronicos", System.Environment.CurrentDirectory)

            'Verifica que exista la carpeta temporal si no la crea
            If Not System.IO.Directory.Exists(strFilePath) Then
                ' CreateDirectory also creates any missing parent folders and does nothing if the
                ' folder already exists.
                System.IO.Directory.CreateDirectory(strFilePath)
            End If

            'Crea el Libro a abrir
            Dim strPathName As String = System.IO.Path.Combine(strFilePath, strFileName)

            ' Semicolon-separated settings: Nombre_Libro receives the folder passed through
            ' mod_path_, and Operador receives the generated file name.
            Dim OBJATTRIBUTE As String = String.Format("ActivateSheet:=1;IrAcelda:=A1;HojaEstadoUnica:=0;Guardar_En_Batch:=0;Nombre_Libro=""{0}"";Nombre_Hoja=""HOJA1;HOJA2;HOJA3"";Operador=""{1}""", mod_path_(strFilePath), strFileName)

            'Genera y Ejecuta salida de Excel
            Dim LibroSalida As New System.Diagnostics.ProcessStartInfo
            Dim proceso As New System.Diagnostics.Process

            ' The whole attribute string becomes the process FileName, and the working directory
            ' is set to the output folder.
            LibroSalida.FileName = OBJATTRIBUTE
            LibroSalida.WorkingDirectory = strFilePath

            proceso.StartInfo = LibroSalida
            proceso.Start()

            ' Stored only after Start succeeds; a failed launch leaves the previous value in
            ' place.
            Me.w_UrlDocumentation = OBJATTRIBUTE

        Catch mEx As System.Exception
            MessageBox.Show(String.Format("ERROR: {0}", mEx.Message))

        Finally
            'Borra el Mensaje de Estado
            Me.SetProgramMessage(String.Empty)
            'Deja listo la Pantalla
            Me.Cursor = Cursors.Default
            'Habilita el los eventos de Forma
            Me.bEnableEvents = True

        End Try

    End Sub

    Private Sub ReloadButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles ReloadButtonItem.ItemClick

    End Sub

#End Region

#End Region

#End Region

#Region " EVENTS FORM "

#Region " SAVE CONTROL "

    ''' <summary>
    ''' Save handler: it renumbers the order column in steps of 100, writes every pending change
    ''' through the SecondaryData adapter, stores the AllowZeros choice, shows any observations for
    ''' the configuration file, and closes the form on success.
    ''' </summary>
    Private Sub ExcelFilesToBD(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles SaveButtonItem.ItemClick
        Dim cadena_Errores As String = String.Empty

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Empty filter with CurrentRows returns all non-deleted rows, sorted by the order
            ' column. Example: values 5, 250 and 260 become 100, 200 and 300, keeping their order
            ' and leaving gaps of 100 for CargarDataGrid to append into.
            Dim datos_grid() As DataRow = Me.w_table_config.Select(String.Empty, StringResources.GetString(-439615155), DataViewRowState.CurrentRows)

            For k As Integer = 0 To datos_grid.Length() - 1
                datos_grid(k)(StringResources.GetString(-439615155)) = ((k + 1) * 100)
            Next

            'Actualiza la Información
            AppGlobals.SecondaryData.DataAdapter.Update(Me.w_table_config)
            Me.w_clsTableroControl.update_AllowZeros(Me.AllowZerosCheckBox.Checked)

            ' Observation rows are looked up by the configuration file name of the current control
            ' object.
            Dim w_table As DataTable = CLS_TABLEROCONTROL.FindbyConfigFile(Me.w_clsTableroControl.ARCHIVOCONFIGURACION)

            If w_table IsNot Nothing AndAlso w_table.Rows.Count > 0 Then

                For Each row As DataRow In w_table.Rows

                    ' The IIf adds a line break only between entries. Example: observations "A"
                    ' and "B" give "A", a line break, then "B", with no leading break.
                    cadena_Errores &= CStr(IIf(cadena_Errores.Trim <> String.Empty, vbCrLf & row.Item("OBSERVACION").ToString.Trim, row.Item("OBSERVACION").ToString.Trim))

                Next

            End If

            ' The blank-line separator is added only when there are observations. On success the
            ' form is disposed here, while on an error it stays open with its edits; the Finally
            ' block still resets the cursor after the Return.
            MsgBox("Libro Guardado..." & CStr(IIf(cadena_Errores.Trim <> String.Empty, vbCrLf & vbCrLf & cadena_Errores, String.Empty)))
            Me.Dispose()
            Return

        Catch Ex As System.Exception
            MessageBox.Show("Error:" & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Sub

#End Region

#Region " EVENTS GRID "

    ''' <summary>
    ''' Carga la Ayuda al momento de llegar al Grid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dtg_grid_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles DataGrid.CurrentCellChanged
        ' Shows the current row's order value in the status bar whenever the grid's current cell
        ' moves.
        Dim dataRow_fila As DataRow

        Try
            ' DataSource is the sorted DefaultView, so CurrentRowIndex is a position in that view;
            ' .Row reaches the underlying DataRow through late binding.
            dataRow_fila = CType(Me.DataGrid.DataSource.Item(Me.DataGrid.CurrentRowIndex).Row, DataRow)

            ' A row whose order value is DBNull, such as a freshly added row, leaves the status
            ' text unchanged.
            If dataRow_fila IsNot Nothing AndAlso Not IsDBNull(dataRow_fila.Item(StringResources.GetString(-439615155))) Then
                Me.SetProgramMessage(String.Format("Cuenta:[{0}]", dataRow_fila.Item(StringResources.GetString(-439615155)).ToString().Trim()))
            End If

        Catch Ex As System.Exception
            MessageBox.Show("Error:" & Ex.TargetSite.Name & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

#End Region

#End Region

#Region " FUNCTIONS & PROCEDURES "

    Private Sub loadDatosConfig()
        ' Runs only while loading. It creates the control object for the work-area id, reads the
        ' configuration file name, opens a new SecondaryData object on the system connection, and
        ' fills w_table_config from a select text built from that name.
        Dim w_archivo As String

        Try
            If Me.w_isLoading Then
                Me.Cursor = Cursors.WaitCursor
                Me.OverlayLabel.Text = StringResources.GetString(-439573399)
                Me.OverlayLabel.Visible = True
                Application.DoEvents()

                Me.w_clsTableroControl = New CLS_TABLEROCONTROL(Me.w_id_table_controls, True)
                w_archivo = Me.w_clsTableroControl.ARCHIVOCONFIGURACION
                ' Shows the configuration file name in the status bar.
                Me.SetProgramMessage(String.Format("Cuenta:[{0}]", w_archivo))

                ' An empty name ends the step without clearing w_isLoading and without creating
                ' w_table_config. The later loaders still run, but the grid is not bound.
                If w_archivo = String.Empty Then
                    Exit Sub
                End If

                ' Replaces the global SecondaryData object; the save handler later depends on this
                ' same instance.
                AppGlobals.SecondaryData = New CLS_DATA(CONFIG.SystemConnectionString)
                AppGlobals.SecondaryData.SetDataAdapter_(StringResources.GetString(-439607949) & w_archivo)
                Me.w_table_config = New DataTable(StringResources.GetString(-439573421))

                ' The fill has its own Try so the error message can name the file; after a failure
                ' w_table_config still exists with no rows and w_isLoading is False.
                Try
                    AppGlobals.SecondaryData.DataAdapter.Fill(Me.w_table_config)
                Catch ex As Exception
                    MessageBox.Show(StringResources.GetString(-439573342) & w_archivo & StringResources.GetString(-439573375), "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.w_isLoading = False
                End Try

                If Me.w_table_config IsNot Nothing AndAlso Me.w_table_config.Columns.Contains("IND_ACTIVE") Then
                    ' New rows added through the grid start with IND_ACTIVE = True; this matches
                    ' the Activo check column, which does not allow nulls.
                    Me.w_table_config.Columns("IND_ACTIVE").DefaultValue = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(StringResources.GetString(-439573296) & ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.w_isLoading = False

        Finally
            Me.Cursor = Cursors.Default
            Me.OverlayLabel.Visible = False
            Application.DoEvents()

        End Try

    End Sub

    ''' <summary>
    ''' Cargar las Propiedades para el Grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub loadStylesDataGrid()
        ' Builds one DataGridTableStyle for w_table_config: a fixed Cuenta column first, then one
        ' styled column for each recognised configuration column, each with its own keyboard and
        ' lookup handlers, and finally binds the sorted DefaultView.
        Dim mCol() As System.Windows.Forms.DataGridTextBoxColumn
        Dim column_Txt As System.Windows.Forms.DataGridTextBoxColumn
        Dim column_bool As System.Windows.Forms.DataGridBoolColumn

        Try

            If Not Me.w_isLoading Then Exit Sub

            'Mensaje al Cliente
            If Me.w_table_config IsNot Nothing Then

                'Mensaje de Sistema
                Me.Cursor = Cursors.WaitCursor

                'Carga las Variables Requeridas
                Me.OverlayLabel.Text = "Cargando estilo al Grid"
                Me.OverlayLabel.Visible = True
                Application.DoEvents()

                'Cargar los Proeprites Iniciales
                Me.w_gridStyle = New DataGridTableStyle()
                ' The DataGrid applies a table style only when its MappingName equals the bound
                ' table's name, so the style must take the TableName of w_table_config.
                Me.w_gridStyle.MappingName = Me.w_table_config.TableName.Trim()
                ' Header-click sorting is turned off because the row order comes from the view's
                ' Sort, which CargarDataGrid and the save renumbering depend on.
                Me.w_gridStyle.AllowSorting = False

                'Creamos objeto
                Me.DataGrid.TableStyles.Clear()
                Me.DataGrid.TableStyles.Add(Me.w_gridStyle)

                'creamos un aray para ir guardando las columnas del disenio
                ReDim mCol(Me.w_table_config.Columns.Count())

                'Creamos la columna 
                column_Txt = New DataGridTextBoxColumn
                With column_Txt
                    .HeaderText = "Cuenta"
                    .MappingName = "STR_CUENTA_COMPLETA"
                    .NullText = String.Empty
                    .Width = 300
                    .TextBox.MaxLength = 300
                End With
                Me.w_gridStyle.GridColumnStyles.Add(column_Txt)

                ' F4 and double-click both open the account lookup, focus shows the help text and
                ' leaving clears it, and KeyPress accepts only digits and control keys.
                AddHandler column_Txt.TextBox.KeyDown, AddressOf Me.MostrarCuenta_KeyDown
                AddHandler column_Txt.TextBox.GotFocus, AddressOf dataGridColumn_GotFocus
                AddHandler column_Txt.TextBox.Leave, AddressOf dataGridColumn_Leave

                AddHandler column_Txt.TextBox.DoubleClick, AddressOf Me.BuscarNombreDescripcion
                AddHandler column_Txt.TextBox.KeyPress, AddressOf Me.Pulse_SoloDigitos

                'Lee las Columnas y Pinta el Datagrid 
                For n As Integer = 0 To Me.w_table_config.Columns.Count() - 1

                    ' The name is upper-cased for matching only; columns with no Case below get no
                    ' style, so the grid does not show them.
                    Dim fieldtable As String = UCase(Me.w_table_config.Columns(n).ColumnName.Trim())

                    Select Case (fieldtable)

                        Case "NUMN_ID_CAMPO" 'NUMN_ID_CAMPO

                            mCol(n) = New DataGridTextBoxColumn
                            With mCol(n)
                                .HeaderText = Me.w_table_config.Columns(n).ColumnName
                                .MappingName = Me.w_table_config.Columns(n).ColumnName
                                .NullText = String.Empty
                                .Width = 200
                                .TextBox.MaxLength = 50
                            End With
                            Me.w_gridStyle.GridColumnStyles.Add(mCol(n))

                        Case "ALLOWZEROS" '"Permite Ceros : Si [S] No [N]"

                            ' The ALLOWZEROS column appears only when extended columns were
                            ' requested: F4 opens the complementary-account lookup, and leaving
                            ' the cell checks the value against w_tabs.
                            If (Me.w_table_print_saldo) Then
                                mCol(n) = New DataGridTextBoxColumn
                                With mCol(n)
                                    .HeaderText = Me.w_table_config.Columns(n).ColumnName
                                    .MappingName = Me.w_table_config.Columns(n).ColumnName
                                    .NullText = String.Empty
                                    .Width = 100
                                    .TextBox.MaxLength = 50
                                End With
                                Me.w_gridStyle.GridColumnStyles.Add(mCol(n))

                                AddHandler mCol(n).TextBox.KeyDown, AddressOf Me.txt_saldos_grd_KeyDown
                                AddHandler mCol(n).TextBox.GotFocus, AddressOf dataGridColumn_GotFocus
                                AddHandler mCol(n).TextBox.Leave, AddressOf Me.txt_saldos_grd_Leave

                            End If

                        ' One upper-case character. KeyPress opens the nature lookup for any
                        ' printable key outside HandleLetterKeyPress's list, and F4 or
                        ' double-click opens the same lookup.
                        Case "CHAR_NATURAL" 'Naturaleza

                            mCol(n) = New DataGridTextBoxColumn
                            With mCol(n)
                                .HeaderText = "Nat."
                                .MappingName = Me.w_table_config.Columns(n).ColumnName
                                .NullText = String.Empty
                                .Width = 70
                                .TextBox.MaxLength = 1
                                .TextBox.CharacterCasing = CharacterCasing.Upper
                            End With
                            Me.w_gridStyle.GridColumnStyles.Add(mCol(n))

                            AddHandler mCol(n).TextBox.KeyDown, AddressOf Me.can_digitos_Enter
                            AddHandler mCol(n).TextBox.GotFocus, AddressOf dataGridColumn_GotFocus
                            AddHandler mCol(n).TextBox.Leave, AddressOf dataGridColumn_Leave
                            AddHandler mCol(n).TextBox.KeyPress, AddressOf Me.HandleLetterKeyPress
                            AddHandler mCol(n).TextBox.DoubleClick, AddressOf Me.BuscarNaturaleza

                        Case "IND_ACTIVE" 'Activa

                            ' AllowNull False limits the check box to True and False, which fits
                            ' the True default set on IND_ACTIVE at load time.
                            column_bool = New DataGridBoolColumn
                            With column_bool
                                .HeaderText = "Activo"
                                .MappingName = Me.w_table_config.Columns(n).ColumnName
                                .NullText = String.Empty
                                .AllowNull = False
                                .Width = 70
                            End With
                            Me.w_gridStyle.GridColumnStyles.Add(column_bool)

                        ' Uses the same handlers as the Cuenta column, so this column also accepts
                        ' only digits and opens the account lookup.
                        Case "STR_DESCRIPCION" 'Detalle

                            mCol(n) = New DataGridTextBoxColumn
                            With mCol(n)
                                .HeaderText = "Detalle"
                                .MappingName = Me.w_table_config.Columns(n).ColumnName
                                .NullText = String.Empty
                                .Width = 300
                                .TextBox.MaxLength = 300
                            End With
                            Me.w_gridStyle.GridColumnStyles.Add(mCol(n))

                            AddHandler mCol(n).TextBox.KeyDown, AddressOf Me.MostrarCuenta_KeyDown
                            AddHandler mCol(n).TextBox.GotFocus, AddressOf dataGridColumn_GotFocus
                            AddHandler mCol(n).TextBox.Leave, AddressOf dataGridColumn_Leave
                            AddHandler mCol(n).TextBox.DoubleClick, AddressOf Me.BuscarNombreDescripcion
                            AddHandler mCol(n).TextBox.KeyPress, AddressOf Me.Pulse_SoloDigitos

                        ' Two characters at most, with no lookup attached.
                        Case "STR_ABREVIATURA" 'Abreviatura

                            mCol(n) = New DataGridTextBoxColumn
                            With mCol(n)
                                .HeaderText = "Abrev."
                                .MappingName = Me.w_table_config.Columns(n).ColumnName
                                .NullText = String.Empty
                                .Width = 60
                                .TextBox.MaxLength = 2
                            End With
                            Me.w_gridStyle.GridColumnStyles.Add(mCol(n))

                        ' Pulse_Digitos rejects every printable key, so this cell can only be set
                        ' by a lookup: F4 opens MostrarAyudaTableros, while double-click opens
                        ' MostrarBanco.
                        Case "STR_N_CTA_BANCARIA"

                            mCol(n) = New DataGridTextBoxColumn
                            With mCol(n)
                                .HeaderText = "STR_N_CTA_BANCARIA"
                                .MappingName = Me.w_table_config.Columns(n).ColumnName
                                .NullText = String.Empty
                                .Width = 100
                                .TextBox.MaxLength = 49
                            End With
                            Me.w_gridStyle.GridColumnStyles.Add(mCol(n))

                            AddHandler mCol(n).TextBox.KeyDown, AddressOf Me.can_nivel_fec_Enter
                            AddHandler mCol(n).TextBox.GotFocus, AddressOf Me.dataGridColumn_GotFocus
                            AddHandler mCol(n).TextBox.Leave, AddressOf Me.dataGridColumn_Leave
                            AddHandler mCol(n).TextBox.KeyPress, AddressOf Me.Pulse_Digitos
                            AddHandler mCol(n).TextBox.DoubleClick, AddressOf Me.BuscarBanco

                    End Select

                Next

                ' Binding happens after every style has been added; the Sort on the order column
                ' makes row positions in the grid follow that column, and every CurrentRowIndex
                ' elsewhere relies on this.
                Me.DataGrid.DataSource = Me.w_table_config.DefaultView()
                Me.w_table_config.DefaultView.Sort = StringResources.GetString(-439615155)

            End If

        Catch Ex As System.Exception
            MessageBox.Show("Error:" & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.w_isLoading = False

        Finally
            'Devuelve El puntero del Mouse
            Me.Cursor = Cursors.Default
            Me.OverlayLabel.Visible = False
            Application.DoEvents()

        End Try

    End Sub

    ''' <summary>
    ''' Carga los Niveles del Tablero
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub loadNivelesTableros()
        ' Loads the board's levels, reads the book name from the control object's workspace, fills
        ' w_plandecuentas from that book through PrimaryData, and then loads the complementary
        ' tabs.
        Dim w_mislevels As DataRow
        Dim strNiveles As String
        Dim a As String

        Try
            'Carga el Nivel
            If Not Me.w_isLoading Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            Me.OverlayLabel.Text = "Cargando Niveles del Tablero"
            Me.OverlayLabel.Visible = True
            Application.DoEvents()

            'Carga los Niveles
            Me.w_niveles = Me.w_clsTableroControl.GetNiveles
            strNiveles = String.Empty

            'Indica Si hay niveles inactivos para seguir sin el usuario
            If Me.w_niveles Is Nothing OrElse Me.w_niveles.Rows.Count <= 0 Then
                MessageBox.Show("No se ha Configurado un archivo Maestro del Libro, favor contacte al Administrador del Sistema", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.w_isLoading = False
                Exit Sub
            End If

            Dim W_ArchivoMaestro As String = Me.w_niveles.Rows(0)(StringResources.GetString(-439598860)).ToString().Trim
            For Each w_mislevels_ As DataRow In Me.w_niveles.Rows

                w_mislevels = w_mislevels_
                a = w_mislevels("NUMN_LEVEL").ToString.Trim

                If (a = "1000") Then
                    If w_mislevels.Item("NUMN_LAST_LEVEL").ToString().Trim() <> String.Empty Then
                        strNiveles = strNiveles & w_mislevels.Item(StringResources.GetString(-439598860)).ToString.Trim() & "','" & w_mislevels.Item("NUMN_LAST_LEVEL").ToString().Trim() & "','"
                    Else
                        strNiveles = strNiveles & w_mislevels.Item(StringResources.GetString(-439598860)).ToString.Trim() & "','"
                    End If
                Else
                    strNiveles = strNiveles & w_mislevels.Item(StringResources.GetString(-439598860)).ToString.Trim() & "','"
                End If
            Next

            'mensaje al cliente
            Me.OverlayLabel.Text = "Cargando cuentas del tablero"
            Application.DoEvents()

            ' The book name selects the source of the account plan; it is also passed to the
            ' account lookup as its SQL source.
            Me.w_libro = Me.w_clsTableroControl.WorkSpace.Book.TAB_ENC
            strNiveles = Mid(strNiveles, 1, strNiveles.Length() - 1)

            If Me.w_libro <> String.Empty Then
                ' Replaces the PrimaryData adapter's select text; loadTabs and loadPlandeCuentas
                ' later change that same adapter again.
                AppGlobals.PrimaryData.SetDataAdapter_(StringResources.GetString(-439607949) & Me.w_libro & StringResources.GetString(-439571793))
                Me.w_plandecuentas = New DataTable("BD_CON_TLAYOUT_cuentas")
                AppGlobals.PrimaryData.DataAdapter.Fill(Me.w_plandecuentas)

            Else
                ' With no book configured, the plan is not loaded and the chain stops.
                MessageBox.Show("No a configurado el plan de cuentas  a buscar", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.w_isLoading = False
                Exit Sub
            End If

            ' loadTabs reads both w_libro and the plan's columns, so it must run after both are
            ' set.
            Me.loadTabs()

        Catch Ex As System.Exception

            MessageBox.Show("Error:" & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.w_isLoading = False

        Finally
            'Devuelve El puntero del Mouse
            Me.Cursor = Cursors.Default
            Me.OverlayLabel.Visible = False
            Application.DoEvents()

        End Try

    End Sub

    ''' <summary>
    ''' Carga el Plan de Cuenta General
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub loadPlandeCuentas()
        ' Fills HeaderLabel with the accounts for the level returned by getAreaTrabajo. It reuses
        ' the PrimaryData adapter's existing SelectCommand, only swapping its CommandText, and
        ' does not itself test w_isLoading.
        Dim intMaxLevels As Integer
        Dim declaracion_cuentas As DataRow

        Try
            Me.Cursor = Cursors.WaitCursor

            'mensaje al cliente
            Me.OverlayLabel.Text = "Cargando Plan de Cuentas"
            Me.OverlayLabel.Visible = True
            Application.DoEvents()

            'Obtiene el Nivel
            intMaxLevels = Me.w_clsTableroControl.getAreaTrabajo 'Utiliza el Nivel del Form

            Me.HeaderLabel.Text = String.Empty

            ' A level of zero or less leaves the header empty and skips the query.
            If intMaxLevels > 0 Then
                AppGlobals.PrimaryData.DataAdapter.SelectCommand.CommandText = StringResources.GetString(-439571669) & CStr(intMaxLevels) 'NIVEL A CARGAR
                Dim temp_datTableDetalledeCuentas As DataTable = New DataTable("Detalle_de_cuentas")
                AppGlobals.PrimaryData.DataAdapter.Fill(temp_datTableDetalledeCuentas) 'CARGA EL DATADAPTER

                'Carga El Mensaje al Cliente
                For Each declaracion_cuentas_ As DataRow In temp_datTableDetalledeCuentas.Rows

                    declaracion_cuentas = declaracion_cuentas_

                    ' Rows with an empty NUMN_LAST_LEVEL are not shown in the header.
                    If declaracion_cuentas("NUMN_LAST_LEVEL").ToString().Trim() = String.Empty Then
                        Continue For

                    ElseIf declaracion_cuentas(StringResources.GetString(-439571534)).ToString.Trim() = "S" AndAlso IsDate(declaracion_cuentas("NUMN_LAST_LEVEL").ToString.Trim()) Then
                        Me.HeaderLabel.Text &= IIf(Me.HeaderLabel.Text = String.Empty, " [ " & declaracion_cuentas.Item("STR_CUENTA_COMPLETA").ToString.Trim() & " - " & declaracion_cuentas.Item("STR_DESCRIPCION").ToString.Trim() & " - " & Format(CDate(declaracion_cuentas("NUMN_LAST_LEVEL").ToString.Trim()), "yyyy/MM/dd"), " ,[ " & declaracion_cuentas.Item("STR_CUENTA_COMPLETA").ToString.Trim() & " - " & declaracion_cuentas.Item("STR_DESCRIPCION").ToString.Trim() & " - " & Format(CDate(declaracion_cuentas("NUMN_LAST_LEVEL").ToString.Trim()), "yyyy/MM/dd"))
                    Else
                        Me.HeaderLabel.Text &= IIf(Me.HeaderLabel.Text = String.Empty, " [ " & declaracion_cuentas.Item("STR_CUENTA_COMPLETA").ToString.Trim() & " - " & declaracion_cuentas.Item("STR_DESCRIPCION").ToString.Trim() & " - " & declaracion_cuentas("NUMN_LAST_LEVEL").ToString.Trim(), " ,[ " & declaracion_cuentas.Item("STR_CUENTA_COMPLETA").ToString.Trim() & " - " & declaracion_cuentas.Item("STR_DESCRIPCION").ToString.Trim() & " - " & declaracion_cuentas("NUMN_LAST_LEVEL").ToString.Trim())
                    End If
                Next

            End If

        Catch Ex As System.Exception

            MessageBox.Show("Error:" & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.w_isLoading = False

        Finally
            'Devuelve El puntero del Mouse
            Me.Cursor = Cursors.Default
            Me.OverlayLabel.Visible = False
            Application.DoEvents()

        End Try

    End Sub

    ''' <summary>
    ''' Carga los Datos del Saldo
    ''' </summary>
    ''' <param name="w_Dataset"></param>
    ''' <remarks></remarks>
    Private Function loadTableroData(ByVal w_Dataset As DataTable) As DataTable
        ' Returns a copy of the plan sorted by the linked levels. It selects the level rows with
        ' TAB_LINKS='S' in NUMN_ID_LEVELS order, joins their column-name field into a
        ' comma-separated sort expression, and imports every plan row in that order into a clone
        ' of the plan's schema.
        Dim w_table As DataTable
        Dim last_level() As DataRow
        Dim found_rows_str As String = String.Empty

        Try
            If w_Dataset IsNot Nothing Then

                'Carga el Datagrid
                Me.Cursor = Cursors.WaitCursor
                Me.OverlayLabel.Text = "Cargando Cuentas"
                Me.OverlayLabel.Visible = True
                Application.DoEvents()

                last_level = Me.w_niveles.Select("TAB_LINKS='S'", "NUMN_ID_LEVELS")

                If last_level.Length > 0 Then

                    Dim k As Integer
                    For k = 0 To last_level.Length - 1
                        ' Example: linked levels naming COLA then COLB produce the sort expression
                        ' "COLA,COLB"; the final Mid removes the trailing comma.
                        found_rows_str &= Trim(CStr(last_level(k).Item(StringResources.GetString(-439598860)))) & ","
                    Next
                    found_rows_str = Mid(found_rows_str, 1, found_rows_str.Length() - 1)

                    w_table = New DataTable("N_cuentas")
                    ' Clone copies only the schema, so ImportRow below adds every row without
                    ' touching the source plan.
                    w_table = w_Dataset.Clone

                    ' The empty filter keeps every plan row; only the order changes.
                    Dim registros() As DataRow = w_Dataset.Select(String.Empty, found_rows_str)

                    If registros.Length > 0 Then
                        For n As Integer = 0 To registros.Length() - 1
                            w_table.ImportRow(registros(n))
                        Next
                    End If

                End If

                ' If no level is linked, w_table was never assigned and the function returns
                ' Nothing, so the account lookup gets no detail table.
                Return w_table

            Else
                Return Nothing
            End If

        Catch Ex As System.Exception
            MessageBox.Show("Error:" & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing

        Finally
            'Cambia el puntero del Mouse
            Me.Cursor = Cursors.Default
            Me.OverlayLabel.Visible = False
            Application.DoEvents()

        End Try

    End Function

    ''' <summary>
    ''' F4 opens the account lookup for the text box that raised the key.
    ''' </summary>
    Private Sub MostrarCuenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = System.Windows.Forms.Keys.F4 Then
                Me.MostrarCuenta(sender)
            End If

        Catch Ex As System.Exception
            MessageBox.Show("Error:" & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub dataGridColumn_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        'Carga el Mensaje de Ayuda
        Try
            ' Help text from the string resources, shown while a styled cell has focus.
            Dim strMsg As String = StringResources.GetString(-439572326)

            'Muestra el Mensaje
            Me.SetProgramMessage(strMsg)

        Catch Ex As System.Exception
            MessageBox.Show("Error:" & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub dataGridColumn_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        'Carga el Mensaje de Ayuda
        Try
            Dim strMsg As String = String.Empty

            'Muestra el Mensaje
            Me.SetProgramMessage(strMsg)

        Catch Ex As System.Exception
            MessageBox.Show("Error:" & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' When the user leaves the ALLOWZEROS cell with text in it, checks that the value exists in
    ''' w_tabs. The filter puts the complementary column name before the typed text and picks its
    ''' syntax from the column's type name. An unknown value only shows a message; the text stays in
    ''' the cell.
    ''' </summary>
    Private Sub txt_saldos_grd_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dataRows_ As DataRow()

        Try
            Me.SetProgramMessage(String.Empty)

            ' sender is an Object, so .Text is resolved at run time; this depends on Option Strict
            ' being off.
            If sender.Text.Trim <> String.Empty Then
                If Me.w_NATURALEZA_CUENTA = StringResources.GetString(-439598630) Or Me.w_NATURALEZA_CUENTA = StringResources.GetString(-439597530) Then
                    dataRows_ = Me.w_tabs.Select(Me.w_CuentasComplementarias & StringResources.GetString(-439597520) & sender.Text.Trim & StringResources.GetString(-439606835))
                Else
                    dataRows_ = Me.w_tabs.Select(Me.w_CuentasComplementarias & StringResources.GetString(-439597544) & sender.Text.Trim)
                End If

                If dataRows_.Length = 0 Then
                    MessageBox.Show(StringResources.GetString(-439572207), "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        Catch Ex As System.Exception
            MessageBox.Show("Error:" & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' F4 opens the complementary-account lookup.
    ''' </summary>
    Private Sub txt_saldos_grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = System.Windows.Forms.Keys.F4 Then
                Me.MostrarBanco(sender)
            End If

        Catch Ex As System.Exception
            MessageBox.Show(StringResources.GetString(-439572160) & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' F4 opens the nature lookup.
    ''' </summary>
    Private Sub can_digitos_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = System.Windows.Forms.Keys.F4 Then
                Me.MostrarNaturaleza(sender)
            End If

        Catch Ex As System.Exception
            MessageBox.Show(StringResources.GetString(-439572047) & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' F4 opens the board help lookup.
    ''' </summary>
    Private Sub can_nivel_fec_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = System.Windows.Forms.Keys.F4 Then
                Me.MostrarAyudaTableros(sender)
            End If

        Catch Ex As System.Exception
            MessageBox.Show(StringResources.GetString(-439571969) & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Carga las cuentas complmentarias
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub loadListBoxCuentas()
        ' Builds the in-memory list used by the nature lookup: a "Nat." code and a description per
        ' row. Seven rows are always added; four more are added when w_table_config exists without
        ' an IND_ACTIVE column, giving eleven.
        Dim nueva_fila As DataRow

        Try
            If Me.w_isLoading Then
                Me.w_cuentas = New DataTable()
                Me.w_cuentas.Columns.Add("Nat.", GetType(String))
                Me.w_cuentas.Columns.Add("STR_CUENTA_COMPLETA", GetType(String))

                nueva_fila = Me.w_cuentas.NewRow
                nueva_fila("Nat.") = StringResources.GetString(-439572016)
                nueva_fila("STR_CUENTA_COMPLETA") = StringResources.GetString(-439570904)
                Me.w_cuentas.Rows.Add(nueva_fila)

                nueva_fila = Me.w_cuentas.NewRow
                nueva_fila("Nat.") = StringResources.GetString(-439570917)
                nueva_fila("STR_CUENTA_COMPLETA") = StringResources.GetString(-439570925)
                Me.w_cuentas.Rows.Add(nueva_fila)

                nueva_fila = Me.w_cuentas.NewRow
                nueva_fila("Nat.") = StringResources.GetString(-439603566)
                nueva_fila("STR_CUENTA_COMPLETA") = StringResources.GetString(-439570877)
                Me.w_cuentas.Rows.Add(nueva_fila)

                nueva_fila = Me.w_cuentas.NewRow
                nueva_fila("Nat.") = StringResources.GetString(-439570766)
                nueva_fila("STR_CUENTA_COMPLETA") = StringResources.GetString(-439570806)
                Me.w_cuentas.Rows.Add(nueva_fila)

                nueva_fila = Me.w_cuentas.NewRow
                nueva_fila("Nat.") = "/"
                nueva_fila("STR_CUENTA_COMPLETA") = StringResources.GetString(-439570700)
                Me.w_cuentas.Rows.Add(nueva_fila)

                nueva_fila = Me.w_cuentas.NewRow
                nueva_fila("Nat.") = StringResources.GetString(-439570654)
                nueva_fila("STR_CUENTA_COMPLETA") = StringResources.GetString(-439570630)
                Me.w_cuentas.Rows.Add(nueva_fila)

                If Me.w_table_config IsNot Nothing Then
                    ' This conditional pair goes in before the shared row below, and the second
                    ' pair after it, so the list order depends on whether IND_ACTIVE exists.
                    If Not Me.w_table_config.Columns.Contains("IND_ACTIVE") Then
                        nueva_fila = Me.w_cuentas.NewRow
                        nueva_fila("Nat.") = StringResources.GetString(-439592662)
                        nueva_fila("STR_CUENTA_COMPLETA") = StringResources.GetString(-439570570)
                        Me.w_cuentas.Rows.Add(nueva_fila)

                        nueva_fila = Me.w_cuentas.NewRow
                        nueva_fila("Nat.") = StringResources.GetString(-439592750)
                        nueva_fila("STR_CUENTA_COMPLETA") = StringResources.GetString(-439570525)
                        Me.w_cuentas.Rows.Add(nueva_fila)
                    End If
                End If

                nueva_fila = Me.w_cuentas.NewRow
                nueva_fila("Nat.") = StringResources.GetString(-439570449)
                nueva_fila("STR_CUENTA_COMPLETA") = StringResources.GetString(-439570457)
                Me.w_cuentas.Rows.Add(nueva_fila)

                If Me.w_table_config IsNot Nothing AndAlso Not Me.w_table_config.Columns.Contains("IND_ACTIVE") Then
                    nueva_fila = Me.w_cuentas.NewRow
                    nueva_fila("Nat.") = StringResources.GetString(-439570480)
                    nueva_fila("STR_CUENTA_COMPLETA") = StringResources.GetString(-439571416)
                    Me.w_cuentas.Rows.Add(nueva_fila)

                    nueva_fila = Me.w_cuentas.NewRow
                    nueva_fila("Nat.") = StringResources.GetString(-439571440)
                    nueva_fila("STR_CUENTA_COMPLETA") = StringResources.GetString(-439571352)
                    Me.w_cuentas.Rows.Add(nueva_fila)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR:" & ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.w_isLoading = False

        End Try

    End Sub

    ''' <summary>
    ''' Case-insensitive, trimmed comparison against the level rows' column-name field. It stops at
    ''' the first match and reports True when an error occurs.
    ''' </summary>
    Private Function ExisteNivel(ByVal strNivel As String) As Boolean
        Dim w_existe As Boolean
        Dim w_nivel As DataRow

        Try
            w_existe = False

            For Each w_nivel_ As DataRow In Me.w_niveles.Rows
                w_nivel = w_nivel_

                If UCase(strNivel.Trim) = UCase(Trim(CStr(w_nivel(StringResources.GetString(-439598860))))) Then
                    w_existe = True
                    Exit For
                End If
            Next

        Catch Ex As System.Exception
            MessageBox.Show(StringResources.GetString(-439571317) & Ex.TargetSite.Name & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            w_existe = True

        End Try

        Return w_existe

    End Function

    ''' <summary>
    ''' Starts CargarLibroExcel on a background thread, which does not keep the process alive when
    ''' the application exits.
    ''' </summary>
    Private Sub IniciarCargaLibro()
        Try
            With New System.Threading.Thread(AddressOf Me.CargarLibroExcel)
                .IsBackground = True
                .Start()
            End With

        Catch Ex As System.Exception
            MessageBox.Show(StringResources.GetString(-439571231) & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub loadTabs()
        Dim w_rows() As DataRow

        Try
            ' A new empty table is created on every call, so MostrarBanco sees zero rows when no
            ' level matches the filter below.
            Me.w_tabs = New DataTable(StringResources.GetString(-439571017))
            w_rows = Me.w_niveles.Select(StringResources.GetString(-439571062))

            If w_rows.Length > 0 Then
                ' Only the first matching level row is used; its column-name field becomes both
                ' the lookup column for w_tabs and part of the select text.
                Me.w_CuentasComplementarias = w_rows(0)(StringResources.GetString(-439598860)).ToString().Trim()
                AppGlobals.PrimaryData.SetDataAdapter_(StringResources.GetString(-439598679) & Me.w_CuentasComplementarias & StringResources.GetString(-439603471) & Me.w_libro & StringResources.GetString(-439598661) & Me.w_CuentasComplementarias)
                AppGlobals.PrimaryData.DataAdapter.Fill(Me.w_tabs)
                ' The type name comes from the plan's column with the same name. If the plan has
                ' no such column, the indexer returns Nothing and the Catch shows the error.
                Me.w_NATURALEZA_CUENTA = Me.w_plandecuentas.Columns(Me.w_CuentasComplementarias).DataType.ToString().Trim()
            End If

        Catch Ex As System.Exception
            MessageBox.Show(StringResources.GetString(-439571051) & Ex.TargetSite.Name & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Opens the account tree dialog and writes its result into the current cell. Its key, detail
    ''' table and hierarchy are set only when still empty, so later openings keep the earlier key
    ''' and tables, while the SQL source is refreshed every time.
    ''' </summary>
    Private Sub MostrarCuenta(ByVal sender As Object)
        Dim i As Integer
        Dim w_total As Integer

        Try
            If Me.w_DatosDataTable Is Nothing Then
                Me.w_DatosDataTable = New DocumentTreeForm()
            End If

            If Me.w_DatosDataTable.GetSelectedKey() = String.Empty Then
                Me.w_DatosDataTable.SetSelectedKey(CStr(sender.Text.Trim))
            End If

            If Me.w_DatosDataTable.GetDetailTable() Is Nothing AndAlso Me.w_table_acum IsNot Nothing Then
                ' Copy gives the dialog its own tables, so changes made inside it do not reach
                ' w_table_acum or w_niveles.
                Me.w_DatosDataTable.SetDetailTable(Me.w_table_acum.Copy())
            End If

            If Me.w_DatosDataTable.GetHierarchyTable() Is Nothing Then
                Me.w_DatosDataTable.SetHierarchyTable(Me.w_niveles.Copy())
            End If

            Me.w_DatosDataTable.SetSqlSource(Me.w_libro)
            Me.w_DatosDataTable.ShowDialog()

            ' With checked items, the first one fills the current row and each remaining one
            ' becomes a new row. Example: 3 checked gives w_total = 2, so CargarDataGrid runs for
            ' items 1 and 2.
            If Me.w_DatosDataTable.CheckedCount > 0 Then
                sender.Text = Me.w_DatosDataTable.CheckedValues(0)
                Me.DataGrid.Item(Me.DataGrid.CurrentRowIndex, Me.DataGrid.CurrentCell.ColumnNumber) = Me.w_DatosDataTable.CheckedValues(0)

                If Me.DataGrid.CurrentCell.ColumnNumber = 0 Then
                    ' Only when editing the Cuenta column (column 0) does the checked item's text
                    ' also go into grid column 1.
                    Me.DataGrid.Item(Me.DataGrid.CurrentRowIndex, 1) = Me.w_DatosDataTable.CheckedTexts(0).Trim()
                End If

                ' Commits the edit on the view row before new rows are inserted, so the current
                ' row keeps its value.
                Me.w_table_config.DefaultView(Me.DataGrid.CurrentRowIndex).EndEdit()
                Dim w_vista As DataView = CType(Me.DataGrid.DataSource, DataView)

                w_total = Me.w_DatosDataTable.CheckedCount - 1
                For i = 1 To w_total
                    Me.CargarDataGrid(Me.w_DatosDataTable.CheckedTexts(i), Me.w_DatosDataTable.CheckedValues(i))
                Next

                Exit Sub
            End If

            ' With nothing checked, the dialog's selected key is used instead; column 1 receives
            ' the selected name only if it is still blank.
            If Me.w_DatosDataTable.GetSelectedKey() <> String.Empty Then
                sender.Text = Me.w_DatosDataTable.GetSelectedKey()
                Me.DataGrid.Item(Me.DataGrid.CurrentRowIndex, Me.DataGrid.CurrentCell.ColumnNumber) = Me.w_DatosDataTable.GetSelectedKey()

                If Me.w_DatosDataTable.GetSelectedName() <> String.Empty Then
                    If Me.DataGrid.CurrentCell.ColumnNumber = 0 AndAlso Me.DataGrid.Item(Me.DataGrid.CurrentRowIndex, 1).ToString().Trim() = String.Empty Then
                        Me.DataGrid.Item(Me.DataGrid.CurrentRowIndex, 1) = Me.w_DatosDataTable.GetSelectedName().Trim()
                    End If
                End If
            End If

        Catch Ex As System.Exception
            MessageBox.Show(StringResources.GetString(-439578003) & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message & vbCrLf & Ex.StackTrace, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub MostrarNaturaleza(ByVal sender As Object)
        Dim tabAyuda As DataRow

        Try
            ' ayudaF4x_ returns the chosen DataRow, or Nothing when nothing was picked; the
            ' current text is passed in as the starting search value.
            tabAyuda = ayudaF4x_(Me.w_cuentas, CStr(sender.Text), StringResources.GetString(-439570985), "Nat.", "Nat.", "STR_CUENTA_COMPLETA", "STR_CUENTA_COMPLETA", String.Empty, String.Empty, String.Empty, String.Empty)

            If tabAyuda IsNot Nothing Then
                sender.Text = tabAyuda("Nat.").ToString().Trim()
                Me.DataGrid.Item(Me.DataGrid.CurrentRowIndex, Me.DataGrid.CurrentCell.ColumnNumber) = tabAyuda("Nat.")
                ' EndEdit commits the value to the row, and BeginEdit on the view row and on the
                ' grid puts the cell back into edit mode so typing can continue.
                Me.w_table_config.DefaultView(Me.DataGrid.CurrentRowIndex).EndEdit()
                Me.w_table_config.DefaultView(Me.DataGrid.CurrentRowIndex).BeginEdit()
                Me.DataGrid.BeginEdit(Me.DataGrid.TableStyles(0).GridColumnStyles(Me.DataGrid.CurrentCell.ColumnNumber), Me.DataGrid.CurrentRowIndex)
            End If

        Catch Ex As System.Exception
            MessageBox.Show(StringResources.GetString(-439577922) & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub MostrarBanco(ByVal sender As Object)
        Dim tabAyuda As DataRow

        Try
            ' The lookup needs rows in w_tabs and a complementary column name; otherwise only an
            ' information message is shown.
            If Me.w_tabs.Rows.Count > 0 AndAlso Me.w_CuentasComplementarias <> String.Empty Then
                tabAyuda = ayudaF4x_(Me.w_tabs, CStr(sender.Text), StringResources.GetString(-439577962), Me.w_CuentasComplementarias, StringResources.GetString(-439577862), String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)

                If tabAyuda IsNot Nothing Then
                    sender.Text = tabAyuda(Me.w_CuentasComplementarias.Trim())
                    ' The grid cell receives the raw value from the complementary column, while
                    ' the text box gets the same value through a late-bound assignment.
                    Me.DataGrid.Item(Me.DataGrid.CurrentRowIndex, Me.DataGrid.CurrentCell.ColumnNumber) = tabAyuda(Me.w_CuentasComplementarias.Trim())
                End If
            Else
                MessageBox.Show(StringResources.GetString(-439577913), StringResources.GetString(-439577798), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch Ex As System.Exception
            MessageBox.Show(StringResources.GetString(-439577845) & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub MostrarAyudaTableros(ByVal sender As Object)
        Dim tabAyuda As DataRow
        Dim w_ayuda As DataTable

        Try
            w_ayuda = New DataTable(StringResources.GetString(-439577753))
            ' The help table is fetched again from the control object each time the lookup opens.
            w_ayuda = Me.w_clsTableroControl.GetAyudaTableros()

            If w_ayuda IsNot Nothing AndAlso w_ayuda.Rows.Count > 0 Then
                tabAyuda = ayudaF4x_(w_ayuda, CStr(sender.Text.Trim), StringResources.GetString(-439577736), StringResources.GetString(-439590968), "Libro", String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)

                If tabAyuda IsNot Nothing Then
                    ' The value is read from the column named by the resource string and trimmed
                    ' before it goes into both the text box and the grid cell.
                    sender.Text = tabAyuda(StringResources.GetString(-439590968)).ToString().Trim()
                    Me.DataGrid.Item(Me.DataGrid.CurrentRowIndex, Me.DataGrid.CurrentCell.ColumnNumber) = tabAyuda(StringResources.GetString(-439590968)).ToString().Trim()
                End If
            Else
                MessageBox.Show(StringResources.GetString(-439577792), StringResources.GetString(-439577713), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch Ex As System.Exception
            MessageBox.Show(StringResources.GetString(-439577728) & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Gathers the observation rows for the configuration file and shows them in one message. It
    ''' needs at least two rows, so a single observation is not shown here, while ExcelFilesToBD
    ''' shows any count above zero.
    ''' </summary>
    Private Sub IniciarVariablesGlobales()
        Dim w_table As DataTable
        Dim w_mensaje As String = String.Empty

        Try
            w_table = CLS_TABLEROCONTROL.FindbyConfigFile(Me.w_clsTableroControl.ARCHIVOCONFIGURACION)

            If w_table IsNot Nothing AndAlso w_table.Rows.Count > 1 Then
                For Each row As DataRow In w_table.Rows
                    w_mensaje &= CStr(IIf(w_mensaje.Trim <> String.Empty, vbCrLf & row.Item("OBSERVACION").ToString.Trim, row.Item("OBSERVACION").ToString.Trim))
                Next
            End If

            If w_mensaje.Trim <> String.Empty Then
                MessageBox.Show(StringResources.GetString(-439577605) & w_mensaje, "Mensaje de Sistema", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch Ex As System.Exception
            MessageBox.Show(StringResources.GetString(-439578576) & Ex.TargetSite.Name & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Double-click on the Cuenta and Detalle cells opens the same account dialog as F4.
    ''' </summary>
    Private Sub BuscarNombreDescripcion(ByVal sender As Object, ByVal e As EventArgs)
        Me.MostrarCuenta(sender)
    End Sub

    Private Sub BuscarNaturaleza(ByVal sender As Object, ByVal e As EventArgs)
        Me.MostrarNaturaleza(sender)
    End Sub

    Private Sub BuscarCuentaComplementaria(ByVal sender As Object, ByVal e As EventArgs)
        Me.MostrarBanco(sender)
    End Sub

    ''' <summary>
    ''' Double-click on the bank-account cell opens the complementary-account lookup, while F4 on
    ''' that cell opens the board help.
    ''' </summary>
    Private Sub BuscarBanco(ByVal sender As Object, ByVal e As EventArgs)
        Me.MostrarBanco(sender)
    End Sub

#End Region

#Region " OPEN FILE XLS "

    ''' <summary>
    ''' Reads rows through a SqlConnection into w_plandecuentas. A first scalar query gives the row
    ''' count for the progress bar; the same command then gets a new select text and a long timeout
    ''' and is read row by row. The schema is built from the reader only when the plan table does
    ''' not yet exist.
    ''' </summary>
    Private Sub OpenExcelFle(ByVal pHoja As String, ByVal lDatos As String, ByVal w_conexion As String)
        Dim cmdCount As SqlCommand
        Dim drdReader As SqlDataReader
        Dim cnnConn As SqlConnection
        Dim tblSchema As DataTable

        Try
            Me.Cursor = Cursors.WaitCursor

            cnnConn = New SqlConnection(CONFIG.SystemConnectionString)

            'Crear Command que calcula el número de filas y columnas en la hoja
            cmdCount = New SqlCommand(StringResources.GetString(-439571154) & w_conexion & StringResources.GetString(-439587384) & lDatos, cnnConn)

            'Establece las filas y la cantidad de columnas
            cnnConn.Open()

            'Carga el Contador y Lo Inicia 
            Me.ProgressLabel.Visible = True
            Me.LoadProgressBar.Visible = True
            ' The count only sets the bar's range; the read loop does not stop at it.
            Me.LoadProgressBar.Maximum = CInt(cmdCount.ExecuteScalar())
            Me.LoadProgressBar.Step = 1
            Me.LoadProgressBar.Minimum = 0
            Me.ProgressLabel.Text = Me.LoadProgressBar.Value & "/" & Me.LoadProgressBar.Maximum
            Application.DoEvents()

            cmdCount.CommandText = StringResources.GetString(-439598679) & pHoja & StringResources.GetString(-439603471) & lDatos
            ' CommandTimeout is in seconds, so the read may run up to 9999 seconds.
            cmdCount.CommandTimeout = 9999

            'Obtiene el esquema de la hoja 
            drdReader = cmdCount.ExecuteReader()

            'Leer datos en la tabla
            Do While drdReader.Read()

                If (Me.w_plandecuentas Is Nothing) Then
                    Me.w_plandecuentas = New DataTable("Libro")
                    tblSchema = drdReader.GetSchemaTable()

                    'Carga la Informacion
                    For Each row As DataRow In tblSchema.Rows
                        ' The schema table's DataType holds a Type; its full name is turned back
                        ' into a Type so each plan column keeps the source type.
                        Me.w_plandecuentas.Columns.Add(row("ColumnName").ToString(), System.Type.GetType(row("DataType").ToString()))
                    Next

                End If

                'Actualiza la barra de progreso
                Me.LoadProgressBar.PerformStep()
                Me.ProgressLabel.Text = Me.LoadProgressBar.Value & "/" & Me.LoadProgressBar.Maximum
                Application.DoEvents()

                'Crear fila
                Dim rowDestination As DataRow = Me.w_plandecuentas.NewRow()

                'Crea Matriz de acuerdo al tamano de la tabla
                Dim arrValues(Me.w_plandecuentas.Columns.Count() - 1) As Object

                'Asigna valores a la matriz
                drdReader.GetValues(arrValues)

                'Asigna valores a la fila
                rowDestination.ItemArray = arrValues

                'Adiciona la fila a la tabla
                Me.w_plandecuentas.Rows.Add(rowDestination)
            Loop

            'Cerrar la conexion
            drdReader.Close()
            cnnConn.Dispose()

        Catch ex As System.Exception
            MessageBox.Show("ERROR:" & ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            'Deshabilita los Componentes
            Me.LoadProgressBar.Visible = False
            Me.ProgressLabel.Visible = False

            'Devuelve El puntero del Mouse
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    Private Sub CargarLibroExcel()
        ' On the worker thread it creates a new tree form and uses Invoke to run CerrarLibroExcel
        ' on the thread that owns that form; Invoke waits, so the console line prints after
        ' BuildTree returns.
        Dim w_worker As New InvokeDelegate(AddressOf Me.CerrarLibroExcel)
        Me.w_DatosDataTable = New DocumentTreeForm()

        Me.w_DatosDataTable.Invoke(w_worker)

        Console.WriteLine("Cargando Libro al Servidor")

    End Sub

    Private Sub CerrarLibroExcel()
        Me.w_DatosDataTable.BuildTree()

        Console.WriteLine("Se Cierra el Libro Actual... Complete")

    End Sub

    ''' <summary>
    ''' Rejects every printable key and lets only control keys such as Backspace through, so the
    ''' cell can change only through a lookup.
    ''' </summary>
    Private Sub Pulse_Digitos(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits and control keys only. Example: "7" and Backspace get through, while "a" and
    ''' "-" are dropped.
    ''' </summary>
    Private Sub Pulse_SoloDigitos(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not Char.IsControl(e.KeyChar) Then
            If Not Char.IsDigit(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Public Sub HandleLetterKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim tabAyuda As DataRow
        ' Characters in this list are typed normally; any other printable key opens the nature
        ' lookup with an empty search.
        Dim intStrl As String = "$%@#&/()¢qwertyuiopñasdghzxcv"

        If Not Char.IsControl(e.KeyChar) Then
            ' InStr returns 0 when the character is missing, and Option Compare Binary makes the
            ' test case-sensitive. Example: "q" is in the list and types normally, while "Q" is
            ' not and opens the lookup.
            If InStr(intStrl, e.KeyChar) <= 0 Then
                Try
                    tabAyuda = ayudaF4x_(Me.w_cuentas, String.Empty, StringResources.GetString(-439570985), "Nat.", "Nat.", "STR_CUENTA_COMPLETA", "STR_CUENTA_COMPLETA", String.Empty, String.Empty, String.Empty, String.Empty)

                    If tabAyuda IsNot Nothing Then
                        sender.Text = tabAyuda("Nat.").ToString().Trim()
                        Me.DataGrid.Item(Me.DataGrid.CurrentRowIndex, Me.DataGrid.CurrentCell.ColumnNumber) = tabAyuda("Nat.")
                        ' Same commit-then-reopen editing sequence as MostrarNaturaleza, so the
                        ' chosen code is stored and the cell stays in edit mode.
                        Me.w_table_config.DefaultView(Me.DataGrid.CurrentRowIndex).EndEdit()
                        Me.w_table_config.DefaultView(Me.DataGrid.CurrentRowIndex).BeginEdit()
                        Me.DataGrid.BeginEdit(Me.DataGrid.TableStyles(0).GridColumnStyles(Me.DataGrid.CurrentCell.ColumnNumber), Me.DataGrid.CurrentRowIndex)
                    End If

                Catch Ex As System.Exception
                    MessageBox.Show(StringResources.GetString(-439578051) & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Appends one row per extra checked account from the account dialog. The view's last row holds
    ''' the highest order value, because the view is sorted on that column, and the new row gets
    ''' that value plus 100.
    ''' </summary>
    Private Sub CargarDataGrid(ByVal str_HOJA As String, ByVal str_VALOR As String)
        Dim datarows_ As DataRow
        Dim w_orden As Integer
        Dim w_ultima As DataRow
        Dim w_vista As DataView

        Try
            w_vista = CType(Me.DataGrid.DataSource, DataView)
            w_ultima = CType(Me.DataGrid.DataSource.Item(w_vista.Count - 1).Row, DataRow)

            ' A DBNull order value on the last row counts as 0, so the new row gets 100.
            If IsDBNull(w_ultima(StringResources.GetString(-439615155))) Then
                w_orden = 0
            Else
                w_orden = CInt(w_ultima(StringResources.GetString(-439615155)))
            End If

            datarows_ = CType(Me.DataGrid.DataSource.Table.NewRow, DataRow)

            ' The checked item's text goes into NUMN_ID_CAMPO and its value into
            ' STR_CUENTA_COMPLETA. If the table lacks any of these columns, an exception is raised
            ' and the Catch shows it.
            datarows_("NUMN_ID_CAMPO") = str_HOJA
            datarows_("STR_CUENTA_COMPLETA") = str_VALOR
            datarows_("CHAR_NATURAL") = String.Empty
            datarows_(StringResources.GetString(-439615155)) = w_orden + 100

            ' Example: a last order value of 300 gives the new row 400, placed at table position
            ' 301; the sorted view still shows it directly after the row with 300.
            Me.DataGrid.DataSource.Table.Rows.InsertAt(datarows_, w_orden + 1)

        Catch Ex As System.Exception
            MessageBox.Show("Error:" & Ex.TargetSite.Name.Trim & vbCrLf & vbCrLf & Ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

#End Region

End Class
