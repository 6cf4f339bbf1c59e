Namespace Welravia.Forms
''' <summary>
''' Project switch dialog (opened by 007's main window and the login's project
''' switch): the caller fills Projects (CLS_Project.DeserializeProjects); OK returns the chosen
''' project in SelectedProject.
''' </summary>
Public Class xESP110011
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property Projects As List(Of CLS_ProjectInfo)
    Public Property SelectedProject As CLS_ProjectInfo

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub xESP110011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ProjectsListBox.Items.Clear()
        If Projects Is Nothing Then Exit Sub
        For Each p As CLS_ProjectInfo In Projects
            ProjectsListBox.Items.Add(String.Format("{0} - {1}", p.ProjectCode, p.ProjectName))
        Next
        If ProjectsListBox.Items.Count > 0 Then ProjectsListBox.SelectedIndex = 0
    End Sub

    Private Sub AcceptButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click, ProjectsListBox.DoubleClick
        If Projects Is Nothing OrElse ProjectsListBox.SelectedIndex < 0 Then Exit Sub
        SelectedProject = Projects(ProjectsListBox.SelectedIndex)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub InitializeComponent()
        Me.ProjectsListBox = New System.Windows.Forms.ListBox()
        Me.OkButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.ProjectsListBox.Location = New System.Drawing.Point(12, 12)
        Me.ProjectsListBox.Name = "ProjectsListBox"
        Me.ProjectsListBox.Size = New System.Drawing.Size(360, 200)
        Me.OkButton.Location = New System.Drawing.Point(216, 220)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Text = "Aceptar"
        Me.CancelButton1.DialogResult = DialogResult.Cancel
        Me.CancelButton1.Location = New System.Drawing.Point(297, 220)
        Me.CancelButton1.Name = "CancelButton1"
        Me.CancelButton1.Text = "Cancelar"
        Me.CancelButton = Me.CancelButton1
        Me.ClientSize = New System.Drawing.Size(384, 255)
        Me.Controls.AddRange(New Control() {Me.ProjectsListBox, Me.OkButton, Me.CancelButton1})
        Me.Name = "xESP110011"
        Me.Text = "Proyectos"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ProjectsListBox As System.Windows.Forms.ListBox
    Friend WithEvents OkButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelButton1 As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
