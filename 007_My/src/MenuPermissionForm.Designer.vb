<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuPermissionForm
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents LogoPanel As System.Windows.Forms.Panel
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusMessagePanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusSpacerPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents MainGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ActionButton As System.Windows.Forms.Button
    Friend WithEvents ViewOptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TreeViewRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ListViewRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SettingsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TreeModePanel As System.Windows.Forms.Panel
    Friend WithEvents ListModePanel As System.Windows.Forms.Panel
    Friend WithEvents ImagePathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ImageCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PreviewPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents FileLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents MenuTree As System.Windows.Forms.TreeView
    Friend WithEvents SelectedTagTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SelectedTagLabel As System.Windows.Forms.Label
    Friend WithEvents SelectedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SelectedTextLabel As System.Windows.Forms.Label
    Friend WithEvents TreeImageList As System.Windows.Forms.ImageList

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MenuPermissionForm))
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.LogoPanel = New System.Windows.Forms.Panel()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.SettingsGroup = New System.Windows.Forms.GroupBox()
        Me.ListModePanel = New System.Windows.Forms.Panel()
        Me.SelectedTextBox = New System.Windows.Forms.TextBox()
        Me.SelectedTextLabel = New System.Windows.Forms.Label()
        Me.SelectedTagTextBox = New System.Windows.Forms.TextBox()
        Me.SelectedTagLabel = New System.Windows.Forms.Label()
        Me.MenuTree = New System.Windows.Forms.TreeView()
        Me.TreeImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.TreeModePanel = New System.Windows.Forms.Panel()
        Me.ImagePathTextBox = New System.Windows.Forms.TextBox()
        Me.ImageCaptionLabel = New System.Windows.Forms.Label()
        Me.PreviewPictureBox = New System.Windows.Forms.PictureBox()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.FileLabel = New System.Windows.Forms.Label()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ItemNameTextBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.ViewOptionsGroup = New System.Windows.Forms.GroupBox()
        Me.ListViewRadio = New System.Windows.Forms.RadioButton()
        Me.TreeViewRadio = New System.Windows.Forms.RadioButton()
        Me.MainGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ActionButton = New System.Windows.Forms.Button()
        Me.StatusBar = New System.Windows.Forms.StatusBar()
        Me.StatusMessagePanel = New System.Windows.Forms.StatusBarPanel()
        Me.StatusSpacerPanel = New System.Windows.Forms.StatusBarPanel()
        Me.HeaderPanel.SuspendLayout()
        Me.LogoPanel.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.SettingsGroup.SuspendLayout()
        Me.ListModePanel.SuspendLayout()
        Me.TreeModePanel.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.ViewOptionsGroup.SuspendLayout()
        Me.MainGroup.SuspendLayout()
        CType(Me.StatusMessagePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusSpacerPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(0, 0, 192)
        Me.HeaderPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HeaderPanel.Controls.Add(Me.LogoPanel)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.Size = New System.Drawing.Size(758, 32)
        Me.HeaderPanel.TabIndex = 1
        '
        'LogoPanel
        '
        Me.LogoPanel.BackgroundImage = CType(resources.GetObject(ResourceStrings.GetString(-389348219)), System.Drawing.Image)
        Me.LogoPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LogoPanel.Controls.Add(Me.TitleLabel)
        Me.LogoPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.LogoPanel.Location = New System.Drawing.Point(0, 0)
        Me.LogoPanel.Name = "LogoPanel"
        Me.LogoPanel.Size = New System.Drawing.Size(756, 32)
        Me.LogoPanel.TabIndex = 9
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TitleLabel.Font = New System.Drawing.Font(ResourceStrings.GetString(-389348181), 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.White
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(754, 30)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = ResourceStrings.GetString(-389347472)
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContentPanel
        '
        Me.ContentPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ContentPanel.Controls.Add(Me.SettingsGroup)
        Me.ContentPanel.Controls.Add(Me.ViewOptionsGroup)
        Me.ContentPanel.Controls.Add(Me.HeaderPanel)
        Me.ContentPanel.Controls.Add(Me.MainGroup)
        Me.ContentPanel.Location = New System.Drawing.Point(8, 8)
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Size = New System.Drawing.Size(758, 516)
        Me.ContentPanel.TabIndex = 2
        '
        'SettingsGroup
        '
        Me.SettingsGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SettingsGroup.Controls.Add(Me.ListModePanel)
        Me.SettingsGroup.Controls.Add(Me.TreeModePanel)
        Me.SettingsGroup.Controls.Add(Me.ButtonPanel)
        Me.SettingsGroup.Font = New System.Drawing.Font(ResourceStrings.GetString(-389346754), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingsGroup.Location = New System.Drawing.Point(0, 112)
        Me.SettingsGroup.Name = "SettingsGroup"
        Me.SettingsGroup.Size = New System.Drawing.Size(758, 352)
        Me.SettingsGroup.TabIndex = 4
        Me.SettingsGroup.TabStop = False
        Me.SettingsGroup.Text = ResourceStrings.GetString(-389347537)
        '
        'ListModePanel
        '
        Me.ListModePanel.Controls.Add(Me.SelectedTextBox)
        Me.ListModePanel.Controls.Add(Me.SelectedTextLabel)
        Me.ListModePanel.Controls.Add(Me.SelectedTagTextBox)
        Me.ListModePanel.Controls.Add(Me.SelectedTagLabel)
        Me.ListModePanel.Controls.Add(Me.MenuTree)
        Me.ListModePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListModePanel.Location = New System.Drawing.Point(3, 88)
        Me.ListModePanel.Name = "ListModePanel"
        Me.ListModePanel.Size = New System.Drawing.Size(752, 261)
        Me.ListModePanel.TabIndex = 1
        '
        'SelectedTextBox
        '
        Me.SelectedTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SelectedTextBox.Location = New System.Drawing.Point(456, 232)
        Me.SelectedTextBox.MaxLength = 50
        Me.SelectedTextBox.Name = "SelectedTextBox"
        Me.SelectedTextBox.ReadOnly = True
        Me.SelectedTextBox.Size = New System.Drawing.Size(248, 20)
        Me.SelectedTextBox.TabIndex = 41
        Me.SelectedTextBox.Text = ""
        '
        'SelectedTextLabel
        '
        Me.SelectedTextLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SelectedTextLabel.Location = New System.Drawing.Point(368, 232)
        Me.SelectedTextLabel.Name = "SelectedTextLabel"
        Me.SelectedTextLabel.Size = New System.Drawing.Size(48, 23)
        Me.SelectedTextLabel.TabIndex = 40
        Me.SelectedTextLabel.Text = ResourceStrings.GetString(-389333348)
        '
        'SelectedTagTextBox
        '
        Me.SelectedTagTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SelectedTagTextBox.Location = New System.Drawing.Point(104, 232)
        Me.SelectedTagTextBox.MaxLength = 50
        Me.SelectedTagTextBox.Name = "SelectedTagTextBox"
        Me.SelectedTagTextBox.ReadOnly = True
        Me.SelectedTagTextBox.Size = New System.Drawing.Size(240, 20)
        Me.SelectedTagTextBox.TabIndex = 39
        Me.SelectedTagTextBox.Text = ""
        '
        'SelectedTagLabel
        '
        Me.SelectedTagLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SelectedTagLabel.Location = New System.Drawing.Point(16, 232)
        Me.SelectedTagLabel.Name = "SelectedTagLabel"
        Me.SelectedTagLabel.Size = New System.Drawing.Size(80, 23)
        Me.SelectedTagLabel.TabIndex = 38
        Me.SelectedTagLabel.Text = ResourceStrings.GetString(-389347455)
        '
        'MenuTree
        '
        Me.MenuTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MenuTree.ImageList = Me.TreeImageList
        Me.MenuTree.Location = New System.Drawing.Point(8, 8)
        Me.MenuTree.Name = "MenuTree"
        Me.MenuTree.Size = New System.Drawing.Size(736, 208)
        Me.MenuTree.TabIndex = 0
        '
        'TreeImageList
        '
        Me.TreeImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.TreeImageList.ImageStream = CType(resources.GetObject(ResourceStrings.GetString(-389347421)), System.Windows.Forms.ImageListStreamer)
        Me.TreeImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'TreeModePanel
        '
        Me.TreeModePanel.Controls.Add(Me.ImagePathTextBox)
        Me.TreeModePanel.Controls.Add(Me.ImageCaptionLabel)
        Me.TreeModePanel.Controls.Add(Me.PreviewPictureBox)
        Me.TreeModePanel.Controls.Add(Me.BrowseButton)
        Me.TreeModePanel.Controls.Add(Me.FileLabel)
        Me.TreeModePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeModePanel.Location = New System.Drawing.Point(3, 88)
        Me.TreeModePanel.Name = "TreeModePanel"
        Me.TreeModePanel.Size = New System.Drawing.Size(752, 261)
        Me.TreeModePanel.TabIndex = 0
        '
        'ImagePathTextBox
        '
        Me.ImagePathTextBox.Location = New System.Drawing.Point(88, 152)
        Me.ImagePathTextBox.MaxLength = 199
        Me.ImagePathTextBox.Name = "ImagePathTextBox"
        Me.ImagePathTextBox.Size = New System.Drawing.Size(440, 20)
        Me.ImagePathTextBox.TabIndex = 32
        Me.ImagePathTextBox.Text = ""
        '
        'ImageCaptionLabel
        '
        Me.ImageCaptionLabel.Location = New System.Drawing.Point(552, 112)
        Me.ImageCaptionLabel.Name = "ImageCaptionLabel"
        Me.ImageCaptionLabel.Size = New System.Drawing.Size(80, 16)
        Me.ImageCaptionLabel.TabIndex = 35
        Me.ImageCaptionLabel.Text = ResourceStrings.GetString(-389347830)
        Me.ImageCaptionLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PreviewPictureBox
        '
        Me.PreviewPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PreviewPictureBox.Image = CType(resources.GetObject(ResourceStrings.GetString(-389347779)), System.Drawing.Image)
        Me.PreviewPictureBox.Location = New System.Drawing.Point(552, 32)
        Me.PreviewPictureBox.Name = "PreviewPictureBox"
        Me.PreviewPictureBox.Size = New System.Drawing.Size(80, 72)
        Me.PreviewPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PreviewPictureBox.TabIndex = 34
        Me.PreviewPictureBox.TabStop = False
        '
        'BrowseButton
        '
        Me.BrowseButton.Image = CType(resources.GetObject(ResourceStrings.GetString(-389347587)), System.Drawing.Image)
        Me.BrowseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BrowseButton.Location = New System.Drawing.Point(544, 144)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(96, 32)
        Me.BrowseButton.TabIndex = 33
        Me.BrowseButton.TabStop = False
        Me.BrowseButton.Text = ResourceStrings.GetString(-389347703)
        '
        'FileLabel
        '
        Me.FileLabel.Location = New System.Drawing.Point(88, 120)
        Me.FileLabel.Name = "FileLabel"
        Me.FileLabel.Size = New System.Drawing.Size(144, 23)
        Me.FileLabel.TabIndex = 31
        Me.FileLabel.Text = ResourceStrings.GetString(-389349028)
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.DescriptionTextBox)
        Me.ButtonPanel.Controls.Add(Me.DescriptionLabel)
        Me.ButtonPanel.Controls.Add(Me.ItemNameTextBox)
        Me.ButtonPanel.Controls.Add(Me.NameLabel)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonPanel.Location = New System.Drawing.Point(3, 16)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(752, 72)
        Me.ButtonPanel.TabIndex = 1
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(136, 40)
        Me.DescriptionTextBox.MaxLength = 199
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(592, 20)
        Me.DescriptionTextBox.TabIndex = 39
        Me.DescriptionTextBox.Text = ""
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Location = New System.Drawing.Point(24, 40)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(112, 23)
        Me.DescriptionLabel.TabIndex = 38
        Me.DescriptionLabel.Text = ResourceStrings.GetString(-389333184)
        '
        'ItemNameTextBox
        '
        Me.ItemNameTextBox.Location = New System.Drawing.Point(136, 16)
        Me.ItemNameTextBox.MaxLength = 50
        Me.ItemNameTextBox.Name = "ItemNameTextBox"
        Me.ItemNameTextBox.Size = New System.Drawing.Size(184, 20)
        Me.ItemNameTextBox.TabIndex = 37
        Me.ItemNameTextBox.Text = ""
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(24, 16)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(112, 23)
        Me.NameLabel.TabIndex = 36
        Me.NameLabel.Text = ResourceStrings.GetString(-389348905)
        '
        'ViewOptionsGroup
        '
        Me.ViewOptionsGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ViewOptionsGroup.Controls.Add(Me.ListViewRadio)
        Me.ViewOptionsGroup.Controls.Add(Me.TreeViewRadio)
        Me.ViewOptionsGroup.Font = New System.Drawing.Font(ResourceStrings.GetString(-389346754), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewOptionsGroup.Location = New System.Drawing.Point(0, 48)
        Me.ViewOptionsGroup.Name = "ViewOptionsGroup"
        Me.ViewOptionsGroup.Size = New System.Drawing.Size(758, 56)
        Me.ViewOptionsGroup.TabIndex = 3
        Me.ViewOptionsGroup.TabStop = False
        Me.ViewOptionsGroup.Text = ResourceStrings.GetString(-389348875)
        '
        'ListViewRadio
        '
        Me.ListViewRadio.Checked = True
        Me.ListViewRadio.Font = New System.Drawing.Font(ResourceStrings.GetString(-389346754), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewRadio.Location = New System.Drawing.Point(304, 24)
        Me.ListViewRadio.Name = "ListViewRadio"
        Me.ListViewRadio.Size = New System.Drawing.Size(200, 24)
        Me.ListViewRadio.TabIndex = 1
        Me.ListViewRadio.TabStop = True
        Me.ListViewRadio.Text = ResourceStrings.GetString(-389348985)
        '
        'TreeViewRadio
        '
        Me.TreeViewRadio.Font = New System.Drawing.Font(ResourceStrings.GetString(-389346754), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeViewRadio.Location = New System.Drawing.Point(88, 24)
        Me.TreeViewRadio.Name = "TreeViewRadio"
        Me.TreeViewRadio.Size = New System.Drawing.Size(200, 24)
        Me.TreeViewRadio.TabIndex = 0
        Me.TreeViewRadio.Text = ResourceStrings.GetString(-389348948)
        '
        'MainGroup
        '
        Me.MainGroup.Controls.Add(Me.SaveButton)
        Me.MainGroup.Controls.Add(Me.ActionButton)
        Me.MainGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MainGroup.Location = New System.Drawing.Point(0, 460)
        Me.MainGroup.Name = "MainGroup"
        Me.MainGroup.Size = New System.Drawing.Size(758, 56)
        Me.MainGroup.TabIndex = 2
        Me.MainGroup.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Font = New System.Drawing.Font(ResourceStrings.GetString(-389346754), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.Image = CType(resources.GetObject(ResourceStrings.GetString(-389349260)), System.Drawing.Image)
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(518, 16)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(112, 32)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = ResourceStrings.GetString(-389349348)
        '
        'ActionButton
        '
        Me.ActionButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ActionButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ActionButton.Font = New System.Drawing.Font(ResourceStrings.GetString(-389346754), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionButton.Image = CType(resources.GetObject(ResourceStrings.GetString(-389349367)), System.Drawing.Image)
        Me.ActionButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ActionButton.Location = New System.Drawing.Point(638, 16)
        Me.ActionButton.Name = "ActionButton"
        Me.ActionButton.Size = New System.Drawing.Size(112, 32)
        Me.ActionButton.TabIndex = 0
        Me.ActionButton.Text = ResourceStrings.GetString(-389349153)
        '
        'StatusBar
        '
        Me.StatusBar.Font = New System.Drawing.Font(ResourceStrings.GetString(-389346754), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar.Location = New System.Drawing.Point(0, 528)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusMessagePanel, Me.StatusSpacerPanel})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(774, 16)
        Me.StatusBar.TabIndex = 3
        '
        'StatusMessagePanel
        '
        Me.StatusMessagePanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusMessagePanel.Text = ResourceStrings.GetString(-389349124)
        Me.StatusMessagePanel.Width = 131
        '
        'StatusSpacerPanel
        '
        Me.StatusSpacerPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusSpacerPanel.Width = 627
        '
        'MenuPermissionForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ActionButton
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.ContentPanel)
        Me.Icon = CType(resources.GetObject(ResourceStrings.GetString(-389346782)), System.Drawing.Icon)
        Me.Name = "MenuPermissionForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ResourceStrings.GetString(-389349195)
        Me.HeaderPanel.ResumeLayout(False)
        Me.LogoPanel.ResumeLayout(False)
        Me.ContentPanel.ResumeLayout(False)
        Me.SettingsGroup.ResumeLayout(False)
        Me.ListModePanel.ResumeLayout(False)
        Me.TreeModePanel.ResumeLayout(False)
        Me.ButtonPanel.ResumeLayout(False)
        Me.ViewOptionsGroup.ResumeLayout(False)
        Me.MainGroup.ResumeLayout(False)
        CType(Me.StatusMessagePanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusSpacerPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
