Namespace Forms
Public Class ayudaF4x__CxC

    ''' <summary>
    ''' Table the form searches. Its DefaultView is sorted and filtered as the user types, and its
    ''' rows are what the grid shows. Load dereferences it, so it must be set before the form is
    ''' shown.
    ''' </summary>
    Private fDataSource As DataTable
    Private fDataSource_ As DataTable
    Private fFiltro As String = String.Empty
    Private fCaption As String
    Private fTitulo1 As String = String.Empty
    Private fTitulo2 As String = String.Empty
    Private fTitulo3 As String = String.Empty
    Private fTitulo4 As String = String.Empty
    Private vcampo1 As String = String.Empty
    Private vcampo2 As String = String.Empty
    Private vcampo3 As String = String.Empty
    Private vcampo4 As String = String.Empty

    Private VectCampos(6) As String
    Private vectTitulos(6) As String
    ''' <summary>
    ''' Set to 0 by both constructors and not read anywhere else in this class.
    ''' </summary>
    Private fValidarAcceso As Integer
    Private fOrdenAcceso As Integer
    ''' <summary>
    ''' Stamped with the current time in Load.
    ''' </summary>
    Private fPulsado_DoubleClick As DateTime
    Private ncamposoc As Integer = 0
    ''' <summary>
    ''' Number of hyphens in the filter text from the last TextChanged. FiltarBusq_ uses it to
    ''' decide how many alternative values to OR together.
    ''' </summary>
    Private ncolon As Integer
    Private valfiltro As String
    ''' <summary>
    ''' valfiltro2 to valfiltro6 hold the second to sixth hyphen-separated parts of the filter text.
    ''' Each is overwritten only when the text has enough hyphens to reach it.
    ''' </summary>
    Private valfiltro2 As String
    Private valfiltro3 As String
    Private valfiltro4 As String
    Private valfiltro5 As String
    Private valfiltro6 As String
    ''' <summary>
    ''' Result handed back to the caller. It is the first table row whose vcampo1 matches the chosen
    ''' grid row, or Nothing after Cancel or when no row matches.
    ''' </summary>
    Private fSelectedRow As DataRow
    ''' <summary>
    ''' Selects which CampoN field the typed filter compares against. Values 1 to 6 map to Campo1 to
    ''' Campo6, and any other value falls back to Campo1.
    ''' </summary>
    Private vColPulsada As Integer

    ''' <summary>
    ''' With this constructor the DataSource property must be assigned before the form loads.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Llamada necesaria para el Diseñador de Windows Forms.
        Call InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent()
        fValidarAcceso = 0
        fOrdenAcceso = 0
        AddHandler txtValor.KeyDown, AddressOf txtValor_KeyDown
    End Sub

    ''' <summary>
    ''' Stores the table directly, so DataSource does not need to be assigned afterwards.
    ''' </summary>
    Public Sub New(ByVal Source As DataTable)
        MyBase.New()
        'Llamada necesaria para el Diseñador de Windows Forms.
        Call InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent()
        fDataSource = Source

        fValidarAcceso = 0
        fOrdenAcceso = 0
        AddHandler txtValor.KeyDown, AddressOf txtValor_KeyDown
    End Sub

