Namespace DORVOVIK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xChangePassword
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CurrentPasswordLabel = New System.Windows.Forms.Label()
        Me.NewPasswordLabel = New System.Windows.Forms.Label()
        Me.ConfirmPasswordLabel = New System.Windows.Forms.Label()
        Me.CurrentPasswordTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NewPasswordTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ConfirmPasswordTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.CurrentPasswordLabel.Location = New System.Drawing.Point(12, 15)
        Me.CurrentPasswordLabel.Size = New System.Drawing.Size(130, 20)
        Me.CurrentPasswordLabel.Text = "Contraseña actual"
        Me.NewPasswordLabel.Location = New System.Drawing.Point(12, 45)
        Me.NewPasswordLabel.Size = New System.Drawing.Size(130, 20)
        Me.NewPasswordLabel.Text = "Contraseña nueva"
        Me.ConfirmPasswordLabel.Location = New System.Drawing.Point(12, 75)
        Me.ConfirmPasswordLabel.Size = New System.Drawing.Size(130, 20)
        Me.ConfirmPasswordLabel.Text = "Confirmar contraseña"
        Me.CurrentPasswordTextEdit.Location = New System.Drawing.Point(150, 12)
        Me.CurrentPasswordTextEdit.Name = "CurrentPasswordTextEdit"
        Me.CurrentPasswordTextEdit.Properties.PasswordChar = "*"c
        Me.CurrentPasswordTextEdit.Size = New System.Drawing.Size(170, 20)
        Me.CurrentPasswordTextEdit.TabIndex = 0
        Me.NewPasswordTextEdit.Location = New System.Drawing.Point(150, 42)
        Me.NewPasswordTextEdit.Name = "NewPasswordTextEdit"
        Me.NewPasswordTextEdit.Properties.PasswordChar = "*"c
        Me.NewPasswordTextEdit.Size = New System.Drawing.Size(170, 20)
        Me.NewPasswordTextEdit.TabIndex = 1
        Me.ConfirmPasswordTextEdit.Location = New System.Drawing.Point(150, 72)
        Me.ConfirmPasswordTextEdit.Name = "ConfirmPasswordTextEdit"
        Me.ConfirmPasswordTextEdit.Properties.PasswordChar = "*"c
        Me.ConfirmPasswordTextEdit.Size = New System.Drawing.Size(170, 20)
        Me.ConfirmPasswordTextEdit.TabIndex = 2
        Me.OkSimpleButton.Location = New System.Drawing.Point(150, 108)
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.OkSimpleButton.TabIndex = 3
        Me.OkSimpleButton.Text = "Aceptar"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(240, 108)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.CancelSimpleButton.TabIndex = 4
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.ClientSize = New System.Drawing.Size(334, 145)
        Me.Controls.Add(Me.CurrentPasswordLabel)
        Me.Controls.Add(Me.NewPasswordLabel)
        Me.Controls.Add(Me.ConfirmPasswordLabel)
        Me.Controls.Add(Me.CurrentPasswordTextEdit)
        Me.Controls.Add(Me.NewPasswordTextEdit)
        Me.Controls.Add(Me.ConfirmPasswordTextEdit)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "xChangePassword"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cambiar contraseña"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CurrentPasswordLabel As System.Windows.Forms.Label
    Friend WithEvents NewPasswordLabel As System.Windows.Forms.Label
    Friend WithEvents ConfirmPasswordLabel As System.Windows.Forms.Label
    Friend WithEvents CurrentPasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NewPasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ConfirmPasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
