' xEBC890010: the editor of one subset of an integrator (CLS_SubConjuntosIntegradorInfo), opened by xEBC880010 to add
' or change one and reloading its list on OK. Like its sibling xEBC890020, it is
' a choice among the subsets (CLS_SubSet's help table, text in
' column 1 and key in column 2), saved through CLS_SubConjuntosIntegradorBAL.
Namespace eBook.Forms
Public Class xEBC890010
    Inherits System.Windows.Forms.Form

    Public Property SubConjuntosIntegradorInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubConjuntosIntegradorInfo

    Friend WithEvents cboSubset As New ComboBox With {.Name = "cboSubset", .DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Top}
    Friend WithEvents btnSave As New Button With {.Name = "btnSave", .Text = "Guardar", .Dock = DockStyle.Bottom}
    Friend WithEvents btnCancel As New Button With {.Name = "btnCancel", .Text = "Cancelar", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Controls.AddRange(New Control() {cboSubset, btnSave, btnCancel})
        CancelButton = btnCancel
        Name = "xEBC890010"
        ClientSize = New Size(400, 120)
    End Sub

    Private Sub xEBC890010_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim Subsets As DataTable = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet().GetSimpleHelpTable()
            cboSubset.DisplayMember = Subsets.Columns(1).ColumnName
            cboSubset.ValueMember = Subsets.Columns(2).ColumnName
            cboSubset.DataSource = Subsets
            If SubConjuntosIntegradorInfo IsNot Nothing AndAlso SubConjuntosIntegradorInfo.SubconjuntoId > 0 Then cboSubset.SelectedValue = SubConjuntosIntegradorInfo.SubconjuntoId
        Catch ex As Exception
            MessageBox.Show(String.Format("Error cargando las opciones: {0}", ex.Message), My.Resources.ResourceEBook.TitleMessageApplication, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If cboSubset.SelectedValue Is Nothing Then
            MessageBox.Show("El subconjunto no puede estar vacío.")
            Exit Sub
        End If
        Try
            SubConjuntosIntegradorInfo.SubconjuntoId = CInt(cboSubset.SelectedValue)
            SubConjuntosIntegradorInfo.SubconjuntoName = cboSubset.Text
            Call New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubConjuntosIntegradorBAL().Save(SubConjuntosIntegradorInfo)
            DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("Error guardando los datos: {0}", ex.Message), My.Resources.ResourceEBook.TitleMessageApplication, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
End Namespace
