' A modal dialog that, on its first activation, copies its title into the status label, and closes
' with an OK result when the export button is pressed.
Partial Public NotInheritable Class ModeSelectionDialog
   Inherits LORVAVEX.MINETRA.WinForms.frm_eBook_Grl2

#Region "Métodos"
   Public Sub New()
      ' Llamada requerida por el diseñador.
      InitializeComponent()

      ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
   End Sub
#End Region

#Region "Eventos x Controles"

   Private Sub OK_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
      ' bInicio is cleared at once so the setup runs only on the first activation, not each time
      ' the form regains focus.
      If bInicio Then
         bInicio = False

         If bContinua Then
            Try
               ' bContinua stays false while the block runs and is reset in Finally, along with
               ' the cursor, even after an error.
               bContinua = False
               Me.Cursor = Cursors.WaitCursor
               tslFormName.Text = Me.Text

            Catch ex As Exception
               MessageBox.Show(_ERR_ACCESO_DATOS & ex.Message)

            Finally
               Me.Cursor = Cursors.[Default]
               bContinua = True

            End Try

         End If

      End If

   End Sub

   Private Sub cmdExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportar.Click
      ' The caller of ShowDialog reads this OK result once Close ends the dialog.
      Me.DialogResult = Windows.Forms.DialogResult.OK
      Me.Close()
   End Sub

#End Region

End Class
