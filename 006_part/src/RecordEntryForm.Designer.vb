Partial Public NotInheritable Class RecordEntryForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ItemListBox As System.Windows.Forms.ListBox
    Friend WithEvents ContactLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents SubmitButton As System.Windows.Forms.Button
    Public WithEvents RoleComboBox As System.Windows.Forms.ComboBox
    Public WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Public WithEvents NameTextBox As System.Windows.Forms.TextBox
    Public WithEvents ContactTextBox As System.Windows.Forms.TextBox
    Public WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Public WithEvents AmountTextBox As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.DetailsGroup = New System.Windows.Forms.GroupBox
        Me.ItemListBox = New System.Windows.Forms.ListBox
        Me.RoleComboBox = New System.Windows.Forms.ComboBox
        Me.CodeTextBox = New System.Windows.Forms.TextBox
        Me.ContactLabel = New System.Windows.Forms.Label
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.NameLabel = New System.Windows.Forms.Label
        Me.CodeLabel = New System.Windows.Forms.Label
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.ContactTextBox = New System.Windows.Forms.TextBox
        Me.PasswordTextBox = New System.Windows.Forms.TextBox
        Me.AmountLabel = New System.Windows.Forms.Label
        Me.AmountTextBox = New System.Windows.Forms.TextBox
        Me.ButtonGroup = New System.Windows.Forms.GroupBox
        Me.ExitButton = New System.Windows.Forms.Button
        Me.SubmitButton = New System.Windows.Forms.Button
        Me.DetailsGroup.SuspendLayout()
        Me.ButtonGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.DetailsGroup.Controls.Add(Me.ItemListBox)
        Me.DetailsGroup.Controls.Add(Me.RoleComboBox)
        Me.DetailsGroup.Controls.Add(Me.CodeTextBox)
        Me.DetailsGroup.Controls.Add(Me.ContactLabel)
        Me.DetailsGroup.Controls.Add(Me.PasswordLabel)
        Me.DetailsGroup.Controls.Add(Me.NameLabel)
        Me.DetailsGroup.Controls.Add(Me.CodeLabel)
        Me.DetailsGroup.Controls.Add(Me.NameTextBox)
        Me.DetailsGroup.Controls.Add(Me.ContactTextBox)
        Me.DetailsGroup.Controls.Add(Me.PasswordTextBox)
        Me.DetailsGroup.Controls.Add(Me.AmountLabel)
        Me.DetailsGroup.Controls.Add(Me.AmountTextBox)
        Me.DetailsGroup.Location = New System.Drawing.Point(8, 0)
        Me.DetailsGroup.Name = "GroupBox1"
        Me.DetailsGroup.Size = New System.Drawing.Size(424, 221)
        Me.DetailsGroup.TabIndex = 17
        Me.DetailsGroup.TabStop = False
        '
        'ListBox1
        '
        Me.ItemListBox.Location = New System.Drawing.Point(8, 13)
        Me.ItemListBox.Name = "ListBox1"
        Me.ItemListBox.Size = New System.Drawing.Size(152, 199)
        Me.ItemListBox.TabIndex = 0
        '
        'ComboBox1
        '
        Me.RoleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RoleComboBox.Enabled = False
        Me.RoleComboBox.Items.AddRange(New Object() {"Low", "Normal", "High", ""})
        Me.RoleComboBox.Location = New System.Drawing.Point(168, 184)
        Me.RoleComboBox.Name = "ComboBox1"
        Me.RoleComboBox.Size = New System.Drawing.Size(120, 21)
        Me.RoleComboBox.TabIndex = 9
        '
        'txtCaption
        '
        Me.CodeTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CodeTextBox.Enabled = False
        Me.CodeTextBox.Location = New System.Drawing.Point(168, 112)
        Me.CodeTextBox.Name = "txtCaption"
        Me.CodeTextBox.Size = New System.Drawing.Size(120, 20)
        Me.CodeTextBox.TabIndex = 3
        Me.CodeTextBox.Text = ""
        '
        'Label1
        '
        Me.ContactLabel.Location = New System.Drawing.Point(168, 56)
        Me.ContactLabel.Name = "Label1"
        Me.ContactLabel.Size = New System.Drawing.Size(100, 16)
        Me.ContactLabel.TabIndex = 14
        Me.ContactLabel.Text = "EVVERIO ELECTRONIC"
        '
        'Label5
        '
        Me.PasswordLabel.Location = New System.Drawing.Point(168, 136)
        Me.PasswordLabel.Name = "Label5"
        Me.PasswordLabel.Size = New System.Drawing.Size(72, 16)
        Me.PasswordLabel.TabIndex = 18
        Me.PasswordLabel.Text = "PASSWORD"
        '
        'Label2
        '
        Me.NameLabel.Location = New System.Drawing.Point(168, 16)
        Me.NameLabel.Name = "Label2"
        Me.NameLabel.Size = New System.Drawing.Size(56, 16)
        Me.NameLabel.TabIndex = 12
        Me.NameLabel.Text = "HOSTNAME"
        '
        'Label4
        '
        Me.CodeLabel.Location = New System.Drawing.Point(168, 96)
        Me.CodeLabel.Name = "Label4"
        Me.CodeLabel.Size = New System.Drawing.Size(56, 16)
        Me.CodeLabel.TabIndex = 16
        Me.CodeLabel.Text = "CAPTION"
        '
        'txtLONAELECTRONICPrinter
        '
        Me.NameTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NameTextBox.Enabled = False
        Me.NameTextBox.Location = New System.Drawing.Point(168, 32)
        Me.NameTextBox.Name = "txtLONAELECTRONICPrinter"
        Me.NameTextBox.Size = New System.Drawing.Size(120, 20)
        Me.NameTextBox.TabIndex = 1
        Me.NameTextBox.Text = ""
        '
        'txtHostname
        '
        Me.ContactTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ContactTextBox.Enabled = False
        Me.ContactTextBox.Location = New System.Drawing.Point(168, 72)
        Me.ContactTextBox.Name = "txtHostname"
        Me.ContactTextBox.Size = New System.Drawing.Size(120, 20)
        Me.ContactTextBox.TabIndex = 2
        Me.ContactTextBox.Text = ""
        '
        'txtPassword
        '
        Me.PasswordTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PasswordTextBox.Enabled = False
        Me.PasswordTextBox.Location = New System.Drawing.Point(168, 152)
        Me.PasswordTextBox.Name = "txtPassword"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(120, 20)
        Me.PasswordTextBox.TabIndex = 4
        Me.PasswordTextBox.Text = ""
        '
        'Label6
        '
        Me.AmountLabel.Location = New System.Drawing.Point(296, 16)
        Me.AmountLabel.Name = "Label6"
        Me.AmountLabel.Size = New System.Drawing.Size(40, 16)
        Me.AmountLabel.TabIndex = 0
        Me.AmountLabel.Text = "Name"
        '
        'txtName
        '
        Me.AmountTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AmountTextBox.Location = New System.Drawing.Point(296, 32)
        Me.AmountTextBox.Name = "txtName"
        Me.AmountTextBox.Size = New System.Drawing.Size(120, 20)
        Me.AmountTextBox.TabIndex = 5
        Me.AmountTextBox.Text = ""
        '
        'GroupBox2
        '
        Me.ButtonGroup.Controls.Add(Me.ExitButton)
        Me.ButtonGroup.Controls.Add(Me.SubmitButton)
        Me.ButtonGroup.Location = New System.Drawing.Point(8, 224)
        Me.ButtonGroup.Name = "GroupBox2"
        Me.ButtonGroup.Size = New System.Drawing.Size(424, 48)
        Me.ButtonGroup.TabIndex = 18
        Me.ButtonGroup.TabStop = False
        '
        'cmdOk
        '
        Me.ExitButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ExitButton.Location = New System.Drawing.Point(352, 16)
        Me.ExitButton.Name = "cmdOk"
        Me.ExitButton.Size = New System.Drawing.Size(64, 24)
        Me.ExitButton.TabIndex = 1
        Me.ExitButton.Text = "&Cancel"
        '
        'Button1
        '
        Me.SubmitButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SubmitButton.Location = New System.Drawing.Point(288, 16)
        Me.SubmitButton.Name = "Button1"
        Me.SubmitButton.Size = New System.Drawing.Size(64, 24)
        Me.SubmitButton.TabIndex = 0
        Me.SubmitButton.Text = "&Update"
        '
        'frmSendEMailSettings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(442, 280)
        Me.Controls.Add(Me.ButtonGroup)
        Me.Controls.Add(Me.DetailsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSendEMailSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-Mail"
        Me.DetailsGroup.ResumeLayout(False)
        Me.ButtonGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
