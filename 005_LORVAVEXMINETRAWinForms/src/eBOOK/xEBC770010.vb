' xEBC770010: adds or modifies one cataloguing list (a task list: code, name, description, silent
' mode and its items), opened by xEBC760010's Adicionar and Modificar buttons. CLS_TaskList
' loads and saves the list.

Namespace eBook
Public Class xEBC770010
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents chkSilencioso As System.Windows.Forms.CheckBox
    Friend WithEvents dgvElementos As System.Windows.Forms.DataGridView
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancela As System.Windows.Forms.Button

    Private oTaskList As CLS_TaskList
    Private oItems As List(Of CLS_TaskItemInfo)

    ''' <summary>The list to modify; 0 (the default) adds a new one.</summary>
    Public Property TaskListId As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.chkSilencioso = New System.Windows.Forms.CheckBox()
        Me.dgvElementos = New System.Windows.Forms.DataGridView()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancela = New System.Windows.Forms.Button()
        Dim lblCodigo As New System.Windows.Forms.Label With {.Text = "Código:", .Location = New System.Drawing.Point(12, 15), .AutoSize = True}
        Dim lblNombre As New System.Windows.Forms.Label With {.Text = "Nombre:", .Location = New System.Drawing.Point(12, 41), .AutoSize = True}
        Dim lblDescripcion As New System.Windows.Forms.Label With {.Text = "Descripción:", .Location = New System.Drawing.Point(12, 67), .AutoSize = True}
        Me.SuspendLayout()
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Location = New System.Drawing.Point(100, 12)
        Me.txtCodigo.Size = New System.Drawing.Size(120, 20)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Location = New System.Drawing.Point(100, 38)
        Me.txtNombre.Size = New System.Drawing.Size(380, 20)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Location = New System.Drawing.Point(100, 64)
        Me.txtDescripcion.Size = New System.Drawing.Size(380, 20)
        Me.chkSilencioso.Name = "chkSilencioso"
        Me.chkSilencioso.Location = New System.Drawing.Point(100, 90)
        Me.chkSilencioso.Size = New System.Drawing.Size(200, 20)
        Me.chkSilencioso.Text = "Ejecución silenciosa"
        Me.dgvElementos.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.dgvElementos.Name = "dgvElementos"
        Me.dgvElementos.Location = New System.Drawing.Point(12, 116)
        Me.dgvElementos.Size = New System.Drawing.Size(468, 200)
        Me.btnOk.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Location = New System.Drawing.Point(324, 326)
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.Text = "&Aceptar"
        Me.btnCancela.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.btnCancela.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancela.Name = "btnCancela"
        Me.btnCancela.Location = New System.Drawing.Point(405, 326)
        Me.btnCancela.Size = New System.Drawing.Size(75, 23)
        Me.btnCancela.Text = "&Cancelar"
        Me.CancelButton = Me.btnCancela
        Me.ClientSize = New System.Drawing.Size(492, 361)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {lblCodigo, Me.txtCodigo, lblNombre, Me.txtNombre, lblDescripcion, Me.txtDescripcion, Me.chkSilencioso, Me.dgvElementos, Me.btnOk, Me.btnCancela})
        Me.Name = "xEBC770010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lista de catalogación"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Sub xEBC770010_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            If TaskListId > 0 Then
                oTaskList = New CLS_TaskList(TaskListId)
                txtCodigo.Text = oTaskList.Code
                txtNombre.Text = oTaskList.Name
                txtDescripcion.Text = oTaskList.Description
                chkSilencioso.Checked = oTaskList.IsSilenceMode
            Else
                oTaskList = New CLS_TaskList
            End If
            ' Unbound (EntityGridRows): the list's Id and the items' order are set by SaveTaskList.
            oItems = New List(Of CLS_TaskItemInfo)(If(oTaskList.ListDetail, New List(Of CLS_TaskItemInfo)))
            EntityGridRows.ShowItems(dgvElementos, oItems, "TaskListId", "ItemOrder")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        Try
            oTaskList.Code = txtCodigo.Text.Trim
            oTaskList.Name = txtNombre.Text.Trim
            oTaskList.Description = txtDescripcion.Text.Trim
            oTaskList.IsSilenceMode = chkSilencioso.Checked
            EntityGridRows.ReadItems(dgvElementos, oItems, Function() New CLS_TaskItemInfo)
            oTaskList.ListDetail = New List(Of CLS_TaskItemInfo)(oItems)
            ' SaveTaskList checks the list and throws its reason when it is not valid.
            TaskListId = oTaskList.SaveTaskList()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
End Namespace
