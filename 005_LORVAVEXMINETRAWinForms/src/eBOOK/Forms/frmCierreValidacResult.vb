' The window that lists what stops a period close (xEBD220010: receipts not posted, consolidated
' companies behind); msjeValidacion is shown read-only.
Namespace eBook.Forms
    Public Class frmCierreValidacResult
        Inherits System.Windows.Forms.Form
        Friend WithEvents MessageTextBox As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both}

        Public Sub New()
            Text = "Validación del cierre"
            ClientSize = New Size(600, 300)
            Controls.Add(MessageTextBox)
        End Sub

        Public Property msjeValidacion As String
            Get
                Return MessageTextBox.Text
            End Get
            Set(value As String)
                MessageTextBox.Text = value
            End Set
        End Property
    End Class
End Namespace
