' The choice of one of a book's signature cycles, for CTRL_BookCapture's signing.
' The cycles (CicloDAtaTable, rows of CLS_CicloDeFirmasBAL.GetCiclosByBookId) are listed; OK gives the chosen CicloId.
Namespace eBOOK
Public Class frm_SelectCiclo
    Inherits System.Windows.Forms.Form

    Private WithEvents dgvCiclos As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False}
    Private WithEvents btnOK As New Button With {.Text = "Aceptar", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}

    Public Property CicloDAtaTable As DataTable

    ''' <summary>The chosen cycle's id (its NUM_DOC), 0 when none is chosen.</summary>
    Public ReadOnly Property CicloId As Integer
        Get
            If dgvCiclos.CurrentRow Is Nothing OrElse CicloDAtaTable Is Nothing OrElse Not CicloDAtaTable.Columns.Contains(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.FieldName.Id) Then Return 0
            Return CInt(Val(dgvCiclos.CurrentRow.Cells(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.FieldName.Id).Value))
        End Get
    End Property

    Public Sub New()
        Me.Controls.Add(dgvCiclos)
        Me.Controls.Add(btnOK)
        Me.AcceptButton = btnOK
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        dgvCiclos.DataSource = CicloDAtaTable
        MyBase.OnLoad(e)
    End Sub
End Class
End Namespace
