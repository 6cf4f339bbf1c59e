' Edits a connection setting made of an enabled flag, a host name and a port. On load the form
' uses the supplied ConnectionInfo, or a new default one if none was given, and copies its values
' into the editors. Save validates the editors, writes the values back into that same object and
' sets DialogResult to OK. Cancel sets DialogResult to Cancel and leaves the object unchanged, so
' the caller should read ConnectionInfo only after an OK result.
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace Forms
Public Class ServerZeroClientConfig
    Public Property ConnectionInfo As CLS_ServerZeroClient.ConnectionInfo

    'region Events
    Private Sub ServerZeroClientConfig_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            If ConnectionInfo Is Nothing Then
                ' A default object here lets btnSave_Click write into ConnectionInfo without its
                ' own null check.
                ConnectionInfo = New CLS_ServerZeroClient.ConnectionInfo()
            End If

            ceEnabled.Checked = ConnectionInfo.Enabled
            txtHostName.Text = ConnectionInfo.HostName
            txtPort.Value = ConnectionInfo.Port

        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.Exception_Unhandled_ShowMessage, ex.Message), My.Resources.Application_Title,
                                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try
    End Sub

    Private Sub ceEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles ceEnabled.CheckedChanged
        Try
            ' The host and port layouts follow the check box, so they can be edited only while the
            ' connection is enabled, yet their values are still saved when it is disabled.
            lytHostName.Enabled = ceEnabled.Checked
            lytPort.Enabled = ceEnabled.Checked

        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.Exception_Unhandled_ShowMessage, ex.Message), My.Resources.Application_Title,
                                                     MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            btnSave.Focus()
            If IsValidForm() Then
                ConnectionInfo.Enabled = ceEnabled.Checked
                ConnectionInfo.HostName = txtHostName.Text.Trim()
                ' IsValidForm has already held the port to 0–65535, so a value such as 8080 is
                ' stored as 8080.
                ConnectionInfo.Port = Convert.ToInt32(txtPort.Value)

                ' When validation fails, DialogResult is left unset and the form stays open so the
                ' user can correct the focused field.
                Me.DialogResult = DialogResult.OK

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.EXC_SKS_OnSetSKSAction, ex.Message), My.Resources.Application_Title,
                                                     MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Try
            ' Values are copied back only in btnSave_Click, so cancelling keeps ConnectionInfo as
            ' it was.
            Me.DialogResult = DialogResult.Cancel
        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.Exception_Unhandled_ShowMessage, ex.Message), My.Resources.Application_Title,
                                                     MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try
    End Sub
    'end region


    'region Methods
    Private Function IsValidForm() As Boolean
        Try
            ' The checks stop at the first failure and focus the offending editor. A
            ' whitespace-only host name fails, and a port of 70000 fails. The thrown exception
            ' only carries the message to the Catch, which shows it and returns False.
            If String.IsNullOrWhiteSpace(txtHostName.Text) Then
                txtHostName.Focus()
                Throw New Exception(My.Resources.MsgHost_Name_Blank)

            ElseIf txtPort.Value < 0 OrElse txtPort.Value > 65535 Then
                txtPort.Focus()
                Throw New Exception(My.Resources.MsgPort_wrong_number)

            End If
            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.Application_Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try
    End Function
    'end region

End Class
End Namespace
