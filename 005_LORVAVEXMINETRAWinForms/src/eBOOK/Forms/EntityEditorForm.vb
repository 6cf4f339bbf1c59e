' The plain editor behind the record dialogs that the eBook screens open and no part holds
' (xEBA110012 helps, xEBC980010 alerts): the record's fields in a property grid; Accept saves it
' through the form's SaveEntity and returns OK, Cancel returns Cancel.
Namespace eBook.Forms
    Public MustInherit Class EntityEditorForm
        Inherits DevExpress.XtraEditors.XtraForm

        Friend WithEvents EntityPropertyGrid As PropertyGrid
        Friend WithEvents btnAceptar As Button
        Friend WithEvents btnCancelar As Button

        Protected Sub New(name As String)
            Me.EntityPropertyGrid = New PropertyGrid With {.Dock = DockStyle.Fill, .Name = "EntityPropertyGrid"}
            Me.btnAceptar = New Button With {.Text = "Aceptar", .Name = "btnAceptar", .Dock = DockStyle.Right}
            Me.btnCancelar = New Button With {.Text = "Cancelar", .Name = "btnCancelar", .Dock = DockStyle.Right, .DialogResult = DialogResult.Cancel}
            Dim ButtonsPanel As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
            ButtonsPanel.Controls.Add(Me.btnAceptar)
            ButtonsPanel.Controls.Add(Me.btnCancelar)
            Me.Controls.Add(Me.EntityPropertyGrid)
            Me.Controls.Add(ButtonsPanel)
            Me.AcceptButton = Me.btnAceptar
            Me.CancelButton = Me.btnCancelar
            Me.ClientSize = New Size(420, 480)
            Me.StartPosition = FormStartPosition.CenterParent
            Me.Name = name
        End Sub

        ''' <summary>The record being edited.</summary>
        Protected MustOverride ReadOnly Property Entity As Object

        ''' <summary>Stores the record; a negative result means it was not stored.</summary>
        Protected MustOverride Function SaveEntity() As Integer

        Private Sub EntityEditorForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            Me.EntityPropertyGrid.SelectedObject = Me.Entity
        End Sub

        Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
            Try
                If Me.SaveEntity() >= 0 Then
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
    End Class
End Namespace
