' Captures the rows of an accounting grid (GDV) by letting the user pick each value instead of
' typing it. Each Capturar method gets a value from the account selector aa, from fa's board list
' or from Funciones.ayudaF4x_ over a lookup table. It then writes that value back to the sender
' editor through late-bound CallByName and also into the focused grid cell. CargarDatosTabla
' streams a table into V with a progress bar. CargarEsquemaGeneral then fills Y, da and ea from U
' and V, so V must be loaded first and CapturarCentroCosto depends on both. The selector aa is
' reused between calls, so the tables it is given persist.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace eBook.Forms
Partial Public Class xEBC320011
    Inherits eBookGeneralRibbonForm

    Private editorBotonRepositorio As RepositoryItemButtonEdit
    ''' <summary>
    ''' P and Q are handed to xEBC340010 as IdTablero and AdvancedMode when a board is copied.
    ''' </summary>
    Private P As Integer
    Private Q As Boolean
    ''' <summary>
    ''' S.DefaultView is indexed with GDV's focused data-source row index, so its row order must
    ''' match the grid's source.
    ''' </summary>
    Private S As DataTable
    ''' <summary>
    ''' U is filtered in CargarEsquemaGeneral and copied into aa.Niveles; neither place checks it
    ''' for Nothing, so it must be set first.
    ''' </summary>
    Private U As DataTable
    ''' <summary>
    ''' V is created by CargarDatosTabla from the first row read and is never cleared there, so a
    ''' later load appends to the same columns.
    ''' </summary>
    Private V As DataTable
    Private W As DataTable
    Private X As DataTable
    ''' <summary>
    ''' Y holds the rows offered by CapturarCentroCosto.
    ''' </summary>
    Private Y As DataTable
    Private aa As xEBC330011
    ''' <summary>
    ''' ca is the table name used in CargarEsquemaGeneral's query and passed to aa.TablaDatos. da is
    ''' the column name taken from U, and ea is that column's type name in V.
    ''' </summary>
    Private ca As String
    Private da As String
    Private ea As String
    Private fa As CLS_TABLEROCONTROL
    ''' <summary>
    ''' ja is set to False only for the duration of the call to a in CopiarTablero_ItemClick.
    ''' </summary>
    Private ja As Boolean

    ''' <summary>
    ''' Carga en memoria los registros de la tabla de datos indicada
    ''' </summary>
    ''' <param name="campos">Campos que se leen de la tabla</param>
    ''' <param name="tablaDatos">Tabla de datos que se lee</param>
    ''' <param name="campoConteo">Campo usado para contar los registros</param>
    Private Sub CargarDatosTabla(campos As String, tablaDatos As String, campoConteo As String)
        ' Both are declared outside the Try so that the Finally block can release them whichever
        ' step fails.
        Dim l_connection As SqlConnection = Nothing
        Dim l_datareader As SqlDataReader = Nothing
        Try
            [Cursor] = Cursors.WaitCursor
            l_connection = New SqlConnection(CONFIG.SystemConnectionString)
            ' The command text is built by concatenating the arguments, so they must be valid
            ' field and table names. The first query returns the single value used as the progress
            ' maximum.
            Dim l_command As New SqlCommand(Global.y.a(183081823) + campoConteo + Global.y.a(183081907) + tablaDatos, l_connection)
            l_connection.Open()
            BarraSt.Visible = True
            BarraP.Visible = True
            ' DirectCast requires the scalar to be a boxed Integer; any other numeric type throws
            ' and is reported by the Catch.
            BarraP.Maximum = DirectCast(l_command.ExecuteScalar, Integer)
            BarraP.Step = 1
            BarraP.Minimum = 0
            BarraSt.Text = CStr(BarraP.Value) + Global.y.a(182982744) + CStr(BarraP.Maximum)
            ' DoEvents lets the bar and label repaint, but it also processes other UI input while
            ' the load is running.
            Application.DoEvents()
            l_command.CommandText = Global.y.a(183081917) + campos + Global.y.a(182985614) + tablaDatos
            ' A timeout of 9999 seconds lets the full read run for about 2.8 hours before it is
            ' abandoned.
            l_command.CommandTimeout = 9999
            l_datareader = l_command.ExecuteReader()
            While l_datareader.Read
                ' The schema is built lazily from the first row. With an empty result, V stays
                ' Nothing if it was not loaded before.
                If V Is Nothing Then
                    V = New DataTable(Global.y.a(183060781))
                    Dim tablaEsquema As DataTable = l_datareader.GetSchemaTable
                    For Each filaEsquema As DataRow In tablaEsquema.Rows
                        ' Each column takes its name and its type from two fields of the reader's
                        ' schema table, and the type is resolved by name with Type.GetType.
                        V.Columns.Add(filaEsquema.Item(Global.y.a(183323738)).ToString, System.Type.GetType(filaEsquema.Item(Global.y.a(183081871)).ToString))
                    Next
                End If
                BarraP.PerformStep()
                BarraSt.Text = CStr(BarraP.Value) + Global.y.a(182982744) + CStr(BarraP.Maximum)
                Application.DoEvents()
                Dim nuevaFila As DataRow = V.NewRow
                ' GetValues fills the array in the reader's column order. This lines up with V
                ' only while the fields match those of the load that created V.
                Dim valores(V.Columns.Count - 1) As Object
                l_datareader.GetValues(valores)
                nuevaFila.ItemArray = valores
                V.Rows.Add(nuevaFila)
            End While
            ' The reader and connection are closed again in Finally; a second Close or Dispose on
            ' these ADO.NET objects is allowed.
            l_datareader.Close()
            l_connection.Dispose()
        Catch ex As Exception
            ' Errors are shown and not rethrown, so V may keep only the rows read before the
            ' failure.
            MessageBox.Show(Global.y.a(183081886) + ex.TargetSite.Name.Trim + Global.y.a(183282541) + ex.Message, Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If l_datareader IsNot Nothing Then l_datareader.Close()
            If l_connection IsNot Nothing Then l_connection.Dispose()
            ' These steps run on success and on failure, hiding the progress controls and
            ' restoring the cursor.
            BarraP.Visible = False
            BarraSt.Visible = False
            [Cursor] = Cursors.Default
        End Try
    End Sub

    Private Sub IniciarSelectorCuentas()
        ' aa is replaced by a new instance each time, which drops any tables or selections set on
        ' the previous one.
        Dim h As MethodInvoker = New MethodInvoker(AddressOf CargarNodosPadre)
        Me.aa = New xEBC330011
        ' The delegate runs synchronously on this thread, which also created aa, so the next line
        ' runs only after getNodosPadre has returned.
        h.Invoke()
        Console.WriteLine(Global.y.a(183081931))
    End Sub

    Private Sub CargarNodosPadre()
        Me.aa.getNodosPadre()
        Console.WriteLine(Global.y.a(183081951))
    End Sub

    ''' <summary>
    ''' Impide escribir caracteres que no sean de control
    ''' </summary>
    Private Sub BloquearEscritura_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Only control characters such as Backspace pass through, so the editor's value has to
        ' come from a selection rather than from typing.
        If Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' carga una tabla de datos con el esquema general
    ''' </summary>
    Private Sub CargarEsquemaGeneral()
        Try
            Dim filas() As DataRow
            Me.Y = New DataTable(Global.y.a(183081011))
            ' Only the first matching row of U is used. With no match, Y stays an empty table, and
            ' da and ea keep their previous values (da starts as Nothing).
            filas = Me.U.Select(Global.y.a(183081020))
            If filas.Length > 0 Then
                Me.da = filas(0).Item(Global.y.a(183450755)).ToString.Trim
                ' The query is concatenated from da and ca, so both must be valid names in the
                ' database.
                Dim sql As String = Global.y.a(183081917) + Me.da + Global.y.a(182985614) + Me.ca + Global.y.a(183080977) + Me.da
                Me.Y = SqlHelper.ExecuteDatatable(sql, CONFIG.SystemConnectionString)
                ' If V is Nothing or lacks column da, this throws a NullReferenceException, which
                ' the Catch reports; Y has already been replaced by then.
                Me.ea = Me.V.Columns(Me.da).DataType.ToString.Trim
            End If
        Catch ex As Exception
            MessageBox.Show(Global.y.a(183081062) + ex.TargetSite.Name + Global.y.a(183282541) + ex.Message, Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' si el caracter escrito no es un operador, muestra la ayuda de seleccion
    ''' </summary>
    Public Sub Operadores_KeyPress_(sender As Object, e As KeyPressEventArgs)
        Dim r As DataRow
        ' InStr returns a 1-based position, or 0 when the key is not in sd. So only printable keys
        ' outside sd open the help.
        Dim sd As String = Global.y.a(183081033)
        If Char.IsControl(e.KeyChar) = False Then
            ' The empty branch lets operator keys through to the editor unchanged.
            If InStr(sd, e.KeyChar) > 0 Then
            Else
                Try
                    r = Funciones.ayudaF4x_(Me.X, String.Empty, Global.y.a(183081120), Global.y.a(182993665), Global.y.a(182993665), Global.y.a(182993680), Global.y.a(182993680), String.Empty, String.Empty, String.Empty, String.Empty)
                    If Not r Is Nothing Then
                        ' CallByName sets the property on sender by name at run time. A sender
                        ' without that property raises an exception, which is shown below.
                        CallByName(sender, Global.y.a(183372771), CallType.Let, r.Item(Global.y.a(182993665)).ToString.Trim)
                        Me.GDV.SetFocusedRowCellValue(Me.GDV.FocusedColumn, r.Item(Global.y.a(182993665)).ToString.Trim)
                    End If
                Catch ex As Exception
                    MessageBox.Show(Global.y.a(183081150) + ex.TargetSite.Name.Trim + Global.y.a(183282541) + ex.Message, Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' metodo para capturar informacion de cuentas contables en grid
    ''' </summary>
    Private Sub CapturarCuentaContable(sender As Object)
        Try
            ' aa is created here only when absent, so Cuenta, Catalogo and Niveles are filled only
            ' the first time each is empty and then reused.
            If Me.aa Is Nothing Then
                Me.aa = New xEBC330011
            End If
            If Me.aa.Cuenta = String.Empty Then
                Me.aa.Cuenta = CStr(CallByName(CallByName(sender, Global.y.a(183248302), CallType.Get), Global.y.a(183241203), CallType.Get))
            End If
            If Me.aa.Catalogo Is Nothing Then
                If Not Me.W Is Nothing Then
                    ' Copy gives aa its own tables, so changes made in the selector do not reach W
                    ' or U.
                    Me.aa.Catalogo = Me.W.Copy
                End If
            End If
            If Me.aa.Niveles Is Nothing Then
                Me.aa.Niveles = Me.U.Copy
            End If
            Me.aa.TablaDatos = Me.ca
            Me.aa.ShowMiscelaneosGroup = False
            ' Checks left over from the previous use of the reused selector are cleared before it
            ' is shown.
            Me.aa.SelectDesAllTree(False)
            Me.aa.ShowDialog()
            If Me.aa.DialogResult = DialogResult.OK Then
                ' The first checked account goes into the focused row; each further account is
                ' passed to a.
                If Me.aa.checkedCounter > 0 Then
                    CallByName(sender, Global.y.a(183372771), CallType.Let, aa.SelectedAccounts(0))
                    Dim descr As String = String.Empty
                    descr = Me.b(aa.SelectedAccounts(0))
                    Me.GDV.SetFocusedRowCellValue(Me.GDV.FocusedColumn, aa.SelectedAccounts(0))
                    ' EndEdit commits the pending edit on the DataRowView before the description
                    ' cell is written.
                    Me.S.DefaultView(Me.GDV.GetFocusedDataSourceRowIndex).EndEdit()
                    Me.GDV.SetFocusedRowCellValue(Global.y.a(183297827), descr)

                    Dim tnp As Integer = 0
                    ' New rows take the focused row's numeric value plus multiples of 100. For
                    ' example, from 300 the second and third accounts get 400 and 500.
                    tnp = CInt(Me.GDV.GetFocusedDataRow.Item(Global.y.a(183024276)))
                    tnp = tnp + 100
                    ' With checkedCounter equal to 1 the loop runs zero times.
                    For j As Integer = 1 To CInt(Me.aa.checkedCounter - 1)
                        descr = String.Empty
                        descr = Me.b(aa.SelectedAccounts(j))
                        Me.a(tnp, aa.SelectedDescriptions(j), aa.SelectedAccounts(j), descr)
                        tnp = tnp + 100
                    Next
                Else
                    ' When nothing is checked but aa.Cuenta is set, that single account is used.
                    ' Its description is written only in colCuenta and only into an empty cell, so
                    ' a typed description is kept.
                    If Me.aa.Cuenta <> String.Empty Then
                        CallByName(sender, Global.y.a(183248302), CallType.Let, Me.aa.Cuenta)
                        Me.GDV.SetFocusedRowCellValue(Me.GDV.FocusedColumn, Me.aa.Cuenta)
                        If Me.aa.DescCuenta <> String.Empty Then
                            If Me.GDV.FocusedColumn Is Me.colCuenta Then
                                If Me.GDV.GetFocusedRowCellDisplayText(Me.colDescripcion) = String.Empty Then
                                    Me.GDV.SetFocusedRowCellValue(Me.colDescripcion, Me.aa.DescCuenta)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Global.y.a(183081198) + ex.TargetSite.Name.Trim + Global.y.a(183282541) + ex.Message + Global.y.a(183248870) + ex.StackTrace, Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' metodo para capturar informacion de cuentas contables internas en grid
    ''' </summary>
    Private Sub CapturarCuentaInterna(sender As Object)
        Dim r As DataRow
        Try
            r = Funciones.ayudaF4x_(Me.X, CStr(CallByName(sender, Global.y.a(183248302), CallType.Get)), Global.y.a(183081120), Global.y.a(182993665), Global.y.a(182993665), Global.y.a(182993680), Global.y.a(182993680), String.Empty, String.Empty, String.Empty, String.Empty)
            If Not r Is Nothing Then
                CallByName(sender, Global.y.a(183372771), CallType.Let, r.Item(Global.y.a(182993665)).ToString.Trim)
                Me.GDV.SetFocusedRowCellValue(Me.colCuentaInterna, r.Item(Global.y.a(182993665)).ToString.Trim)
            End If
        Catch ex As Exception
            MessageBox.Show(Global.y.a(183081169) + ex.TargetSite.Name.Trim + Global.y.a(183282541) + ex.Message, Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' metodo para capturar informacion de centro de costo en grid
    ''' </summary>
    Private Sub CapturarCentroCosto(sender As Object)
        Dim r As DataRow
        Try
            ' da is Nothing until CargarEsquemaGeneral finds a row in U. Because Y is assigned
            ' before da, a non-Nothing da means Y is not Nothing either.
            If Me.da Is Nothing Then
                MessageBox.Show(Global.y.a(183081273), Global.y.a(183262593), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If Me.Y.Rows.Count > 0 AndAlso Me.da <> String.Empty Then
                r = Funciones.ayudaF4x_(Me.Y, CStr(CallByName(sender, Global.y.a(183372771), CallType.Get)), Global.y.a(183081330), Me.da, Global.y.a(183296793), String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                If Not r Is Nothing Then
                    ' The sender receives the raw column value, while the grid cell receives its
                    ' string form.
                    CallByName(sender, Global.y.a(183372771), CallType.Let, r.Item(Me.da.Trim))
                    Me.GDV.SetFocusedRowCellValue(Me.colCentroCosto, r.Item(Me.da.Trim).ToString)
                End If
            Else
                MessageBox.Show(Global.y.a(183409255), Global.y.a(183262593), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(Global.y.a(183081294) + ex.TargetSite.Name.Trim + Global.y.a(183282541) + ex.Message, Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' metodo para capturar informacion del tablero a utilizar en la cabecera
    ''' </summary>
    Private Sub CapturarTablero(sender As Object)
        Dim r As DataRow
        Try
            ' The empty table created here is replaced at once by the result of GetAyudaTableros.
            Dim tablaTableros As New DataTable(Global.y.a(183081394))
            tablaTableros = Me.fa.GetAyudaTableros()
            If Not tablaTableros Is Nothing AndAlso tablaTableros.Rows.Count > 0 Then
                r = Funciones.ayudaF4x_(tablaTableros, CStr(CallByName(CallByName(sender, Global.y.a(183248302), CallType.Get), Global.y.a(183241203), CallType.Get)), Global.y.a(183408855), Global.y.a(183408943), Global.y.a(183060781), String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                If Not r Is Nothing Then
                    CallByName(sender, Global.y.a(183372771), CallType.Let, r(Global.y.a(183408943)).ToString.Trim)
                    Me.GDV.SetFocusedRowCellValue(Me.GDV.FocusedColumn, r(Global.y.a(183408943)).ToString.Trim)
                End If
            Else
                ' This warning covers both a Nothing result and a table with no rows.
                MessageBox.Show(Global.y.a(183081405), Global.y.a(183263375), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(Global.y.a(183081458) + ex.TargetSite.Name.Trim + Global.y.a(183282541) + ex.Message, Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' muestra los tableros que comparten el archivo de configuracion
    ''' </summary>
    Private Sub MostrarTablerosArchivoConfiguracion()
        Dim tableros As DataTable
        Dim lista As String = String.Empty
        Try
            tableros = CLS_TABLEROCONTROL.FindbyConfigFile(Me.fa.ARCHIVOCONFIGURACION)
            If Not tableros Is Nothing Then
                ' A single matching board produces no message; only two or more are listed.
                If tableros.Rows.Count > 1 Then
                    For Each fila As DataRow In tableros.Rows
                        ' IIf evaluates both branches and puts the separator before every name
                        ' except the first; for example, A, B and C give A, separator, B,
                        ' separator, C.
                        lista &= IIf((lista.Trim <> String.Empty), Global.y.a(183248870) + fila(Global.y.a(183086898)).ToString.Trim, fila(Global.y.a(183086898)).ToString.Trim)
                    Next
                End If
            End If
            If Not lista.Trim = String.Empty Then
                MessageBox.Show(Global.y.a(183081431) + lista, Global.y.a(183250218), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(Global.y.a(183082594) + ex.TargetSite.Name + Global.y.a(183282541) + ex.Message, Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' tras confirmar, ejecuta el proceso del formulario y muestra xEBC340010 con el tablero actual
    ''' </summary>
    Private Sub CopiarTablero_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            If MessageBox.Show(Global.y.a(183082572), String.Empty, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' If a throws, the Catch does not restore ja, so it stays False.
                Me.ja = False
                Me.a(sender, e)
                Me.ja = True
                Dim xf As New xEBC340010
                xf.IdTablero = Me.P
                xf.AdvancedMode = Me.Q
                ' The copy dialog is modal, so this handler returns only after it closes.
                xf.WindowState = FormWindowState.Normal
                xf.ShowDialog()
            End If
        Catch ex As Exception
            MessageBox.Show(Global.y.a(183082733) + ex.TargetSite.Name + Global.y.a(183282541) + ex.Message, Global.y.a(183282555), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
End Namespace
