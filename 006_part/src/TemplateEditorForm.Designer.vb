Partial Class TemplateEditorForm
    Inherits System.Windows.Forms.Form

    'Reemplazar a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents SheetPanel As System.Windows.Forms.Panel
    Friend WithEvents SheetTitleLabel As System.Windows.Forms.Label
    Friend WithEvents SheetSubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents LogoButton As System.Windows.Forms.Button
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents HeaderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents OpenButton As System.Windows.Forms.Button
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents BodyGroup As System.Windows.Forms.GroupBox
    Friend WithEvents KeyGroup As System.Windows.Forms.GroupBox
    Friend WithEvents KeyLabel As System.Windows.Forms.Label
    Friend WithEvents KeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KeyPanel As System.Windows.Forms.Panel
    Friend WithEvents KeyButtonsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents KeyHintLabel As System.Windows.Forms.Label
    Friend WithEvents KeyNextButton As System.Windows.Forms.Button
    Friend WithEvents KeyPrevButton As System.Windows.Forms.Button
    Friend WithEvents KeyCloseButton As System.Windows.Forms.Button
    Friend WithEvents KeyFooterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FieldsGrid As System.Windows.Forms.DataGrid
    Friend WithEvents FieldsPanel As System.Windows.Forms.Panel
    Friend WithEvents FieldsTitleLabel As System.Windows.Forms.Label
    Friend WithEvents FieldsSubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents FieldsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SheetGrid As System.Windows.Forms.DataGrid
    Friend WithEvents OpenMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ClearMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CloseMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents GridMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents SheetContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents MappingPanel As System.Windows.Forms.Panel
    Friend WithEvents MappingGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MappingLabel As System.Windows.Forms.Label
    Friend WithEvents MappingOkButton As System.Windows.Forms.Button
    Friend WithEvents MappingBackButton As System.Windows.Forms.Button
    Friend WithEvents MappingCancelButton As System.Windows.Forms.Button
    Friend WithEvents MappingFooterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SourcePanel As System.Windows.Forms.Panel
    Friend WithEvents SourceLabel As System.Windows.Forms.Label
    Friend WithEvents SourceHintLabel As System.Windows.Forms.Label
    Friend WithEvents SourceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SourceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SourceCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SourceBrowseButton As System.Windows.Forms.Button
    Friend WithEvents TargetPanel As System.Windows.Forms.Panel
    Friend WithEvents TargetFooterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TargetLabel As System.Windows.Forms.Label
    Friend WithEvents TargetOkButton As System.Windows.Forms.Button
    Friend WithEvents TargetNextButton As System.Windows.Forms.Button
    Friend WithEvents TargetCancelButton As System.Windows.Forms.Button
    Friend WithEvents TargetBodyGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TargetKeyGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TargetKeyFooterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TargetKeyLabel As System.Windows.Forms.Label
    Friend WithEvents TargetKeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TargetKeyButton As System.Windows.Forms.Button
    Friend WithEvents TargetKeyListGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SheetCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SheetListBox As System.Windows.Forms.ListBox
    Friend WithEvents HeaderCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SheetButtonsPanel As System.Windows.Forms.Panel
    Friend WithEvents SheetPromptLabel As System.Windows.Forms.Label
    Friend WithEvents SheetStatusLabel As System.Windows.Forms.Label
    Friend WithEvents SheetFooterPanel As System.Windows.Forms.Panel
    Friend WithEvents SheetGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnListBox As System.Windows.Forms.ListBox
    Friend WithEvents ColumnAddButton As System.Windows.Forms.Button
    Friend WithEvents ColumnRemoveButton As System.Windows.Forms.Button
    Friend WithEvents ColumnClearButton As System.Windows.Forms.Button
    Friend WithEvents ColumnGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SummaryPanel As System.Windows.Forms.Panel
    Friend WithEvents SummaryLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryValueLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SummaryListBox As System.Windows.Forms.ListBox
    Friend WithEvents SummaryHintLabel As System.Windows.Forms.Label
    Friend WithEvents ConfirmPanel As System.Windows.Forms.Panel
    Friend WithEvents ConfirmGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ConfirmBodyGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ConfirmLabel As System.Windows.Forms.Label
    Friend WithEvents ConfirmFirstTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConfirmFirstLabel As System.Windows.Forms.Label
    Friend WithEvents ConfirmSecondTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConfirmSecondLabel As System.Windows.Forms.Label
    Friend WithEvents ConfirmThirdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConfirmThirdLabel As System.Windows.Forms.Label
    Friend WithEvents ConfirmFourthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PreviewGrid As System.Windows.Forms.DataGrid

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TemplateEditorForm))
        Me.MainPanel = New System.Windows.Forms.Panel
        Me.BodyGroup = New System.Windows.Forms.GroupBox
        Me.SheetPanel = New System.Windows.Forms.Panel
        Me.SheetTitleLabel = New System.Windows.Forms.Label
        Me.SheetSubtitleLabel = New System.Windows.Forms.Label
        Me.KeyGroup = New System.Windows.Forms.GroupBox
        Me.PreviewGrid = New System.Windows.Forms.DataGrid
        Me.ConfirmFourthTextBox = New System.Windows.Forms.TextBox
        Me.ConfirmThirdLabel = New System.Windows.Forms.Label
        Me.ConfirmThirdTextBox = New System.Windows.Forms.TextBox
        Me.ConfirmSecondLabel = New System.Windows.Forms.Label
        Me.KeyLabel = New System.Windows.Forms.Label
        Me.KeyTextBox = New System.Windows.Forms.TextBox
        Me.HeaderGroup = New System.Windows.Forms.GroupBox
        Me.LogoButton = New System.Windows.Forms.Button
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.OpenButton = New System.Windows.Forms.Button
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.KeyPanel = New System.Windows.Forms.Panel
        Me.KeyButtonsGroup = New System.Windows.Forms.GroupBox
        Me.KeyHintLabel = New System.Windows.Forms.Label
        Me.KeyNextButton = New System.Windows.Forms.Button
        Me.KeyPrevButton = New System.Windows.Forms.Button
        Me.KeyCloseButton = New System.Windows.Forms.Button
        Me.KeyFooterGroup = New System.Windows.Forms.GroupBox
        Me.ConfirmGroup = New System.Windows.Forms.GroupBox
        Me.ConfirmBodyGroup = New System.Windows.Forms.GroupBox
        Me.ConfirmSecondTextBox = New System.Windows.Forms.TextBox
        Me.ConfirmFirstLabel = New System.Windows.Forms.Label
        Me.ConfirmFirstTextBox = New System.Windows.Forms.TextBox
        Me.ConfirmLabel = New System.Windows.Forms.Label
        Me.FieldsGrid = New System.Windows.Forms.DataGrid
        Me.SheetContextMenu = New System.Windows.Forms.ContextMenu
        Me.ClearMenuItem = New System.Windows.Forms.MenuItem
        Me.OpenMenuItem = New System.Windows.Forms.MenuItem
        Me.FieldsPanel = New System.Windows.Forms.Panel
        Me.FieldsTitleLabel = New System.Windows.Forms.Label
        Me.FieldsSubtitleLabel = New System.Windows.Forms.Label
        Me.FieldsGroup = New System.Windows.Forms.GroupBox
        Me.SheetGrid = New System.Windows.Forms.DataGrid
        Me.CloseMenuItem = New System.Windows.Forms.MenuItem
        Me.GridMenuItem = New System.Windows.Forms.MenuItem
        Me.GridContextMenu = New System.Windows.Forms.ContextMenu
        Me.MappingPanel = New System.Windows.Forms.Panel
        Me.MappingGroup = New System.Windows.Forms.GroupBox
        Me.MappingLabel = New System.Windows.Forms.Label
        Me.MappingOkButton = New System.Windows.Forms.Button
        Me.MappingBackButton = New System.Windows.Forms.Button
        Me.MappingCancelButton = New System.Windows.Forms.Button
        Me.MappingFooterGroup = New System.Windows.Forms.GroupBox
        Me.SourcePanel = New System.Windows.Forms.Panel
        Me.SourceHintLabel = New System.Windows.Forms.Label
        Me.SourceLabel = New System.Windows.Forms.Label
        Me.SourceGroup = New System.Windows.Forms.GroupBox
        Me.SourceTextBox = New System.Windows.Forms.TextBox
        Me.SourceCaptionLabel = New System.Windows.Forms.Label
        Me.SourceBrowseButton = New System.Windows.Forms.Button
        Me.TargetPanel = New System.Windows.Forms.Panel
        Me.TargetBodyGroup = New System.Windows.Forms.GroupBox
        Me.SheetButtonsPanel = New System.Windows.Forms.Panel
        Me.SheetPromptLabel = New System.Windows.Forms.Label
        Me.SheetStatusLabel = New System.Windows.Forms.Label
        Me.TargetKeyGroup = New System.Windows.Forms.GroupBox
        Me.TargetKeyFooterGroup = New System.Windows.Forms.GroupBox
        Me.TargetKeyLabel = New System.Windows.Forms.Label
        Me.TargetKeyTextBox = New System.Windows.Forms.TextBox
        Me.TargetKeyButton = New System.Windows.Forms.Button
        Me.TargetKeyListGroup = New System.Windows.Forms.GroupBox
        Me.SheetCheckBox = New System.Windows.Forms.CheckBox
        Me.SheetListBox = New System.Windows.Forms.ListBox
        Me.HeaderCheckBox = New System.Windows.Forms.CheckBox
        Me.TargetFooterGroup = New System.Windows.Forms.GroupBox
        Me.TargetLabel = New System.Windows.Forms.Label
        Me.TargetOkButton = New System.Windows.Forms.Button
        Me.TargetNextButton = New System.Windows.Forms.Button
        Me.TargetCancelButton = New System.Windows.Forms.Button
        Me.SheetFooterPanel = New System.Windows.Forms.Panel
        Me.SheetGroup = New System.Windows.Forms.GroupBox
        Me.ColumnListBox = New System.Windows.Forms.ListBox
        Me.ColumnAddButton = New System.Windows.Forms.Button
        Me.ColumnRemoveButton = New System.Windows.Forms.Button
        Me.ColumnClearButton = New System.Windows.Forms.Button
        Me.ColumnGroup = New System.Windows.Forms.GroupBox
        Me.SummaryPanel = New System.Windows.Forms.Panel
        Me.SummaryLabel = New System.Windows.Forms.Label
        Me.SummaryValueLabel = New System.Windows.Forms.Label
        Me.SummaryGroup = New System.Windows.Forms.GroupBox
        Me.SummaryListBox = New System.Windows.Forms.ListBox
        Me.ConfirmPanel = New System.Windows.Forms.Panel
        Me.SummaryHintLabel = New System.Windows.Forms.Label
        Me.MainPanel.SuspendLayout()
        Me.BodyGroup.SuspendLayout()
        Me.SheetPanel.SuspendLayout()
        Me.KeyGroup.SuspendLayout()
        CType(Me.PreviewGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderGroup.SuspendLayout()
        Me.KeyPanel.SuspendLayout()
        Me.KeyButtonsGroup.SuspendLayout()
        Me.KeyFooterGroup.SuspendLayout()
        Me.ConfirmGroup.SuspendLayout()
        Me.ConfirmBodyGroup.SuspendLayout()
        CType(Me.FieldsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FieldsPanel.SuspendLayout()
        Me.FieldsGroup.SuspendLayout()
        CType(Me.SheetGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MappingPanel.SuspendLayout()
        Me.MappingGroup.SuspendLayout()
        Me.MappingFooterGroup.SuspendLayout()
        Me.SourcePanel.SuspendLayout()
        Me.SourceGroup.SuspendLayout()
        Me.TargetPanel.SuspendLayout()
        Me.TargetBodyGroup.SuspendLayout()
        Me.SheetButtonsPanel.SuspendLayout()
        Me.TargetKeyGroup.SuspendLayout()
        Me.TargetKeyFooterGroup.SuspendLayout()
        Me.TargetKeyListGroup.SuspendLayout()
        Me.TargetFooterGroup.SuspendLayout()
        Me.SheetFooterPanel.SuspendLayout()
        Me.SheetGroup.SuspendLayout()
        Me.ColumnGroup.SuspendLayout()
        Me.SummaryPanel.SuspendLayout()
        Me.SummaryGroup.SuspendLayout()
        Me.ConfirmPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.BodyGroup)
        Me.MainPanel.Controls.Add(Me.HeaderGroup)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = StringResources.GetString(-439575762)
        Me.MainPanel.Size = New System.Drawing.Size(774, 544)
        Me.MainPanel.TabIndex = 12
        '
        'BodyGroup
        '
        Me.BodyGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BodyGroup.Controls.Add(Me.SheetPanel)
        Me.BodyGroup.Controls.Add(Me.KeyGroup)
        Me.BodyGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BodyGroup.Location = New System.Drawing.Point(8, 0)
        Me.BodyGroup.Name = StringResources.GetString(-439575584)
        Me.BodyGroup.Size = New System.Drawing.Size(758, 480)
        Me.BodyGroup.TabIndex = 6
        Me.BodyGroup.TabStop = False
        '
        'SheetPanel
        '
        Me.SheetPanel.BackColor = System.Drawing.Color.White
        Me.SheetPanel.Controls.Add(Me.SheetTitleLabel)
        Me.SheetPanel.Controls.Add(Me.SheetSubtitleLabel)
        Me.SheetPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.SheetPanel.Location = New System.Drawing.Point(3, 16)
        Me.SheetPanel.Name = StringResources.GetString(-439576478)
        Me.SheetPanel.Size = New System.Drawing.Size(752, 56)
        Me.SheetPanel.TabIndex = 19
        '
        'SheetTitleLabel
        '
        Me.SheetTitleLabel.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetTitleLabel.Location = New System.Drawing.Point(8, 8)
        Me.SheetTitleLabel.Name = StringResources.GetString(-439580015)
        Me.SheetTitleLabel.Size = New System.Drawing.Size(32, 48)
        Me.SheetTitleLabel.TabIndex = 17
        Me.SheetTitleLabel.Text = StringResources.GetString(-439576459)
        '
        'SheetSubtitleLabel
        '
        Me.SheetSubtitleLabel.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetSubtitleLabel.Location = New System.Drawing.Point(48, 24)
        Me.SheetSubtitleLabel.Name = StringResources.GetString(-439573820)
        Me.SheetSubtitleLabel.Size = New System.Drawing.Size(632, 24)
        Me.SheetSubtitleLabel.TabIndex = 0
        Me.SheetSubtitleLabel.Text = StringResources.GetString(-439538179)
        '
        'KeyGroup
        '
        Me.KeyGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.KeyGroup.Controls.Add(Me.PreviewGrid)
        Me.KeyGroup.Controls.Add(Me.ConfirmFourthTextBox)
        Me.KeyGroup.Controls.Add(Me.ConfirmThirdLabel)
        Me.KeyGroup.Controls.Add(Me.ConfirmThirdTextBox)
        Me.KeyGroup.Controls.Add(Me.ConfirmSecondLabel)
        Me.KeyGroup.Controls.Add(Me.KeyLabel)
        Me.KeyGroup.Controls.Add(Me.KeyTextBox)
        Me.KeyGroup.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyGroup.Location = New System.Drawing.Point(14, 86)
        Me.KeyGroup.Name = StringResources.GetString(-439574997)
        Me.KeyGroup.Size = New System.Drawing.Size(732, 387)
        Me.KeyGroup.TabIndex = 15
        Me.KeyGroup.TabStop = False
        Me.KeyGroup.Text = StringResources.GetString(-439579961)
        '
        'PreviewGrid
        '
        Me.PreviewGrid.CaptionVisible = False
        Me.PreviewGrid.DataMember = ""
        Me.PreviewGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.PreviewGrid.Location = New System.Drawing.Point(11, 60)
        Me.PreviewGrid.Name = StringResources.GetString(-439538878)
        Me.PreviewGrid.ReadOnly = True
        Me.PreviewGrid.Size = New System.Drawing.Size(711, 213)
        Me.PreviewGrid.TabIndex = 1
        '
        'ConfirmFourthTextBox
        '
        Me.ConfirmFourthTextBox.Location = New System.Drawing.Point(195, 282)
        Me.ConfirmFourthTextBox.MaxLength = 30
        Me.ConfirmFourthTextBox.Name = StringResources.GetString(-439538862)
        Me.ConfirmFourthTextBox.ReadOnly = True
        Me.ConfirmFourthTextBox.Size = New System.Drawing.Size(411, 21)
        Me.ConfirmFourthTextBox.TabIndex = 2
        '
        'ConfirmThirdLabel
        '
        Me.ConfirmThirdLabel.AutoSize = True
        Me.ConfirmThirdLabel.Location = New System.Drawing.Point(97, 285)
        Me.ConfirmThirdLabel.Name = StringResources.GetString(-439574917)
        Me.ConfirmThirdLabel.Size = New System.Drawing.Size(89, 15)
        Me.ConfirmThirdLabel.TabIndex = 9
        Me.ConfirmThirdLabel.Text = StringResources.GetString(-439538756)
        '
        'ConfirmThirdTextBox
        '
        Me.ConfirmThirdTextBox.Location = New System.Drawing.Point(195, 309)
        Me.ConfirmThirdTextBox.MaxLength = 30
        Me.ConfirmThirdTextBox.Name = StringResources.GetString(-439538809)
        Me.ConfirmThirdTextBox.ReadOnly = True
        Me.ConfirmThirdTextBox.Size = New System.Drawing.Size(411, 21)
        Me.ConfirmThirdTextBox.TabIndex = 3
        '
        'ConfirmSecondLabel
        '
        Me.ConfirmSecondLabel.AutoSize = True
        Me.ConfirmSecondLabel.Location = New System.Drawing.Point(67, 312)
        Me.ConfirmSecondLabel.Name = StringResources.GetString(-439575014)
        Me.ConfirmSecondLabel.Size = New System.Drawing.Size(119, 15)
        Me.ConfirmSecondLabel.TabIndex = 7
        Me.ConfirmSecondLabel.Text = StringResources.GetString(-439539536)
        '
        'KeyLabel
        '
        Me.KeyLabel.AutoSize = True
        Me.KeyLabel.Location = New System.Drawing.Point(137, 31)
        Me.KeyLabel.Name = StringResources.GetString(-439576499)
        Me.KeyLabel.Size = New System.Drawing.Size(39, 15)
        Me.KeyLabel.TabIndex = 6
        Me.KeyLabel.Text = StringResources.GetString(-439538690)
        '
        'KeyTextBox
        '
        Me.KeyTextBox.Location = New System.Drawing.Point(195, 30)
        Me.KeyTextBox.MaxLength = 50
        Me.KeyTextBox.Name = StringResources.GetString(-439580612)
        Me.KeyTextBox.ReadOnly = True
        Me.KeyTextBox.Size = New System.Drawing.Size(411, 21)
        Me.KeyTextBox.TabIndex = 0
        '
        'HeaderGroup
        '
        Me.HeaderGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderGroup.Controls.Add(Me.LogoButton)
        Me.HeaderGroup.Controls.Add(Me.HeaderLabel)
        Me.HeaderGroup.Controls.Add(Me.OpenButton)
        Me.HeaderGroup.Controls.Add(Me.BrowseButton)
        Me.HeaderGroup.Controls.Add(Me.CancelButton)
        Me.HeaderGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HeaderGroup.Location = New System.Drawing.Point(14, 482)
        Me.HeaderGroup.Name = StringResources.GetString(-439575752)
        Me.HeaderGroup.Size = New System.Drawing.Size(752, 56)
        Me.HeaderGroup.TabIndex = 7
        Me.HeaderGroup.TabStop = False
        '
        'LogoButton
        '
        Me.LogoButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LogoButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogoButton.Image = CType(resources.GetObject(StringResources.GetString(-439586978)), System.Drawing.Image)
        Me.LogoButton.Location = New System.Drawing.Point(275, 8)
        Me.LogoButton.Name = StringResources.GetString(-439586882)
        Me.LogoButton.Size = New System.Drawing.Size(55, 48)
        Me.LogoButton.TabIndex = 63
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Font = New System.Drawing.Font(StringResources.GetString(-439591717), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.Location = New System.Drawing.Point(6, 7)
        Me.HeaderLabel.Name = StringResources.GetString(-439575801)
        Me.HeaderLabel.Size = New System.Drawing.Size(263, 43)
        Me.HeaderLabel.TabIndex = 4
        Me.HeaderLabel.Text = StringResources.GetString(-439538702)
        '
        'OpenButton
        '
        Me.OpenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OpenButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenButton.Image = CType(resources.GetObject(StringResources.GetString(-439575786)), System.Drawing.Image)
        Me.OpenButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OpenButton.Location = New System.Drawing.Point(528, 16)
        Me.OpenButton.Name = StringResources.GetString(-439575684)
        Me.OpenButton.Size = New System.Drawing.Size(104, 32)
        Me.OpenButton.TabIndex = 1
        Me.OpenButton.Text = StringResources.GetString(-439575736)
        '
        'BrowseButton
        '
        Me.BrowseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BrowseButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseButton.Image = CType(resources.GetObject(StringResources.GetString(-439575726)), System.Drawing.Image)
        Me.BrowseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BrowseButton.Location = New System.Drawing.Point(416, 16)
        Me.BrowseButton.Name = StringResources.GetString(-439575623)
        Me.BrowseButton.Size = New System.Drawing.Size(104, 32)
        Me.BrowseButton.TabIndex = 0
        Me.BrowseButton.Text = StringResources.GetString(-439577064)
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.Image = CType(resources.GetObject(StringResources.GetString(-439575674)), System.Drawing.Image)
        Me.CancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelButton.Location = New System.Drawing.Point(640, 16)
        Me.CancelButton.Name = StringResources.GetString(-439575664)
        Me.CancelButton.Size = New System.Drawing.Size(104, 32)
        Me.CancelButton.TabIndex = 2
        Me.CancelButton.Text = StringResources.GetString(-439576995)
        '
        'KeyPanel
        '
        Me.KeyPanel.Controls.Add(Me.KeyButtonsGroup)
        Me.KeyPanel.Controls.Add(Me.KeyFooterGroup)
        Me.KeyPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KeyPanel.Location = New System.Drawing.Point(0, 0)
        Me.KeyPanel.Name = StringResources.GetString(-439576807)
        Me.KeyPanel.Size = New System.Drawing.Size(774, 544)
        Me.KeyPanel.TabIndex = 11
        '
        'KeyButtonsGroup
        '
        Me.KeyButtonsGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeyButtonsGroup.Controls.Add(Me.KeyHintLabel)
        Me.KeyButtonsGroup.Controls.Add(Me.KeyNextButton)
        Me.KeyButtonsGroup.Controls.Add(Me.KeyPrevButton)
        Me.KeyButtonsGroup.Controls.Add(Me.KeyCloseButton)
        Me.KeyButtonsGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.KeyButtonsGroup.Location = New System.Drawing.Point(14, 482)
        Me.KeyButtonsGroup.Name = StringResources.GetString(-439576733)
        Me.KeyButtonsGroup.Size = New System.Drawing.Size(752, 56)
        Me.KeyButtonsGroup.TabIndex = 7
        Me.KeyButtonsGroup.TabStop = False
        '
        'KeyHintLabel
        '
        Me.KeyHintLabel.Font = New System.Drawing.Font(StringResources.GetString(-439591717), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyHintLabel.Location = New System.Drawing.Point(8, 19)
        Me.KeyHintLabel.Name = StringResources.GetString(-439576717)
        Me.KeyHintLabel.Size = New System.Drawing.Size(394, 32)
        Me.KeyHintLabel.TabIndex = 3
        '
        'KeyNextButton
        '
        Me.KeyNextButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeyNextButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyNextButton.Image = CType(resources.GetObject(StringResources.GetString(-439576765)), System.Drawing.Image)
        Me.KeyNextButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.KeyNextButton.Location = New System.Drawing.Point(528, 16)
        Me.KeyNextButton.Name = StringResources.GetString(-439576663)
        Me.KeyNextButton.Size = New System.Drawing.Size(104, 32)
        Me.KeyNextButton.TabIndex = 1
        Me.KeyNextButton.Text = StringResources.GetString(-439578150)
        '
        'KeyPrevButton
        '
        Me.KeyPrevButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeyPrevButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPrevButton.Image = CType(resources.GetObject(StringResources.GetString(-439576651)), System.Drawing.Image)
        Me.KeyPrevButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.KeyPrevButton.Location = New System.Drawing.Point(416, 16)
        Me.KeyPrevButton.Name = StringResources.GetString(-439576676)
        Me.KeyPrevButton.Size = New System.Drawing.Size(104, 32)
        Me.KeyPrevButton.TabIndex = 0
        Me.KeyPrevButton.Text = StringResources.GetString(-439577064)
        '
        'KeyCloseButton
        '
        Me.KeyCloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeyCloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.KeyCloseButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyCloseButton.Image = CType(resources.GetObject(StringResources.GetString(-439576599)), System.Drawing.Image)
        Me.KeyCloseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.KeyCloseButton.Location = New System.Drawing.Point(640, 16)
        Me.KeyCloseButton.Name = StringResources.GetString(-439576589)
        Me.KeyCloseButton.Size = New System.Drawing.Size(104, 32)
        Me.KeyCloseButton.TabIndex = 2
        Me.KeyCloseButton.Text = StringResources.GetString(-439576995)
        '
        'KeyFooterGroup
        '
        Me.KeyFooterGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeyFooterGroup.Controls.Add(Me.ConfirmGroup)
        Me.KeyFooterGroup.Controls.Add(Me.FieldsPanel)
        Me.KeyFooterGroup.Controls.Add(Me.FieldsGroup)
        Me.KeyFooterGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.KeyFooterGroup.Location = New System.Drawing.Point(8, 0)
        Me.KeyFooterGroup.Name = StringResources.GetString(-439576637)
        Me.KeyFooterGroup.Size = New System.Drawing.Size(758, 480)
        Me.KeyFooterGroup.TabIndex = 6
        Me.KeyFooterGroup.TabStop = False
        '
        'ConfirmGroup
        '
        Me.ConfirmGroup.Controls.Add(Me.ConfirmBodyGroup)
        Me.ConfirmGroup.Controls.Add(Me.FieldsGrid)
        Me.ConfirmGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConfirmGroup.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmGroup.Location = New System.Drawing.Point(3, 72)
        Me.ConfirmGroup.Name = StringResources.GetString(-439538213)
        Me.ConfirmGroup.Size = New System.Drawing.Size(752, 405)
        Me.ConfirmGroup.TabIndex = 20
        Me.ConfirmGroup.TabStop = False
        Me.ConfirmGroup.Text = StringResources.GetString(-439577565)
        '
        'ConfirmBodyGroup
        '
        Me.ConfirmBodyGroup.Controls.Add(Me.ConfirmSecondTextBox)
        Me.ConfirmBodyGroup.Controls.Add(Me.ConfirmFirstLabel)
        Me.ConfirmBodyGroup.Controls.Add(Me.ConfirmFirstTextBox)
        Me.ConfirmBodyGroup.Controls.Add(Me.ConfirmLabel)
        Me.ConfirmBodyGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ConfirmBodyGroup.Location = New System.Drawing.Point(3, 302)
        Me.ConfirmBodyGroup.Name = StringResources.GetString(-439545304)
        Me.ConfirmBodyGroup.Size = New System.Drawing.Size(746, 100)
        Me.ConfirmBodyGroup.TabIndex = 1
        Me.ConfirmBodyGroup.TabStop = False
        Me.ConfirmBodyGroup.Text = StringResources.GetString(-439545294)
        '
        'ConfirmSecondTextBox
        '
        Me.ConfirmSecondTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ConfirmSecondTextBox.Location = New System.Drawing.Point(370, 40)
        Me.ConfirmSecondTextBox.MaxLength = 2
        Me.ConfirmSecondTextBox.Name = StringResources.GetString(-439545323)
        Me.ConfirmSecondTextBox.Size = New System.Drawing.Size(50, 21)
        Me.ConfirmSecondTextBox.TabIndex = 3
        '
        'ConfirmFirstLabel
        '
        Me.ConfirmFirstLabel.AutoSize = True
        Me.ConfirmFirstLabel.Location = New System.Drawing.Point(235, 42)
        Me.ConfirmFirstLabel.Name = StringResources.GetString(-439612163)
        Me.ConfirmFirstLabel.Size = New System.Drawing.Size(129, 15)
        Me.ConfirmFirstLabel.TabIndex = 2
        Me.ConfirmFirstLabel.Text = StringResources.GetString(-439545217)
        '
        'ConfirmFirstTextBox
        '
        Me.ConfirmFirstTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ConfirmFirstTextBox.Location = New System.Drawing.Point(123, 40)
        Me.ConfirmFirstTextBox.MaxLength = 2
        Me.ConfirmFirstTextBox.Name = StringResources.GetString(-439545277)
        Me.ConfirmFirstTextBox.Size = New System.Drawing.Size(50, 21)
        Me.ConfirmFirstTextBox.TabIndex = 1
        '
        'ConfirmLabel
        '
        Me.ConfirmLabel.AutoSize = True
        Me.ConfirmLabel.Location = New System.Drawing.Point(18, 42)
        Me.ConfirmLabel.Name = StringResources.GetString(-439574900)
        Me.ConfirmLabel.Size = New System.Drawing.Size(99, 15)
        Me.ConfirmLabel.TabIndex = 0
        Me.ConfirmLabel.Text = StringResources.GetString(-439545264)
        '
        'FieldsGrid
        '
        Me.FieldsGrid.CaptionVisible = False
        Me.FieldsGrid.ContextMenu = Me.SheetContextMenu
        Me.FieldsGrid.DataMember = ""
        Me.FieldsGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.FieldsGrid.Location = New System.Drawing.Point(3, 23)
        Me.FieldsGrid.Name = StringResources.GetString(-439602401)
        Me.FieldsGrid.ReadOnly = True
        Me.FieldsGrid.Size = New System.Drawing.Size(746, 241)
        Me.FieldsGrid.TabIndex = 0
        '
        'SheetContextMenu
        '
        Me.SheetContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ClearMenuItem, Me.OpenMenuItem})
        '
        'ClearMenuItem
        '
        Me.ClearMenuItem.Index = 0
        Me.ClearMenuItem.Text = StringResources.GetString(-439545159)
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Index = 1
        Me.OpenMenuItem.Text = StringResources.GetString(-439545197)
        '
        'FieldsPanel
        '
        Me.FieldsPanel.BackColor = System.Drawing.Color.White
        Me.FieldsPanel.Controls.Add(Me.FieldsTitleLabel)
        Me.FieldsPanel.Controls.Add(Me.FieldsSubtitleLabel)
        Me.FieldsPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.FieldsPanel.Location = New System.Drawing.Point(3, 16)
        Me.FieldsPanel.Name = StringResources.GetString(-439577599)
        Me.FieldsPanel.Size = New System.Drawing.Size(752, 56)
        Me.FieldsPanel.TabIndex = 19
        '
        'FieldsTitleLabel
        '
        Me.FieldsTitleLabel.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldsTitleLabel.Location = New System.Drawing.Point(8, 8)
        Me.FieldsTitleLabel.Name = StringResources.GetString(-439577580)
        Me.FieldsTitleLabel.Size = New System.Drawing.Size(32, 48)
        Me.FieldsTitleLabel.TabIndex = 17
        Me.FieldsTitleLabel.Text = StringResources.GetString(-439577497)
        '
        'FieldsSubtitleLabel
        '
        Me.FieldsSubtitleLabel.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldsSubtitleLabel.Location = New System.Drawing.Point(48, 24)
        Me.FieldsSubtitleLabel.Name = StringResources.GetString(-439577473)
        Me.FieldsSubtitleLabel.Size = New System.Drawing.Size(632, 24)
        Me.FieldsSubtitleLabel.TabIndex = 0
        Me.FieldsSubtitleLabel.Text = StringResources.GetString(-439545144)
        '
        'FieldsGroup
        '
        Me.FieldsGroup.Controls.Add(Me.SheetGrid)
        Me.FieldsGroup.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldsGroup.Location = New System.Drawing.Point(5, 86)
        Me.FieldsGroup.Name = StringResources.GetString(-439573801)
        Me.FieldsGroup.Size = New System.Drawing.Size(750, 7)
        Me.FieldsGroup.TabIndex = 15
        Me.FieldsGroup.TabStop = False
        Me.FieldsGroup.Text = StringResources.GetString(-439577430)
        Me.FieldsGroup.Visible = False
        '
        'SheetGrid
        '
        Me.SheetGrid.CaptionVisible = False
        Me.SheetGrid.DataMember = ""
        Me.SheetGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SheetGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.SheetGrid.Location = New System.Drawing.Point(3, 17)
        Me.SheetGrid.Name = StringResources.GetString(-439577421)
        Me.SheetGrid.Size = New System.Drawing.Size(744, 0)
        Me.SheetGrid.TabIndex = 0
        '
        'CloseMenuItem
        '
        Me.CloseMenuItem.Index = 0
        Me.CloseMenuItem.Text = StringResources.GetString(-439607304)
        '
        'GridMenuItem
        '
        Me.GridMenuItem.Index = 1
        Me.GridMenuItem.Text = StringResources.GetString(-439577469)
        '
        'GridContextMenu
        '
        Me.GridContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CloseMenuItem, Me.GridMenuItem})
        '
        'MappingPanel
        '
        Me.MappingPanel.Controls.Add(Me.MappingGroup)
        Me.MappingPanel.Controls.Add(Me.MappingFooterGroup)
        Me.MappingPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MappingPanel.Location = New System.Drawing.Point(0, 0)
        Me.MappingPanel.Name = StringResources.GetString(-439581440)
        Me.MappingPanel.Size = New System.Drawing.Size(774, 544)
        Me.MappingPanel.TabIndex = 9
        '
        'MappingGroup
        '
        Me.MappingGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MappingGroup.Controls.Add(Me.MappingLabel)
        Me.MappingGroup.Controls.Add(Me.MappingOkButton)
        Me.MappingGroup.Controls.Add(Me.MappingBackButton)
        Me.MappingGroup.Controls.Add(Me.MappingCancelButton)
        Me.MappingGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.MappingGroup.Location = New System.Drawing.Point(14, 482)
        Me.MappingGroup.Name = StringResources.GetString(-439581334)
        Me.MappingGroup.Size = New System.Drawing.Size(752, 56)
        Me.MappingGroup.TabIndex = 7
        Me.MappingGroup.TabStop = False
        '
        'MappingLabel
        '
        Me.MappingLabel.Font = New System.Drawing.Font(StringResources.GetString(-439591717), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MappingLabel.Location = New System.Drawing.Point(8, 18)
        Me.MappingLabel.Name = StringResources.GetString(-439581319)
        Me.MappingLabel.Size = New System.Drawing.Size(394, 32)
        Me.MappingLabel.TabIndex = 4
        '
        'MappingOkButton
        '
        Me.MappingOkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MappingOkButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MappingOkButton.Image = CType(resources.GetObject(StringResources.GetString(-439581371)), System.Drawing.Image)
        Me.MappingOkButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MappingOkButton.Location = New System.Drawing.Point(528, 16)
        Me.MappingOkButton.Name = StringResources.GetString(-439581269)
        Me.MappingOkButton.Size = New System.Drawing.Size(104, 32)
        Me.MappingOkButton.TabIndex = 1
        Me.MappingOkButton.Text = StringResources.GetString(-439578150)
        '
        'MappingBackButton
        '
        Me.MappingBackButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MappingBackButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.MappingBackButton.Enabled = False
        Me.MappingBackButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MappingBackButton.Image = CType(resources.GetObject(StringResources.GetString(-439581257)), System.Drawing.Image)
        Me.MappingBackButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MappingBackButton.Location = New System.Drawing.Point(416, 16)
        Me.MappingBackButton.Name = StringResources.GetString(-439581282)
        Me.MappingBackButton.Size = New System.Drawing.Size(104, 32)
        Me.MappingBackButton.TabIndex = 0
        Me.MappingBackButton.Text = StringResources.GetString(-439577064)
        '
        'MappingCancelButton
        '
        Me.MappingCancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MappingCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.MappingCancelButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MappingCancelButton.Image = CType(resources.GetObject(StringResources.GetString(-439581205)), System.Drawing.Image)
        Me.MappingCancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MappingCancelButton.Location = New System.Drawing.Point(640, 16)
        Me.MappingCancelButton.Name = StringResources.GetString(-439581195)
        Me.MappingCancelButton.Size = New System.Drawing.Size(104, 32)
        Me.MappingCancelButton.TabIndex = 2
        Me.MappingCancelButton.Text = StringResources.GetString(-439576995)
        '
        'MappingFooterGroup
        '
        Me.MappingFooterGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MappingFooterGroup.Controls.Add(Me.SourcePanel)
        Me.MappingFooterGroup.Controls.Add(Me.SourceGroup)
        Me.MappingFooterGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.MappingFooterGroup.Location = New System.Drawing.Point(8, 0)
        Me.MappingFooterGroup.Name = StringResources.GetString(-439581243)
        Me.MappingFooterGroup.Size = New System.Drawing.Size(758, 480)
        Me.MappingFooterGroup.TabIndex = 6
        Me.MappingFooterGroup.TabStop = False
        '
        'SourcePanel
        '
        Me.SourcePanel.BackColor = System.Drawing.Color.White
        Me.SourcePanel.Controls.Add(Me.SourceHintLabel)
        Me.SourcePanel.Controls.Add(Me.SourceLabel)
        Me.SourcePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.SourcePanel.Location = New System.Drawing.Point(3, 16)
        Me.SourcePanel.Name = StringResources.GetString(-439581227)
        Me.SourcePanel.Size = New System.Drawing.Size(752, 56)
        Me.SourcePanel.TabIndex = 19
        '
        'SourceHintLabel
        '
        Me.SourceHintLabel.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceHintLabel.Location = New System.Drawing.Point(48, 24)
        Me.SourceHintLabel.Name = StringResources.GetString(-439580103)
        Me.SourceHintLabel.Size = New System.Drawing.Size(632, 24)
        Me.SourceHintLabel.TabIndex = 0
        Me.SourceHintLabel.Text = StringResources.GetString(-439545066)
        '
        'SourceLabel
        '
        Me.SourceLabel.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceLabel.Location = New System.Drawing.Point(8, 8)
        Me.SourceLabel.Name = StringResources.GetString(-439580120)
        Me.SourceLabel.Size = New System.Drawing.Size(32, 48)
        Me.SourceLabel.TabIndex = 17
        Me.SourceLabel.Text = StringResources.GetString(-439575868)
        '
        'SourceGroup
        '
        Me.SourceGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.SourceGroup.Controls.Add(Me.SourceTextBox)
        Me.SourceGroup.Controls.Add(Me.SourceCaptionLabel)
        Me.SourceGroup.Controls.Add(Me.SourceBrowseButton)
        Me.SourceGroup.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceGroup.Location = New System.Drawing.Point(14, 86)
        Me.SourceGroup.Name = StringResources.GetString(-439591733)
        Me.SourceGroup.Size = New System.Drawing.Size(732, 167)
        Me.SourceGroup.TabIndex = 15
        Me.SourceGroup.TabStop = False
        Me.SourceGroup.Text = StringResources.GetString(-439544996)
        '
        'SourceTextBox
        '
        Me.SourceTextBox.Location = New System.Drawing.Point(149, 57)
        Me.SourceTextBox.MaxLength = 250
        Me.SourceTextBox.Name = StringResources.GetString(-439580091)
        Me.SourceTextBox.Size = New System.Drawing.Size(411, 21)
        Me.SourceTextBox.TabIndex = 0
        '
        'SourceCaptionLabel
        '
        Me.SourceCaptionLabel.Location = New System.Drawing.Point(83, 58)
        Me.SourceCaptionLabel.Name = StringResources.GetString(-439591448)
        Me.SourceCaptionLabel.Size = New System.Drawing.Size(60, 18)
        Me.SourceCaptionLabel.TabIndex = 6
        Me.SourceCaptionLabel.Text = StringResources.GetString(-439575902)
        '
        'SourceBrowseButton
        '
        Me.SourceBrowseButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SourceBrowseButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceBrowseButton.Location = New System.Drawing.Point(566, 69)
        Me.SourceBrowseButton.Name = StringResources.GetString(-439580080)
        Me.SourceBrowseButton.Size = New System.Drawing.Size(84, 24)
        Me.SourceBrowseButton.TabIndex = 0
        Me.SourceBrowseButton.Text = StringResources.GetString(-439575919)
        '
        'TargetPanel
        '
        Me.TargetPanel.Controls.Add(Me.TargetBodyGroup)
        Me.TargetPanel.Controls.Add(Me.TargetFooterGroup)
        Me.TargetPanel.Enabled = False
        Me.TargetPanel.Location = New System.Drawing.Point(0, 0)
        Me.TargetPanel.Name = StringResources.GetString(-439577454)
        Me.TargetPanel.Size = New System.Drawing.Size(774, 544)
        Me.TargetPanel.TabIndex = 13
        '
        'TargetBodyGroup
        '
        Me.TargetBodyGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TargetBodyGroup.Controls.Add(Me.SheetButtonsPanel)
        Me.TargetBodyGroup.Controls.Add(Me.TargetKeyGroup)
        Me.TargetBodyGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TargetBodyGroup.Location = New System.Drawing.Point(8, 0)
        Me.TargetBodyGroup.Name = StringResources.GetString(-439577254)
        Me.TargetBodyGroup.Size = New System.Drawing.Size(758, 480)
        Me.TargetBodyGroup.TabIndex = 6
        Me.TargetBodyGroup.TabStop = False
        '
        'SheetButtonsPanel
        '
        Me.SheetButtonsPanel.BackColor = System.Drawing.Color.White
        Me.SheetButtonsPanel.Controls.Add(Me.SheetPromptLabel)
        Me.SheetButtonsPanel.Controls.Add(Me.SheetStatusLabel)
        Me.SheetButtonsPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.SheetButtonsPanel.Location = New System.Drawing.Point(3, 16)
        Me.SheetButtonsPanel.Name = StringResources.GetString(-439575809)
        Me.SheetButtonsPanel.Size = New System.Drawing.Size(752, 56)
        Me.SheetButtonsPanel.TabIndex = 19
        '
        'SheetPromptLabel
        '
        Me.SheetPromptLabel.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetPromptLabel.Location = New System.Drawing.Point(8, 8)
        Me.SheetPromptLabel.Name = StringResources.GetString(-439575822)
        Me.SheetPromptLabel.Size = New System.Drawing.Size(32, 48)
        Me.SheetPromptLabel.TabIndex = 17
        Me.SheetPromptLabel.Text = StringResources.GetString(-439575868)
        '
        'SheetStatusLabel
        '
        Me.SheetStatusLabel.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetStatusLabel.Location = New System.Drawing.Point(48, 24)
        Me.SheetStatusLabel.Name = StringResources.GetString(-439575844)
        Me.SheetStatusLabel.Size = New System.Drawing.Size(632, 24)
        Me.SheetStatusLabel.TabIndex = 0
        Me.SheetStatusLabel.Text = StringResources.GetString(-439544925)
        '
        'TargetKeyGroup
        '
        Me.TargetKeyGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TargetKeyGroup.Controls.Add(Me.TargetKeyFooterGroup)
        Me.TargetKeyGroup.Controls.Add(Me.TargetKeyListGroup)
        Me.TargetKeyGroup.Controls.Add(Me.HeaderCheckBox)
        Me.TargetKeyGroup.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetKeyGroup.Location = New System.Drawing.Point(13, 75)
        Me.TargetKeyGroup.Name = StringResources.GetString(-439577175)
        Me.TargetKeyGroup.Size = New System.Drawing.Size(732, 401)
        Me.TargetKeyGroup.TabIndex = 20
        Me.TargetKeyGroup.TabStop = False
        Me.TargetKeyGroup.Text = StringResources.GetString(-439544932)
        '
        'TargetKeyFooterGroup
        '
        Me.TargetKeyFooterGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TargetKeyFooterGroup.Controls.Add(Me.TargetKeyLabel)
        Me.TargetKeyFooterGroup.Controls.Add(Me.TargetKeyTextBox)
        Me.TargetKeyFooterGroup.Controls.Add(Me.TargetKeyButton)
        Me.TargetKeyFooterGroup.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetKeyFooterGroup.Location = New System.Drawing.Point(8, 272)
        Me.TargetKeyFooterGroup.Name = StringResources.GetString(-439576002)
        Me.TargetKeyFooterGroup.Size = New System.Drawing.Size(714, 120)
        Me.TargetKeyFooterGroup.TabIndex = 16
        Me.TargetKeyFooterGroup.TabStop = False
        Me.TargetKeyFooterGroup.Text = StringResources.GetString(-439580034)
        '
        'TargetKeyLabel
        '
        Me.TargetKeyLabel.Location = New System.Drawing.Point(83, 39)
        Me.TargetKeyLabel.Name = StringResources.GetString(-439575984)
        Me.TargetKeyLabel.Size = New System.Drawing.Size(60, 18)
        Me.TargetKeyLabel.TabIndex = 6
        Me.TargetKeyLabel.Text = StringResources.GetString(-439575902)
        '
        'TargetKeyTextBox
        '
        Me.TargetKeyTextBox.Location = New System.Drawing.Point(149, 38)
        Me.TargetKeyTextBox.MaxLength = 250
        Me.TargetKeyTextBox.Name = StringResources.GetString(-439575885)
        Me.TargetKeyTextBox.Size = New System.Drawing.Size(411, 21)
        Me.TargetKeyTextBox.TabIndex = 0
        '
        'TargetKeyButton
        '
        Me.TargetKeyButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TargetKeyButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetKeyButton.Location = New System.Drawing.Point(564, 54)
        Me.TargetKeyButton.Name = StringResources.GetString(-439575935)
        Me.TargetKeyButton.Size = New System.Drawing.Size(84, 24)
        Me.TargetKeyButton.TabIndex = 0
        Me.TargetKeyButton.Text = StringResources.GetString(-439575919)
        '
        'TargetKeyListGroup
        '
        Me.TargetKeyListGroup.Controls.Add(Me.SheetCheckBox)
        Me.TargetKeyListGroup.Controls.Add(Me.SheetListBox)
        Me.TargetKeyListGroup.Location = New System.Drawing.Point(8, 47)
        Me.TargetKeyListGroup.Name = StringResources.GetString(-439576438)
        Me.TargetKeyListGroup.Size = New System.Drawing.Size(714, 223)
        Me.TargetKeyListGroup.TabIndex = 2
        Me.TargetKeyListGroup.TabStop = False
        Me.TargetKeyListGroup.Text = StringResources.GetString(-439544866)
        '
        'SheetCheckBox
        '
        Me.SheetCheckBox.Location = New System.Drawing.Point(6, 194)
        Me.SheetCheckBox.Name = StringResources.GetString(-439580571)
        Me.SheetCheckBox.Size = New System.Drawing.Size(680, 24)
        Me.SheetCheckBox.TabIndex = 2
        Me.SheetCheckBox.Text = StringResources.GetString(-439545845)
        '
        'SheetListBox
        '
        Me.SheetListBox.ItemHeight = 15
        Me.SheetListBox.Location = New System.Drawing.Point(6, 21)
        Me.SheetListBox.Name = StringResources.GetString(-439545784)
        Me.SheetListBox.Size = New System.Drawing.Size(702, 169)
        Me.SheetListBox.TabIndex = 1
        '
        'HeaderCheckBox
        '
        Me.HeaderCheckBox.Location = New System.Drawing.Point(6, 19)
        Me.HeaderCheckBox.Name = StringResources.GetString(-439545766)
        Me.HeaderCheckBox.Size = New System.Drawing.Size(627, 24)
        Me.HeaderCheckBox.TabIndex = 1
        Me.HeaderCheckBox.Text = StringResources.GetString(-439545687)
        '
        'TargetFooterGroup
        '
        Me.TargetFooterGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TargetFooterGroup.Controls.Add(Me.TargetLabel)
        Me.TargetFooterGroup.Controls.Add(Me.TargetOkButton)
        Me.TargetFooterGroup.Controls.Add(Me.TargetNextButton)
        Me.TargetFooterGroup.Controls.Add(Me.TargetCancelButton)
        Me.TargetFooterGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TargetFooterGroup.Location = New System.Drawing.Point(14, 482)
        Me.TargetFooterGroup.Name = StringResources.GetString(-439577348)
        Me.TargetFooterGroup.Size = New System.Drawing.Size(752, 56)
        Me.TargetFooterGroup.TabIndex = 7
        Me.TargetFooterGroup.TabStop = False
        '
        'TargetLabel
        '
        Me.TargetLabel.Font = New System.Drawing.Font(StringResources.GetString(-439591717), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetLabel.Location = New System.Drawing.Point(8, 18)
        Me.TargetLabel.Name = StringResources.GetString(-439577397)
        Me.TargetLabel.Size = New System.Drawing.Size(394, 32)
        Me.TargetLabel.TabIndex = 4
        '
        'TargetOkButton
        '
        Me.TargetOkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TargetOkButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetOkButton.Image = CType(resources.GetObject(StringResources.GetString(-439577382)), System.Drawing.Image)
        Me.TargetOkButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TargetOkButton.Location = New System.Drawing.Point(528, 16)
        Me.TargetOkButton.Name = StringResources.GetString(-439577312)
        Me.TargetOkButton.Size = New System.Drawing.Size(104, 32)
        Me.TargetOkButton.TabIndex = 0
        Me.TargetOkButton.Text = StringResources.GetString(-439578150)
        '
        'TargetNextButton
        '
        Me.TargetNextButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TargetNextButton.Enabled = False
        Me.TargetNextButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetNextButton.Image = CType(resources.GetObject(StringResources.GetString(-439577332)), System.Drawing.Image)
        Me.TargetNextButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TargetNextButton.Location = New System.Drawing.Point(416, 16)
        Me.TargetNextButton.Name = StringResources.GetString(-439577325)
        Me.TargetNextButton.Size = New System.Drawing.Size(104, 32)
        Me.TargetNextButton.TabIndex = 1
        Me.TargetNextButton.Text = StringResources.GetString(-439577064)
        '
        'TargetCancelButton
        '
        Me.TargetCancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TargetCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.TargetCancelButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetCancelButton.Image = CType(resources.GetObject(StringResources.GetString(-439577248)), System.Drawing.Image)
        Me.TargetCancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TargetCancelButton.Location = New System.Drawing.Point(640, 16)
        Me.TargetCancelButton.Name = StringResources.GetString(-439577270)
        Me.TargetCancelButton.Size = New System.Drawing.Size(104, 32)
        Me.TargetCancelButton.TabIndex = 1
        Me.TargetCancelButton.Text = StringResources.GetString(-439576995)
        '
        'SheetFooterPanel
        '
        Me.SheetFooterPanel.Controls.Add(Me.SheetGroup)
        Me.SheetFooterPanel.Controls.Add(Me.ColumnGroup)
        Me.SheetFooterPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SheetFooterPanel.Location = New System.Drawing.Point(0, 0)
        Me.SheetFooterPanel.Name = StringResources.GetString(-439578227)
        Me.SheetFooterPanel.Size = New System.Drawing.Size(774, 544)
        Me.SheetFooterPanel.TabIndex = 10
        '
        'SheetGroup
        '
        Me.SheetGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SheetGroup.Controls.Add(Me.ColumnListBox)
        Me.SheetGroup.Controls.Add(Me.ColumnAddButton)
        Me.SheetGroup.Controls.Add(Me.ColumnRemoveButton)
        Me.SheetGroup.Controls.Add(Me.ColumnClearButton)
        Me.SheetGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SheetGroup.Location = New System.Drawing.Point(14, 482)
        Me.SheetGroup.Name = StringResources.GetString(-439593125)
        Me.SheetGroup.Size = New System.Drawing.Size(752, 56)
        Me.SheetGroup.TabIndex = 7
        Me.SheetGroup.TabStop = False
        '
        'ColumnListBox
        '
        Me.ColumnListBox.Items.AddRange(New Object() {StringResources.GetString(-439590608), StringResources.GetString(-439609162), StringResources.GetString(-439615355), StringResources.GetString(-439590654), StringResources.GetString(-439590637), StringResources.GetString(-439602564), StringResources.GetString(-439590558), StringResources.GetString(-439590542), StringResources.GetString(-439590592), StringResources.GetString(-439590482), StringResources.GetString(-439573652), StringResources.GetString(-439590465), StringResources.GetString(-439590515), StringResources.GetString(-439573664)})
        Me.ColumnListBox.Location = New System.Drawing.Point(8, 32)
        Me.ColumnListBox.Name = StringResources.GetString(-439578217)
        Me.ColumnListBox.Size = New System.Drawing.Size(56, 17)
        Me.ColumnListBox.TabIndex = 59
        Me.ColumnListBox.Visible = False
        '
        'ColumnAddButton
        '
        Me.ColumnAddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColumnAddButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnAddButton.Image = CType(resources.GetObject(StringResources.GetString(-439578136)), System.Drawing.Image)
        Me.ColumnAddButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColumnAddButton.Location = New System.Drawing.Point(528, 16)
        Me.ColumnAddButton.Name = StringResources.GetString(-439578162)
        Me.ColumnAddButton.Size = New System.Drawing.Size(104, 32)
        Me.ColumnAddButton.TabIndex = 1
        Me.ColumnAddButton.Text = StringResources.GetString(-439578150)
        '
        'ColumnRemoveButton
        '
        Me.ColumnRemoveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColumnRemoveButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnRemoveButton.Image = CType(resources.GetObject(StringResources.GetString(-439577052)), System.Drawing.Image)
        Me.ColumnRemoveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColumnRemoveButton.Location = New System.Drawing.Point(416, 16)
        Me.ColumnRemoveButton.Name = StringResources.GetString(-439577077)
        Me.ColumnRemoveButton.Size = New System.Drawing.Size(104, 32)
        Me.ColumnRemoveButton.TabIndex = 0
        Me.ColumnRemoveButton.Text = StringResources.GetString(-439577064)
        '
        'ColumnClearButton
        '
        Me.ColumnClearButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColumnClearButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ColumnClearButton.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnClearButton.Image = CType(resources.GetObject(StringResources.GetString(-439576989)), System.Drawing.Image)
        Me.ColumnClearButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ColumnClearButton.Location = New System.Drawing.Point(640, 16)
        Me.ColumnClearButton.Name = StringResources.GetString(-439577011)
        Me.ColumnClearButton.Size = New System.Drawing.Size(104, 32)
        Me.ColumnClearButton.TabIndex = 2
        Me.ColumnClearButton.Text = StringResources.GetString(-439576995)
        '
        'ColumnGroup
        '
        Me.ColumnGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColumnGroup.Controls.Add(Me.SummaryPanel)
        Me.ColumnGroup.Controls.Add(Me.SummaryGroup)
        Me.ColumnGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ColumnGroup.Location = New System.Drawing.Point(8, 0)
        Me.ColumnGroup.Name = StringResources.GetString(-439593395)
        Me.ColumnGroup.Size = New System.Drawing.Size(758, 480)
        Me.ColumnGroup.TabIndex = 6
        Me.ColumnGroup.TabStop = False
        '
        'SummaryPanel
        '
        Me.SummaryPanel.BackColor = System.Drawing.Color.White
        Me.SummaryPanel.Controls.Add(Me.SummaryLabel)
        Me.SummaryPanel.Controls.Add(Me.SummaryValueLabel)
        Me.SummaryPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.SummaryPanel.Location = New System.Drawing.Point(3, 16)
        Me.SummaryPanel.Name = StringResources.GetString(-439577008)
        Me.SummaryPanel.Size = New System.Drawing.Size(752, 56)
        Me.SummaryPanel.TabIndex = 19
        '
        'SummaryLabel
        '
        Me.SummaryLabel.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryLabel.Location = New System.Drawing.Point(8, 8)
        Me.SummaryLabel.Name = StringResources.GetString(-439576925)
        Me.SummaryLabel.Size = New System.Drawing.Size(32, 48)
        Me.SummaryLabel.TabIndex = 17
        Me.SummaryLabel.Text = StringResources.GetString(-439576906)
        '
        'SummaryValueLabel
        '
        Me.SummaryValueLabel.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryValueLabel.Location = New System.Drawing.Point(48, 24)
        Me.SummaryValueLabel.Name = StringResources.GetString(-439576946)
        Me.SummaryValueLabel.Size = New System.Drawing.Size(632, 24)
        Me.SummaryValueLabel.TabIndex = 0
        Me.SummaryValueLabel.Text = StringResources.GetString(-439545663)
        '
        'SummaryGroup
        '
        Me.SummaryGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.SummaryGroup.Controls.Add(Me.SummaryListBox)
        Me.SummaryGroup.Font = New System.Drawing.Font(StringResources.GetString(-439602341), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryGroup.Location = New System.Drawing.Point(14, 86)
        Me.SummaryGroup.Name = StringResources.GetString(-439576847)
        Me.SummaryGroup.Size = New System.Drawing.Size(732, 387)
        Me.SummaryGroup.TabIndex = 15
        Me.SummaryGroup.TabStop = False
        Me.SummaryGroup.Text = StringResources.GetString(-439545550)
        '
        'SummaryListBox
        '
        Me.SummaryListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SummaryListBox.ItemHeight = 15
        Me.SummaryListBox.Items.AddRange(New Object() {StringResources.GetString(-439576800), StringResources.GetString(-439576780)})
        Me.SummaryListBox.Location = New System.Drawing.Point(3, 17)
        Me.SummaryListBox.Name = StringResources.GetString(-439576824)
        Me.SummaryListBox.Size = New System.Drawing.Size(726, 367)
        Me.SummaryListBox.TabIndex = 0
        '
        'ConfirmPanel
        '
        Me.ConfirmPanel.BackgroundImage = CType(resources.GetObject(StringResources.GetString(-439538967)), System.Drawing.Image)
        Me.ConfirmPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ConfirmPanel.Controls.Add(Me.SummaryHintLabel)
        Me.ConfirmPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ConfirmPanel.Location = New System.Drawing.Point(0, 0)
        Me.ConfirmPanel.Name = StringResources.GetString(-439538998)
        Me.ConfirmPanel.Size = New System.Drawing.Size(774, 32)
        Me.ConfirmPanel.TabIndex = 8
        '
        'SummaryHintLabel
        '
        Me.SummaryHintLabel.BackColor = System.Drawing.Color.Transparent
        Me.SummaryHintLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SummaryHintLabel.Font = New System.Drawing.Font(StringResources.GetString(-439591717), 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryHintLabel.ForeColor = System.Drawing.Color.White
        Me.SummaryHintLabel.Location = New System.Drawing.Point(0, 0)
        Me.SummaryHintLabel.Name = StringResources.GetString(-439602399)
        Me.SummaryHintLabel.Size = New System.Drawing.Size(772, 30)
        Me.SummaryHintLabel.TabIndex = 0
        Me.SummaryHintLabel.Text = StringResources.GetString(-439545583)
        Me.SummaryHintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TemplateEditorForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.ConfirmPanel)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.MappingPanel)
        Me.Controls.Add(Me.KeyPanel)
        Me.Controls.Add(Me.SheetFooterPanel)
        Me.Controls.Add(Me.TargetPanel)
        Me.KeyPreview = True
        Me.Name = StringResources.GetString(-439545527)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringResources.GetString(-439539518)
        Me.MainPanel.ResumeLayout(False)
        Me.BodyGroup.ResumeLayout(False)
        Me.SheetPanel.ResumeLayout(False)
        Me.KeyGroup.ResumeLayout(False)
        Me.KeyGroup.PerformLayout()
        CType(Me.PreviewGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderGroup.ResumeLayout(False)
        Me.KeyPanel.ResumeLayout(False)
        Me.KeyButtonsGroup.ResumeLayout(False)
        Me.KeyFooterGroup.ResumeLayout(False)
        Me.ConfirmGroup.ResumeLayout(False)
        Me.ConfirmBodyGroup.ResumeLayout(False)
        Me.ConfirmBodyGroup.PerformLayout()
        CType(Me.FieldsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FieldsPanel.ResumeLayout(False)
        Me.FieldsGroup.ResumeLayout(False)
        CType(Me.SheetGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MappingPanel.ResumeLayout(False)
        Me.MappingGroup.ResumeLayout(False)
        Me.MappingFooterGroup.ResumeLayout(False)
        Me.SourcePanel.ResumeLayout(False)
        Me.SourceGroup.ResumeLayout(False)
        Me.SourceGroup.PerformLayout()
        Me.TargetPanel.ResumeLayout(False)
        Me.TargetBodyGroup.ResumeLayout(False)
        Me.SheetButtonsPanel.ResumeLayout(False)
        Me.TargetKeyGroup.ResumeLayout(False)
        Me.TargetKeyFooterGroup.ResumeLayout(False)
        Me.TargetKeyFooterGroup.PerformLayout()
        Me.TargetKeyListGroup.ResumeLayout(False)
        Me.TargetFooterGroup.ResumeLayout(False)
        Me.SheetFooterPanel.ResumeLayout(False)
        Me.SheetGroup.ResumeLayout(False)
        Me.ColumnGroup.ResumeLayout(False)
        Me.SummaryPanel.ResumeLayout(False)
        Me.SummaryGroup.ResumeLayout(False)
        Me.ConfirmPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
