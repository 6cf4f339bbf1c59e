
Namespace DORVOVIK.Forms
''' <summary>
''' Projects a user may enter (opened by the user list xPWC270010, which fills
''' Projects from CLS_Project.DeserializeProjects and Iniciales from the focused user): one check per
''' project, ticked where CLS_ProjectPermit grants it (a user with no stored permissions may enter
''' every project, as UserHasPermitionToProject reads them); saving stores the checks by project id.
''' </summary>
Public Class xPWC300010
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property Projects As List(Of CLS_ProjectInfo)
    Public Property Iniciales As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub xPWC300010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = String.Format("Proyectos del usuario {0}", Iniciales)
        ProjectsCheckedListBox.Items.Clear()
        If Projects Is Nothing OrElse String.IsNullOrEmpty(Iniciales) Then Exit Sub
        Try
            Dim permits As Hashtable = New CLS_ProjectPermit().GetProjectPermitions(Iniciales)
            For Each p As CLS_ProjectInfo In Projects
                Dim allowed As Boolean = permits Is Nothing OrElse permits.Count = 0 OrElse (permits.ContainsKey(p.Id) AndAlso CBool(permits(p.Id)))
                ProjectsCheckedListBox.Items.Add(String.Format("{0} - {1}", p.ProjectCode, p.ProjectName), allowed)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If Projects Is Nothing OrElse String.IsNullOrEmpty(Iniciales) Then Exit Sub
        Try
            Dim permits As New Hashtable
            For i As Integer = 0 To Projects.Count - 1
                permits(Projects(i).Id) = ProjectsCheckedListBox.GetItemChecked(i)
            Next
            Call New CLS_ProjectPermit().SaveProjectPermitions(Iniciales, permits)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub InitializeComponent()
        Me.ProjectsCheckedListBox = New System.Windows.Forms.CheckedListBox()
        Me.SaveButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.ProjectsCheckedListBox.Location = New System.Drawing.Point(12, 12)
        Me.ProjectsCheckedListBox.Name = "ProjectsCheckedListBox"
        Me.ProjectsCheckedListBox.Size = New System.Drawing.Size(360, 200)
        Me.SaveButton.Location = New System.Drawing.Point(216, 220)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Text = "Grabar"
        Me.CancelButton1.DialogResult = DialogResult.Cancel
        Me.CancelButton1.Location = New System.Drawing.Point(297, 220)
        Me.CancelButton1.Name = "CancelButton1"
        Me.CancelButton1.Text = "Cancelar"
        Me.CancelButton = Me.CancelButton1
        Me.ClientSize = New System.Drawing.Size(384, 255)
        Me.Controls.AddRange(New Control() {Me.ProjectsCheckedListBox, Me.SaveButton, Me.CancelButton1})
        Me.Name = "xPWC300010"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ProjectsCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents SaveButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelButton1 As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
