Namespace eBook.Forms
    ''' <summary>
    ''' Editor of one button of a visual menu for its caller
    ''' (xEBD380010, which opens it on a double click with MenuVisualBotonInfo set and, on OK, shows the
    ''' button's new name or picture): the button's name, description, kind, colour and menu option.
    ''' </summary>
    Public Class xEBD390010
        Inherits System.Windows.Forms.Form

        Public Property MenuVisualBotonInfo As CLS_MenuVisualBotonInfo

        Friend txtNombre As New TextBox With {.Dock = DockStyle.Top}
        Friend txtDescripcion As New TextBox With {.Dock = DockStyle.Top}
        Friend cmbTipoBoton As New ComboBox With {.Dock = DockStyle.Top, .DropDownStyle = ComboBoxStyle.DropDownList}
        Friend cmbColorFoco As New ComboBox With {.Dock = DockStyle.Top, .DropDownStyle = ComboBoxStyle.DropDownList}
        Friend numIdOpcion As New NumericUpDown With {.Dock = DockStyle.Top, .Maximum = Integer.MaxValue}
        Friend WithEvents btnAceptar As New Button With {.Text = "Aceptar", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
        Friend btnCancelar As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom}

        Public Sub New()
            Me.Name = "xEBD390010"
            Me.ClientSize = New Size(320, 200)
            Me.StartPosition = FormStartPosition.CenterParent
            cmbTipoBoton.Items.AddRange({CLS_MenuVisualBotonInfo.eTipoBoton.Boton, CLS_MenuVisualBotonInfo.eTipoBoton.Foco, CLS_MenuVisualBotonInfo.eTipoBoton.Link})
            For Each c As CLS_MenuVisualBotonInfo.eColorFoco In [Enum].GetValues(GetType(CLS_MenuVisualBotonInfo.eColorFoco))
                If Not cmbColorFoco.Items.Contains(c) Then cmbColorFoco.Items.Add(c)
            Next
            Me.Controls.AddRange({numIdOpcion, cmbColorFoco, cmbTipoBoton, txtDescripcion, txtNombre, btnCancelar, btnAceptar})
            Me.AcceptButton = btnAceptar
            Me.CancelButton = btnCancelar
        End Sub

        Private Sub xEBD390010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            If MenuVisualBotonInfo Is Nothing Then MenuVisualBotonInfo = New CLS_MenuVisualBotonInfo
            With MenuVisualBotonInfo
                txtNombre.Text = .Nombre
                txtDescripcion.Text = .Descripcion
                cmbTipoBoton.SelectedItem = .TipoBoton
                cmbColorFoco.SelectedItem = .ColorFoco
                numIdOpcion.Value = Math.Max(0, .IdOpcion)
            End With
        End Sub

        Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
            With MenuVisualBotonInfo
                .Nombre = txtNombre.Text
                .Descripcion = txtDescripcion.Text
                If cmbTipoBoton.SelectedItem IsNot Nothing Then .TipoBoton = CType(cmbTipoBoton.SelectedItem, CLS_MenuVisualBotonInfo.eTipoBoton)
                If cmbColorFoco.SelectedItem IsNot Nothing Then .ColorFoco = CType(cmbColorFoco.SelectedItem, CLS_MenuVisualBotonInfo.eColorFoco)
                .IdOpcion = CInt(numIdOpcion.Value)
            End With
        End Sub

    End Class
End Namespace
