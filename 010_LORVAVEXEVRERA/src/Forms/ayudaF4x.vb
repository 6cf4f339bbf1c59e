' A lookup dialog that binds a DataTable to a DataGrid, narrows it as the user types, and returns
' the chosen row. The caller sets DataSource, Campo1–Campo4, Titulo1–Titulo4 and Filtro before
' showing the form. Load sorts the table's DefaultView by Campo1, sizes the columns and copies
' Filtro into TextBox1. That assignment raises TextChanged, which rebuilds DefaultView.RowFilter.
' Enter or Button3 calls setRowSelected, which looks the current row up in mTabla again, stores it
' for SelectedRow and closes the form with DialogResult.OK.
Namespace Forms
Partial Public Class ayudaF4x
    Private mTabla As DataTable
    Private mTablaFiltrada As DataTable
    Private mFiltro As String = String.Empty
    Private mCaption As String
    Private mTitulo1 As String = String.Empty
    Private mTitulo2 As String = String.Empty
    Private mTitulo3 As String = String.Empty
    Private mTitulo4 As String = String.Empty
    Private mCampo1 As String = String.Empty
    Private mCampo2 As String = String.Empty
    Private mCampo3 As String = String.Empty
    Private mCampo4 As String = String.Empty
    ''' <summary>
    ''' Each array has indices 0 to 4. The Campo and Titulo setters fill indices 0 to 3, keeping
    ''' them in step with the matching scalar fields.
    ''' </summary>
    Private mCampos(4), mTitulos(4) As String
    Private mContador1, mContador2 As Integer
    ''' <summary>
    ''' Recorded at Load; DataGrid1_MouseUp compares the click time with it.
    ''' </summary>
    Private mHoraCarga As Date
    ''' <summary>
    ''' Number of grid column styles that setColWidth measures and setOrder spreads across the grid;
    ''' any value below 1 makes their loops do nothing.
    ''' </summary>
    Private mNumColumnas As Integer = 0
    Private mSeparadores As Integer
    ''' <summary>
    ''' Escaped filter segments after the first, ... and third '#'. Each keeps its last value until
    ''' enough separators are typed again.
    ''' </summary>
    Private mTexto0, mTexto1, mTexto2, mTexto3 As String
    Private mFilaSeleccionada As DataRow
    ''' <summary>
    ''' Picks which of Campo1–Campo4 the typed text filters on, with 1 meaning Campo1. Any other
    ''' value also falls back to Campo1.
    ''' </summary>
    Private mColumnaBusqueda As Integer
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        Me.mContador1 = 0
        Me.mContador2 = 0
        ' KeyDown is routed to TextBox1_KeyUp by hand, on top of any Handles clauses.
        AddHandler Me.TextBox1.KeyDown, AddressOf Me.TextBox1_KeyUp
    End Sub
    Public Sub New(ByVal Source As DataTable)
        MyBase.New()
        Me.InitializeComponent()
        Me.mTabla = Source
        Me.mContador1 = 0
        Me.mContador2 = 0
        AddHandler Me.TextBox1.KeyDown, AddressOf Me.TextBox1_KeyUp
    End Sub
    Public Property Caption() As String
        Get
            Return mCaption
        End Get
        Set(ByVal Value As String)
            ' Setting Caption also sets the window title.
            mCaption = Value
            Me.Text = mCaption
        End Set
    End Property
    Public ReadOnly Property SelectedRow() As DataRow
        Get
            Return Me.mFilaSeleccionada
        End Get
    End Property
    Public Property DataSource() As DataTable
        Get
            Return mTabla
        End Get
        Set(ByVal Value As DataTable)
            mTabla = Value
        End Set
    End Property
    Public Property Filtro() As String
        Get
            Return Me.mFiltro
        End Get
        Set(ByVal Value As String)
            Me.mFiltro = Value
        End Set
    End Property
    Public Property Campo1() As String
        Get
            Return Me.mCampo1
        End Get
        Set(ByVal Value As String)
            Me.mCampo1 = Value
            Me.mCampos(0) = Value
        End Set
    End Property
    Public Property Titulo1() As String
        Get
            Return Me.mTitulo1
        End Get
        Set(ByVal Value As String)
            mTitulo1 = Value
            Me.mTitulos(0) = Value
        End Set
    End Property
    Public Property Campo2() As String
        Get
            Return Me.mCampo2
        End Get
        Set(ByVal Value As String)
            Me.mCampo2 = Value
            Me.mCampos(1) = Value
        End Set
    End Property
    Public Property Titulo2() As String
        Get
            Return mTitulo2
        End Get
        Set(ByVal Value As String)
            mTitulo2 = Value
            Me.mTitulos(1) = Value
        End Set
    End Property
    Public Property Campo3() As String
        Get
            Return Me.mCampo3
        End Get
        Set(ByVal Value As String)
            Me.mCampo3 = Value
            Me.mCampos(2) = Value
        End Set
    End Property
    Public Property Titulo3() As String
        Get
            Return mTitulo3
        End Get
        Set(ByVal Value As String)
            Me.mTitulo3 = Value
            Me.mTitulos(2) = Value
        End Set
    End Property
    Public Property Campo4() As String
        Get
            Return Me.mCampo4
        End Get
        Set(ByVal Value As String)
            Me.mCampo4 = Value
            Me.mCampos(3) = Value
        End Set
    End Property
    Public Property Titulo4() As String
        Get
            Return Me.mTitulo4
        End Get
        Set(ByVal Value As String)
            Me.mTitulo4 = Value
            Me.mTitulos(3) = Value
        End Set
    End Property
    Private Sub ayudaF4x_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.mHoraCarga = Date.Now
            Me.setTableStyle()
            ' Sorting by Campo1 before binding makes the grid open in that field's order.
            Me.mTabla.DefaultView.Sort = Me.mCampo1
            With Me.DataGrid1
                .DataSource = mTabla
                ' Expand(-1) expands every row. NavigateTo then moves the grid to row 0 through a
                ' relation named after the table.
                .Expand(-1)
                .NavigateTo(0, mTabla.TableName)
                .AllowSorting = False
            End With
            ' Column widths are measured first because setOrder sizes the last column from the
            ' others' widths.
            Me.setColWidth()
            Me.setOrder()
            Me.addInf(Me.mTitulo1)
            ' Assigning the text raises TextChanged, so any initial Filtro is applied at once.
            ' This happens before mColumnaBusqueda is set, so that first pass uses Case Else,
            ' which is also Campo1.
            Me.TextBox1.Text = Me.mFiltro.Trim()
            ' Places the caret after the trimmed text so further typing appends to it.
            Me.TextBox1.SelectionStart = Len(Me.TextBox1.Text.Trim())
            Me.mColumnaBusqueda = 1
        Catch ex As Exception
            MessageBox.Show("Error al inicializar ayuda0 " & ex.Message)
        End Try
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Dim SW As String = String.Empty
        ' mSeparadores counts the '#' characters. Split yields mSeparadores + 1 pieces, so sp(1)
        ' to sp(3) exist only when the matching test below passes.
        Me.mSeparadores = Contar_(Me.TextBox1.Text, "#")
        Dim sp() As String
        sp = Split(Me.TextBox1.Text, "#")
        Dim V0 As String = Funciones.EscaparLike(sp(0))
        If Me.mSeparadores >= 1 Then
            Dim V1 As String = Funciones.EscaparLike(sp(1))
            Me.mTexto1 = V1
        End If
        If Me.mSeparadores >= 2 Then
            Dim V2 As String = Funciones.EscaparLike(sp(2))
            Me.mTexto2 = V2
        End If
        If Me.mSeparadores >= 3 Then
            Dim V3 As String = Funciones.EscaparLike(sp(3))
            Me.mTexto3 = V3
        End If
        Dim c As String
        Select Case Me.mColumnaBusqueda
            Case 1
                c = Me.Campo1.Trim
            Case 2
                c = Me.Campo2.Trim
            Case 3
                c = Me.Campo3.Trim
            Case 4
                c = Me.Campo4.Trim
            Case Else
                c = Me.Campo1.Trim
        End Select
        ' Each '#'-separated piece must appear somewhere in the same column. For example, "ab#cd"
        ' on Campo1 "Nombre" gives " Nombre LIKE '%ab%' AND Nombre LIKE '%cd%'" (pieces escaped).
        ' SW starts empty, so every IIf appends nothing. Blank text, or more than three '#',
        ' leaves SW empty and shows all rows.
        If Me.TextBox1.Text.Trim = String.Empty Then
            SW = SW
        ElseIf Me.mSeparadores = 0 Then
            SW = " " & c & " LIKE '%" & V0 & "%'" & IIf(SW.Trim = String.Empty, SW, " AND " & SW)
        ElseIf Me.mSeparadores = 1 Then
            SW = " " & c & " LIKE '%" & V0 & "%' AND " & c & " LIKE '%" & mTexto1 & "%'" & IIf(SW.Trim = String.Empty, SW, " AND " & SW)
        ElseIf Me.mSeparadores = 2 Then
            SW = " " & c & " LIKE '%" & V0 & "%' AND " & c & " LIKE '%" & mTexto1 & "%' AND " & c & " LIKE '%" & mTexto2 & "%'" & IIf(SW.Trim = String.Empty, SW, " AND " & SW)
        ElseIf Me.mSeparadores = 3 Then
            SW = " " & c & " LIKE '%" & V0 & "%' AND " & c & " LIKE '%" & mTexto1 & "%' AND " & c & " LIKE '%" & mTexto2 & "%' AND " & c & " LIKE '%" & mTexto3 & "%'" & IIf(SW.Trim = String.Empty, SW, " AND " & SW)
        End If
        mTabla.DefaultView.RowFilter = SW
        ' Button3 is enabled only while some row passes the filter, and the first visible row is
        ' selected.
        If mTabla.DefaultView.Count > 0 Then
            Me.DataGrid1.Select(0)
            Me.Button3.Enabled = True
        Else
            Me.Button3.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Handles CurrentCellChanged rather than a double-click. Moving to any cell snaps the current
    ''' cell to column 0 of that row, highlights the whole row and moves focus to Button3.
    ''' </summary>
    Private Sub ayudaF4x_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        Dim c As DataGridCell
        c.RowNumber = Me.DataGrid1.CurrentRowIndex
        c.ColumnNumber = 0
        Me.DataGrid1.CurrentCell = c
        Me.DataGrid1.Select(c.RowNumber)
        Me.Button3.Focus()
    End Sub
    Private Sub ayudaF4x_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Button2 cancels: SelectedRow becomes Nothing before the form is disposed.
        Me.mFilaSeleccionada = Nothing
        Dispose(True)
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.setRowSelected()
    End Sub
    Private Sub setContainsInfo()
        Try
            Dim myTable As New DataTable
            Me.mTablaFiltrada = myTable
            Dim r As DataRow
            If Not Me.mTabla.Rows(0)(Me.mCampo1).GetType.Equals(System.Type.GetType("System.String")) Then
                Dim dr As DataRow() = Me.mTabla.Select(Me.mCampo1 & "", Me.mCampo1)
                Me.mTablaFiltrada = Me.mTabla.Clone
                For Each r In dr
                    Me.mTablaFiltrada.ImportRow(r)
                Next
            Else
                With Me
                    Dim dr As DataRow() = Me.mTabla.Select(Me.mCampo1 & " LIKE '" & Me.mFiltro.Trim.Replace("'", "''") & "'", Me.mCampo1)
                    Me.mTablaFiltrada = Me.mTabla.Clone
                    For Each r In dr
                        Me.mTablaFiltrada.ImportRow(r)
                    Next
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub setOrder()
        ' The column count actually used is mNumColumnas, set on the next line.
        Dim ncol As Integer = DirectCast(Me.DataGrid1.DataSource, DataTable).Columns.Count
        ncol = Me.mNumColumnas
        Dim w1 As Integer
        ' Usable width is the grid's client width, minus the vertical scrollbar when it is shown,
        ' minus 4.
        Dim widthBlankArea As Integer = CInt(IIf(Me.DataGrid1.VerticalScrollBarVisible, SystemInformation.VerticalScrollBarWidth, 0))
        Dim first As Integer = Me.DataGrid1.ClientSize.Width - widthBlankArea - 4
        Dim w2 As Integer = CInt(IIf(Me.DataGrid1.TableStyles.Item(0).RowHeadersVisible, Me.DataGrid1.TableStyles.Item(0).RowHeaderWidth, 0))
        Dim i As Integer
        ' Adds the row header width (if headers are visible) to the widths of every column except
        ' the last.
        For i = 0 To ncol - 2
            w2 = w2 + Me.DataGrid1.TableStyles.Item(0).GridColumnStyles(i).Width
        Next
        Dim w0 As Integer
        ' The last column grows to fill the spare width, but never shrinks. For example, usable
        ' width 579 and other widths 20+100+150=270 give w1 309; a last column of 120 becomes 309.
        If w2 < first Then
            w1 = first - w2
            w0 = Me.DataGrid1.TableStyles.Item(0).GridColumnStyles(ncol - 1).Width
            If w1 > w0 Then
                Me.DataGrid1.TableStyles.Item(0).GridColumnStyles(ncol - 1).Width = w1
            End If
        End If
    End Sub
    Private Sub setColWidth()
        Dim count As Integer
        Dim w As Double = 0.0
        Dim iCant As Integer = Me.DataGrid1.DataSource.Columns.Count
        count = 0
        ' Measures columns 0 through mNumColumnas - 1. Each call writes its width into the
        ' matching column style.
        Do While count <= Me.mNumColumnas - 1
            w = w + Me.setWidth(count)
            count += 1
        Loop
    End Sub
    Private Function setWidth(ByVal nCol As Integer) As Double
        Dim G As Graphics
        Dim w2 As Integer = 0
        Dim rowsCount As Integer = Me.mTabla.Rows.Count
        Dim ColName As String = Me.DataGrid1.TableStyles.Item(0).GridColumnStyles(nCol).MappingName
        G = Graphics.FromHwnd(Me.DataGrid1.Handle)
        Dim measureFormat As New StringFormat(StringFormat.GenericTypographic)
        ' The header text is measured with 30 px of padding. Each cell value is measured with a
        ' 500 px layout width, and a cell wider than the current width sets it to that cell's
        ' width + 10. For example, header 50 gives 80; a cell of 90 gives 100; a later cell of 95
        ' leaves 100.
        Dim size As SizeF = G.MeasureString(Me.DataGrid1.TableStyles(0).GridColumnStyles(nCol).HeaderText, Me.DataGrid1.Font, 500, measureFormat)
        w2 = CInt(size.Width + 30)
        Dim i As Integer
        For i = 0 To rowsCount - 1
            ' Measures every row of mTabla, not only the rows passing the current filter, so
            ' widths stay fixed while filtering.
            size = G.MeasureString(Me.mTabla.Rows.Item(i).Item(ColName).ToString, Me.DataGrid1.Font, 500, measureFormat)
            If size.Width > w2 Then
                w2 = CInt(size.Width + 10)
            End If
        Next
        G.Dispose()
        measureFormat.Dispose()
        Me.DataGrid1.TableStyles.Item(0).GridColumnStyles.Item(nCol).Width = w2
        ' The returned value includes 10 px beyond the width actually applied.
        Return w2 + 10
    End Function
    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub DataGrid1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim d As Date = Date.Now
        With Me
            ' A mouse-up within one system double-click interval of Load shows a message instead
            ' of acting.
            If d < Me.mHoraCarga.AddMilliseconds(SystemInformation.DoubleClickTime) Then
                MessageBox.Show("Don´t allow show row")
            End If
        End With
    End Sub
    Private Sub setRowSelected()
        If mTabla.DefaultView.Count > 0 Then
            ' Reads column 0 of the current grid row and finds the matching row in mTabla by
            ' comparing that text with mCampo1. The text is escaped and has no '%', so LIKE
            ' matches the whole value. This finds a row only when the grid's first column shows
            ' mCampo1, and with duplicates it returns the first match.
            Dim c As DataGridCell = New DataGridCell(Me.DataGrid1.CurrentRowIndex, 0)
            Dim str As String = Convert.ToString(Me.DataGrid1(c))
            Dim dr() As DataRow
            dr = mTabla.Select(Me.mCampo1 & " LIKE '" & Funciones.EscaparLike(str) & "'")
            If dr.Length > 0 Then
                Me.mFilaSeleccionada = dr(0)
            Else
                Me.mFilaSeleccionada = Nothing
            End If
            ' With an empty view nothing happens and the form stays open.
            Me.DialogResult = DialogResult.OK
            MyBase.Dispose()
        End If
    End Sub
    Private Sub addInf(ByVal c As String)
        Dim p As System.Drawing.Point
        p = New System.Drawing.Point
        ' The label shows the title followed by "  /  ". When it is wider than the form minus 40
        ' px, AutoSize is turned off and its width is capped there.
        Me.Label1.Text = c.Trim() & "  /  "
        If Me.Label1.Width > Me.Width - 40 Then
            Me.Label1.AutoSize = False
            Me.Label1.Width = Me.Width - 40
        End If
        With Me
            With Me.Label1
                ' TextBox1 keeps its Y position but moves to 10 px right of the label, and it is
                ' widened to reach 24 px short of the form's right edge.
                p.X = .Location.X + .Width + 10
            End With
            With Me.TextBox1
                p.Y = .Location.Y
                .Location = p
                .Width = Me.Width - 40 - .Location.X + 16
            End With
        End With
    End Sub
    ''' <summary>
    ''' Pressing Enter in the grid accepts the current row, the same as Button3.
    ''' </summary>
    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.GridEnterPressed_
        setRowSelected()
    End Sub
    Public Function Contar_(ByVal Cadena As String, ByVal Caracter As String) As Integer
        Dim Pos As Integer = 0
        Dim i As Integer = 0
        Do
            ' InStr is 1-based and returns 0 when nothing more is found, so each match restarts
            ' one past the last. For example, "a#b#c" finds positions 2 and 4 and returns 2. An
            ' empty string returns 0.
            Pos = InStr(Pos + 1, Cadena, Caracter)
            If Pos = 0 Then Exit Do
            i += 1
        Loop
        Return i
    End Function
End Class
End Namespace
