
Namespace DORVOVIK.Forms
''' <summary>
''' Password change of the user named by UserLogin (the console's "Cambiar contraseña" when the old
''' encryption is not forced). The current password must match the stored
''' one, and the new one, typed twice, is stored with CLS_USUARIO.SetPassword.
''' </summary>
Public Class xChangePassword

    Public Property UserLogin As String

    ''' <summary>Checks the three entries; returns the message to show, or String.Empty when they are valid.</summary>
    Public Function ValidateEntries(ByVal currentPassword As String, ByVal newPassword As String, ByVal confirmPassword As String) As String
        If String.IsNullOrEmpty(currentPassword) Then Return "Inserte su Contraseña actual"
        If String.IsNullOrEmpty(newPassword) Then Return "Inserte Contraseña nueva (en el primer campo)"
        If String.IsNullOrEmpty(confirmPassword) Then Return "Inserte Contraseña nueva (en el segundo campo)"
        If Not String.Equals(newPassword, confirmPassword) Then Return "Las nuevas contraseñas ingresadas no coinciden"
        Return String.Empty
    End Function

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Dim message As String = ValidateEntries(CurrentPasswordTextEdit.Text, NewPasswordTextEdit.Text, ConfirmPasswordTextEdit.Text)
        If message <> String.Empty Then
            MessageBox.Show(message, "ALERTA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Try
            If Not CLS_USUARIO.ExistUsuario_(UserLogin, CurrentPasswordTextEdit.Text) Then
                MessageBox.Show("Su clave actual no corresponde con la almacenada", "ALERTA", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            CLS_USUARIO.GetUsuaurioByLogin_(UserLogin).SetPassword(NewPasswordTextEdit.Text)
            MessageBox.Show("Ha cambiado la clave con exito!", "ALERTA", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DialogResult = DialogResult.OK
            Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CancelSimpleButton_Click(sender As Object, e As EventArgs) Handles CancelSimpleButton.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

End Class
End Namespace
