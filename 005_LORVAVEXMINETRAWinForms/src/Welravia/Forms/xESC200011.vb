Namespace Welravia.Forms
''' <summary>
''' Menu element dialog of the menu builder xESC100013: with EditElement off it adds a
''' menu item under SelectedNode (the root, whose Tag is empty, adds at the top); with EditElement on it edits
''' the caption and description of the item SelectedNode stands for. OK stores the change through CLS_MENU.
''' </summary>
Public Class xESC200011
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property SelectedNode As System.Windows.Forms.TreeNode
    Public Property EditElement As Boolean

    Private m_Menu As CLS_MenuInfo

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Shared Function NodeId(ByVal Node As System.Windows.Forms.TreeNode) As Integer
        If Node Is Nothing OrElse Node.Tag Is Nothing OrElse Not IsNumeric(Node.Tag) Then Return 0
        Return CInt(Node.Tag)
    End Function

    Private Sub xESC200011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If EditElement Then
                m_Menu = New CLS_MENU().GetEntityObject(NodeId(SelectedNode))
                CaptionTextBox.Text = m_Menu.OptionName
                DescriptionTextBox.Text = m_Menu.Description
                Me.Text = "Editar elemento del menú"
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub AcceptButtonControl_Click(sender As Object, e As EventArgs) Handles AcceptButtonControl.Click
        If CaptionTextBox.Text.Trim.Length = 0 Then
            MessageBox.Show("Capture el nombre del elemento.", "Configuracion del menú.")
            Exit Sub
        End If
        Try
            Dim actMENU As New CLS_MENU
            If EditElement Then
                m_Menu.OptionName = CaptionTextBox.Text.Trim
                m_Menu.Description = DescriptionTextBox.Text.Trim
                actMENU.Save(m_Menu, Nothing)
            Else
                Dim ParentId As Integer = NodeId(SelectedNode)
                Dim ProgramCode As String = String.Empty
                If ParentId > 0 Then ProgramCode = actMENU.GetEntityObject(ParentId).ProgramCode
                actMENU.CreateMenuItem(ParentId, CaptionTextBox.Text.Trim, DescriptionTextBox.Text.Trim, ProgramCode)
            End If
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(String.Format("Error al guardar el elemento del menú.{0}", ex.Message))
        End Try
    End Sub

    Private Sub InitializeComponent()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.CaptionTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.AcceptButtonControl = New System.Windows.Forms.Button()
        Me.CancelButtonControl = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.CaptionLabel.Location = New System.Drawing.Point(12, 15)
        Me.CaptionLabel.Size = New System.Drawing.Size(90, 20)
        Me.CaptionLabel.Text = "Nombre"
        Me.CaptionTextBox.Location = New System.Drawing.Point(110, 12)
        Me.CaptionTextBox.Size = New System.Drawing.Size(260, 20)
        Me.CaptionTextBox.Name = "CaptionTextBox"
        Me.DescriptionLabel.Location = New System.Drawing.Point(12, 45)
        Me.DescriptionLabel.Size = New System.Drawing.Size(90, 20)
        Me.DescriptionLabel.Text = "Descripción"
        Me.DescriptionTextBox.Location = New System.Drawing.Point(110, 42)
        Me.DescriptionTextBox.Size = New System.Drawing.Size(260, 20)
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.AcceptButtonControl.Location = New System.Drawing.Point(214, 80)
        Me.AcceptButtonControl.Text = "Aceptar"
        Me.AcceptButtonControl.Name = "AcceptButtonControl"
        Me.CancelButtonControl.Location = New System.Drawing.Point(295, 80)
        Me.CancelButtonControl.Text = "Cancelar"
        Me.CancelButtonControl.DialogResult = DialogResult.Cancel
        Me.CancelButtonControl.Name = "CancelButtonControl"
        Me.ClientSize = New System.Drawing.Size(384, 115)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Controls.Add(Me.CaptionTextBox)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.DescriptionTextBox)
        Me.Controls.Add(Me.AcceptButtonControl)
        Me.Controls.Add(Me.CancelButtonControl)
        Me.AcceptButton = Me.AcceptButtonControl
        Me.CancelButton = Me.CancelButtonControl
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "xESC200011"
        Me.Text = "Agregar elemento al menú"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AcceptButtonControl As System.Windows.Forms.Button
    Friend WithEvents CancelButtonControl As System.Windows.Forms.Button
End Class
End Namespace
