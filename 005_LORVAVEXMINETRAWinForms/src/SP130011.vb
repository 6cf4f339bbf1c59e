''' <summary>
''' Projects report (opened by the sustainability query xESP130011, button "btnInfProyectos"): lists
''' the projects registered on this machine (CLS_Project.DeserializeProjects), one row each with its code, name,
''' creation date and comment.
''' </summary>
Public Class SP130011
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub SP130011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ProjectsListView.Items.Clear()
        Try
            Dim Projects As List(Of CLS_ProjectInfo) = New CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project().DeserializeProjects()
            If Projects Is Nothing Then Exit Sub
            For Each Project As CLS_ProjectInfo In Projects
                ProjectsListView.Items.Add(New ListViewItem(New String() {Project.ProjectCode, Project.ProjectName, Project.CreationDate.ToShortDateString(), Project.Comment}))
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("Error: {0}", ex.Message))
        End Try
    End Sub

    Private Sub InitializeComponent()
        Me.ProjectsListView = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        Me.ProjectsListView.Dock = DockStyle.Fill
        Me.ProjectsListView.View = View.Details
        Me.ProjectsListView.FullRowSelect = True
        Me.ProjectsListView.Columns.Add("Código", 90)
        Me.ProjectsListView.Columns.Add("Proyecto", 220)
        Me.ProjectsListView.Columns.Add("Creación", 90)
        Me.ProjectsListView.Columns.Add("Comentario", 200)
        Me.ProjectsListView.Name = "ProjectsListView"
        Me.ClientSize = New System.Drawing.Size(620, 320)
        Me.Controls.Add(Me.ProjectsListView)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "SP130011"
        Me.Text = "Proyectos"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ProjectsListView As System.Windows.Forms.ListView
End Class
