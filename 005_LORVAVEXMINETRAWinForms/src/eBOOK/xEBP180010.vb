' xEBP180010: lists the items of one cataloguing list, opened by xEBC760010's "Listar contratos por
' catalogación" button with the list's TaskList_Id. CLS_TaskList loads the list and its items.

Namespace eBook
Public Class xEBP180010
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgvContratos As System.Windows.Forms.DataGridView

    Public Property TaskList_Id As Integer

    Public Sub New()
        Me.dgvContratos = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        Me.dgvContratos.Dock = DockStyle.Fill
        Me.dgvContratos.ReadOnly = True
        Me.dgvContratos.AllowUserToAddRows = False
        Me.ClientSize = New System.Drawing.Size(640, 400)
        Me.Controls.Add(Me.dgvContratos)
        Me.Name = "xEBP180010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contratos por catalogación"
        Me.ResumeLayout(False)
    End Sub

    Private Sub xEBP180010_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Dim oTaskList As New CLS_TaskList(TaskList_Id)
            Me.Text = String.Format("Contratos por catalogación - {0}", oTaskList.Name)
            dgvContratos.DataSource = oTaskList.ListDetail
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
End Namespace
