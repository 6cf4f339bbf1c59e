''' <summary>
''' Extends the WinForms DataGrid, late-bound to a DataView, with a right-click menu for deleting or
''' inserting rows and automatic numbering of an "Indice" column. A right click stores the row under
''' the pointer in riga1, which the Delete and Insert menu handlers then read, so both act on the
''' row last right-clicked. Inserted rows take an Indice one below the clicked row. A row typed into
''' the grid's new-row line gets RICAVA_CAMPO plus 100 when the current cell changes. Errors are
''' caught and mostly reported in message boxes.
''' </summary>
Public NotInheritable Class OrderedDataGrid
    Inherits System.Windows.Forms.DataGrid

    Public Title As String
    Private menuX As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' Row index under the last right click; the menu handlers receive no position of their own, so
    ''' they read it from here.
    ''' </summary>
    Private riga1 As Integer

    Sub New()
        MyBase.New()
        menuX = New System.Windows.Forms.ContextMenu
    End Sub

    Private Sub Delete(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' riga1 is a view index but is checked against the table's row count before the row is
            ' fetched through the view.
            If riga1 < DataSource.Table.Rows.Count Then
                Try
                    Dim dr As DataRow = DataSource.Item(riga1).Row
                    If MessageBox.Show("Sei sicuro di voler cancellare la riga selezionata?", "Conferma Cancellazione", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then 'Se cliccato si esegue il comando
                        ' Delete marks the row deleted, so it drops out of the current rows that
                        ' RICAVA_CAMPO sorts.
                        dr.Delete() 'delete = cancella il record
                    End If
                Catch q As Exception
                End Try
            End If
        Catch gr As Exception
            MessageBox.Show(gr.Message, gr.Message)
        End Try
    End Sub

    Private Sub Insert(ByVal sender As Object, ByVal e As EventArgs)
        Dim dr As DataRow

        Try
            If riga1 < DataSource.Count Then
                Try
                    ' The new row takes one less than this value. For example, a clicked Indice of
                    ' 5 gives 4, so ordering by Indice places it just before the clicked row.
                    Dim i As Integer = CType(DataSource.Item(riga1).Row, DataRow)("Indice")
                    dr = DataSource.Table.NewRow
                    dr("Lista_Dati") = String.Empty
                    dr("NP_artic") = String.Empty
                    dr("c_artic") = String.Empty
                    dr("Indice") = i - 1
                    ' The three text columns are set to empty strings, and InsertAt puts the row
                    ' at the clicked position in the table's collection.
                    DataSource.Table.Rows.InsertAt(dr, riga1)
                Catch ex As Exception
                    MessageBox.Show("Durante l'inserimento della riga è avvenuto il seguente errore: " & vbCrLf & "Messaggio: " & ex.Message, "Si è verificato un errore imprevisto", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show("PRIMA RIGA MESSAGGIO ATTENZIONE" & ex.TargetSite.Name.Trim & vbCrLf & "Messaggio: " & ex.Message, "Si è verificato un errore imprevisto", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub personalizzazioni_grigliaSobilanciati_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.CurrentCellChanged
        Try
            If CurrentRowIndex >= 0 Then
                ' Only the uncommitted new-line row is numbered, and only while its Indice is
                ' still empty, so later cell changes leave it alone.
                If DataSource.Item(CurrentRowIndex).IsNew Then
                    If IsDBNull(DataSource.Item(CurrentRowIndex).Row("Indice")) OrElse DataSource.Item(CurrentRowIndex).Row("Indice") Is Nothing Then
                        ' If the smallest positive Indice is 3, the new row gets 103. With no
                        ' rows, or a smallest value that is not positive, it gets 100.
                        DataSource.Item(CurrentRowIndex).Row("Indice") = Me.RICAVA_CAMPO + 100
                    End If
                End If
            End If
        Catch KIA As Exception
            MessageBox.Show("Durante l'eliminazione della riga è avvenuto il seguente errore generico nella funzione: " & KIA.TargetSite.Name.Trim & vbCrLf & "Messaggio: " & KIA.Message, "Si è verificato un errore imprevisto", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub personalizzazioni_griglia_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Dim hti As DataGrid.HitTestInfo
        hti = Me.HitTest(e.X, e.Y)

        If (e.Button = MouseButtons.Right) Then
            ' Highlights the row while the menu is open; UnSelect below clears the highlight once
            ' Show returns.
            Me.Select(hti.Row)
            riga1 = hti.Row
            ' Items are cleared and re-added on each right click, so the reused menu never
            ' accumulates duplicate entries.
            menuX.MenuItems.Clear()
            menuX.MenuItems.Add("ELIMINAZIONE RIGA", New System.EventHandler(AddressOf Me.Delete))
            menuX.MenuItems(0).DefaultItem = True
            menuX.MenuItems.Add("INSERIMENTO RIGA", New System.EventHandler(AddressOf Me.Insert))
            menuX.Show(sender, sender.PointToClient(MousePosition))

            Me.UnSelect(hti.Row)
        End If
    End Sub

    Private Function RICAVA_CAMPO() As Integer
        Dim ordinamento As System.Data.DataRow()
        Try
            ' The empty filter selects every current (not deleted) row, sorted ascending by
            ' Indice, so element 0 holds the smallest value.
            ordinamento = CType(Me.DataSource, DataView).Table.Select(String.Empty, "Indice", DataViewRowState.CurrentRows)
            If (ordinamento.Length > 0) Then
                If IsDBNull(ordinamento(0).Item("Indice")) = False AndAlso IsNumeric(ordinamento(0).Item("Indice")) AndAlso CInt(ordinamento(0).Item("Indice")) > 0 Then
                    Return ordinamento(0).Item("Indice")
                Else
                    Return 0
                End If
            Else
                Return 0
            End If
        Catch GEE As Exception
            ' After the message, the function ends without a Return, so the caller receives 0.
            MessageBox.Show("Durante l'ordinamento è avvenuto il seguente errore generico nella funzione: " & GEE.TargetSite.Name & vbCrLf & "Messaggio: " & GEE.Message, "Si è verificato un errore imprevisto", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

End Class
