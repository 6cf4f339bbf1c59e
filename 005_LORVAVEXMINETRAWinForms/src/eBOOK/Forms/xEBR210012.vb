Namespace eBook.Forms
''' <summary>
''' xEBR210012: the question editor of an executive report (workspace). Its one caller,
''' xEBR160011, hands it the report (Reportinfo) and its questions (ReportQuestionInfo) and reloads its
''' list on OK. It lists the questions it is handed and closes with OK or Cancel.
''' </summary>
Public Class xEBR210012
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property IsWorkspace As Boolean
    Public Property Reportinfo As CLS_ReportInfo
    Public Property ReportQuestionInfo As List(Of CLS_ReportQuestionInfo)

    Private ReadOnly QuestionsGrid As New DataGridView With {.Name = "QuestionsGrid", .Dock = DockStyle.Fill, .ReadOnly = True}
    Private ReadOnly OkButton As New Button With {.Name = "OkButton", .Text = "Aceptar", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
    Private ReadOnly CancelDialogButton As New Button With {.Name = "CancelDialogButton", .Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom}

    Public Sub New()
        Me.Name = "xEBR210012"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(520, 320)
        Me.Controls.AddRange(New Control() {QuestionsGrid, CancelDialogButton, OkButton})
        Me.AcceptButton = OkButton
        Me.CancelButton = CancelDialogButton
    End Sub

    Private Sub xEBR210012_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Reportinfo IsNot Nothing Then Me.Text = Reportinfo.Name
        QuestionsGrid.DataSource = ReportQuestionInfo
    End Sub
End Class
End Namespace
