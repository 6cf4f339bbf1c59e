' Implements a dialog that lists rows from a DataTable in the checkbox ListView lstMult and lets
' the user tick several of them, with the result exchanged through the Seleccion property as
' semicolon-separated values of the Campo1 column. The caller sets DataSource, Campo1 to Campo4,
' the Titulo properties and optionally Seleccion before the form loads. Load then calls
' CargarColumnas followed by Cargar, which fills the list and pre-checks the rows already named in
' Seleccion. Accepting rebuilds Seleccion from the checked items and closes the form, so the
' caller reads Seleccion afterwards.
Namespace Forms

Public Class ayudaMultiplex

    Private iContador As Integer = 0
    Private strTitle() As String = New String(4) {}
    ''' <summary>
    ''' Slots 0 to 3 are filled by the Titulo1 to Titulo4 setters; the array has five slots, indices
    ''' 0 to 4.
    ''' </summary>
    Private strTitulos() As String = New String(4) {}
    Private iContCampos As Integer

#Region " Propiedades "

    Private _caption As String = String.Empty
    Public Property Caption() As String
        Get
            Return _caption
        End Get
        Set(ByVal Value As String)
            _caption = Value
            ' Also sets the form's title bar, so assigning Caption after the form is shown updates
            ' it at once.
            Me.Text = _caption
        End Set
    End Property

    Private _selectedRow As DataRow
    Public ReadOnly Property SelectedRow() As DataRow
        Get
            Return _selectedRow
        End Get
    End Property

    Private _dataSource As DataTable
    Public Property DataSource() As DataTable
        Get
            Return _dataSource
        End Get
        Set(ByVal Value As DataTable)
            _dataSource = Value
        End Set
    End Property

    Private _campo1 As String = String.Empty
    Public Property Campo1() As String
        Get
            Return _campo1
        End Get
        Set(ByVal Value As String)
            _campo1 = Value
        End Set
    End Property

    Private _titulo1 As String = String.Empty
    Public Property Titulo1() As String
        Get
            Return _titulo1
        End Get
        Set(ByVal Value As String)
            _titulo1 = Value
            strTitulos(0) = Value
        End Set
    End Property

    Private _campo2 As String = String.Empty
    Public Property Campo2() As String
        Get
            Return _campo2
        End Get
        Set(ByVal Value As String)
            _campo2 = Value
        End Set
    End Property
    Private _titulo2 As String = String.Empty
    Public Property Titulo2() As String
        Get
            Return _titulo2
        End Get
        Set(ByVal Value As String)
            _titulo2 = Value
            strTitulos(1) = Value
        End Set
    End Property


    Private _campo3 As String = String.Empty
    Public Property Campo3() As String
        Get
            Return _campo3
        End Get
        Set(ByVal Value As String)
            _campo3 = Value
        End Set
    End Property
    Private _titulo3 As String = String.Empty
    Public Property Titulo3() As String
        Get
            Return _titulo3
        End Get
        Set(ByVal Value As String)
            _titulo3 = Value
            strTitulos(2) = Value
        End Set
    End Property


    Private _campo4 As String = String.Empty
    Public Property Campo4() As String
        Get
            Return _campo4
        End Get
        Set(ByVal Value As String)
            _campo4 = Value
        End Set
    End Property
    Private _titulo4 As String = String.Empty
    Public Property Titulo4() As String
        Get
            Return _titulo4
        End Get
        Set(ByVal Value As String)
            _titulo4 = Value
            strTitulos(3) = Value
        End Set
    End Property

    Private _seleccion As String = String.Empty
    Public Property Seleccion() As String
        Get
            Return _seleccion
        End Get
        Set(ByVal Value As String)
            _seleccion = Value
        End Set
    End Property

#End Region

