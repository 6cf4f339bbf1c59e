' The small choice list that a header field opens to move to another tab (BuildHeaderFieldXtraUserControl):
' the caller fills lstOptions and preselects one; the selection left when the dialog closes is the answer.
Namespace eBook.Forms
    Public Class frm_SmaillSimpleSelection
        Inherits DevExpress.XtraEditors.XtraForm

        Friend WithEvents lstOptions As New ListBox With {.Dock = DockStyle.Fill, .Name = "lstOptions"}
        Friend WithEvents btnAceptar As New Button With {.Dock = DockStyle.Bottom, .Name = "btnAceptar", .Text = "Aceptar", .DialogResult = DialogResult.OK}

        Public Sub New()
            Me.Controls.Add(Me.lstOptions)
            Me.Controls.Add(Me.btnAceptar)
            Me.AcceptButton = Me.btnAceptar
            Me.ClientSize = New Size(240, 260)
            Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
            Me.StartPosition = FormStartPosition.CenterParent
            Me.Name = "frm_SmaillSimpleSelection"
        End Sub

        Private Sub lstOptions_DoubleClick(sender As Object, e As EventArgs) Handles lstOptions.DoubleClick
            Me.DialogResult = DialogResult.OK
        End Sub
    End Class
End Namespace
