' Form whose constructor fills the status strip with the form name, the application product
' version and, when a global user is set, that user's name, then clears the message label;
' pressing Escape closes the form, with a flag guarding the key handler against re-entry.
Imports System.Windows
Imports Microsoft.VisualBasic.CompilerServices
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL

Partial Public Class frm_eBook_Cambios

    Protected bInicio As Boolean = True

    ''' <summary>
    ''' Cleared while a key press is handled and restored in Finally, so a key event arriving
    ''' mid-handling is skipped rather than processed again.
    ''' </summary>
    Protected bContinua As Boolean = True

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.LoadInitialization()

    End Sub

#Region " Initalization Form "

    Private Sub LoadInitialization()

        Try

            Me.tslFormName.Text = Me.Name
            Me.tslVersion.Text = Windows.Forms.Application.ProductVersion

            ' With no global user set, the user name label keeps whatever text it already had.
            If [GLOBAL].gUsuario IsNot Nothing Then
                Me.tslUserName.Text = [GLOBAL].gUsuario.Nombre
            End If

            Me.tslProgramMessage.Text = String.Empty


        Catch ex As Exception
            MessageBox.Show("Error al cargar la información Inicial de la forma: " & ex.Message)
            Return
        End Try

    End Sub

#End Region

#Region " Eventos del Formulario "

    Private Sub FRM_KeyDown(ByVal sender As Object, ByVal e As Forms.KeyEventArgs) Handles Me.KeyDown

        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                Select Case e.KeyCode
                    Case Keys.Escape
                        Me.Close()
                End Select

            Catch ex As Exception
                MessageBox.Show("Frm_KeyDown " & Chr(13) & ex.TargetSite.Name & ": " & ex.Message, "Error desconocido", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If

    End Sub

#End Region

End Class
