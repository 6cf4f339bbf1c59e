' A lookup dialog that lets the user search a caller-supplied DataTable shown in a DevExpress grid
' and pick one row. The caller sets DataSource before showing the form, and may also set Filtro,
' the Titulo properties and Caption. Double-clicking the search box or pressing F4 picks the
' search column, and each text change then rewrites the table's DefaultView.RowFilter for that
' column. Enter, the Accept button or a grid double-click put the focused row in SelectedRow and
' close with OK, while Cancel clears it. The print button runs an external program for the focused
' row and waits for it to exit.
Imports LORVAVEX.EVRERA
Imports DevExpress.XtraGrid
Namespace eBook.Forms
Public Class xEBA230020
    Dim sFiltro As String = String.Empty
    Dim _Caption As String
    Dim _DataSource As DataTable
    Dim _sTitulo1 As String = String.Empty
    Dim _sTitulo2 As String = String.Empty
    Dim _sTitulo3 As String = String.Empty
    Dim _sTitulo4 As String = String.Empty
    Dim _sCampo1 As String = String.Empty
    Dim _sCampo2 As String = String.Empty
    Dim _sCampo3 As String = String.Empty
    Dim _sCampo4 As String = String.Empty
    Dim ListaCampos(6) As String
    ''' <summary>
    ''' Seven slots. The Titulo1 to Titulo6 setters fill indexes 0 to 5, and the column-cycling
    ''' handler reads them, falling back to the grid caption where a slot is empty.
    ''' </summary>
    Dim ListaTitulos(6) As String
    Dim _iCantidad As Integer
    Dim _iCantidad1 As Integer
    Dim _dFechaEntrada As Date
    'variable para saber donde grabar
    Dim _iOrigen As Integer
    Dim _iOpcion As Integer

    'Variables para filtrar
    Dim _sSerie As String
    Dim _sTipoMovimiento As String
    Dim _sClase As String
    Dim _sOrigen As String
    Dim _sComprobante As String
    Dim _sTitulo As String

    Dim _dtDatos As DataTable
    ''' <summary>
    ''' The row handed back to the caller through SelectedRow; it stays Nothing until a row is
    ''' accepted.
    ''' </summary>
    Dim _drFila As DataRowView = Nothing
    Friend WithEvents _BtnImprimir As Button
    Dim _iCodMovimiento As Integer = 0
    ''' <summary>
    ''' Index of the grid column being searched. At -1 the key filter and the row filter do nothing
    ''' until the first double-click or F4 moves it to 0.
    ''' </summary>
    Dim _iCol As Short = -1
    Dim _sCampo5 As String
    Dim _sCampo6 As String
    Dim _sTitulo5 As String
    Dim _sTitulo6 As String
    Dim _bFactura As Boolean

    Public Sub New()
        InitializeComponent()
        ' This handler is attached here rather than through a Handles clause, and together with F4
        ' it is the only way the search column changes.
        AddHandler txtTituloBuscar.DoubleClick, AddressOf txtTituloBuscar_DoubleClick
    End Sub

    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal sTitle As String)
            _Caption = sTitle
            ' Setting the caption also updates the window title.
            Me.Text = _Caption
        End Set
    End Property

    ''' <summary>
    ''' Nothing after Cancel; after an accept, the row that had focus in the grid.
    ''' </summary>
    Public ReadOnly Property SelectedRow() As DataRowView
        Get
            Return Me._drFila
        End Get
    End Property
    ''' <summary>
    ''' Tabla que se va a consultar
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DataSource() As DataTable
        Get
            Return _DataSource
        End Get
        Set(ByVal dTable As DataTable)
            _DataSource = dTable
        End Set
    End Property

    ''' <summary>
    ''' Filtro que se va a patamerizar para mostrar resultados
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Filtro() As String
        Get
            Return sFiltro
        End Get
        Set(ByVal sFltr As String)
            sFiltro = sFltr
        End Set
    End Property

    Public ReadOnly Property Campo1() As String
        Get
            Return _sCampo1
        End Get
    End Property

    Public Property Titulo1() As String
        Get
            Return _sTitulo1
        End Get
        Set(ByVal sTitulo As String)
            _sTitulo1 = sTitulo
            ' Also stored in the title list, so cycling back to the first column shows this title
            ' instead of the grid caption.
            Me.ListaTitulos(0) = sTitulo
        End Set
    End Property

    Public ReadOnly Property Campo2() As String
        Get
            Return _sCampo2
        End Get
    End Property

    Public Property Titulo2() As String
        Get
            Return _sTitulo2
        End Get
        Set(ByVal sTitulo As String)
            _sTitulo2 = sTitulo
            Me.ListaTitulos(1) = sTitulo
        End Set
    End Property

    Public ReadOnly Property Campo3() As String
        Get
            Return _sCampo3
        End Get
    End Property

    Public Property Titulo3() As String
        Get
            Return _sTitulo3
        End Get
        Set(ByVal sTitulo As String)
            _sTitulo3 = sTitulo
            Me.ListaTitulos(2) = sTitulo
        End Set
    End Property

    Public ReadOnly Property Campo4() As String
        Get
            Return _sCampo4
        End Get
    End Property

    Public Property Titulo4() As String
        Get
            Return _sTitulo4
        End Get
        Set(ByVal sTitulo As String)
            _sTitulo4 = sTitulo
            Me.ListaTitulos(3) = sTitulo
        End Set
    End Property
    Public ReadOnly Property Campo5() As String
        Get
            Return _sCampo5
        End Get
    End Property

    Public Property Titulo5() As String
        Get
            Return _sTitulo5
        End Get
        Set(ByVal sTitulo As String)
            _sTitulo5 = sTitulo
            Me.ListaTitulos(4) = sTitulo
        End Set
    End Property
    Public ReadOnly Property Campo6() As String
        Get
            Return _sCampo6
        End Get
    End Property

    Public Property Titulo6() As String
        Get
            Return _sTitulo6
        End Get
        Set(ByVal sTitulo As String)
            _sTitulo6 = sTitulo
            Me.ListaTitulos(5) = sTitulo
        End Set
    End Property

    Public Property btnFactura() As Boolean
        Get
            Return _bFactura
        End Get
        Set(ByVal value As Boolean)
            _bFactura = value
        End Set
    End Property

    ''' <summary>
    ''' DataSource must be set before the form loads; otherwise DefaultView throws and the catch
    ''' only shows a message, leaving an empty grid.
    ''' </summary>
    Private Sub form_load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Me.FormNameBarStaticItem.Caption = Me.Name

            Me._dFechaEntrada = Date.Now


            Me._DataSource.DefaultView.Sort = _sCampo1


            Me.grdControl.DataSource = Me._DataSource
            Me.asignarTitulo(_sTitulo1)
            ' This raises TextChanged, but no filter is applied yet because no search column has
            ' been chosen.
            Me.txtTituloBuscar.Text = sFiltro.Trim
            ' Puts the caret after the initial text so typing appends to it.
            Me.txtTituloBuscar.SelectionStart = Len(Me.txtTituloBuscar.Text.Trim)

            Me._iOrigen = 1

        Catch er As Exception
            MessageBox.Show("Error al inicializar el formulario: " & er.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the search to the next grid column (after the last, back to the first) and shows
    ''' that column's title beside the box; nothing else sets the search column.
    ''' </summary>
    Private Sub txtTituloBuscar_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.grdView.Columns.Count = 0 Then Return
        ' Cycles through the columns and wraps around. With 3 columns the index goes -1, 0, 1, 2,
        ' 0.
        Me._iCol = CShort((Me._iCol + 1) Mod Me.grdView.Columns.Count)
        ' Guards against grids with more columns than the seven title slots.
        Dim sTitulo As String = If(Me._iCol < Me.ListaTitulos.Length, Me.ListaTitulos(Me._iCol), Nothing)
        If String.IsNullOrEmpty(sTitulo) Then sTitulo = Me.grdView.Columns(Me._iCol).Caption
        Me.asignarTitulo(sTitulo)
        ' Reapplies the current text as a filter on the newly chosen column.
        Me.btnBuscar_Click(sender, e)
    End Sub

    Private Sub txtTituloBuscar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTituloBuscar.KeyDown
        Try

            Cursor = Cursors.WaitCursor

            If (e.KeyCode = Keys.F4) Then
                ' F4 is a keyboard alternative to double-clicking the box.
                Me.txtTituloBuscar_DoubleClick(sender, New EventArgs)

            ElseIf (e.KeyCode = Keys.Enter) Then
                ' Enter accepts the focused row as if Accept were pressed.
                Me.ToolButton_Click(Me.btnAccept, New EventArgs)
            End If

        Catch er As Exception
            MessageBox.Show(er.TargetSite.Name & " - " & er.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub txtBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTituloBuscar.KeyPress
        'Esto lo realizo para que el filtro de caracteres sea el correcto
        Dim ColumnName As String
        Try
            Cursor = Cursors.WaitCursor

            If Me._iCol >= 0 AndAlso Me.grdView.Columns.Count > 0 AndAlso Not Me.grdControl.DataSource Is Nothing Then
                ColumnName = Me.grdView.Columns(Me._iCol).FieldName
                If CType(Me.grdControl.DataSource, DataTable).Columns.Contains(ColumnName) Then
                    ' Only letters are blocked, and only when the search column is not a String.
                    ' Digits, separators and control keys such as Backspace still pass.
                    If Char.IsLetter(e.KeyChar) Then
                        If Not GetType(String).Equals(CType(Me.grdControl.DataSource, DataTable).Columns(ColumnName).DataType) Then
                            e.Handled = True
                        End If
                    End If

                End If
            End If

        Catch er As Exception

            MessageBox.Show("Error: " & er.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on every change to the search text, so each keystroke refilters
    ''' the grid.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTituloBuscar.TextChanged
        ' This local shadows the Filtro field, so the caller's initial text is never overwritten
        ' here.
        Dim sFiltro As String = String.Empty
        Try
            Cursor = Cursors.WaitCursor

            If Me._iCol >= 0 AndAlso Me.grdView.Columns.Count > 0 AndAlso Not Me.grdControl.DataSource Is Nothing Then
                Dim ColumnName As String = Me.grdView.Columns(_iCol).FieldName

                ' Empty or blank text leaves the filter empty, which clears the RowFilter and
                ' shows all rows again.
                If Not Me.txtTituloBuscar.Text.Trim = String.Empty AndAlso CType(Me.grdControl.DataSource, DataTable).Columns.Contains(ColumnName) Then
                    If GetType(String).Equals(CType(Me.grdControl.DataSource, DataTable).Columns.Item(ColumnName).DataType) Then
                        ' Substring match. For example, typing "ana" on column Nombre gives Nombre
                        ' LIKE '*ana*', after the text is passed through the escape helper.
                        sFiltro = ColumnName & " LIKE '*" & Funciones.sqlEscape(Me.txtTituloBuscar.Text.Trim) & "*'"
                    ElseIf GetType(DateTime).Equals(CType(Me.grdControl.DataSource, DataTable).Columns.Item(ColumnName).DataType) Then
                        ' Text that does not parse as a date leaves the filter empty, so the grid
                        ' shows every row until the text becomes a valid date.
                        If IsDate(Me.txtTituloBuscar.Text.Trim) Then
                            Dim dFecha As Date = Me.txtTituloBuscar.Text
                            dFecha.ToShortDateString()
                            ' The text is parsed in the current culture and written with the
                            ' invariant culture, the form DataColumn expressions expect between
                            ' the # signs.
                            sFiltro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0} = #{1}#", ColumnName, CType(Me.txtTituloBuscar.Text, Date))
                        End If
                    Else
                        ' Other column types are compared to a quoted literal that the DataView
                        ' converts to the column type. For example, 42 on an Integer column Id
                        ' gives Id = '42'.
                        sFiltro = ColumnName & " = '" & Funciones.sqlEscape(Me.txtTituloBuscar.Text.Trim) & "'"
                    End If
                End If
                ' The filter is written to the table's own DefaultView, so it persists on the
                ' caller's DataTable after the dialog closes.
                CType(Me.grdControl.DataSource, DataTable).DefaultView.RowFilter = sFiltro
            End If


        Catch er As Exception

            ' An expression the DataView rejects ends up here.
            MessageBox.Show("Error al aplicar el filtro: " & er.TargetSite.Name & " - " & er.Message)

        Finally
            Cursor = Cursors.Default

        End Try
    End Sub

    Private Sub OptionBarButtonCancel_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me._drFila = Nothing
        ' The selection is cleared first so a caller reading SelectedRow after Cancel gets
        ' Nothing.
        Me.Dispose(True)
    End Sub

    Private Sub ToolButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        seleccionar()
    End Sub


    ''' <summary>
    ''' This also runs when asignarTitulo sets the label text, before that method does its own
    ''' placement. The placement there, with a 10-pixel gap, is the one that remains.
    ''' </summary>
    Private Sub label2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lblTituloBuscar.TextChanged
        Dim ptLocation As Point

        'Metodo para cambiar el tamaño del label
        Try
            Me.lblTituloBuscar.AutoSize = False
            ' Switching AutoSize off and on, with DoEvents between the switches, makes the label
            ' measure its new text before its Width is read below.
            Application.DoEvents()
            Me.lblTituloBuscar.AutoSize = True
            Application.DoEvents()


            ptLocation = Me.lblTituloBuscar.Location


            Me.txtTituloBuscar.Location = New Point(ptLocation.X + Me.lblTituloBuscar.Width + 5, Me.txtTituloBuscar.Location.Y)
            ' The text box takes the form width minus the label, the search button and a 42-pixel
            ' margin.
            Me.txtTituloBuscar.Width = Me.Width - Me.lblTituloBuscar.Width - Me.btnBuscar.Width - 42

        Catch er As Exception
            MessageBox.Show("Error al cambiar el tamaño del label: " & er.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub grd1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdView.DoubleClick
        seleccionar()

    End Sub

    ''' <summary>
    ''' Copies into _dtDatos the rows of the source whose first field matches the Filtro text,
    ''' ordered by that field. An empty source throws on Rows(0), and the catch reports it.
    ''' </summary>
    Private Sub retornarValores()

        Dim drValores() As DataRow = Nothing          'Arreglo de filas resultantes de la consulta
        Dim drFila1 As DataRow = Nothing

        Try
            Me._dtDatos = New DataTable()

            If (Me._DataSource.Rows(0).Item(Me._sCampo1).GetType.Equals(Type.GetType("System.String"))) Then
                'Lista los campos que contengan la cadena enviada segùn el filtro en el orden de la columna 1
                drValores = Me._DataSource.Select(Me._sCampo1 & " LIKE '*" & Funciones.sqlEscape(Me.sFiltro.Trim) & "*'", Me._sCampo1)

                ' Clone copies only the schema, and ImportRow then copies each matching row's
                ' values into the new table.
                Me._dtDatos = Me._DataSource.Clone()
                Dim i As Integer
                For i = 0 To drValores.Length - 1
                    Dim drFila As DataRow = drValores(i)

                    Me._dtDatos.ImportRow(drFila)


                Next
            Else
                drValores = Me._DataSource.Select(Me._sCampo1 & " = ", Me._sCampo1)

                Me._dtDatos = Me._DataSource.Clone()
                For Each drFila1 In drValores
                    Me._dtDatos.ImportRow(drFila1)
                Next

            End If

        Catch er As Exception
            MessageBox.Show(er.Message)
        End Try


    End Sub


    ''' <summary>
    ''' Shared by Enter, the Accept button and a grid double-click. It sets DialogResult to OK so a
    ''' ShowDialog caller can tell an accept from a cancel.
    ''' </summary>
    Private Sub seleccionar()
        Try
            Me.Cursor = Cursors.WaitCursor


            ' With the grid bound to a DataTable, the focused row object is a DataRowView.
            Me._drFila = grdView.GetFocusedRow()
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch er As Exception
            MessageBox.Show(er.TargetSite.Name & " - " & er.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Shows the title with a colon and places the search box after it. Example: a form 600 wide
    ''' with a label at X 12 and 100 wide puts the box at X 122 with width 600 - 40 - 122 + 16 =
    ''' 454.
    ''' </summary>
    Private Sub asignarTitulo(ByVal sTitulo As String)
        Dim ptLocation As Point
        ptLocation = New Drawing.Point(0, 0)


        lblTituloBuscar.Text = sTitulo.Trim & ":"
        ' Very long titles are clipped to the form width minus 40 so the box stays on screen.
        If lblTituloBuscar.Width > Me.Width - 40 Then
            Me.lblTituloBuscar.AutoSize = False
            Me.lblTituloBuscar.Width = Me.Width - 40
        End If
        Dim ptAux As Point = Me.lblTituloBuscar.Location

        ptLocation.X = ptAux.X + Me.lblTituloBuscar.Width + 10

        ptAux = Me.txtTituloBuscar.Location


        ptLocation.Y = ptAux.Y


        Me.txtTituloBuscar.Location = ptLocation
        Me.txtTituloBuscar.Width = Me.Width - 40 - Me.txtTituloBuscar.Location.X + 16
    End Sub

    ''' <summary>
    ''' Counts how often Caracter occurs in Cadena, for example 2 for "a,b,c" with ",". An empty
    ''' Cadena gives 0.
    ''' </summary>
    Public Function Contar_(ByVal Cadena As String, ByVal Caracter As String) As Integer

        'Funcion Para Contar Veces Que Aparece Un Caracter En Una Cadena
        Dim c As Integer
        Dim Indice As Integer
        'Inicio De Cuenta
        Indice = 0
        'Recorremos La Cadena
        Do
            ' Each search starts one position after the previous match, so overlapping occurrences
            ' of a multi-character Caracter are all counted.
            Indice = InStr(Indice + 1, Cadena, Caracter)
            'Si No Encuentra El Caracter, Salimos
            If Indice = 0 Then Exit Do
            'Cada Que Encuentre El Caracter Incrementamos La Cuenta
            c = c + 1
        Loop
        Contar_ = c
    End Function

    ''' <summary>
    ''' Runs the external program for the focused row and blocks this form until that program exits.
    ''' </summary>
    Private Sub Documento_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles _BtnImprimir.Click
        Dim processAssociate As String
        Dim parameterFile As String

        Try
            ' A missing focused row or a non-numeric EBA_ID_BUSQUEDA raises an exception and ends
            ' in the catch.
            Dim iCodDocumento As Int32 = CInt(Me.grdView.GetFocusedDataRow().Item("EBA_ID_BUSQUEDA").ToString.Trim)

            processAssociate = "EBA230020.exe"
            ' The argument is the current user's login, password and the document id, joined with
            ' "&" into a single string.
            parameterFile = [GLOBAL].gUsuario.Login & "&" & [GLOBAL].gUsuario.Password & "&" & CStr(iCodDocumento)

            Dim p As New System.Diagnostics.ProcessStartInfo(processAssociate, parameterFile)
            Using test As New System.Diagnostics.Process()
                test.StartInfo = p
                test.Start()
                test.WaitForExit()
            End Using

        Catch er As Exception
            MessageBox.Show("Error al accesar a la informacion del documento " & er.Message)
        End Try
    End Sub

End Class
End Namespace
