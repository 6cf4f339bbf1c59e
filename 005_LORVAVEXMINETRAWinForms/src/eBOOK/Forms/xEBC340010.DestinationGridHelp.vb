' Supports the destination grid of this form with F4 help lists, an account-picker dialog and
' table loading from SQL Server. AddOperationSigns builds the operator list in DtOperadores, and
' the key handlers show it through Funciones help dialogs; the chosen code is written into
' GridViewDestino's focused cell. HelpOperator opens the xEBC330011 account form. SplashScreen can
' create that form ahead of time on a background thread, and it is kept in CatalogosCuentas for
' reuse. HelpOperator then adds extra rows for multi-selected accounts through
' InsertarFilasCuentasValidas. LoadEBCArchivosColumnas and CargarOperadores fill DataTables with
' table names bracketed by QuoteIdentifier, and CargarOperadores needs DtArchivosColumnas and
' DtdatosDestinoArchivosFormato filled first.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.General.DataModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataModel.InternalBooks

Namespace eBook.Forms


Partial Public Class xEBC340010
	Inherits eBookGeneralRibbonForm

#Region "Variables"
	Private controlRGC0 As RepositoryItemButtonEdit

    'Tablas a utilizar
    Private DtCatalogo As DataTable
    ''' <summary>
    ''' Column definitions whose CodigoColumna values are searched by fLlenarTablaDestino and
    ''' CargarOperadores; a copy becomes the account form's Niveles.
    ''' </summary>
    Private DtArchivosColumnas As DataTable
    ''' <summary>
    ''' Created by LoadEBCArchivosColumnas from the reader schema the first time a row is read; once
    ''' set it is not rebuilt, so later loads append rows to the same columns.
    ''' </summary>
    Private DtdatosDestinoArchivosFormato As DataTable
    ''' <summary>
    ''' Copied into the account form's Catalogo only while that form has none.
    ''' </summary>
    Private DtRelacionEstructura As DataTable
    ''' <summary>
    ''' Code and description pairs shown by the operator help, rebuilt by AddOperationSigns while
    ''' bAdicionando is set.
    ''' </summary>
    Private DtOperadores As DataTable
    ''' <summary>
    ''' Replaced by a new empty table on every CargarOperadores call before it is filled.
    ''' </summary>
    Private DtCatalogoCuentas As DataTable

    ''' <summary>
    ''' Gate for AddOperationSigns; cleared when building the operator list throws.
    ''' </summary>
    Private bAdicionando As Boolean
    ''' <summary>
    ''' One account form kept across calls, so its Cuenta, Catalogo and Niveles survive between
    ''' openings.
    ''' </summary>
    Private CatalogosCuentas As xEBC330011

    'Variables
    Private aTablaDestino As String
    Private aColumnaOrigen As String
    ''' <summary>
    ''' Type name of the origin column as text, for example "System.String".
    ''' </summary>
    Private sTipoDato As String
    Private DtAyudaF4 As DataTable

    Dim ayudas As CLS_AyudaTablerosCrystalBAL
    ''' <summary>
    ''' Last row picked in Helps; Operadores_KeyPress_ declares a local of the same name, which
    ''' leaves this field untouched.
    ''' </summary>
    Dim filaAyudaF4 As DataRow

#End Region

