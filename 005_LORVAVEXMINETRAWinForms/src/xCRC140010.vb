Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects

''' <summary>
''' The editor of one campaign, opened by the campaign list xCRC130010 with BaseObject set: a new
''' CLS_CampainInfo to add one, the focused row to change it. OK saves it through CLS_CampainBAL.
''' Its caller reads BaseObject and ShowDialog's result.
''' </summary>
Public Class xCRC140010
    Inherits System.Windows.Forms.Form

    Public Property BaseObject As CLS_CampainInfo
    Friend WithEvents ButtonOK As New Button With {.Text = "Aceptar"}
    Friend WithEvents ButtonCancel As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}
    Friend WithEvents txtName As New TextBox With {.Dock = DockStyle.Fill}
    Friend WithEvents txtDescription As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True}

    Public Sub New()
        Text = "Campaña"
        Size = New Drawing.Size(460, 220)
        StartPosition = FormStartPosition.CenterParent
        Dim grid As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .RowCount = 3}
        grid.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 100))
        grid.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        grid.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
        grid.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
        grid.RowStyles.Add(New RowStyle(SizeType.Absolute, 36))
        grid.Controls.Add(New Label With {.Text = "Nombre"}, 0, 0) : grid.Controls.Add(txtName, 1, 0)
        grid.Controls.Add(New Label With {.Text = "Descripción"}, 0, 1) : grid.Controls.Add(txtDescription, 1, 1)
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.RightToLeft}
        buttons.Controls.Add(ButtonCancel) : buttons.Controls.Add(ButtonOK)
        grid.Controls.Add(buttons, 1, 2)
        Controls.Add(grid)
        AcceptButton = ButtonOK
        CancelButton = ButtonCancel
    End Sub

    Private Sub xCRC140010_Load(sender As Object, e As EventArgs) Handles Me.Load
        If BaseObject Is Nothing Then BaseObject = New CLS_CampainInfo
        txtName.Text = BaseObject.Name
        txtDescription.Text = BaseObject.Description
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Try
            If String.IsNullOrWhiteSpace(txtName.Text) Then
                MessageBox.Show("El nombre de la campaña es requerido.")
                Return
            End If
            BaseObject.Name = txtName.Text.Trim
            BaseObject.Description = txtDescription.Text.Trim
            CLS_CampainBAL.Save(BaseObject)
            DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("[xCRC140010][ButtonOK_Click][Error: {0}]", ex.Message))
        End Try
    End Sub
End Class
