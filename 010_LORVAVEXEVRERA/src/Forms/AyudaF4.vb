' Implements a lookup dialog that shows the rows of a supplied DataTable in a grid and filters
' them as the user types, matching against the first search column. The constructor stores the
' table, the initial filter text and up to three column names with their header texts. Load clones
' the table's schema into tablaVirtual, builds the grid style through AutoSize, applies the
' initial filter and sizes the form. Buscar refilters on every text change. Aceptar finds the
' current grid row again in tablaVirtual, publishes it in RowSelected and closes the form;
' Cancelar closes it without setting a result.
Namespace Forms
Public Class AyudaF4

    'Atributos de la clase
    Private tablaDatos As New DataTable
    ''' <summary>
    ''' Holds only the filtered rows and is the grid's DataSource; tablaDatos keeps every row and is
    ''' only read.
    ''' </summary>
    Private tablaVirtual As New DataTable

    'Declara todas las columnas del Grilla
    'que son variables para el funcionamiento
    'de la ayuda.
    Private columnaBusq1 As String
    ''' <summary>
    ''' An empty string means the column is not used; AutoSize then adds no grid column for it.
    ''' </summary>
    Private columnaBusq2 As String
    Private columnaBusq3 As String

    Private columnaMuestra1 As String
    Private columnaMuestra2 As String
    Private columnaMuestra3 As String

    ''' <summary>
    ''' Text typed before the dialog opened; Load applies it once as the first filter.
    ''' </summary>
    Private filtroInicial As String

    ''' <summary>
    ''' Stays Nothing unless Aceptar matches a row, so callers must check it even after
    ''' DialogResult.OK.
    ''' </summary>
    Public RowSelected As DataRow

    'Declara las propiedades del grid
    Private tableStyle As New DataGridTableStyle
    ''' <summary>
    ''' Sum of the widths that AutoSize gives the visible columns; Load reads it to size the form.
    ''' </summary>
    Private totalWidth As Double

#Region " Métodos creadores "
    ''' <summary>
    ''' Leaves tablaDatos as an empty new table, so Load takes its no-records path and closes the
    ''' form.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Llamada requerida por el Diseñador de Windows Forms.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The optional columns default to an empty string, which every later step reads as "not used".
    ''' </summary>
    Public Sub New(ByVal TablaAyuda As DataTable, ByVal PalabraFiltro As String, _
        ByVal Columna1 As String, ByVal TituloColumna1 As String, _
        Optional ByVal Columna2 As String = "", Optional ByVal TituloColumna2 As String = "", _
        Optional ByVal Columna3 As String = "", Optional ByVal TituloColumna3 As String = "")

        MyBase.New()

        Me.tablaDatos = TablaAyuda
        Me.filtroInicial = PalabraFiltro

        Me.columnaBusq1 = Columna1
        Me.columnaBusq2 = Columna2
        Me.columnaBusq3 = Columna3

        Me.columnaMuestra1 = TituloColumna1
        Me.columnaMuestra2 = TituloColumna2
        Me.columnaMuestra3 = TituloColumna3

        'Llamada requerida por el Diseñador de Windows Forms.
        InitializeComponent()

    End Sub
#End Region

#Region " Eventos del formulario "
    ''' <summary>
    ''' The rows have to be checked first, because Load disposes the form and returns when the
    ''' source table is empty.
    ''' </summary>
    Private Sub AyudaF4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Me.tablaDatos.Rows.Count = 0 Then
            MessageBox.Show("No se encontró · 0 · registro en la busqueda...", _
            "Ayuda F4", MessageBoxButtons.OK, MessageBoxIcon.Information)
            MyBase.Dispose()
            Return
        End If

        'Copia la estructura de la tabla Auxiliar
        'en el objeto que va a sostener la vista.
        tablaVirtual = tablaDatos.Clone

        'Asigna la palabra de filtro ingresada
        txtBuscar.Text = filtroInicial

        'Define las propiedades del grid.
        With Me.tableStyle
            ' The style only applies when its MappingName equals the bound table's name.
            .MappingName = tablaVirtual.TableName
            .AlternatingBackColor = System.Drawing.Color.GhostWhite
            .BackColor = System.Drawing.Color.GhostWhite
            .ForeColor = System.Drawing.Color.MidnightBlue
            .GridLineColor = System.Drawing.Color.RoyalBlue
            .HeaderBackColor = System.Drawing.Color.MidnightBlue
            .HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
            .HeaderForeColor = System.Drawing.Color.Lavender
            .LinkColor = System.Drawing.Color.Teal
            .SelectionBackColor = System.Drawing.Color.MediumSlateBlue
            .SelectionForeColor = System.Drawing.Color.White
        End With

        'Realiza el seteo del data source del grid.
        Me.dgResultado.DataSource = tablaVirtual

        ' Each call appends one grid column, so the visible order is column 1, 2, 3; Aceptar
        ' relies on this when it reads cell indexes 0 and 1.
        AutoSize(Me.columnaBusq1, Me.columnaMuestra1)
        AutoSize(Me.columnaBusq2, Me.columnaMuestra2)
        AutoSize(Me.columnaBusq3, Me.columnaMuestra3)

        'Seteo del tamaño del formulario
        If Me.totalWidth + 85 < 320 Then
            Me.Width = 320
            If Me.columnaBusq3 <> String.Empty Then
                tableStyle.GridColumnStyles.Item(columnaBusq3).Width = _
                Me.dgResultado.Width - Me.totalWidth + tableStyle.GridColumnStyles.Item(columnaBusq3).Width - 57
            ElseIf Me.columnaBusq2 <> String.Empty Then
                tableStyle.GridColumnStyles.Item(columnaBusq2).Width = _
                Me.dgResultado.Width - Me.totalWidth + tableStyle.GridColumnStyles.Item(columnaBusq2).Width - 57
            Else
                tableStyle.GridColumnStyles.Item(columnaBusq1).Width = _
                Me.dgResultado.Width - Me.totalWidth + tableStyle.GridColumnStyles.Item(columnaBusq1).Width - 57
            End If
        Else
            Me.Width = Me.totalWidth + 85
        End If

        'Crea las columnas que no se van a mostrar 
        'en la ayuda, pero se van a necesitar al obtener
        'el resultado.
        Dim columnaExtra As DataGridTextBoxColumn
        Dim columnaDataRow As DataColumn

        ' Every other table column gets a zero-width style with no header, so it stays bound to
        ' the grid but is not visible.
        For Each columnaDataRow In tablaVirtual.Columns
            If columnaDataRow.ColumnName <> columnaBusq1 And columnaDataRow.ColumnName <> columnaBusq2 And _
               columnaDataRow.ColumnName <> columnaBusq3 Then
                columnaExtra = New DataGridTextBoxColumn
                With columnaExtra
                    .MappingName = columnaDataRow.ColumnName
                    .Width = 0
                    .NullText = String.Empty
                    .HeaderText = String.Empty
                End With
                tableStyle.GridColumnStyles.Add(columnaExtra)
            End If
        Next

        dgResultado.TableStyles.Add(tableStyle)

        Dim listaColumnas As DataRow()

        'Comprueba que tipo de dato es
        If tablaDatos.Columns.Item(columnaBusq1).DataType.Equals(Type.GetType("System.String")) Then
            listaColumnas = tablaDatos.Select(columnaBusq1 & " LIKE '" & Funciones.EscaparLike(filtroInicial) & "%'")
        ElseIf tablaDatos.Columns.Item(columnaBusq1).DataType.Equals(Type.GetType("System.DateTime")) Then
            Try
                Dim fechaFiltro As Date = CDate(filtroInicial)
                listaColumnas = tablaDatos.Select(columnaBusq1 & " = '" & filtroInicial & "'")
            Catch
                listaColumnas = tablaDatos.Select(columnaBusq1 & " IS NULL")
                txtBuscar.Text = String.Empty
                filtroInicial = String.Empty
            End Try
        Else
            If filtroInicial <> String.Empty Then
                Try
                    listaColumnas = tablaDatos.Select(columnaBusq1 & " = " & filtroInicial)
                Catch ex As InvalidExpressionException
                    listaColumnas = New DataRow() {}
                End Try
            Else
                listaColumnas = tablaDatos.Select(columnaBusq1 & " LIKE '%'")
            End If
        End If

        ' Clears any rows that Buscar added when the text was set, so that no row appears twice.
        tablaVirtual.Rows.Clear()
        For i As Integer = 0 To listaColumnas.Length - 1
            Me.tablaVirtual.ImportRow(listaColumnas(i))
        Next

    End Sub
#End Region

#Region " Métodos de Búsqueda "
    ''' <summary>
    ''' Measures the caption and every row value of the named column with the grid's font and keeps
    ''' the widest. The width is capped at 500, or else the measured width plus 7 (a 120-pixel
    ''' widest value gives 127). The column is then added to the table style.
    ''' </summary>
    Public Sub AutoSize(ByVal Columna As String, ByVal Header As String)

        'Toma el caption del bound column y saca el tamaño
        Dim g As Graphics
        g = Graphics.FromHwnd(Me.dgResultado.Handle)
        Dim sf As New StringFormat(StringFormat.GenericTypographic)

        Dim columnaDataRow As DataColumn
        For Each columnaDataRow In Me.tablaVirtual.Columns
            If columnaDataRow.ColumnName = Columna Then
                Dim newSize As SizeF = _
                    g.MeasureString(columnaDataRow.Caption, Me.dgResultado.Font, 500, sf)
                Dim newWidth As SizeF = newSize

                'Toma el width de cada uno de los renglones y lo compara
                'Busca el width mas grande
                Dim drFila As DataRow
                For Each drFila In Me.tablaDatos.Rows
                    ' A null value is measured as an empty string.
                    Dim textoFila As String = String.Empty
                    ' DBNull is measured as an empty string, because CStr would throw on it.
                    If Not drFila.Item(Columna).Equals(DBNull.Value) Then
                        textoFila = CStr(drFila.Item(Columna))
                    End If
                    Dim rowSize As SizeF = g.MeasureString(textoFila, Me.dgResultado.Font, 500, sf)
                    If rowSize.Width > newWidth.Width Then
                        ' The comparison uses the full text, but the width that is kept is
                        ' measured without trailing spaces.
                        newWidth = g.MeasureString(textoFila.TrimEnd, _
                            Me.dgResultado.Font, 500, sf)
                    End If
                Next

                'Crea una columna nueva del grid
                Dim columnaGrid As New LORVAVEX.EVRERA.Components.txtEnterEvent
                With columnaGrid
                    .MappingName = columnaDataRow.ColumnName
                    If newWidth.Width >= 500 Then
                        .Width = 500
                    Else
                        .Width = newWidth.Width + 7
                    End If
                    Me.totalWidth += .Width
                    .NullText = String.Empty
                    .HeaderText = Header
                    ' Pressing Enter in this grid column runs the same filter as a change to the
                    ' text.
                    AddHandler .EnterDown, Sub() Me.Buscar(Me, EventArgs.Empty)
                End With
                Me.tableStyle.GridColumnStyles.Add(columnaGrid)
            End If
        Next

        sf.Dispose()
        g.Dispose()

    End Sub

    ''' <summary>
    ''' Follows the same type rules as Load, but keeps unparseable date text so the user can go on
    ''' typing.
    ''' </summary>
    Private Sub Buscar(ByVal sender As Object, ByVal e As EventArgs) Handles txtBuscar.TextChanged

        'Limpia el objeto virtual del grid.
        Me.tablaVirtual.Rows.Clear()

        Dim listaColumnas As DataRow()

        'Comprueba que tipo de dato es
        If tablaDatos.Columns.Item(columnaBusq1).DataType.Equals(Type.GetType("System.String")) Then
            listaColumnas = tablaDatos.Select(columnaBusq1 & " LIKE '" & Funciones.EscaparLike(txtBuscar.Text) & "%'")
        ElseIf tablaDatos.Columns.Item(columnaBusq1).DataType.Equals(Type.GetType("System.DateTime")) Then
            Try
                Dim fechaFiltro As Date = CDate(txtBuscar.Text)
                listaColumnas = tablaDatos.Select(columnaBusq1 & " = '" & txtBuscar.Text & "'")
            Catch ex As Exception
                listaColumnas = tablaDatos.Select(columnaBusq1 & " IS NULL")
                ' The text is kept so a date can be typed one character at a time.
            End Try
        Else
            If txtBuscar.Text <> String.Empty Then
                Try
                    listaColumnas = tablaDatos.Select(columnaBusq1 & " = " & txtBuscar.Text)
                Catch ex As InvalidExpressionException
                    listaColumnas = New DataRow() {}
                End Try
            Else
                listaColumnas = tablaDatos.Select(columnaBusq1 & " LIKE '%'")
            End If
        End If

        'Copia el resultado deseado en el dataTable virtual, para cargar en el grid.
        For i As Integer = 0 To listaColumnas.Length - 1
            Me.tablaVirtual.ImportRow(listaColumnas(i))
        Next

    End Sub

    ''' <summary>
    ''' With no rows it still returns OK and leaves RowSelected unchanged.
    ''' </summary>
    Private Sub Aceptar(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        If Me.tablaVirtual.Rows.Count = 0 Then 'Cuando no hay ningun registro
            Me.DialogResult = DialogResult.OK
            MyBase.Dispose()
            Return
        End If

        Dim listaColumnas As DataRow()
        ' The current row's values for columns 1 and 2 are read back from grid cells 0 and 1 and
        ' used to find the row in tablaVirtual. Strings and dates are quoted through TextoFiltro;
        ' other types are inserted unquoted.
        If Me.tablaDatos.Columns.Item(columnaBusq1).DataType.Equals(Type.GetType("System.String")) _
            Or Me.tablaDatos.Columns.Item(columnaBusq1).DataType.Equals(Type.GetType("System.DateTime")) Then

            If Me.columnaBusq2 <> String.Empty Then
                If Me.tablaDatos.Columns.Item(columnaBusq2).DataType.Equals(Type.GetType("System.String")) _
                    Or Me.tablaDatos.Columns.Item(columnaBusq2).DataType.Equals(Type.GetType("System.DateTime")) Then
                    listaColumnas = Me.tablaVirtual.Select(Me.columnaBusq1 & " = '" & TextoFiltro(dgResultado.Item(dgResultado.CurrentRowIndex, 0)) & _
                                    "' AND " & Me.columnaBusq2 & " = '" & TextoFiltro(dgResultado.Item(dgResultado.CurrentRowIndex, 1)) & "'")
                Else
                    listaColumnas = Me.tablaVirtual.Select(Me.columnaBusq1 & " = '" & TextoFiltro(dgResultado.Item(dgResultado.CurrentRowIndex, 0)) & _
                                    "' AND " & Me.columnaBusq2 & " = " & dgResultado.Item(dgResultado.CurrentRowIndex, 1))
                End If
            Else
                listaColumnas = Me.tablaVirtual.Select(Me.columnaBusq1 & " = '" & TextoFiltro(dgResultado.Item(dgResultado.CurrentRowIndex, 0)) & "'")
            End If
        Else
            If Me.columnaBusq2 <> String.Empty Then
                If Me.tablaDatos.Columns.Item(columnaBusq2).DataType.Equals(Type.GetType("System.String")) _
                    Or Me.tablaDatos.Columns.Item(columnaBusq2).DataType.Equals(Type.GetType("System.DateTime")) Then
                    listaColumnas = Me.tablaVirtual.Select(Me.columnaBusq1 & " = " & dgResultado.Item(dgResultado.CurrentRowIndex, 0) & _
                                    " AND " & Me.columnaBusq2 & " = '" & TextoFiltro(dgResultado.Item(dgResultado.CurrentRowIndex, 1)) & "'")
                Else
                    listaColumnas = Me.tablaVirtual.Select(Me.columnaBusq1 & " = " & dgResultado.Item(dgResultado.CurrentRowIndex, 0) & _
                                    " AND " & Me.columnaBusq2 & " = " & dgResultado.Item(dgResultado.CurrentRowIndex, 1))
                End If
            Else
                listaColumnas = Me.tablaVirtual.Select(Me.columnaBusq1 & " = " & dgResultado.Item(dgResultado.CurrentRowIndex, 0))
            End If
        End If

        ' When more than one row matches the key values, the first one is taken.
        If listaColumnas.Length <> 0 Then RowSelected = listaColumnas(0)

        ' Sets DialogResult before Dispose, so the calling window is enabled again.
        Me.DialogResult = DialogResult.OK
        MyBase.Dispose()

    End Sub

    ''' <summary>
    ''' Closes without setting DialogResult or RowSelected.
    ''' </summary>
    Private Sub Cancelar(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        MyBase.Dispose()
    End Sub

#End Region

    Private Sub dgResultado_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgResultado.KeyDown
        ' Enter in the grid, a double-click and Enter in the search box all accept; the sender
        ' argument is ignored.
        If e.KeyCode = Keys.Enter Then Me.Aceptar(MouseButtons, EventArgs.Empty)
    End Sub

    Private Sub dgResultado_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgResultado.DoubleClick
        Me.Aceptar(MouseButtons, EventArgs.Empty)
    End Sub

    Private Sub txtBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuscar.KeyDown
        If e.KeyCode = Keys.Enter Then Me.Aceptar(MouseButtons, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' A parameterless overload for callers that have no event arguments.
    ''' </summary>
    Private Sub Aceptar()
        Me.Aceptar(MouseButtons, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Joining with an empty string turns the cell value into text. Each apostrophe is doubled so
    ''' the value can sit inside a quoted filter literal, so O'Brien becomes O''Brien.
    ''' </summary>
    Private Function TextoFiltro(ByVal valor As Object) As String
        Return Replace(valor & "", "'", "''")
    End Function
End Class
End Namespace