#Region " Metodos Privados"

    Private Sub ayudaMultiplex_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call CargarColumnas()
        Call Cargar()
    End Sub

    ''' <summary>
    ''' Unticks every item without closing the form; Seleccion is left unchanged until Aceptar is
    ''' clicked.
    ''' </summary>
    Private Sub btnQuitar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuitar.Click
        Try
            Dim a As ListViewItem
            For Each a In Me.lstMult.Items
                a.Checked = False
            Next
        Catch ex As System.Exception
            MessageBox.Show("Ocurrió un error al desmarcar los elementos. Nombre: " & ex.TargetSite.Name & " Mensaje: " & ex.Message, "Fallando", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    Private Sub btnAjuste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAjuste.Click
        Try
            Dim a As ListViewItem
            For Each a In Me.lstMult.Items
                a.Checked = False
            Next
        Catch ex As System.Exception
            MessageBox.Show("Ocurrió un error al desmarcar los elementos. Nombre: " & ex.TargetSite.Name & " Mensaje: " & ex.Message, "Fallando", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Try
            Dim s As String = String.Empty
            Dim c As Integer

            ' Seleccion is cleared before the checked items are read, so the comparison below is
            ' made against an empty value.
            Seleccion = String.Empty

            ' Checked items with blank text are skipped, and the first kept value gets no leading
            ' separator; checked items "A", blank and "C" give "A;C".
            For c = 0 To Me.lstMult.CheckedItems.Count - 1
                If Me.lstMult.CheckedItems(c).Text.Trim <> String.Empty Then s = s & IIf(s.Trim = String.Empty, Me.lstMult.CheckedItems(c).Text.Trim, ";" + Me.lstMult.CheckedItems(c).Text.Trim)
            Next

            ' Because Seleccion was just cleared, s is assigned whenever it holds non-blank text;
            ' with nothing usable checked, Seleccion stays empty.
            If s.Trim <> Me.Seleccion.Trim Then
                Seleccion = s
            End If

            Me.Close()
        Catch ex As System.Exception
            MessageBox.Show("Ocurrió un error al desmarcar los elementos. Nombre: " & ex.TargetSite.Name & " Mensaje: " & ex.Message, "Fallando", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

    End Sub

    Private Sub Cargar()
        Try
            ' Seleccion "A; B;;C" splits into "A", " B", "" and "C"; the empty entry is skipped
            ' below and " B" is trimmed so it matches a row whose Campo1 is "B".
            Dim ValoresSeleccion() As String = Split(Seleccion, ";")

            ' Rows are read in ascending Campo1 order and only current rows are included, so
            ' deleted rows never appear; a missing DataSource or Campo1 column ends up in the
            ' error message below.
            Dim x() As DataRow = (DataSource.Select(String.Empty, _campo1, DataViewRowState.CurrentRows))
            Dim itm As ListViewItem
            For Each row As DataRow In x
                itm = New ListViewItem(row.Item(_campo1).ToString.Trim)
                ' Columns 2 to 4 are added only when their field name is set, so the number of
                ' subitems per item follows how many Campo properties the caller filled.
                If _campo2 <> String.Empty Then itm.SubItems.Add(row.Item(_campo2).ToString.Trim)
                If _campo3 <> String.Empty Then itm.SubItems.Add(row.Item(_campo3).ToString.Trim)
                If _campo4 <> String.Empty Then itm.SubItems.Add(row.Item(_campo4).ToString.Trim)
                Dim i As Integer
                For i = 0 To ValoresSeleccion.Length - 1
                    If Not ValoresSeleccion(i) Is Nothing AndAlso ValoresSeleccion(i).Trim <> String.Empty Then
                        ' An item is checked when its trimmed Campo1 value equals any non-blank
                        ' selection entry, so duplicate entries in Seleccion have no extra effect.
                        If row.Item(_campo1).ToString.Trim = ValoresSeleccion(i).Trim Then
                            itm.Checked = True
                        End If
                    End If
                Next
                Me.lstMult.Items.Add(itm)
            Next
        Catch ex As System.Exception
            MessageBox.Show("Ocurrió un error al cargar el listview. Nombre: " & ex.TargetSite.Name & " Mensaje: " & ex.Message, "Fallando", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    ''' <summary>
    ''' Measures the width a column needs, taking the title as the minimum and widening for any
    ''' longer cell text; there is no error handling here, so a missing column or DataSource throws
    ''' to the caller.
    ''' </summary>
    Private Function AnchoColumna(ByVal campo As String, ByVal titulo As String) As Double
        Dim iTtlWdth As Integer = DataSource.Rows.Count
        Dim iTextWdth As Integer = 0
        Dim DrawAt As Graphics = Graphics.FromHwnd(Me.lstMult.Handle)
        Dim sf As StringFormat = New StringFormat(StringFormat.GenericTypographic)
        Dim m As Drawing.SizeF
        ' se establece el minimo... segun el titulo
        m = DrawAt.MeasureString(titulo, Me.lstMult.Font, 500, sf)
        iTextWdth = CInt(m.Width + 20)
        For i As Integer = 0 To iTtlWdth - 1
            m = DrawAt.MeasureString(DataSource.Rows(i).Item(campo).ToString, Me.lstMult.Font, 500, sf)
            ' The row width is compared against the padded value; with a title measuring 60 (80
            ' padded), a cell of 75 changes nothing and a cell of 95 raises it to 115.
            If m.Width > iTextWdth Then
                iTextWdth = CInt(m.Width + 20)
            End If
        Next
        DrawAt.Dispose()
        sf.Dispose()
        ' A further 20 is added on return, so the example above yields 135.
        Return CInt(iTextWdth + 20)
    End Function

#End Region

End Class

End Namespace
