' A lookup dialog that lists rows of a DataTable in a grid and hands back the row the user
' confirms. The caller supplies the source through the constructor or DataSource, and sets Campo1
' and Filtro before the form loads, because the Load handler reads them. On load, SelData copies
' the matching rows, sorted by Campo1, into a private table; that table is bound to the grid, and
' then the column widths are measured and the last column is stretched. Pressing Enter in the grid
' stores the grid's RowSelected in SelectedRow, sets DialogResult to OK and disposes the form,
' while Button2 clears SelectedRow and disposes.
Option Explicit On
Imports LORVAVEX.EVRERA.Components
Namespace Forms
Partial Public Class ayuda

    '--------------------------------------------------
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Same as the parameterless constructor followed by setting DataSource.
    ''' </summary>
    Public Sub New(ByVal Source As DataTable)
        InitializeComponent()
        mSource = Source
    End Sub

    'DECLARACION DE VARIABLES
    Dim mSource, mData As DataTable
    ''' <summary>
    ''' Trimmed and placed into the Select expression only when the first row's Campo1 value has the
    ''' type tested in SelData.
    ''' </summary>
    Dim mFiltro As String = String.Empty
    Dim mCaption As String
    Dim mTitulo1 As String = String.Empty
    Dim mTitulo2 As String = String.Empty
    Private mTitulo3 As String = String.Empty
    Private mTitulo4 As String = String.Empty
    Private mCampo1 As String = String.Empty
    Private mCampo2 As String = String.Empty
    Private mCampo3 As String = String.Empty
    Private mCampo4 As String = String.Empty
    ''' <summary>
    ''' Stamped on load and compared against the system double-click time in the mouse click
    ''' handler.
    ''' </summary>
    Private mLoadTime As DateTime
    Private mColumnCount As Integer = 0
    ''' <summary>
    ''' Stays Nothing until Enter is pressed in the grid, and is reset to Nothing by Button2, so the
    ''' caller can tell a confirmation from a cancel.
    ''' </summary>
    Private mSelectedRow As DataRow
    'PROPIEDADES
    Public Property Caption() As String
        Get
            Return mCaption
        End Get
        Set(ByVal Value As String)
            Me.mCaption = Value
            ' Assigning Caption also changes the window title.
            Me.Text = Me.mCaption
        End Set
    End Property
    Public ReadOnly Property SelectedRow() As DataRow
        Get
            Return mSelectedRow
        End Get
    End Property
    Public Property DataSource() As DataTable
        Get
            Return mSource
        End Get
        Set(ByVal Value As DataTable)
            Me.mSource = Value
        End Set
    End Property
    Public Property Filtro() As String
        Get
            Return mFiltro
        End Get
        Set(ByVal Value As String)
            Me.mFiltro = Value
        End Set
    End Property
    Public Property Campo1() As String
        Get
            Return mCampo1
        End Get
        Set(ByVal Value As String)
            Me.mCampo1 = Value
        End Set
    End Property
    Public Property Titulo1() As String
        Get
            Return mTitulo1
        End Get
        Set(ByVal Value As String)
            Me.mTitulo1 = Value
        End Set
    End Property
    Public Property Campo2() As String
        Get
            Return mCampo2
        End Get
        Set(ByVal Value As String)
            Me.mCampo2 = Value
        End Set
    End Property
    Public Property Titulo2() As String
        Get
            Return mTitulo2
        End Get
        Set(ByVal Value As String)
            Me.mTitulo2 = Value
        End Set
    End Property
    Public Property Campo3() As String
        Get
            Return mCampo3
        End Get
        Set(ByVal Value As String)
            Me.mCampo3 = Value
        End Set
    End Property
    Public Property Titulo3() As String
        Get
            Return mTitulo3
        End Get
        Set(ByVal Value As String)
            Me.mTitulo3 = Value
        End Set
    End Property
    Public Property Campo4() As String
        Get
            Return mCampo4
        End Get
        Set(ByVal Value As String)
            Me.mCampo4 = Value
        End Set
    End Property
    Public Property Titulo4() As String
        Get
            Return mTitulo4
        End Get
        Set(ByVal Value As String)
            Me.mTitulo4 = Value
        End Set
    End Property
    '----------------
    Private Sub SelData()
        Try

            Dim ldra As DataRow()
            Me.mData = New DataTable()
            ' The runtime type of the first row's Campo1 value picks the filter expression. An
            ' empty source throws here, and the catch leaves mData as the new, column-less table
            ' created just above.
            If mSource.Rows(0)(Me.mCampo1).GetType().Equals(Type.GetType(p.a(155733242))) Then
                ' The expression joins Campo1, the trimmed filter and fixed pieces, and the
                ' matching rows come back sorted by Campo1.
                ldra = mSource.Select(Me.mCampo1 & p.a(155733206) & mFiltro.Trim & p.a(155733208), Me.mCampo1)
                ' Clone copies only the schema, so ImportRow adds copies of the matching rows and
                ' mSource itself is left unchanged.
                Me.mData = mSource.Clone()
                Dim li As Integer
                For li = 0 To ldra.Length - 1
                    Dim lr As DataRow = ldra(li)
                    mData.ImportRow(lr)
                Next
            Else
                ' This branch builds its expression from Campo1 alone and ignores mFiltro.
                ldra = mSource.Select(Me.mCampo1 & p.a(155744148), Me.mCampo1)
                mData = mSource.Clone()
                For Each lr As DataRow In ldra
                    mData.ImportRow(lr)
                Next
            End If

        Catch e As Exception
            ' The error is only shown and not rethrown, so loading continues with whatever mData
            ' holds.
            MessageBox.Show(e.Message)
        End Try
    End Sub

    Private Sub LoadData(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mLoadTime = DateTime.Now
            ' The order matters. Rows are selected and the table style is set before binding, and
            ' widths are measured after binding because GetColumnWidth reads the grid's table
            ' style. SpaceColumns runs last so the stretch uses the final widths.
            Me.SelData() : Me.SetTableStyle() : Me.customGrid_1.DataSource = Me.mData : Me.ColumnsWith() : Me.SpaceColumns() : Me.Button1.Focus()
        Catch err As Exception : MessageBox.Show(p.a(155744153) & err.Message)
        End Try
    End Sub
    Private Sub customGrid_1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles customGrid_1.CurrentCellChanged
        Dim r As DataGridCell
        ' Moves the current cell back to column 0 of the same row, selects the whole row and
        ' returns focus to Button1, so the grid always shows a full-row selection.
        r.RowNumber = customGrid_1.CurrentRowIndex : r.ColumnNumber = 0
        customGrid_1.CurrentCell = r : customGrid_1.Select(r.RowNumber) : Button1.Focus()
    End Sub
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        mSelectedRow = Nothing : Me.Dispose(True)
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Focus moves to the grid first so the key sent through Keysend reaches the grid and not
        ' the button.
        Me.customGrid_1.Focus() : Keysend.Sendkey(p.a(155744246), 0)
    End Sub
    'SubrutinaFunction para calcular espacio de columnas
    Private Sub SpaceColumns()
        Dim wsum, ic, nc, iw, itot As Integer
        nc = CType(Me.customGrid_1.DataSource, DataTable).Columns.Count
        nc = Me.mColumnCount
        ' Scrollbar width is reserved only while the vertical scrollbar is visible, and a further
        ' 4 pixels are held back.
        iw = IIf(Me.customGrid_1.VerticalScrollBarVisible, _
        SystemInformation.VerticalScrollBarWidth, 0)
        itot = Me.customGrid_1.ClientSize.Width - iw - 4
        ' A visible row header counts as space already used.
        wsum = IIf(Me.customGrid_1.TableStyles(0).RowHeadersVisible, _
        Me.customGrid_1.TableStyles(0).RowHeaderWidth, 0)
        'suma el ancho de todas menos la ultima
        For ic = 0 To nc - 2
            wsum += Me.customGrid_1.TableStyles(0).GridColumnStyles(ic).Width
        Next
        ' Example: itot 396, header 20, first columns 100 and 150 give wsum 270, so the last
        ' column becomes 126. When the other columns already fill the space, the last column keeps
        ' its width.
        If wsum < itot Then
            Me.customGrid_1.TableStyles(0).GridColumnStyles(nc - 1).Width = (itot - wsum)
        End If
    End Sub
    '--------------------------
    Private Sub ColumnsWith()
        ' ColumnsWith calls GetColumnWidth for each index below mColumnCount; what it relies on is
        ' the widths that call sets, since the itot total stays local.
        Dim lw, nf As Integer
        Dim itot As Double = 0
        nf = Me.customGrid_1.DataSource.Rows.Count
        For lw = 0 To (Me.mColumnCount - 1)
            itot += Me.GetColumnWidth(lw)
        Next lw
    End Sub
    'FUNCIONES-----------------------------------------------
    Private Function GetColumnWidth(ByVal index As Integer) As Double
        Dim gr As System.Drawing.Graphics
        Dim sf As System.Drawing.StringFormat
        Dim sz As SizeF
        Dim ir, w As Integer : w = 0
        Dim nf = mData.Rows.Count
        Dim cfield As String = Me.customGrid_1.TableStyles(0).GridColumnStyles(index).MappingName
        gr = System.Drawing.Graphics.FromHwnd(Me.customGrid_1.Handle)
        sf = New StringFormat(StringFormat.GenericTypographic)
        ' The header text is measured first, and the width then grows only for wider cells, plus
        ' 10 pixels of padding. Example: header 40, cells 35 and 62 give 72. The layout width of
        ' 500 caps wrapping.
        sz = gr.MeasureString(mData.Columns(index).ColumnName, Me.customGrid_1.Font, 500, sf)
        w = CType(sz.Width, Integer)
        For ir = 0 To (nf - 1)
            sz = gr.MeasureString(mData.Rows(ir)(cfield).ToString(), Me.customGrid_1.Font, 500, sf)
            If sz.Width > w Then
                w = CType(sz.Width + 10, Integer)
            End If
        Next ir
        gr.Dispose()
        sf.Dispose()
        Me.customGrid_1.TableStyles(0).GridColumnStyles(index).Width = (w)
        ' The returned value is 10 more than the width actually stored on the column.
        Return (w + 10)
    End Function
    Private Sub HeaderClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MessageBox.Show(p.a(155744222))
    End Sub
    Private Sub customGrid_1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim tnow As DateTime = DateTime.Now
        ' Only a click that arrives within one double-click interval of loading shows the message.
        If tnow >= (mLoadTime.AddMilliseconds(SystemInformation.DoubleClickTime)) Then Exit Sub
        MessageBox.Show(p.a(155744200))
    End Sub
    Private Sub CustomGrid__GridEnterPressed_(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles customGrid_1.GridEnterPressed_
        ' DialogResult is set to OK before disposing, so the caller sees OK along with
        ' SelectedRow.
        mSelectedRow = Me.customGrid_1.RowSelected : Me.DialogResult = DialogResult.OK : MyBase.Dispose()
    End Sub
End Class
End Namespace
