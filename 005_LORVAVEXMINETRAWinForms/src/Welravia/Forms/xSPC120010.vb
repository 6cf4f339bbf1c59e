Namespace Welravia.Forms
''' <summary>
''' Start choice for level-1 users, opened by CLS_FormFunctionTrigger.PerformProjectOrLicenseSelection:
''' switch project, the training area, the last production project, or run Prilaza_Net on this PC.
''' OK returns the choice in SelectedOption.
''' </summary>
Public Class xSPC120010
    Inherits DevExpress.XtraEditors.XtraForm

    Public Enum ePrilazaAction
        SwithProject
        TrainingArea
        LastProductionProject
        RunPrilazaNet
    End Enum

    Public Property SelectedOption As ePrilazaAction = ePrilazaAction.SwithProject

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        SelectedOption = CType(OptionsListBox.SelectedIndex, ePrilazaAction)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub InitializeComponent()
        Me.OptionsListBox = New System.Windows.Forms.ListBox()
        Me.OkButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.OptionsListBox.Items.AddRange(New Object() {"Cambiar de proyecto", "Área de adiestramiento", "Último proyecto de producción", "Ejecutar Prilaza_Net en esta PC"})
        Me.OptionsListBox.Location = New System.Drawing.Point(12, 12)
        Me.OptionsListBox.Name = "OptionsListBox"
        Me.OptionsListBox.Size = New System.Drawing.Size(300, 80)
        Me.OptionsListBox.SelectedIndex = 0
        Me.OkButton.Location = New System.Drawing.Point(156, 100)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Text = "Aceptar"
        Me.CancelButton1.DialogResult = DialogResult.Cancel
        Me.CancelButton1.Location = New System.Drawing.Point(237, 100)
        Me.CancelButton1.Name = "CancelButton1"
        Me.CancelButton1.Text = "Cancelar"
        Me.CancelButton = Me.CancelButton1
        Me.ClientSize = New System.Drawing.Size(324, 135)
        Me.Controls.AddRange(New Control() {Me.OptionsListBox, Me.OkButton, Me.CancelButton1})
        Me.Name = "xSPC120010"
        Me.Text = "Inicio"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents OptionsListBox As System.Windows.Forms.ListBox
    Friend WithEvents OkButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelButton1 As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