#Region "Propiedades Publicas"
    Public Property Caption() As String
        Get
            Return fCaption
        End Get
        Set(ByVal Value As String)
            ' Also copied to the window title, so the title tracks the property.
            fCaption = Value
            Me.Text = fCaption
        End Set
    End Property

    Public ReadOnly Property SelectedRow() As DataRow
        Get
            Return fSelectedRow
        End Get
        'Se devuelve un datarow con la fila seleccionada'
    End Property

    Public Property DataSource() As DataTable
        Get
            Return fDataSource
        End Get
        Set(ByVal Value As DataTable)
            fDataSource = Value
        End Set
    End Property

    Public Property Filtro() As String
        Get
            Return fFiltro
        End Get
        Set(ByVal Value As String)
            fFiltro = Value
        End Set
    End Property

    Public Property Campo1() As String
        Get
            Return vcampo1
        End Get
        Set(ByVal Value As String)
            vcampo1 = Value
        End Set
    End Property

    Public Property Titulo1() As String
        Get
            Return fTitulo1
        End Get
        Set(ByVal Value As String)
            fTitulo1 = Value
            ' Each TituloN setter also writes slot N-1 of vectTitulos. Titulo1 additionally
            ' becomes the label text next to the filter box when the form loads.
            Me.vectTitulos(0) = Value
        End Set
    End Property

    Public Property Campo2() As String
        Get
            Return vcampo2
        End Get
        Set(ByVal Value As String)
            vcampo2 = Value
        End Set
    End Property

    Public Property Titulo2() As String
        Get
            Return fTitulo2
        End Get
        Set(ByVal Value As String)
            fTitulo2 = Value
            Me.vectTitulos(1) = Value
        End Set
    End Property

    Public Property Campo3() As String
        Get
            Return vcampo3
        End Get
        Set(ByVal Value As String)
            vcampo3 = Value
        End Set
    End Property

    Public Property Titulo3() As String
        Get
            Return fTitulo3
        End Get
        Set(ByVal Value As String)
            fTitulo3 = Value
            Me.vectTitulos(2) = Value
        End Set
    End Property

    Public Property Campo4() As String
        Get
            Return vcampo4
        End Get
        Set(ByVal Value As String)
            vcampo4 = Value
        End Set
    End Property

    Public Property Titulo4() As String
        Get
            Return fTitulo4
        End Get
        Set(ByVal Value As String)
            fTitulo4 = Value
            Me.vectTitulos(3) = Value
        End Set
    End Property
    Private vcampo5 As String
    Public Property Campo5() As String
        Get
            Return vcampo5
        End Get
        Set(ByVal Value As String)
            vcampo5 = Value
        End Set
    End Property
    Private ftituloc5 As String
    Public Property Titulo5() As String
        Get
            Return ftituloc5
        End Get
        Set(ByVal Value As String)
            ftituloc5 = Value
            Me.vectTitulos(4) = Value
        End Set
    End Property
    Private vcampo6 As String
    Public Property Campo6() As String
        Get
            Return vcampo6
        End Get
        Set(ByVal Value As String)
            vcampo6 = Value
        End Set
    End Property
    Private ftituloc6 As String
    Public Property Titulo6() As String
        Get
            Return ftituloc6
        End Get
        Set(ByVal Value As String)
            ftituloc6 = Value
            Me.vectTitulos(5) = Value
        End Set
    End Property
    Private _btnFactura As Boolean
    ''' <summary>
    ''' Read only once, in Load, to enable or disable btnBuscar. Changing it after the form is shown
    ''' has no effect.
    ''' </summary>
    Public Property btnFactura() As Boolean
        Get
            Return _btnFactura
        End Get
        Set(ByVal value As Boolean)
            _btnFactura = value
        End Set
    End Property
#End Region

