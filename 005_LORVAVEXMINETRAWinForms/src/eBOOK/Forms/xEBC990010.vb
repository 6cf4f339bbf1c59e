' Form that shows a wait cursor and status message while loading, then resets both; its button
' closes it with a Yes result.
Namespace eBook.Forms
Public Class xEBC990010


    Private Sub xEBC990010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            If bEnableEvents Then
                ' Both flags stay cleared until the Finally block sets them back, even if loading
                ' throws, which blocks re-entry.
                bEnableEvents = False
                SetProgramMessage(clsLanguageManager.GetMessageForId(990011))
                Me.Cursor = Cursors.WaitCursor
                Try
                Finally
                    bStart = True
                    bEnableEvents = True
                    SetProgramMessage(String.Empty)
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If

    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' A caller using ShowDialog receives Yes.
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub
End Class
End Namespace
