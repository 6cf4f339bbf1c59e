Namespace DORVOVIK.Forms
''' <summary>
''' Position (puesto) editor (opened by the console's menu router, the position list xPWC280010, the user form xPWC100011):
''' PositionCodeParm names the position to edit, unset for a new one. Saving inserts or updates it through CLS_PUESTO, whose
''' permissions are those of the program's system (CONFIG.CLAVE_SISTEMA): an edited position keeps its own rows.
''' </summary>
Public Class xPWC120011
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property PositionCodeParm As String
    Private _item As CLS_PUESTO

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub xPWC120011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            _item = Nothing
            If Not String.IsNullOrWhiteSpace(PositionCodeParm) Then
                _item = CLS_PUESTO.GetPuestoByClave_(PositionCodeParm.Trim())
                If (_item Is Nothing OrElse String.IsNullOrEmpty(_item.Clave)) AndAlso IsNumeric(PositionCodeParm) Then _item = CLS_PUESTO.GetPuestoById_(CInt(PositionCodeParm))
            End If
            If _item IsNot Nothing AndAlso Not String.IsNullOrEmpty(_item.Clave) Then
                CodeTextEdit.Text = _item.Clave
                DescriptionTextEdit.Text = _item.Descripcion
                CodeTextEdit.Properties.ReadOnly = True
                _item.Permisos = CLS_PERMISOS.GetPermisosByPuestoAndSystem_(CLS_SISTEMA.GetSistemaId([GLOBAL].CONFIG.CLAVE_SISTEMA), _item.ID)
            Else
                _item = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If CodeTextEdit.Text.Trim = String.Empty OrElse DescriptionTextEdit.Text.Trim = String.Empty Then
            MessageBox.Show("Capture la clave y la descripción.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Try
            If _item Is Nothing Then
                _item = New CLS_PUESTO With {.Clave = CodeTextEdit.Text.Trim, .Descripcion = DescriptionTextEdit.Text.Trim}
                _item.Permisos.Sistema = CStr(CLS_SISTEMA.GetSistemaId([GLOBAL].CONFIG.CLAVE_SISTEMA))
                _item.Insert()
            Else
                _item.Descripcion = DescriptionTextEdit.Text.Trim
                _item.Update()
            End If
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub InitializeComponent()
        Me.CodeLabel = New DevExpress.XtraEditors.LabelControl()
        Me.CodeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DescriptionLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SaveButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CloseButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.CodeLabel.Location = New System.Drawing.Point(12, 15)
        Me.CodeLabel.Text = "Clave"
        Me.CodeTextEdit.Location = New System.Drawing.Point(100, 12)
        Me.CodeTextEdit.Name = "CodeTextEdit"
        Me.CodeTextEdit.Size = New System.Drawing.Size(100, 20)
        Me.DescriptionLabel.Location = New System.Drawing.Point(12, 41)
        Me.DescriptionLabel.Text = "Descripción"
        Me.DescriptionTextEdit.Location = New System.Drawing.Point(100, 38)
        Me.DescriptionTextEdit.Name = "DescriptionTextEdit"
        Me.DescriptionTextEdit.Size = New System.Drawing.Size(280, 20)
        Me.SaveButton.Location = New System.Drawing.Point(224, 72)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Text = "Grabar"
        Me.CloseButton.Location = New System.Drawing.Point(305, 72)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Text = "Cerrar"
        Me.ClientSize = New System.Drawing.Size(392, 107)
        Me.Controls.AddRange(New Control() {Me.CodeLabel, Me.CodeTextEdit, Me.DescriptionLabel, Me.DescriptionTextEdit, Me.SaveButton, Me.CloseButton})
        Me.Name = "xPWC120011"
        Me.Text = "Puestos"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents CodeLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CodeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DescriptionLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SaveButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CloseButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