#Region "Eventos Del Formulario"

    Private Sub ayudaF4x_CxC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Expand, NavigateTo and the sort are applied before the columns are measured, so
            ' widths are computed against the bound table.
            fPulsado_DoubleClick = Date.Now
            Me.InicializarGrid()
            'Filtro
            fDataSource.DefaultView.Sort = vcampo1

            'Seleccionamos la tabla
            DataGrid.DataSource = fDataSource
            Me.DataGrid.Expand(-1)

            'Navegar en el origen de datos 
            DataGrid.NavigateTo(0, fDataSource.TableName)

            'Deshabilita la opcion de orden por columnas 
            DataGrid.AllowSorting = False

            'Calcular el ancho de las columnas
            Me.CrearMaquetacion_()
            'Ajustar las columnas del grid
            Me.CrearMaquetacion()
            'Titulo del filtro
            Me.dar_Estilo(fTitulo1)
            'Valor inicial del filtro
            Me.txtValor.Text = fFiltro.Trim
            ' Places the caret after the trimmed initial text, so typing extends the preset
            ' filter. Assigning Text fires TextChanged, so FiltarBusq_ already ran with the preset
            ' value. vColPulsada was still 0 at that point, which selects Campo1.
            Me.txtValor.SelectionStart = Len(Me.txtValor.Text.Trim)

            ' From here on the filter column is Campo1 explicitly. No shown code changes this
            ' value afterwards.
            vColPulsada = 1

            ' The external invoice button is usable only when the caller asked for it through
            ' btnFactura.
            If btnFactura = False Then
                Me.btnBuscar.Enabled = False
            Else
                Me.btnBuscar.Enabled = True
            End If
        Catch ex As Exception
            ' Any failure during setup is reported and the form stays open, possibly with an
            ' unbound or partly laid-out grid.
            MessageBox.Show("Error cargar formulario => " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every keystroke. The text is split on hyphens into up to six values, and the view is
    ''' filtered to rows whose chosen field equals any of them. For example, "10-20" gives ncolon 1
    ''' and the filter "(campo='10'  OR campo='20' )".
    ''' </summary>
    Private Sub FiltarBusq_(ByVal sender As Object, ByVal e As EventArgs) Handles txtValor.TextChanged
        'Filtra la informacion mientras se escribe en la caja de valor
        Dim Cadena As String = ""
        ' Contar_ counts hyphens, which equals the number of parts minus one. The If blocks below
        ' rely on this to index arrDato without going past its end.
        ncolon = Contar_(Me.txtValor.Text, "-")
        Dim vcampof As String
        ' Single quotes are doubled before splitting, so a value like O'Neil stays inside the
        ' quoted RowFilter literal.
        Dim arrDato As String() = Split(Me.txtValor.Text.Replace("'", "''"), "-")
        Dim vsubc1 As String = arrDato(0)

        If ncolon >= 1 Then
            Dim vsubc2 As String = arrDato(1)
            valfiltro2 = vsubc2
        End If
        If ncolon >= 2 Then
            Dim vsubc2 As String = arrDato(2)
            valfiltro3 = vsubc2
        End If
        If ncolon >= 3 Then
            Dim vsubc2 As String = arrDato(3)
            valfiltro4 = vsubc2
        End If
        If ncolon >= 4 Then
            Dim vsubc2 As String = arrDato(4)
            valfiltro5 = vsubc2
        End If
        If ncolon >= 5 Then
            Dim vsubc2 As String = arrDato(5)
            valfiltro6 = vsubc2
        End If

        Select Case vColPulsada
            Case 1
                vcampof = vcampo1.Trim
                Exit Select
            Case 2
                vcampof = vcampo2.Trim
                Exit Select
            Case 3
                vcampof = vcampo3.Trim
                Exit Select
            Case 4
                vcampof = vcampo4.Trim
                Exit Select
            Case 5
                vcampof = vcampo5.Trim
                Exit Select
            Case 6
                vcampof = vcampo6.Trim
                Exit Select
            Case Else
                vcampof = vcampo1.Trim
                Exit Select
        End Select

        ' Empty or blank text leaves Cadena empty, which clears RowFilter and shows every row.
        If Me.txtValor.Text.Trim = String.Empty Then
            Cadena = Cadena & ""

        ElseIf ncolon = 0 Then
            ' Cadena is still empty at each IIf in this chain, so the IIf always appends nothing.
            ' With six or more hyphens no branch matches, Cadena stays empty and all rows show.
            Cadena = "(" & vcampof & "='" & vsubc1 & "' " & ")" & IIf(Cadena.Trim() = String.Empty, Cadena, " AND " & Cadena)
        ElseIf ncolon = 1 Then
            Cadena = "(" & vcampof & "='" & vsubc1 & "' " & " OR " & vcampof & "='" & valfiltro2 & "' " & ")" & IIf(Cadena.Trim() = String.Empty, Cadena, " AND " & Cadena)
        ElseIf ncolon = 2 Then
            Cadena = "(" & vcampof & "='" & vsubc1 & "' " & " OR " & vcampof & "='" & valfiltro2 & "' " & " OR " & vcampof & "='" & valfiltro3 & "' " & ")" & IIf(Cadena.Trim() = String.Empty, Cadena, " AND " & Cadena)
        ElseIf ncolon = 3 Then
            Cadena = "(" & vcampof & "='" & vsubc1 & "' " & " OR " & vcampof & "='" & valfiltro2 & "' " & " OR " & vcampof & "='" & valfiltro3 & "' " & " OR " & vcampof & "='" & valfiltro4 & "' " & ")" & IIf(Cadena.Trim() = String.Empty, Cadena, " AND " & Cadena)
        ElseIf ncolon = 4 Then
            Cadena = "(" & vcampof & "='" & vsubc1 & "' " & " OR " & vcampof & "='" & valfiltro2 & "' " & " OR " & vcampof & "='" & valfiltro3 & "' " & " OR " & vcampof & "='" & valfiltro4 & "' " & "OR " & vcampof & "='" & valfiltro5 & "' " & ")" & IIf(Cadena.Trim() = String.Empty, Cadena, " AND " & Cadena)
        ElseIf ncolon = 5 Then
            Cadena = "(" & vcampof & "='" & vsubc1 & "' " & " OR " & vcampof & "='" & valfiltro2 & "' " & " OR " & vcampof & "='" & valfiltro3 & "' " & " OR " & vcampof & "='" & valfiltro4 & "' " & "OR " & vcampof & "='" & valfiltro5 & "' " & "OR " & vcampof & "='" & valfiltro6 & "' " & ")" & IIf(Cadena.Trim() = String.Empty, Cadena, " AND " & Cadena)
        End If

        Me.fDataSource.DefaultView.RowFilter = Cadena
        ' The count is taken after filtering. btnBuscar2 is enabled only while at least one row is
        ' visible, and the first visible row is highlighted.
        Dim vcant As Integer = Me.fDataSource.DefaultView.Count
        If vcant > 0 Then
            Me.DataGrid.Select(0)
            Me.btnBuscar2.Enabled = True
        Else
            Me.btnBuscar2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the current cell pinned to column 0 and the whole row selected. abrePdfcartaCrediticia
    ''' and btnBuscar_Click_1 read column 0 of the current row as their lookup key.
    ''' </summary>
    Private Sub DataGrid_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid.CurrentCellChanged
        'Posiciona la celda en la primera columna de la fila actual
        Dim ColActual As System.Windows.Forms.DataGridCell
        ColActual.RowNumber = Me.DataGrid.CurrentRowIndex
        ColActual.ColumnNumber = 0
        Me.DataGrid.CurrentCell = ColActual
        Me.DataGrid.Select(ColActual.RowNumber)
        ' Moves focus to btnBuscar2 after each row change, so pressing Enter on that focused
        ' button goes through btnbuscar2_Click.
        Me.btnBuscar2.Focus()
    End Sub

    ''' <summary>
    ''' Double-click, Enter in the grid and btnBuscar2 all end in abrePdfcartaCrediticia, which
    ''' picks the row and closes the form.
    ''' </summary>
    Private Sub DataGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid.DoubleClick
        Me.abrePdfcartaCrediticia()
    End Sub

    Private Sub DataGrid_GridEnterPressed_(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid.GridEnterPressed_
        Me.abrePdfcartaCrediticia()
    End Sub

#End Region

#Region "Metodos De los Objetos dentro el Formulario"

    Private Sub ehecho()
        'Crear un nuevo datatable
        Try
            Dim lDataTable As New DataTable
            Me.fDataSource_ = lDataTable

            If Me.fDataSource.Rows(0).Item(vcampo1).GetType().Equals(System.Type.GetType("System.String")) Then
                Dim lDataRows() As DataRow
                'Buscar
                lDataRows = Me.fDataSource.Select("" & vcampo1 & " Like '" & Me.fFiltro.Trim & "%'", vcampo1)
                'cargar el datatable
                Dim ldt As DataTable = Me.fDataSource.Clone
                Me.fDataSource_ = ldt
                Dim lDataRow As DataRow
                For Each lDataRow In lDataRows
                    Me.fDataSource_.ImportRow(lDataRow)
                Next
            Else
                Dim lDataRows() As DataRow
                'Buscar
                lDataRows = Me.fDataSource.Select("" & vcampo1 & "=-1", vcampo1)
                Me.fDataSource_ = Me.fDataSource.Clone
                Dim lDataRow As DataRow
                For Each lDataRow In lDataRows
                    Me.fDataSource_.ImportRow(lDataRow)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Stretches the last of the first ncamposoc column styles to fill the grid's free width. For
    ''' example, with a client width of 600 and a 17-pixel scrollbar, 579 pixels are available. A
    ''' 20-pixel row header plus columns of 100 and 150 gives 270, so the excess is 309. A last
    ''' column 120 wide grows to 309.
    ''' </summary>
    Private Sub CrearMaquetacion()
        ' DEVUELVE EL NUMERO DE COLUMNAS'
        Dim lColumnCount As Integer = CType(Me.DataGrid.DataSource, DataTable).Columns.Count
        ' The count actually used is ncamposoc, not the table's column count computed on the
        ' previous line.
        lColumnCount = ncamposoc
        ' Reservar pixels para las barras de scroll'
        Dim barReserve As Integer
        Dim lWidthAvailable As Integer
        Dim lTotalWidth As Integer
        Dim lExcess As Integer
        Dim lFixedColumnWidth As Integer
        barReserve = IIf(Me.DataGrid.VerticalScrollBarVisible, _
         System.Windows.Forms.SystemInformation.VerticalScrollBarWidth, 0)

        ' The extra 4 pixels leave room for the grid's border.
        lWidthAvailable = Me.DataGrid.ClientSize.Width - barReserve - 4

        'obtener el ancho de Rowheaders, si existe'
        lTotalWidth = IIf(Me.DataGrid.TableStyles(0).RowHeadersVisible, Me.DataGrid.TableStyles(0).RowHeaderWidth, 0)

        'Dimensiones de las columnas que no queremos expandir,
        'contamos el total de anchos de columnas en el estilo
        Dim i As Integer
        ' Sums every column except the last, which is the one that may be widened.
        For i = 0 To lColumnCount - 2
            lTotalWidth += Me.DataGrid.TableStyles(0).GridColumnStyles(i).Width
        Next i

        'Si hay espacio sobrante, lo asignamos a la última columna
        If lTotalWidth < lWidthAvailable Then
            lExcess = lWidthAvailable - lTotalWidth
            'definimos el ancho de la ultima columna
            lFixedColumnWidth = _
            Me.DataGrid.TableStyles(0).GridColumnStyles(lColumnCount - 1).Width
            'Solo redimensionarla si la nueva anchura es mayor!
            If lExcess > lFixedColumnWidth Then
                Me.DataGrid.TableStyles(0).GridColumnStyles(lColumnCount - 1).Width = lExcess
            End If
        End If

    End Sub

    ''' <summary>
    ''' Calls During once per styled column, and During writes each column's width as a side effect.
    ''' Load runs this before CrearMaquetacion, so the last-column stretch works on measured widths
    ''' instead of being overwritten by them.
    ''' </summary>
    Private Sub CrearMaquetacion_()
        Dim i As Integer
        Dim Numeroc As Double = 0
        Dim nColumnas As Integer = CType(Me.DataGrid.DataSource, DataTable).Columns.Count
        'Calcular el ancho de cada columna
        For i = 0 To Me.ncamposoc - 1
            Numeroc += During(i)
        Next

    End Sub

    ''' <summary>
    ''' Sizes column style e to fit its header and its widest value. The header width plus 20 is the
    ''' starting point, and any wider cell sets the width to that cell plus 10. For example, a
    ''' 60-pixel header gives 80, and a cell measuring 95 raises it to 105.
    ''' </summary>
    Private Function During(ByVal e As Integer) As Double
        Dim iNumColumnas As Integer = 0
        Dim iNumeroFilas As Integer
        iNumeroFilas = Me.fDataSource.Rows.Count
        ' MappingName links the column style to the table column whose values are measured.
        Dim vcampo As String = DataGrid.TableStyles(0).GridColumnStyles(e).MappingName

        ' Crearemos un objeto grafico
        Using grafico As Graphics = Graphics.FromHwnd(Me.DataGrid.Handle)
        ' Y un objeto StringFormat
        Using formato As New StringFormat(StringFormat.GenericTypographic)

        ' Y un objeto SizeF para capturar la anchura 
        Dim tamaño As SizeF = grafico.MeasureString(DataGrid.TableStyles(0).GridColumnStyles(e).HeaderText, DataGrid.Font, 500, formato)
        iNumColumnas = CInt(tamaño.Width + 20)
        ' fila de la columna
        Dim iFila As Integer
        ' Every row of the table is measured, not only the filtered view, so widths stay the same
        ' while the user types.
        For iFila = 0 To CInt(iNumeroFilas - 1)
            tamaño = grafico.MeasureString(Me.fDataSource.Rows(iFila).Item(vcampo).ToString, DataGrid.Font, 500, formato)

            If tamaño.Width > iNumColumnas Then
                iNumColumnas = CInt(tamaño.Width + 10)
            End If
        Next

        ' Por ultimo se liberan los recursos del objeto grafico 
        End Using
        End Using

        Me.DataGrid.TableStyles(0).GridColumnStyles(e).Width = iNumColumnas

        ' The returned value includes an extra 10 pixels of spacing, while the style itself gets
        ' iNumColumnas. Only CrearMaquetacion_ sums the returned values.
        Return iNumColumnas + 10
    End Function

    ''' <summary>
    ''' Puts the title in the filter label and fits the text box to its right. For example, with a
    ''' form 500 wide and a label at X 12 and 80 wide, the box moves to X 102 and gets width 500 -
    ''' 40 - 102 + 16 = 374.
    ''' </summary>
    Private Sub dar_Estilo(ByVal Titulo As String)
        Dim lPoint As New Point()

        'configurar el objeto Titulo para el filtro
        Me.Label6.Text = Titulo.Trim & ":"

        ' A long title is clipped to the form width minus 40 so the text box still gets a position
        ' on the form.
        If Me.Label6.Width > Me.Width - 40 Then
            Me.Label6.AutoSize = False
            Me.Label6.Width = Me.Width - 40
        End If

        'configurar el objeto valor para el filtro
        lPoint.X = Me.Label6.Location.X + Me.Label6.Width + 10
        lPoint.Y = Me.txtValor.Location.Y

        Me.txtValor.Location = lPoint
        Me.txtValor.Width = Me.Width - 40 - Me.txtValor.Location.X + 16
    End Sub

    Private Sub MnuSalir(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancelar.Click
        ' Clearing the result lets the caller tell Cancel apart from a selection by checking
        ' SelectedRow for Nothing.
        Me.fSelectedRow = Nothing
        Me.Dispose(True)
    End Sub

    Private Sub btnbuscar2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar2.Click
        Me.abrePdfcartaCrediticia()
    End Sub

    Private Sub ayudaF4x_TESORERIA_CxP(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DataGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim nFechaUlt As DateTime = Date.Now

        If nFechaUlt < fPulsado_DoubleClick.AddMilliseconds(SystemInformation.DoubleClickTime) Then
            'Se pulso más de una vez
            MessageBox.Show("Se pulso sobre el evento Doble click!")
        End If
    End Sub

    ''' <summary>
    ''' Resolves the highlighted grid row to a table row and closes the dialog with OK. It reads
    ''' column 0 of the current row, doubles its quotes, and looks it up by vcampo1, so the first
    ''' grid column is expected to show the vcampo1 value.
    ''' </summary>
    Private Sub abrePdfcartaCrediticia()
        ' Nothing happens when the filter leaves no visible rows, and the form stays open.
        If fDataSource.DefaultView.Count > 0 Then

            Dim vvaloredocta As String
            Dim ColActual As New System.Windows.Forms.DataGridCell(Me.DataGrid.CurrentRowIndex, 0)
            vvaloredocta = Convert.ToString(Me.DataGrid(ColActual)).Replace("'", "''")
            ' Select searches the whole table regardless of RowFilter. With duplicate keys, the
            ' first match becomes SelectedRow.
            Dim objArray() As DataRow = Me.fDataSource.Select("" & vcampo1 & "='" & vvaloredocta & "'")
            If objArray.Length > 0 Then
                Me.fSelectedRow = objArray(0)
            Else
                Me.fSelectedRow = Nothing
            End If

            ' DialogResult is set before disposing so a caller using ShowDialog receives OK.
            Me.DialogResult = DialogResult.OK
            MyBase.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Counts occurrences of Caracter by restarting InStr one position past each hit. For example,
    ''' "A-B-C" with "-" finds hits at 2 and 4 and returns 2. An empty Cadena returns 0.
    ''' </summary>
    Public Function Contar_(ByVal Cadena As String, ByVal Caracter As String) As Integer
        Dim Contador As Integer = 0, Condicion As Integer = 0
        Do
            Contador = InStr(Contador + 1, Cadena, Caracter)
            If Contador = 0 Then Exit Do
            Condicion = Condicion + 1
        Loop
        Return Condicion
    End Function

    Private Sub btnBuscar_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuscar.Click
        Try
            ' Stays 0 when the view is empty or the key has no matching row. That 0 is still
            ' passed to the external program.
            Dim vcodigoFactura As Integer = 0

            If fDataSource.DefaultView.Count > 0 Then

                Dim vCodigoCartera As String
                Dim ColActual As New System.Windows.Forms.DataGridCell(Me.DataGrid.CurrentRowIndex, 0)
                vCodigoCartera = Convert.ToString(Me.DataGrid(ColActual)).Replace("'", "''")
                Dim objArray() As DataRow = Me.fDataSource.Select(Me.vcampo1 & "='" & vCodigoCartera & "'")
                If objArray.Length > 0 Then
                    ' The matched table row must have a vcodigofact column convertible to an
                    ' integer. Otherwise the exception lands in the Catch below.
                    vcodigoFactura = CInt(objArray(0).Item("vcodigofact"))
                End If
            End If
            Const Path = "Facturasuy.exe"

            Dim Cadena As String = [GLOBAL].gUsuario.Login & "-" & [GLOBAL].gUsuario.Password & "|" & vcodigoFactura
            Dim p1 As New ProcessStartInfo(Path, Cadena)
            Using Proceso As New Process With {
                .StartInfo = p1
            }
            Proceso.Start()

            ' WaitForExit blocks this form's UI thread until the launched program closes.
            Proceso.WaitForExit()
            End Using
        Catch ex As Exception
            ' Failures here, such as a missing program, a failed conversion or an unmatched
            ' column, are shown to the user, and the help form stays open.
            MessageBox.Show("Ocurrio un error al llamar el formulario de Factura => " & ex.Message)
        End Try
    End Sub

#End Region

End Class
End Namespace
