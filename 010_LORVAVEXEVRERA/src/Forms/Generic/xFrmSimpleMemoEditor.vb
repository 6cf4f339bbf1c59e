' Memo-editing dialog that returns DialogResult.OK only after ValidateData passes; when
' IsMandatory is True, an editor value of Nothing shows a message and keeps the dialog open.
Namespace Forms.Generic
Public Class xFrmSimpleMemoEditor
    Public Property IsMandatory As Boolean

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not ValidateData() Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Function ValidateData() As Boolean
        Try
            If Me.IsMandatory AndAlso Me.MemoEdit1.EditValue Is Nothing Then
                MessageBox.Show("CAMPO OBLIGATORIO.")
                MemoEdit1.Focus()
                ' Exit Function returns the default False, so btnOK_Click stays open without
                ' setting OK.
                Exit Function
            End If
            Return True
        Catch ex As Exception
            ' After the message, an exception also returns False.
            MessageBox.Show(String.Format("[xFrmSimpleMemoEditor->ValidateData]{0}", ex.Message))
        End Try


    End Function
End Class
End Namespace
