' Base form that fills its status strip with the form name and the global user's name when built,
' and closes itself on Escape, using a flag to skip key presses that arrive while one is still
' being handled.
Imports LORVAVEX.EVRERA.[GLOBAL]

Public Class frm_eBook_Grl2
    Protected bInicio As Boolean = True
    ''' <summary>
    ''' Stays False while a KeyDown is being handled, so nested key events are skipped; Finally sets
    ''' it back to True.
    ''' </summary>
    Protected bContinua As Boolean = True
    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because the status labels must already exist.
        InitControles()
    End Sub
    Private Sub InitControles()
        Try
            tslFormName.Text = Me.Name
            '* Colocamos en la barra de mensajes la versión del programa
            tslVersion.Text = ""
            '* Colocamos en la barra de mensajes el nombre del usuario
            '* que accesó al sistema
            If gUsuario IsNot Nothing Then
                tslUserName.Text = gUsuario.Nombre
            End If
            tslProgramMessage.Text = String.Empty
        Catch Ex As Exception
            ' The error is shown rather than rethrown, so construction still finishes.
            MessageBox.Show("" & Ex.Message)
        End Try
    End Sub
    Private Sub frm_Grl2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If bContinua = True Then
            Try
                bContinua = False
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                If e.KeyCode = Keys.Escape Then
                    Me.Close()
                End If
            Catch Ex As Exception
                MessageBox.Show( _
                "" & Ex.TargetSite.Name & "" & Ex.Message, _
                 "", _
                 MessageBoxButtons.OK, _
                 MessageBoxIcon.Error)
            Finally
                ' Runs even if Close throws, so the cursor and the flag are always restored.
                Me.Cursor = System.Windows.Forms.Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub
End Class
