' Proxy settings dialog that collects input through an embedded user control and closes with OK
' only when a server name was entered. Both handlers use the flags bStart and bEnableEvents to
' guard their work, show a wait cursor, and restore the flag, cursor and program message in
' Finally.
Imports System.Windows.Forms
Namespace Common.Forms
Public Class xProxyConfig
    Private Sub xProxyConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clearing bStart means this setup runs only on the first load while it stays False.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                ' Cleared during the work so events raised meanwhile skip their handlers; Finally
                ' sets it back.
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                Me.Text = DatosDeAplicacion.Codigo

                StatusMinetraXtraStatusBar.FormName = Me.Name

                Try
                    Me.ProxyConfigurationXtraUserControl1.txtProxyName.Focus()

                Catch ex As Exception
                    MessageBox.Show(String.Format("Error inesperado al abrir el formulario. {0}", ex.Message))
                Finally
                    SetProgramMessage(String.Empty)
                    bEnableEvents = True
                    Cursor = Cursors.Default

                End Try
            End If
        End If

    End Sub

    Private Sub butAplicar_Click(sender As Object, e As EventArgs) Handles butAplicar.Click
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor

            Try
                ' Null or empty text keeps the dialog open, but whitespace-only text is accepted
                ' as a name.
                If Not String.IsNullOrEmpty(Me.ProxyConfigurationXtraUserControl1.txtProxyName.Text) Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    MessageBox.Show("Debe especificar un servidor.", "!TOPE¡", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    ' Setting None keeps the form open after the warning so the user can correct
                    ' the field.
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    Me.ProxyConfigurationXtraUserControl1.txtProxyName.Focus()

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Error inesperado al intentar ejecutar la acción. {0}", ex.Message))

            Finally
                SetProgramMessage(String.Empty)
                bEnableEvents = True
                Cursor = Cursors.Default

            End Try

        End If

    End Sub

End Class
End Namespace
