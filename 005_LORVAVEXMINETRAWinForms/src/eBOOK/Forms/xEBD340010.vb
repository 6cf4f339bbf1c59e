' The account dialog of the fiscal year close (xEBD220010 shows it when the period closed is December):
' the account typed is SelectedAccount, OK goes on,
' Cancel stops the close.
Namespace eBook.Forms
    Public Class xEBD340010
        Inherits System.Windows.Forms.Form
        Friend WithEvents AccountTextBox As New TextBox With {.Dock = DockStyle.Top}
        Friend WithEvents OkButton As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Left}
        Friend WithEvents CancelButton1 As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right}

        Public Sub New()
            Text = "Cuenta de resultados"
            ClientSize = New Size(300, 60)
            Controls.AddRange(New Control() {OkButton, CancelButton1, AccountTextBox})
            AcceptButton = OkButton
            CancelButton = CancelButton1
        End Sub

        Public ReadOnly Property SelectedAccount As String
            Get
                Return AccountTextBox.Text.Trim()
            End Get
        End Property
    End Class
End Namespace
