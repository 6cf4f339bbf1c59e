Namespace eBook.Forms
    ''' <summary>
    ''' Creates or edits one visual menu for its caller
    ''' (xEBD350010: "Crear" opens it empty, "Editar" with MenuVisualInfo set, and reloads its list on OK)
    ''' over CLS_MenuVisualInfo: key, name, description and background picture, saved through
    ''' CLS_MenuVisualBAL.
    ''' </summary>
    Public Class xEBD360010
        Inherits System.Windows.Forms.Form

        Public Property MenuVisualInfo As CLS_MenuVisualInfo

        Friend txtClave As New TextBox With {.Dock = DockStyle.Top}
        Friend txtNombre As New TextBox With {.Dock = DockStyle.Top}
        Friend txtDescripcion As New TextBox With {.Dock = DockStyle.Top}
        Friend WithEvents btnImagen As New Button With {.Text = "Imagen...", .Dock = DockStyle.Top}
        Friend WithEvents btnAceptar As New Button With {.Text = "Aceptar", .Dock = DockStyle.Bottom}
        Friend btnCancelar As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom}

        Public Sub New()
            Me.Name = "xEBD360010"
            Me.ClientSize = New Size(360, 180)
            Me.StartPosition = FormStartPosition.CenterParent
            Me.Controls.AddRange({btnImagen, txtDescripcion, txtNombre, txtClave, btnCancelar, btnAceptar})
            Me.AcceptButton = btnAceptar
            Me.CancelButton = btnCancelar
        End Sub

        Private Sub xEBD360010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            If MenuVisualInfo Is Nothing Then MenuVisualInfo = New CLS_MenuVisualInfo
            txtClave.Text = MenuVisualInfo.Clave
            txtNombre.Text = MenuVisualInfo.Nombre
            txtDescripcion.Text = MenuVisualInfo.Descripcion
        End Sub

        Private Sub btnImagen_Click(sender As Object, e As EventArgs) Handles btnImagen.Click
            Using dlg As New OpenFileDialog
                If dlg.ShowDialog(Me) = DialogResult.OK Then
                    MenuVisualInfo.Imagen = IO.File.ReadAllBytes(dlg.FileName)
                    MenuVisualInfo.NombreImagen = IO.Path.GetFileName(dlg.FileName)
                End If
            End Using
        End Sub

        Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
            Try
                MenuVisualInfo.Clave = txtClave.Text
                MenuVisualInfo.Nombre = txtNombre.Text
                MenuVisualInfo.Descripcion = txtDescripcion.Text
                Call New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_MenuVisualBAL().Save(MenuVisualInfo)
                Me.DialogResult = DialogResult.OK
            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End Sub

    End Class
End Namespace