#Region "Metodos"

    ''' <summary>
    ''' Only F4 reacts here; other keys pass through, and errors are shown in a message box rather
    ''' than rethrown.
    ''' </summary>
    Private Sub Operadores_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.F4 Then
                Call AyudaOperadores(sender)
            End If
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el método " + ex.TargetSite.Name.Trim + " - " + ex.Message, "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

	''' <summary>
	''' Rebuilds DtOperadores from scratch only while bAdicionando is true; otherwise the previous
	''' table stays. When DtCatalogo is Nothing or has a CuentaPadre column the list has seven rows;
	''' otherwise Año, Fecha, Descripción Arbol and Valor A Pie are added for eleven.
	''' </summary>
	Private Sub AddOperationSigns()
		Dim dRow As DataRow
		Try
			If bAdicionando Then
                DtOperadores = New DataTable
                DtOperadores.Columns.Add("Código", GetType(System.String))
				DtOperadores.Columns.Add("Descripción", GetType(System.String))

                dRow = DtOperadores.NewRow
                dRow("Código") = "Inicio"
                dRow("Descripción") = "Inicio Insensible"
                DtOperadores.Rows.Add(dRow)

                dRow = DtOperadores.NewRow
                dRow("Código") = "Línea"
                dRow("Descripción") = "Línea de mensaje"
                DtOperadores.Rows.Add(dRow)

                dRow = DtOperadores.NewRow
                dRow("Código") = "Mes"
                dRow("Descripción") = "Mes actual"
                DtOperadores.Rows.Add(dRow)

                dRow = DtOperadores.NewRow
                dRow("Código") = "Texto"
                dRow("Descripción") = "Texto"
                DtOperadores.Rows.Add(dRow)

                dRow = DtOperadores.NewRow
                ' Code "/" carries the description "Valor A Pie", and a separate "Valor A Pie"
                ' code can also appear further down the list.
                dRow("Código") = "/"
                dRow("Descripción") = "Valor A Pie"
                DtOperadores.Rows.Add(dRow)

                dRow = DtOperadores.NewRow
                dRow("Código") = "Campo"
                dRow("Descripción") = "Nombre de campo"
                DtOperadores.Rows.Add(dRow)

                If Not (DtCatalogo Is Nothing) Then
                    If Not (DtCatalogo.Columns.Contains("CuentaPadre")) Then
                        dRow = DtOperadores.NewRow
                        dRow("Código") = "Año"
                        dRow("Descripción") = "Último Digito Año"
                        DtOperadores.Rows.Add(dRow)

                        dRow = DtOperadores.NewRow
                        dRow("Código") = "Fecha"
                        dRow("Descripción") = "Fecha"
                        DtOperadores.Rows.Add(dRow)
                    End If
                End If

                dRow = DtOperadores.NewRow
                dRow("Código") = "Cuenta Arbol"
                dRow("Descripción") = "Próxima Cuenta Árbol"
                DtOperadores.Rows.Add(dRow)

                If Not (DtCatalogo Is Nothing) AndAlso Not (DtCatalogo.Columns.Contains("CuentaPadre")) Then
                    dRow = DtOperadores.NewRow
                    dRow("Código") = "Descripción Arbol"
                    dRow("Descripción") = "Descripción de la Cuenta del Árbol"
                    DtOperadores.Rows.Add(dRow)

                    dRow = DtOperadores.NewRow
                    dRow("Código") = "Valor A Pie"
                    dRow("Descripción") = "El Valor procede del plan anterior en la casilla adjunta"
                    DtOperadores.Rows.Add(dRow)
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el método " + ex.TargetSite.Name.Trim + " - " + ex.Message, "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bAdicionando = False
        End Try
    End Sub

	''' <summary>
	''' Compares aPara with every CodigoColumna, trimmed and upper-cased, and returns True on the
	''' first hit, so " cuenta " matches "CUENTA". Any exception shows a message and also returns
	''' True, so callers treat a failure like a match.
	''' </summary>
	Private Function fLlenarTablaDestino(ByVal aPara As String) As Boolean
		Dim rowDestino As DataRow

		Try
			fLlenarTablaDestino = False
			For Each rowDestino In DtArchivosColumnas.Rows
				If UCase(aPara.Trim) = UCase(Trim(CStr(rowDestino.Item("CodigoColumna")))) Then
					fLlenarTablaDestino = True
					Exit Function
				End If
			Next
			Exit Function
		Catch ex As Exception
			MessageBox.Show("Error al ejecutar el metodo " + ex.TargetSite.Name + " - " + ex.Message, "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
			fLlenarTablaDestino = True
			Exit Function
		End Try
	End Function

	''' <summary>
	''' Runs CargarSplashScreen on another thread so the account form is prepared without blocking
	''' the UI; IsBackground lets the process exit while it still runs.
	''' </summary>
	Private Sub SplashScreen()
		Try
			Dim newTask = New Threading.Thread(AddressOf CargarSplashScreen)
			newTask.IsBackground = True
			newTask.Start()
		Catch ex As Exception
			MessageBox.Show("Error al ejecutar el método " + ex.TargetSite.Name.Trim + " - " + ex.Message, "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Uses one connection: a COUNT(*) over aTablaOrigen sets the progress maximum, then the same
	''' command streams aCodigo through a reader, adding one DataRow per record to
	''' DtdatosDestinoArchivosFormato.
	''' </summary>
	Private Sub LoadEBCArchivosColumnas(ByVal aCodigo As String, ByVal aCompania As String, ByVal aTablaOrigen As String)
		Dim sqlcommBook As SqlCommand
		Dim sdrBook As SqlDataReader
        Dim cnnBook As SqlConnection
        Dim DtColumnsSchema As DataTable
        Try
            Cursor = Cursors.WaitCursor
            cnnBook = New SqlClient.SqlConnection(CONFIG.SystemConnectionString)
			sqlcommBook = New SqlCommand("SELECT count(*)  FROM " + QuoteIdentifier(aTablaOrigen) + " WHERE 1=2 AND Compania=@Compania", cnnBook)
			sqlcommBook.Parameters.AddWithValue("@Compania", aCompania)
			cnnBook.Open()
            lblProgreso.Visible = True
            prgProgreso.Visible = True
            ' DirectCast succeeds because SQL Server's COUNT(*) comes back as a boxed Integer.
            prgProgreso.Maximum = DirectCast(sqlcommBook.ExecuteScalar, Integer)
            prgProgreso.Step = 1
            prgProgreso.Minimum = 0
            lblProgreso.Text = prgProgreso.Value & "/" & prgProgreso.Maximum
            ' Lets the label and bar repaint before the next query blocks the UI thread; other
            ' queued UI events can also run at this point.
            Application.DoEvents()

            ' Only the text changes; the open connection and the @Compania parameter stay attached
            ' to the command.
            sqlcommBook.CommandText = "SELECT * FROM " + QuoteIdentifier(aCodigo) + " WHERE 1=2 AND Compania=@Compania"
			' Command execution and datareader filling
			sqlcommBook.CommandTimeout = 9999
			sdrBook = sqlcommBook.ExecuteReader

            While sdrBook.Read
                If DtdatosDestinoArchivosFormato Is Nothing Then
                    DtdatosDestinoArchivosFormato = New DataTable("DataColumnas")
                    DtColumnsSchema = sdrBook.GetSchemaTable
                    For Each SchemaRow As DataRow In DtColumnsSchema.Rows
                        ' Type.GetType resolves the schema's full type name, such as
                        ' "System.Int32", so the columns are typed.
                        DtdatosDestinoArchivosFormato.Columns.Add(SchemaRow.Item("ColumnName").ToString, Type.GetType(SchemaRow.Item("DataType").ToString))
                    Next
                End If

                prgProgreso.PerformStep()
                lblProgreso.Text = prgProgreso.Value & "/" & prgProgreso.Maximum
                Application.DoEvents()

                Dim DtRow As DataRow = DtdatosDestinoArchivosFormato.NewRow()
                ' Sized to the column count so GetValues fills one slot per field; ItemArray
                ' copies them in order, which lines up because the columns came from this reader's
                ' schema.
                Dim dvalues(DtdatosDestinoArchivosFormato.Columns.Count - 1) As Object
                sdrBook.GetValues(dvalues)
                DtRow.ItemArray = dvalues
                DtdatosDestinoArchivosFormato.Rows.Add(DtRow)
            End While
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el método " + ex.TargetSite.Name.Trim + " - " + ex.Message, "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success and failure alike, so the progress controls are hidden and the
            ' cursor restored either way.
            If sdrBook IsNot Nothing Then sdrBook.Close()
            If cnnBook IsNot Nothing Then cnnBook.Dispose()
            prgProgreso.Visible = False
            lblProgreso.Visible = False
            Cursor = Cursors.Default
        End Try
    End Sub

	''' <summary>
	''' Runs on the thread started by SplashScreen; afterwards HelpOperator finds CatalogosCuentas
	''' already set and does not create another form.
	''' </summary>
	Private Sub CargarSplashScreen()
		Dim delegadoInstanciarSplashScreen As DelegadoSplashScreen = AddressOf Me.InstanciarParaSplashScreen

		Me.CatalogosCuentas = New xEBC330011

		' The form has no window handle, so its Invoke would throw; the delegate runs here, on the
		' thread that created the form, and ShowDialog later makes the handle on the UI thread.
		delegadoInstanciarSplashScreen.Invoke()
		Console.WriteLine("Constructor del SplashScreen")
	End Sub

	Private Sub InstanciarParaSplashScreen()
        CatalogosCuentas.getNodosPadre()

        Console.WriteLine("Instanciando el SplashScreen - nextNodo")
	End Sub

	Private Sub txtNumeric_Leave_(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
		' Every non-control key other than a digit is swallowed, so only digits and control keys
		' such as Backspace reach the editor.
		If (Not Char.IsControl(e.KeyChar)) AndAlso (Not Char.IsDigit(e.KeyChar)) Then
			e.Handled = True
		End If
    End Sub

    ''' <summary>
    ''' Clears DtCatalogoCuentas, then looks for a column row whose CodigoColumna equals "Cuenta".
    ''' If there is none, the table stays empty and aColumnaOrigen and sTipoDato keep their earlier
    ''' values.
    ''' </summary>
    Private Sub CargarOperadores()
        Dim DatosFuentes() As DataRow
        Try
            Dim SqlOperador As String
            DtCatalogoCuentas = New DataTable("Catalogo")
            DatosFuentes = DtArchivosColumnas.Select("CodigoColumna='Cuenta'")
            If DatosFuentes.Length > 0 Then
                aColumnaOrigen = DatosFuentes(0).Item("CodigoColumna").ToString().Trim()
                SqlOperador = "SELECT * FROM " & QuoteIdentifier(aColumnaOrigen) & " WHERE 1=2 AND Compania=@Compania ORDER BY " & QuoteIdentifier(aColumnaOrigen)
                ' Fill opens and closes the connection itself, and Using disposes the adapter
                ' afterwards.
                Using daOperador As New SqlDataAdapter(SqlOperador, CONFIG.SystemConnectionString)
                    daOperador.SelectCommand.Parameters.AddWithValue("@Compania", aTablaDestino)
                    daOperador.Fill(DtCatalogoCuentas)
                End Using
                ' Needs DtdatosDestinoArchivosFormato loaded with a column of this name; otherwise
                ' Columns returns Nothing and the resulting exception is reported by the catch.
                sTipoDato = DtdatosDestinoArchivosFormato.Columns(aColumnaOrigen).DataType.ToString().Trim()
            End If
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el método " + ex.TargetSite.Name + " - " + ex.Message, "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the operator help only for printable keys that do not occur anywhere in StringSearch1.
    ''' Typing "I" or "%" reaches the editor unchanged, while "z" or "9" opens the list. The picked
    ''' code goes into both the sender editor and the focused grid cell.
    ''' </summary>
    Public Sub Operadores_KeyPress_(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim StringSearch1 As String = "%Inicio (-)Línea (-)Mes (-)Texto (-)Valor A Pie (-)Campo (-)Año (-)Fecha (-)Cuenta Arbol (-)Descripción Arbol"

        If (Not Char.IsControl(e.KeyChar)) Then
            If InStr(StringSearch1, e.KeyChar) <= 0 Then
                Try
                    Dim filaAyudaF4 As DataRow = Funciones.ayudaF4x_(DtOperadores, String.Empty, "ayudaf4", "Código", "Código", "Descripción", "Descripción", String.Empty, String.Empty, String.Empty, String.Empty)
                    If (Not filaAyudaF4 Is Nothing) Then
                        ' sender is typed Object, so EditValue is resolved late, at run time.
                        sender.EditValue = filaAyudaF4.Item("Código").ToString.Trim
                        GridViewDestino.SetFocusedRowCellValue(GridViewDestino.FocusedColumn, filaAyudaF4.Item("Código").ToString.Trim)
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error al ejecutar el metodo " + ex.TargetSite.Name.Trim + " - " + ex.Message, "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads help table number IndexHelp and lets the user pick a row, whose CODIGO becomes the
    ''' focused cell value; a missing or empty table shows a warning instead.
    ''' </summary>
    Private Sub Helps(ByVal IndexHelp As Integer)
        Try
            DtAyudaF4 = ayudas.GetSimpleHelpTable(IndexHelp)

            If (Not DtAyudaF4 Is Nothing) AndAlso DtAyudaF4.Rows.Count > 0 Then
                filaAyudaF4 = Funciones.ayudaF4_(DtAyudaF4, String.Empty, "frmHelp", "CODIGO", "TDATO", "DESC1", "NCAR", String.Empty, String.Empty)
                If (Not filaAyudaF4 Is Nothing) Then
                    GridViewDestino.SetFocusedRowCellValue(GridViewDestino.FocusedColumn, filaAyudaF4.Item("CODIGO"))
                End If
            Else
                MessageBox.Show(" No Existe La Tabla Solicitada ", "Error Ayuda F4 ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Seeds Cuenta from the editor text only while it is empty, and copies Catalogo and Niveles
    ''' only while unset; TablaDatos is refreshed on every call. After OK, a multi-selection puts
    ''' the first account in the focused cell and inserts a row for each further one; otherwise the
    ''' single Cuenta is used.
    ''' </summary>
    Private Sub HelpOperator(ByVal sender As Object)
        Try
            If (CatalogosCuentas Is Nothing) Then Me.CatalogosCuentas = New xEBC330011

            If CatalogosCuentas.Cuenta = String.Empty Then CatalogosCuentas.Cuenta = sender.Text.Trim

            If CatalogosCuentas.Catalogo Is Nothing AndAlso Not (DtRelacionEstructura Is Nothing) Then
                ' A copy, so edits made in the dialog do not change DtRelacionEstructura.
                CatalogosCuentas.Catalogo = DtRelacionEstructura.Copy
            End If

            If (CatalogosCuentas.Niveles Is Nothing) Then CatalogosCuentas.Niveles = DtArchivosColumnas.Copy
            CatalogosCuentas.TablaDatos = aTablaDestino


            CatalogosCuentas.ShowMiscelaneosGroup = False

            'Mostrando el Formulario de Cuentas
            CatalogosCuentas.ShowDialog()

            If CatalogosCuentas.DialogResult = Windows.Forms.DialogResult.OK Then
                '------------------------------------------------------------------------------
                ' Multi Selection Code
                If CatalogosCuentas.checkedCounter > 0 Then
                    sender.EditValue = CatalogosCuentas.SelectedAccounts(0)
                    GridViewDestino.SetFocusedRowCellValue(GridViewDestino.FocusedColumn, CatalogosCuentas.SelectedAccounts(0))

                    ' Commits the focused row's pending edit through its DataRowView before new
                    ' rows are inserted into the table.
                    DtCatalogo.DefaultView.Item(GridViewDestino.GetFocusedDataSourceRowIndex).EndEdit()

                    Dim GridTable As DataView = CType(GridViewDestino.DataSource, DataView)

                    ' Starts at 1 because entry 0 already went into the focused row; a
                    ' checkedCounter of 3 inserts rows for entries 1 and 2.
                    For f As Integer = 1 To CatalogosCuentas.checkedCounter - 1
                        InsertarFilasCuentasValidas(CatalogosCuentas.SelectedDescriptions(f), CatalogosCuentas.SelectedAccounts(f))
                    Next
                    ' Leaves before the single-account branch below runs.
                    Return
                End If
                '------------------------------------------------------------------------------


                If CatalogosCuentas.Cuenta <> String.Empty Then

                    sender.Text = CatalogosCuentas.Cuenta
                    GridViewDestino.SetFocusedRowCellValue(GridViewDestino.FocusedColumn, CatalogosCuentas.Cuenta)

                    If CatalogosCuentas.DescCuenta <> String.Empty Then

                        ' Writes the description only when the account column has focus and the
                        ' description cell is blank, so text already typed is kept.
                        If GridViewDestino.FocusedColumn Is colDestinoCuenta AndAlso _
                            GridViewDestino.GetFocusedRowCellDisplayText(colDestinoDescripcion) = String.Empty Then
                            GridViewDestino.SetFocusedRowCellValue(colDestinoDescripcion, CatalogosCuentas.DescCuenta)
                        End If

                    End If

                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el método " + ex.TargetSite.Name.Trim + " - " + ex.Message + vbCrLf + ex.StackTrace, "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Splits on dots and brackets each part, so "dbo.Tabla" becomes "[dbo].[Tabla]" and " [x] "
    ''' becomes "[x]". A "]" inside a name is doubled, so "a]b" gives "[a]]b]".
    ''' </summary>
    Private Shared Function QuoteIdentifier(ByVal nombre As String) As String
        Dim partes() As String = nombre.Trim().Split("."c)
        For i As Integer = 0 To partes.Length - 1
            partes(i) = "[" & partes(i).Trim().Trim("["c, "]"c).Replace("]", "]]") & "]"
        Next
        Return String.Join(".", partes)
    End Function

    ''' <summary>
    ''' Takes NoOrden from the last row in the view, using 0 when it is null, and adds a row
    ''' numbered 100 higher at table position iOrden + 1. A last NoOrden of 200 gives NoOrden 300 at
    ''' index 201, and InsertAt appends the row when that index is past the end.
    ''' </summary>
    Private Sub InsertarFilasCuentasValidas(ByVal Descripcion As String, ByVal Cuenta As String)
        Dim iOrden As Integer
        Try
            Dim dvTablaDestino As DataView = CType(GridViewDestino.DataSource, DataView)
            'Copiando las propiedades del Row Actual
            Dim frow As DataRow = CType(GridViewDestino.DataSource.Item(dvTablaDestino.Count - 1).Row, DataRow)
            If IsDBNull(frow("NoOrden")) Then
                iOrden = 0
            Else
                iOrden = CInt(frow("NoOrden"))
            End If

            Dim rowNuevo As DataRow = dvTablaDestino.Table.NewRow()

            'Seteando los valores
            rowNuevo("Descripcion") = Descripcion
            rowNuevo("Cuenta") = Cuenta
            rowNuevo("Preparador") = String.Empty
            rowNuevo("NoOrden") = iOrden + 100

            'Get the current Table
            dvTablaDestino.Table.Rows.InsertAt(rowNuevo, iOrden + 1)
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar el método " + ex.TargetSite.Name.Trim + " - " + ex.Message, "Mensaje del Sistema", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region
End Class
End Namespace
