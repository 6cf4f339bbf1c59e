''' <summary>
''' Shows the options of lsvOptions, a ListView, as check boxes, with buttons that check or uncheck
''' every item and an accept button that closes the form with an OK result. The two bulk handlers
''' share the bContinua flag. Each clears it while it runs and restores it afterwards, so a call
''' that arrives while one is running does nothing.
''' </summary>
Public Class frmSimpleMultipleHelp

    Private Sub btnMarcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcarTodos.Click
        Dim elemento As ListViewItem
        If bContinua Then
            Try
                Me.bContinua = False
                Me.Cursor = Cursors.WaitCursor
                If lsvOptions.Items IsNot Nothing Then
                    If lsvOptions.Items.Count > 0 Then
                        For Each elemento In lsvOptions.Items
                            elemento.Checked = True
                        Next
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error al marcar los items: " & ex.Message)
            Finally
                ' Finally restores the cursor and the flag even after an error. Without it,
                ' bContinua would stay False and both bulk buttons would stop responding.
                Me.Cursor = Cursors.Default
                Me.bContinua = True
            End Try
        End If
    End Sub

    Private Sub btnDesmarcar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuitarTodos.Click
        Dim elemento As ListViewItem
        If bContinua Then
            Try
                Me.bContinua = False
                Me.Cursor = Cursors.WaitCursor
                If lsvOptions.Items IsNot Nothing Then
                    If lsvOptions.Items.Count > 0 Then
                        For Each elemento In lsvOptions.Items
                            elemento.Checked = False
                        Next
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error al desmarcar los items: " & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                Me.bContinua = True
            End Try
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Setting DialogResult to OK lets a caller of ShowDialog tell acceptance apart from other
        ' ways of closing the form.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
