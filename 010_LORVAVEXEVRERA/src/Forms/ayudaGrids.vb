Namespace Forms
    ' The grid set-up and key handlers that the look-up dialogs call and their files lack. Each
    ' dialog shows the columns named by its Campo properties, headed by its Titulo properties.

    Partial Public Class ayuda
        ''' <summary>One read-only text column per non-empty Campo; mColumnCount counts them.</summary>
        Private Sub SetTableStyle()
            Me.mColumnCount = LookUpGridStyle.Apply(Me.customGrid_1, Me.mData,
                New String() {mCampo1, mCampo2, mCampo3, mCampo4}, New String() {mTitulo1, mTitulo2, mTitulo3, mTitulo4})
        End Sub
    End Class

    Partial Public Class ayudaF4x
        Private Sub setTableStyle()
            Me.mNumColumnas = LookUpGridStyle.Apply(Me.DataGrid1, Me.mTabla, Me.mCampos, Me.mTitulos)
        End Sub

        ''' <summary>
        ''' Enter takes the current row; the arrow keys move through the rows while typing.
        ''' </summary>
        Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
            LookUpGridStyle.MoveOrAccept(Me.DataGrid1, Me.mTabla.DefaultView.Count, e, AddressOf Me.setRowSelected)
        End Sub
    End Class

    Partial Public Class ayudaF4x__CxC
        ''' <summary>One read-only text column per non-empty Campo; ncamposoc counts them.</summary>
        Private Sub InicializarGrid()
            Dim campos() As String = {vcampo1, vcampo2, vcampo3, vcampo4, vcampo5, vcampo6}
            For i As Integer = 0 To campos.Length - 1
                VectCampos(i) = campos(i)
            Next
            Me.ncamposoc = LookUpGridStyle.Apply(Me.DataGrid, fDataSource, campos, vectTitulos)
        End Sub

        Private Sub txtValor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            LookUpGridStyle.MoveOrAccept(Me.DataGrid, fDataSource.DefaultView.Count, e, AddressOf Me.ehecho)
        End Sub
    End Class

    Partial Public Class ayudaMultiplex
        ''' <summary>One list column per non-empty Campo, headed by its Titulo.</summary>
        Private Sub CargarColumnas()
            Dim campos() As String = {_campo1, _campo2, _campo3, _campo4}
            Dim titulos() As String = {_titulo1, _titulo2, _titulo3, _titulo4}
            Me.lstMult.View = View.Details
            Me.lstMult.CheckBoxes = True
            Me.lstMult.Columns.Clear()
            iContCampos = 0
            For i As Integer = 0 To campos.Length - 1
                If Not String.IsNullOrEmpty(campos(i)) Then
                    Dim titulo As String = If(String.IsNullOrEmpty(titulos(i)), campos(i), titulos(i))
                    Me.lstMult.Columns.Add(titulo, CInt(AnchoColumna(campos(i), titulo)))
                    iContCampos += 1
                End If
            Next
        End Sub
    End Class

    Friend NotInheritable Class LookUpGridStyle
        ''' <summary>
        ''' Replaces the grid's table style with one read-only column per non-empty field of the
        ''' table, in order, and returns how many there are.
        ''' </summary>
        Public Shared Function Apply(ByVal grid As DataGrid, ByVal table As DataTable, ByVal campos() As String, ByVal titulos() As String) As Integer
            Dim style As New DataGridTableStyle With {.MappingName = table.TableName}
            For i As Integer = 0 To campos.Length - 1
                If Not String.IsNullOrEmpty(campos(i)) AndAlso table.Columns.Contains(campos(i)) Then
                    Dim titulo As String = If(titulos IsNot Nothing AndAlso i < titulos.Length, titulos(i), Nothing)
                    style.GridColumnStyles.Add(New DataGridTextBoxColumn With {.MappingName = campos(i),
                        .HeaderText = If(String.IsNullOrEmpty(titulo), campos(i), titulo), .ReadOnly = True, .NullText = String.Empty})
                End If
            Next
            grid.TableStyles.Clear()
            grid.TableStyles.Add(style)
            Return style.GridColumnStyles.Count
        End Function

        Public Shared Sub MoveOrAccept(ByVal grid As DataGrid, ByVal rows As Integer, ByVal e As KeyEventArgs, ByVal accept As Action)
            Select Case e.KeyCode
                Case Keys.Enter
                    accept()
                    e.Handled = True
                Case Keys.Down
                    If grid.CurrentRowIndex < rows - 1 Then grid.CurrentRowIndex += 1
                    e.Handled = True
                Case Keys.Up
                    If grid.CurrentRowIndex > 0 Then grid.CurrentRowIndex -= 1
                    e.Handled = True
            End Select
        End Sub
    End Class
End Namespace
