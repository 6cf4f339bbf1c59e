Partial Public NotInheritable Class ImportForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportForm))
        Me.SummaryPanel = New System.Windows.Forms.Panel
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.HeaderPanel = New System.Windows.Forms.Panel
        Me.HeaderGroup = New System.Windows.Forms.GroupBox
        Me.LabelSlot31 = New System.Windows.Forms.Label
        Me.FirstButton = New System.Windows.Forms.Button
        Me.SecondButton = New System.Windows.Forms.Button
        Me.ThirdButton = New System.Windows.Forms.Button
        Me.DetailGroup = New System.Windows.Forms.GroupBox
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.FooterLabel = New System.Windows.Forms.Label
        Me.SummaryGroup = New System.Windows.Forms.GroupBox
        Me.TextBoxSlot29 = New System.Windows.Forms.TextBox
        Me.SummaryLabel = New System.Windows.Forms.Label
        Me.ButtonSlot32 = New System.Windows.Forms.Button
        Me.ListPanel = New System.Windows.Forms.Panel
        Me.ListGroup = New System.Windows.Forms.GroupBox
        Me.ItemListBox = New System.Windows.Forms.ListBox
        Me.AddButton = New System.Windows.Forms.Button
        Me.RemoveButton = New System.Windows.Forms.Button
        Me.ClearButton = New System.Windows.Forms.Button
        Me.SelectionGroup = New System.Windows.Forms.GroupBox
        Me.SelectionPanel = New System.Windows.Forms.Panel
        Me.SelectionLabel = New System.Windows.Forms.Label
        Me.SelectionValueLabel = New System.Windows.Forms.Label
        Me.OptionsGroup = New System.Windows.Forms.GroupBox
        Me.OptionsListBox = New System.Windows.Forms.ListBox
        Me.FilterPanel = New System.Windows.Forms.Panel
        Me.FilterGroup = New System.Windows.Forms.GroupBox
        Me.HelpButton = New System.Windows.Forms.Button
        Me.LabelSlot15 = New System.Windows.Forms.Label
        Me.PreviewButton = New System.Windows.Forms.Button
        Me.RefreshButton = New System.Windows.Forms.Button
        Me.ExportButton = New System.Windows.Forms.Button
        Me.ColumnGroup = New System.Windows.Forms.GroupBox
        Me.PreviewGroup = New System.Windows.Forms.GroupBox
        Me.DataGridSlot3 = New System.Windows.Forms.DataGrid
        Me.ColumnPanel = New System.Windows.Forms.Panel
        Me.ColumnLabel = New System.Windows.Forms.Label
        Me.ColumnValueLabel = New System.Windows.Forms.Label
        Me.MappingGroup = New System.Windows.Forms.GroupBox
        Me.DataGridSlot4 = New System.Windows.Forms.DataGrid
        Me.PreviewPanel = New System.Windows.Forms.Panel
        Me.GridGroup = New System.Windows.Forms.GroupBox
        Me.LabelSlot16 = New System.Windows.Forms.Label
        Me.ButtonSlot2 = New System.Windows.Forms.Button
        Me.ImportButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.LogGroup = New System.Windows.Forms.GroupBox
        Me.LogPanel = New System.Windows.Forms.Panel
        Me.LogLabel = New System.Windows.Forms.Label
        Me.LogValueLabel = New System.Windows.Forms.Label
        Me.GroupBoxSlot1 = New System.Windows.Forms.GroupBox
        Me.InputGroup = New System.Windows.Forms.GroupBox
        Me.TextBoxSlot35 = New System.Windows.Forms.TextBox
        Me.TextBoxSlot36 = New System.Windows.Forms.TextBox
        Me.TextBoxSlot37 = New System.Windows.Forms.TextBox
        Me.TextBoxSlot38 = New System.Windows.Forms.TextBox
        Me.TextBoxSlot39 = New System.Windows.Forms.TextBox
        Me.LabelSlot40 = New System.Windows.Forms.Label
        Me.LabelSlot41 = New System.Windows.Forms.Label
        Me.LabelSlot42 = New System.Windows.Forms.Label
        Me.LabelSlot43 = New System.Windows.Forms.Label
        Me.TitleLabel2 = New System.Windows.Forms.Label
        Me.CheckBoxSlot14 = New System.Windows.Forms.CheckBox
        Me.NameLabel = New System.Windows.Forms.Label
        Me.TextBoxSlot13 = New System.Windows.Forms.TextBox
        Me.ContextMenuSlot5 = New System.Windows.Forms.ContextMenu
        Me.MenuItemSlot6 = New System.Windows.Forms.MenuItem
        Me.MenuItemSlot7 = New System.Windows.Forms.MenuItem
        Me.MenuItemSlot8 = New System.Windows.Forms.MenuItem
        Me.MenuItemSlot9 = New System.Windows.Forms.MenuItem
        Me.ContextMenuSlot10 = New System.Windows.Forms.ContextMenu
        Me.MenuItemSlot11 = New System.Windows.Forms.MenuItem
        Me.MenuItemSlot12 = New System.Windows.Forms.MenuItem
        Me.PanelSlot17 = New System.Windows.Forms.Panel
        Me.GroupBoxSlot18 = New System.Windows.Forms.GroupBox
        Me.LabelSlot33 = New System.Windows.Forms.Label
        Me.ButtonSlot19 = New System.Windows.Forms.Button
        Me.ButtonSlot20 = New System.Windows.Forms.Button
        Me.ButtonSlot21 = New System.Windows.Forms.Button
        Me.GroupBoxSlot22 = New System.Windows.Forms.GroupBox
        Me.GroupBoxSlot26 = New System.Windows.Forms.GroupBox
        Me.RememberCheck = New System.Windows.Forms.CheckBox
        Me.OptionGroup = New System.Windows.Forms.GroupBox
        Me.NameBox = New System.Windows.Forms.TextBox
        Me.ValueLabel = New System.Windows.Forms.Label
        Me.ValueBox = New System.Windows.Forms.TextBox
        Me.HintLabel = New System.Windows.Forms.Label
        Me.SecondaryRadio = New System.Windows.Forms.RadioButton
        Me.PrimaryRadio = New System.Windows.Forms.RadioButton
        Me.GroupBoxSlot27 = New System.Windows.Forms.GroupBox
        Me.OkButton = New System.Windows.Forms.Button
        Me.LabelSlot28 = New System.Windows.Forms.Label
        Me.TextBoxSlot30 = New System.Windows.Forms.TextBox
        Me.ButtonSlot34 = New System.Windows.Forms.Button
        Me.PanelSlot23 = New System.Windows.Forms.Panel
        Me.LabelSlot24 = New System.Windows.Forms.Label
        Me.LabelSlot25 = New System.Windows.Forms.Label
        Me.CancelButton2 = New System.Windows.Forms.Button
        Me.SummaryPanel.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.HeaderGroup.SuspendLayout()
        Me.DetailGroup.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.SummaryGroup.SuspendLayout()
        Me.ListPanel.SuspendLayout()
        Me.ListGroup.SuspendLayout()
        Me.SelectionGroup.SuspendLayout()
        Me.SelectionPanel.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.FilterPanel.SuspendLayout()
        Me.FilterGroup.SuspendLayout()
        Me.ColumnGroup.SuspendLayout()
        Me.PreviewGroup.SuspendLayout()
        CType(Me.DataGridSlot3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ColumnPanel.SuspendLayout()
        Me.MappingGroup.SuspendLayout()
        CType(Me.DataGridSlot4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PreviewPanel.SuspendLayout()
        Me.GridGroup.SuspendLayout()
        Me.LogGroup.SuspendLayout()
        Me.LogPanel.SuspendLayout()
        Me.GroupBoxSlot1.SuspendLayout()
        Me.InputGroup.SuspendLayout()
        Me.PanelSlot17.SuspendLayout()
        Me.GroupBoxSlot18.SuspendLayout()
        Me.GroupBoxSlot22.SuspendLayout()
        Me.GroupBoxSlot26.SuspendLayout()
        Me.OptionGroup.SuspendLayout()
        Me.GroupBoxSlot27.SuspendLayout()
        Me.PanelSlot23.SuspendLayout()
        Me.SuspendLayout()
        '
        'SummaryPanel
        '
        Me.SummaryPanel.BackgroundImage = CType(resources.GetObject("SummaryPanel.BackgroundImage"), System.Drawing.Image)
        Me.SummaryPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SummaryPanel.Controls.Add(Me.TitleLabel)
        Me.SummaryPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.SummaryPanel.Location = New System.Drawing.Point(0, 0)
        Me.SummaryPanel.Name = "SummaryPanel"
        Me.SummaryPanel.Size = New System.Drawing.Size(774, 32)
        Me.SummaryPanel.TabIndex = 1
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TitleLabel.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.White
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(772, 30)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "- INGRESO DE PARAMETROS -"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.Add(Me.HeaderGroup)
        Me.HeaderPanel.Controls.Add(Me.DetailGroup)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 32)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.Size = New System.Drawing.Size(774, 512)
        Me.HeaderPanel.TabIndex = 3
        '
        'HeaderGroup
        '
        Me.HeaderGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderGroup.Controls.Add(Me.LabelSlot31)
        Me.HeaderGroup.Controls.Add(Me.FirstButton)
        Me.HeaderGroup.Controls.Add(Me.SecondButton)
        Me.HeaderGroup.Controls.Add(Me.ThirdButton)
        Me.HeaderGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HeaderGroup.Location = New System.Drawing.Point(14, 450)
        Me.HeaderGroup.Name = "HeaderGroup"
        Me.HeaderGroup.Size = New System.Drawing.Size(752, 56)
        Me.HeaderGroup.TabIndex = 7
        Me.HeaderGroup.TabStop = False
        '
        'LabelSlot31
        '
        Me.LabelSlot31.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlot31.Location = New System.Drawing.Point(8, 18)
        Me.LabelSlot31.Name = "LabelSlot31"
        Me.LabelSlot31.Size = New System.Drawing.Size(394, 32)
        Me.LabelSlot31.TabIndex = 4
        '
        'FirstButton
        '
        Me.FirstButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FirstButton.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstButton.Image = CType(resources.GetObject("FirstButton.Image"), System.Drawing.Image)
        Me.FirstButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FirstButton.Location = New System.Drawing.Point(528, 16)
        Me.FirstButton.Name = "FirstButton"
        Me.FirstButton.Size = New System.Drawing.Size(104, 32)
        Me.FirstButton.TabIndex = 0
        Me.FirstButton.Text = "B&uscar"
        '
        'SecondButton
        '
        Me.SecondButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecondButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SecondButton.Enabled = False
        Me.SecondButton.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondButton.Image = CType(resources.GetObject("SecondButton.Image"), System.Drawing.Image)
        Me.SecondButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SecondButton.Location = New System.Drawing.Point(416, 16)
        Me.SecondButton.Name = "SecondButton"
        Me.SecondButton.Size = New System.Drawing.Size(104, 32)
        Me.SecondButton.TabIndex = 1
        Me.SecondButton.Text = "&Modificar"
        '
        'ThirdButton
        '
        Me.ThirdButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThirdButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ThirdButton.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdButton.Image = CType(resources.GetObject("ThirdButton.Image"), System.Drawing.Image)
        Me.ThirdButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ThirdButton.Location = New System.Drawing.Point(640, 16)
        Me.ThirdButton.Name = "ThirdButton"
        Me.ThirdButton.Size = New System.Drawing.Size(104, 32)
        Me.ThirdButton.TabIndex = 1
        Me.ThirdButton.Text = "&Cancelar"
        '
        'DetailGroup
        '
        Me.DetailGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailGroup.Controls.Add(Me.ContentPanel)
        Me.DetailGroup.Controls.Add(Me.SummaryGroup)
        Me.DetailGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DetailGroup.Location = New System.Drawing.Point(8, 0)
        Me.DetailGroup.Name = "DetailGroup"
        Me.DetailGroup.Size = New System.Drawing.Size(758, 448)
        Me.DetailGroup.TabIndex = 6
        Me.DetailGroup.TabStop = False
        '
        'ContentPanel
        '
        Me.ContentPanel.BackColor = System.Drawing.Color.White
        Me.ContentPanel.Controls.Add(Me.StatusLabel)
        Me.ContentPanel.Controls.Add(Me.FooterLabel)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ContentPanel.Location = New System.Drawing.Point(3, 16)
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Size = New System.Drawing.Size(752, 56)
        Me.ContentPanel.TabIndex = 19
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("Arial Narrow", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(8, 8)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(32, 48)
        Me.StatusLabel.TabIndex = 17
        Me.StatusLabel.Text = "_"
        '
        'FooterLabel
        '
        Me.FooterLabel.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.Location = New System.Drawing.Point(48, 24)
        Me.FooterLabel.Name = "FooterLabel"
        Me.FooterLabel.Size = New System.Drawing.Size(632, 24)
        Me.FooterLabel.TabIndex = 0
        Me.FooterLabel.Text = "lblParamVal"
        '
        'SummaryGroup
        '
        Me.SummaryGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.SummaryGroup.Controls.Add(Me.TextBoxSlot29)
        Me.SummaryGroup.Controls.Add(Me.SummaryLabel)
        Me.SummaryGroup.Controls.Add(Me.ButtonSlot32)
        Me.SummaryGroup.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryGroup.Location = New System.Drawing.Point(14, 86)
        Me.SummaryGroup.Name = "SummaryGroup"
        Me.SummaryGroup.Size = New System.Drawing.Size(732, 135)
        Me.SummaryGroup.TabIndex = 15
        Me.SummaryGroup.TabStop = False
        Me.SummaryGroup.Text = "Informaci6n Detallada"
        '
        'TextBoxSlot29
        '
        Me.TextBoxSlot29.Location = New System.Drawing.Point(149, 57)
        Me.TextBoxSlot29.MaxLength = 250
        Me.TextBoxSlot29.Name = "TextBoxSlot29"
        Me.TextBoxSlot29.Size = New System.Drawing.Size(411, 21)
        Me.TextBoxSlot29.TabIndex = 0
        '
        'SummaryLabel
        '
        Me.SummaryLabel.Location = New System.Drawing.Point(83, 58)
        Me.SummaryLabel.Name = "SummaryLabel"
        Me.SummaryLabel.Size = New System.Drawing.Size(60, 18)
        Me.SummaryLabel.TabIndex = 6
        Me.SummaryLabel.Text = "Archivo"
        '
        'ButtonSlot32
        '
        Me.ButtonSlot32.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonSlot32.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSlot32.Location = New System.Drawing.Point(566, 55)
        Me.ButtonSlot32.Name = "ButtonSlot32"
        Me.ButtonSlot32.Size = New System.Drawing.Size(84, 24)
        Me.ButtonSlot32.TabIndex = 0
        Me.ButtonSlot32.Text = "Especificaciones"
        '
        'ListPanel
        '
        Me.ListPanel.Controls.Add(Me.ListGroup)
        Me.ListPanel.Controls.Add(Me.SelectionGroup)
        Me.ListPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListPanel.Location = New System.Drawing.Point(0, 32)
        Me.ListPanel.Name = "ListPanel"
        Me.ListPanel.Size = New System.Drawing.Size(774, 512)
        Me.ListPanel.TabIndex = 4
        '
        'ListGroup
        '
        Me.ListGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListGroup.Controls.Add(Me.ItemListBox)
        Me.ListGroup.Controls.Add(Me.AddButton)
        Me.ListGroup.Controls.Add(Me.RemoveButton)
        Me.ListGroup.Controls.Add(Me.ClearButton)
        Me.ListGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ListGroup.Location = New System.Drawing.Point(14, 450)
        Me.ListGroup.Name = "ListGroup"
        Me.ListGroup.Size = New System.Drawing.Size(752, 56)
        Me.ListGroup.TabIndex = 7
        Me.ListGroup.TabStop = False
        '
        'ItemListBox
        '
        Me.ItemListBox.Items.AddRange(New Object() {"EXTFF", "SM-408", "SF-Q405SW", "EPI", "EX", "ECI", "EBA", "EXN", "SSM-408", "SMS-Q40SW", "SASP", "SSF-Q405SW", "SSSM-408", "GSF-Q405SW"})
        Me.ItemListBox.Location = New System.Drawing.Point(8, 32)
        Me.ItemListBox.Name = "ItemListBox"
        Me.ItemListBox.Size = New System.Drawing.Size(56, 17)
        Me.ItemListBox.TabIndex = 59
        Me.ItemListBox.Visible = False
        '
        'AddButton
        '
        Me.AddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddButton.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddButton.Image = CType(resources.GetObject("AddButton.Image"), System.Drawing.Image)
        Me.AddButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddButton.Location = New System.Drawing.Point(528, 16)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(104, 32)
        Me.AddButton.TabIndex = 1
        Me.AddButton.Text = "B&uscar"
        '
        'RemoveButton
        '
        Me.RemoveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RemoveButton.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveButton.Image = CType(resources.GetObject("RemoveButton.Image"), System.Drawing.Image)
        Me.RemoveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RemoveButton.Location = New System.Drawing.Point(416, 16)
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Size = New System.Drawing.Size(104, 32)
        Me.RemoveButton.TabIndex = 0
        Me.RemoveButton.Text = "&Modificar"
        '
        'ClearButton
        '
        Me.ClearButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClearButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ClearButton.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearButton.Image = CType(resources.GetObject("ClearButton.Image"), System.Drawing.Image)
        Me.ClearButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ClearButton.Location = New System.Drawing.Point(640, 16)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(104, 32)
        Me.ClearButton.TabIndex = 2
        Me.ClearButton.Text = "&Cancelar"
        '
        'SelectionGroup
        '
        Me.SelectionGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectionGroup.Controls.Add(Me.SelectionPanel)
        Me.SelectionGroup.Controls.Add(Me.OptionsGroup)
        Me.SelectionGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SelectionGroup.Location = New System.Drawing.Point(8, 0)
        Me.SelectionGroup.Name = "SelectionGroup"
        Me.SelectionGroup.Size = New System.Drawing.Size(758, 448)
        Me.SelectionGroup.TabIndex = 6
        Me.SelectionGroup.TabStop = False
        '
        'SelectionPanel
        '
        Me.SelectionPanel.BackColor = System.Drawing.Color.White
        Me.SelectionPanel.Controls.Add(Me.SelectionLabel)
        Me.SelectionPanel.Controls.Add(Me.SelectionValueLabel)
        Me.SelectionPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.SelectionPanel.Location = New System.Drawing.Point(3, 16)
        Me.SelectionPanel.Name = "SelectionPanel"
        Me.SelectionPanel.Size = New System.Drawing.Size(752, 56)
        Me.SelectionPanel.TabIndex = 19
        '
        'SelectionLabel
        '
        Me.SelectionLabel.Font = New System.Drawing.Font("Arial Narrow", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionLabel.Location = New System.Drawing.Point(8, 8)
        Me.SelectionLabel.Name = "SelectionLabel"
        Me.SelectionLabel.Size = New System.Drawing.Size(32, 48)
        Me.SelectionLabel.TabIndex = 17
        Me.SelectionLabel.Text = ""
        '
        'SelectionValueLabel
        '
        Me.SelectionValueLabel.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionValueLabel.Location = New System.Drawing.Point(48, 24)
        Me.SelectionValueLabel.Name = "SelectionValueLabel"
        Me.SelectionValueLabel.Size = New System.Drawing.Size(632, 24)
        Me.SelectionValueLabel.TabIndex = 0
        Me.SelectionValueLabel.Text = ""
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.OptionsGroup.Controls.Add(Me.OptionsListBox)
        Me.OptionsGroup.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsGroup.Location = New System.Drawing.Point(14, 86)
        Me.OptionsGroup.Name = "OptionsGroup"
        Me.OptionsGroup.Size = New System.Drawing.Size(732, 355)
        Me.OptionsGroup.TabIndex = 15
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "Grupo ProteccioIndividual / Tipo"
        '
        'OptionsListBox
        '
        Me.OptionsListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OptionsListBox.ItemHeight = 15
        Me.OptionsListBox.Items.AddRange(New Object() {"RSP", "FAT"})
        Me.OptionsListBox.Location = New System.Drawing.Point(3, 17)
        Me.OptionsListBox.Name = "OptionsListBox"
        Me.OptionsListBox.Size = New System.Drawing.Size(726, 335)
        Me.OptionsListBox.TabIndex = 0
        '
        'FilterPanel
        '
        Me.FilterPanel.Controls.Add(Me.FilterGroup)
        Me.FilterPanel.Controls.Add(Me.ColumnGroup)
        Me.FilterPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterPanel.Location = New System.Drawing.Point(0, 32)
        Me.FilterPanel.Name = "FilterPanel"
        Me.FilterPanel.Size = New System.Drawing.Size(774, 512)
        Me.FilterPanel.TabIndex = 5
        '
        'FilterGroup
        '
        Me.FilterGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FilterGroup.Controls.Add(Me.HelpButton)
        Me.FilterGroup.Controls.Add(Me.LabelSlot15)
        Me.FilterGroup.Controls.Add(Me.PreviewButton)
        Me.FilterGroup.Controls.Add(Me.RefreshButton)
        Me.FilterGroup.Controls.Add(Me.ExportButton)
        Me.FilterGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.FilterGroup.Location = New System.Drawing.Point(14, 450)
        Me.FilterGroup.Name = "FilterGroup"
        Me.FilterGroup.Size = New System.Drawing.Size(752, 56)
        Me.FilterGroup.TabIndex = 7
        Me.FilterGroup.TabStop = False
        '
        'HelpButton
        '
        Me.HelpButton.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.Location = New System.Drawing.Point(306, 16)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(124, 32)
        Me.HelpButton.TabIndex = 4
        Me.HelpButton.Text = ""
        '
        'LabelSlot15
        '
        Me.LabelSlot15.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlot15.Location = New System.Drawing.Point(8, 19)
        Me.LabelSlot15.Name = "LabelSlot15"
        Me.LabelSlot15.Size = New System.Drawing.Size(294, 32)
        Me.LabelSlot15.TabIndex = 3
        '
        'PreviewButton
        '
        Me.PreviewButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewButton.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewButton.Image = CType(resources.GetObject("PreviewButton.Image"), System.Drawing.Image)
        Me.PreviewButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PreviewButton.Location = New System.Drawing.Point(538, 16)
        Me.PreviewButton.Name = "PreviewButton"
        Me.PreviewButton.Size = New System.Drawing.Size(104, 32)
        Me.PreviewButton.TabIndex = 1
        Me.PreviewButton.Text = "B&uscar"
        '
        'RefreshButton
        '
        Me.RefreshButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RefreshButton.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshButton.Image = CType(resources.GetObject("RefreshButton.Image"), System.Drawing.Image)
        Me.RefreshButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RefreshButton.Location = New System.Drawing.Point(432, 16)
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Size = New System.Drawing.Size(104, 32)
        Me.RefreshButton.TabIndex = 0
        Me.RefreshButton.Text = "&Modificar"
        '
        'ExportButton
        '
        Me.ExportButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExportButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ExportButton.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportButton.Image = CType(resources.GetObject("ExportButton.Image"), System.Drawing.Image)
        Me.ExportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExportButton.Location = New System.Drawing.Point(644, 16)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Size = New System.Drawing.Size(104, 32)
        Me.ExportButton.TabIndex = 2
        Me.ExportButton.Text = "&Cancelar"
        '
        'ColumnGroup
        '
        Me.ColumnGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ColumnGroup.Controls.Add(Me.PreviewGroup)
        Me.ColumnGroup.Controls.Add(Me.ColumnPanel)
        Me.ColumnGroup.Controls.Add(Me.MappingGroup)
        Me.ColumnGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ColumnGroup.Location = New System.Drawing.Point(8, 0)
        Me.ColumnGroup.Name = "ColumnGroup"
        Me.ColumnGroup.Size = New System.Drawing.Size(758, 448)
        Me.ColumnGroup.TabIndex = 6
        Me.ColumnGroup.TabStop = False
        '
        'PreviewGroup
        '
        Me.PreviewGroup.Controls.Add(Me.DataGridSlot3)
        Me.PreviewGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PreviewGroup.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewGroup.Location = New System.Drawing.Point(3, 269)
        Me.PreviewGroup.Name = "PreviewGroup"
        Me.PreviewGroup.Size = New System.Drawing.Size(752, 176)
        Me.PreviewGroup.TabIndex = 20
        Me.PreviewGroup.TabStop = False
        Me.PreviewGroup.Text = "Detales Protección Operarios"
        '
        'DataGridSlot3
        '
        Me.DataGridSlot3.CaptionVisible = False
        Me.DataGridSlot3.DataMember = ""
        Me.DataGridSlot3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridSlot3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridSlot3.Location = New System.Drawing.Point(3, 17)
        Me.DataGridSlot3.Name = "DataGridSlot3"
        Me.DataGridSlot3.ReadOnly = True
        Me.DataGridSlot3.Size = New System.Drawing.Size(746, 156)
        Me.DataGridSlot3.TabIndex = 0
        '
        'ColumnPanel
        '
        Me.ColumnPanel.BackColor = System.Drawing.Color.White
        Me.ColumnPanel.Controls.Add(Me.ColumnLabel)
        Me.ColumnPanel.Controls.Add(Me.ColumnValueLabel)
        Me.ColumnPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColumnPanel.Location = New System.Drawing.Point(3, 16)
        Me.ColumnPanel.Name = "ColumnPanel"
        Me.ColumnPanel.Size = New System.Drawing.Size(752, 56)
        Me.ColumnPanel.TabIndex = 19
        '
        'ColumnLabel
        '
        Me.ColumnLabel.Font = New System.Drawing.Font("Arial Narrow", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnLabel.Location = New System.Drawing.Point(8, 8)
        Me.ColumnLabel.Name = "ColumnLabel"
        Me.ColumnLabel.Size = New System.Drawing.Size(32, 48)
        Me.ColumnLabel.TabIndex = 17
        Me.ColumnLabel.Text = ""
        '
        'ColumnValueLabel
        '
        Me.ColumnValueLabel.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnValueLabel.Location = New System.Drawing.Point(48, 24)
        Me.ColumnValueLabel.Name = "ColumnValueLabel"
        Me.ColumnValueLabel.Size = New System.Drawing.Size(632, 24)
        Me.ColumnValueLabel.TabIndex = 0
        Me.ColumnValueLabel.Text = ""
        '
        'MappingGroup
        '
        Me.MappingGroup.Controls.Add(Me.DataGridSlot4)
        Me.MappingGroup.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MappingGroup.Location = New System.Drawing.Point(5, 86)
        Me.MappingGroup.Name = "MappingGroup"
        Me.MappingGroup.Size = New System.Drawing.Size(750, 181)
        Me.MappingGroup.TabIndex = 15
        Me.MappingGroup.TabStop = False
        Me.MappingGroup.Text = "Listado Parámetros"
        '
        'DataGridSlot4
        '
        Me.DataGridSlot4.CaptionVisible = False
        Me.DataGridSlot4.DataMember = ""
        Me.DataGridSlot4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridSlot4.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridSlot4.Location = New System.Drawing.Point(3, 17)
        Me.DataGridSlot4.Name = "DataGridSlot4"
        Me.DataGridSlot4.ReadOnly = True
        Me.DataGridSlot4.Size = New System.Drawing.Size(744, 161)
        Me.DataGridSlot4.TabIndex = 0
        '
        'PreviewPanel
        '
        Me.PreviewPanel.Controls.Add(Me.GridGroup)
        Me.PreviewPanel.Controls.Add(Me.LogGroup)
        Me.PreviewPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewPanel.Location = New System.Drawing.Point(0, 32)
        Me.PreviewPanel.Name = "PreviewPanel"
        Me.PreviewPanel.Size = New System.Drawing.Size(774, 512)
        Me.PreviewPanel.TabIndex = 6
        '
        'GridGroup
        '
        Me.GridGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridGroup.Controls.Add(Me.CancelButton2)
        Me.GridGroup.Controls.Add(Me.LabelSlot16)
        Me.GridGroup.Controls.Add(Me.ButtonSlot2)
        Me.GridGroup.Controls.Add(Me.ImportButton)
        Me.GridGroup.Controls.Add(Me.CancelButton)
        Me.GridGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GridGroup.Location = New System.Drawing.Point(14, 450)
        Me.GridGroup.Name = "GridGroup"
        Me.GridGroup.Size = New System.Drawing.Size(752, 56)
        Me.GridGroup.TabIndex = 7
        Me.GridGroup.TabStop = False
        '
        'LabelSlot16
        '
        Me.LabelSlot16.Location = New System.Drawing.Point(6, 20)
        Me.LabelSlot16.Name = "LabelSlot16"
        Me.LabelSlot16.Size = New System.Drawing.Size(237, 30)
        Me.LabelSlot16.TabIndex = 4
        '
        'ButtonSlot2
        '
        Me.ButtonSlot2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSlot2.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSlot2.Image = CType(resources.GetObject("ButtonSlot2.Image"), System.Drawing.Image)
        Me.ButtonSlot2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSlot2.Location = New System.Drawing.Point(528, 16)
        Me.ButtonSlot2.Name = "ButtonSlot2"
        Me.ButtonSlot2.Size = New System.Drawing.Size(104, 32)
        Me.ButtonSlot2.TabIndex = 1
        Me.ButtonSlot2.Text = ""
        '
        'ImportButton
        '
        Me.ImportButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImportButton.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportButton.Image = CType(resources.GetObject("ImportButton.Image"), System.Drawing.Image)
        Me.ImportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImportButton.Location = New System.Drawing.Point(416, 16)
        Me.ImportButton.Name = "ImportButton"
        Me.ImportButton.Size = New System.Drawing.Size(104, 32)
        Me.ImportButton.TabIndex = 0
        Me.ImportButton.Text = "&Modificar"
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.Image = CType(resources.GetObject("CancelButton.Image"), System.Drawing.Image)
        Me.CancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelButton.Location = New System.Drawing.Point(640, 16)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(104, 32)
        Me.CancelButton.TabIndex = 2
        Me.CancelButton.Text = "&Cancelar"
        '
        'LogGroup
        '
        Me.LogGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LogGroup.Controls.Add(Me.LogPanel)
        Me.LogGroup.Controls.Add(Me.GroupBoxSlot1)
        Me.LogGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LogGroup.Location = New System.Drawing.Point(8, 0)
        Me.LogGroup.Name = "LogGroup"
        Me.LogGroup.Size = New System.Drawing.Size(758, 448)
        Me.LogGroup.TabIndex = 6
        Me.LogGroup.TabStop = False
        '
        'LogPanel
        '
        Me.LogPanel.BackColor = System.Drawing.Color.White
        Me.LogPanel.Controls.Add(Me.LogLabel)
        Me.LogPanel.Controls.Add(Me.LogValueLabel)
        Me.LogPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.LogPanel.Location = New System.Drawing.Point(3, 16)
        Me.LogPanel.Name = "LogPanel"
        Me.LogPanel.Size = New System.Drawing.Size(752, 56)
        Me.LogPanel.TabIndex = 19
        '
        'LogLabel
        '
        Me.LogLabel.Font = New System.Drawing.Font("Arial Narrow", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogLabel.Location = New System.Drawing.Point(8, 8)
        Me.LogLabel.Name = "LogLabel"
        Me.LogLabel.Size = New System.Drawing.Size(32, 48)
        Me.LogLabel.TabIndex = 17
        Me.LogLabel.Text = ""
        '
        'LogValueLabel
        '
        Me.LogValueLabel.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogValueLabel.Location = New System.Drawing.Point(48, 24)
        Me.LogValueLabel.Name = "LogValueLabel"
        Me.LogValueLabel.Size = New System.Drawing.Size(632, 24)
        Me.LogValueLabel.TabIndex = 0
        Me.LogValueLabel.Text = ""
        '
        'GroupBoxSlot1
        '
        Me.GroupBoxSlot1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxSlot1.Controls.Add(Me.InputGroup)
        Me.GroupBoxSlot1.Controls.Add(Me.CheckBoxSlot14)
        Me.GroupBoxSlot1.Controls.Add(Me.NameLabel)
        Me.GroupBoxSlot1.Controls.Add(Me.TextBoxSlot13)
        Me.GroupBoxSlot1.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxSlot1.Location = New System.Drawing.Point(14, 86)
        Me.GroupBoxSlot1.Name = "GroupBoxSlot1"
        Me.GroupBoxSlot1.Size = New System.Drawing.Size(732, 292)
        Me.GroupBoxSlot1.TabIndex = 15
        Me.GroupBoxSlot1.TabStop = False
        Me.GroupBoxSlot1.Text = ""
        '
        'InputGroup
        '
        Me.InputGroup.Controls.Add(Me.TextBoxSlot35)
        Me.InputGroup.Controls.Add(Me.TextBoxSlot36)
        Me.InputGroup.Controls.Add(Me.TextBoxSlot37)
        Me.InputGroup.Controls.Add(Me.TextBoxSlot38)
        Me.InputGroup.Controls.Add(Me.TextBoxSlot39)
        Me.InputGroup.Controls.Add(Me.LabelSlot40)
        Me.InputGroup.Controls.Add(Me.LabelSlot41)
        Me.InputGroup.Controls.Add(Me.LabelSlot42)
        Me.InputGroup.Controls.Add(Me.LabelSlot43)
        Me.InputGroup.Controls.Add(Me.TitleLabel2)
        Me.InputGroup.Location = New System.Drawing.Point(24, 66)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Size = New System.Drawing.Size(592, 184)
        Me.InputGroup.TabIndex = 1
        Me.InputGroup.TabStop = False
        '
        'TextBoxSlot35
        '
        Me.TextBoxSlot35.Location = New System.Drawing.Point(167, 148)
        Me.TextBoxSlot35.MaxLength = 4
        Me.TextBoxSlot35.Name = "TextBoxSlot35"
        Me.TextBoxSlot35.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxSlot35.TabIndex = 5
        '
        'TextBoxSlot36
        '
        Me.TextBoxSlot36.Location = New System.Drawing.Point(167, 118)
        Me.TextBoxSlot36.MaxLength = 4
        Me.TextBoxSlot36.Name = "TextBoxSlot36"
        Me.TextBoxSlot36.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxSlot36.TabIndex = 4
        '
        'TextBoxSlot37
        '
        Me.TextBoxSlot37.Location = New System.Drawing.Point(167, 88)
        Me.TextBoxSlot37.MaxLength = 4
        Me.TextBoxSlot37.Name = "TextBoxSlot37"
        Me.TextBoxSlot37.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxSlot37.TabIndex = 3
        '
        'TextBoxSlot38
        '
        Me.TextBoxSlot38.Location = New System.Drawing.Point(167, 58)
        Me.TextBoxSlot38.MaxLength = 4
        Me.TextBoxSlot38.Name = "TextBoxSlot38"
        Me.TextBoxSlot38.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxSlot38.TabIndex = 2
        '
        'TextBoxSlot39
        '
        Me.TextBoxSlot39.Location = New System.Drawing.Point(167, 28)
        Me.TextBoxSlot39.MaxLength = 4
        Me.TextBoxSlot39.Name = "TextBoxSlot39"
        Me.TextBoxSlot39.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxSlot39.TabIndex = 1
        '
        'LabelSlot40
        '
        Me.LabelSlot40.Location = New System.Drawing.Point(5, 150)
        Me.LabelSlot40.Name = "LabelSlot40"
        Me.LabelSlot40.Size = New System.Drawing.Size(158, 17)
        Me.LabelSlot40.TabIndex = 21
        Me.LabelSlot40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelSlot41
        '
        Me.LabelSlot41.Location = New System.Drawing.Point(5, 120)
        Me.LabelSlot41.Name = "LabelSlot41"
        Me.LabelSlot41.Size = New System.Drawing.Size(158, 17)
        Me.LabelSlot41.TabIndex = 20
        Me.LabelSlot41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelSlot42
        '
        Me.LabelSlot42.Location = New System.Drawing.Point(5, 90)
        Me.LabelSlot42.Name = "LabelSlot42"
        Me.LabelSlot42.Size = New System.Drawing.Size(158, 17)
        Me.LabelSlot42.TabIndex = 19
        Me.LabelSlot42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelSlot43
        '
        Me.LabelSlot43.Location = New System.Drawing.Point(5, 60)
        Me.LabelSlot43.Name = "LabelSlot43"
        Me.LabelSlot43.Size = New System.Drawing.Size(158, 17)
        Me.LabelSlot43.TabIndex = 18
        Me.LabelSlot43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TitleLabel2
        '
        Me.TitleLabel2.Location = New System.Drawing.Point(5, 30)
        Me.TitleLabel2.Name = "TitleLabel2"
        Me.TitleLabel2.Size = New System.Drawing.Size(158, 17)
        Me.TitleLabel2.TabIndex = 17
        Me.TitleLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBoxSlot14
        '
        Me.CheckBoxSlot14.Location = New System.Drawing.Point(192, 260)
        Me.CheckBoxSlot14.Name = "CheckBoxSlot14"
        Me.CheckBoxSlot14.Size = New System.Drawing.Size(291, 24)
        Me.CheckBoxSlot14.TabIndex = 2
        Me.CheckBoxSlot14.Text = ""
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(82, 38)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(104, 15)
        Me.NameLabel.TabIndex = 6
        Me.NameLabel.Text = ""
        '
        'TextBoxSlot13
        '
        Me.TextBoxSlot13.Location = New System.Drawing.Point(192, 36)
        Me.TextBoxSlot13.MaxLength = 50
        Me.TextBoxSlot13.Name = "TextBoxSlot13"
        Me.TextBoxSlot13.Size = New System.Drawing.Size(411, 21)
        Me.TextBoxSlot13.TabIndex = 0
        '
        'ContextMenuSlot5
        '
        Me.ContextMenuSlot5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemSlot6, Me.MenuItemSlot7, Me.MenuItemSlot8, Me.MenuItemSlot9})
        '
        'MenuItemSlot6
        '
        Me.MenuItemSlot6.Index = 0
        Me.MenuItemSlot6.Text = "Grabar"
        '
        'MenuItemSlot7
        '
        Me.MenuItemSlot7.Index = 1
        Me.MenuItemSlot7.Text = "Grabar Como..."
        '
        'MenuItemSlot8
        '
        Me.MenuItemSlot8.Index = 2
        Me.MenuItemSlot8.Text = "Eliminar"
        '
        'MenuItemSlot9
        '
        Me.MenuItemSlot9.Index = 3
        Me.MenuItemSlot9.Text = "Enviar a formato Obvotec..."
        '
        'ContextMenuSlot10
        '
        Me.ContextMenuSlot10.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemSlot11, Me.MenuItemSlot12})
        '
        'MenuItemSlot11
        '
        Me.MenuItemSlot11.Index = 0
        Me.MenuItemSlot11.Text = "Abrir Autocad"
        '
        'MenuItemSlot12
        '
        Me.MenuItemSlot12.Index = 1
        Me.MenuItemSlot12.Text = "Modificar Planilla..."
        '
        'PanelSlot17
        '
        Me.PanelSlot17.Controls.Add(Me.GroupBoxSlot18)
        Me.PanelSlot17.Controls.Add(Me.GroupBoxSlot22)
        Me.PanelSlot17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSlot17.Location = New System.Drawing.Point(0, 32)
        Me.PanelSlot17.Name = "PanelSlot17"
        Me.PanelSlot17.Size = New System.Drawing.Size(774, 512)
        Me.PanelSlot17.TabIndex = 7
        '
        'GroupBoxSlot18
        '
        Me.GroupBoxSlot18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxSlot18.Controls.Add(Me.LabelSlot33)
        Me.GroupBoxSlot18.Controls.Add(Me.ButtonSlot19)
        Me.GroupBoxSlot18.Controls.Add(Me.ButtonSlot20)
        Me.GroupBoxSlot18.Controls.Add(Me.ButtonSlot21)
        Me.GroupBoxSlot18.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBoxSlot18.Location = New System.Drawing.Point(14, 450)
        Me.GroupBoxSlot18.Name = "GroupBoxSlot18"
        Me.GroupBoxSlot18.Size = New System.Drawing.Size(752, 56)
        Me.GroupBoxSlot18.TabIndex = 7
        Me.GroupBoxSlot18.TabStop = False
        '
        'LabelSlot33
        '
        Me.LabelSlot33.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlot33.Location = New System.Drawing.Point(8, 18)
        Me.LabelSlot33.Name = "LabelSlot33"
        Me.LabelSlot33.Size = New System.Drawing.Size(394, 32)
        Me.LabelSlot33.TabIndex = 4
        '
        'ButtonSlot19
        '
        Me.ButtonSlot19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSlot19.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSlot19.Image = CType(resources.GetObject("ButtonSlot19.Image"), System.Drawing.Image)
        Me.ButtonSlot19.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSlot19.Location = New System.Drawing.Point(528, 16)
        Me.ButtonSlot19.Name = "ButtonSlot19"
        Me.ButtonSlot19.Size = New System.Drawing.Size(104, 32)
        Me.ButtonSlot19.TabIndex = 1
        Me.ButtonSlot19.Text = "B&uscar"
        '
        'ButtonSlot20
        '
        Me.ButtonSlot20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSlot20.Enabled = False
        Me.ButtonSlot20.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSlot20.Image = CType(resources.GetObject("ButtonSlot20.Image"), System.Drawing.Image)
        Me.ButtonSlot20.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSlot20.Location = New System.Drawing.Point(416, 16)
        Me.ButtonSlot20.Name = "ButtonSlot20"
        Me.ButtonSlot20.Size = New System.Drawing.Size(104, 32)
        Me.ButtonSlot20.TabIndex = 0
        Me.ButtonSlot20.Text = "&Modificar"
        '
        'ButtonSlot21
        '
        Me.ButtonSlot21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSlot21.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonSlot21.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSlot21.Image = CType(resources.GetObject("ButtonSlot21.Image"), System.Drawing.Image)
        Me.ButtonSlot21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSlot21.Location = New System.Drawing.Point(640, 16)
        Me.ButtonSlot21.Name = "ButtonSlot21"
        Me.ButtonSlot21.Size = New System.Drawing.Size(104, 32)
        Me.ButtonSlot21.TabIndex = 2
        Me.ButtonSlot21.Text = "&Cancelar"
        '
        'GroupBoxSlot22
        '
        Me.GroupBoxSlot22.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxSlot22.Controls.Add(Me.GroupBoxSlot26)
        Me.GroupBoxSlot22.Controls.Add(Me.PanelSlot23)
        Me.GroupBoxSlot22.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBoxSlot22.Location = New System.Drawing.Point(8, 0)
        Me.GroupBoxSlot22.Name = "GroupBoxSlot22"
        Me.GroupBoxSlot22.Size = New System.Drawing.Size(758, 448)
        Me.GroupBoxSlot22.TabIndex = 6
        Me.GroupBoxSlot22.TabStop = False
        '
        'GroupBoxSlot26
        '
        Me.GroupBoxSlot26.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxSlot26.Controls.Add(Me.RememberCheck)
        Me.GroupBoxSlot26.Controls.Add(Me.OptionGroup)
        Me.GroupBoxSlot26.Controls.Add(Me.GroupBoxSlot27)
        Me.GroupBoxSlot26.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxSlot26.Location = New System.Drawing.Point(13, 75)
        Me.GroupBoxSlot26.Name = "GroupBoxSlot26"
        Me.GroupBoxSlot26.Size = New System.Drawing.Size(732, 369)
        Me.GroupBoxSlot26.TabIndex = 20
        Me.GroupBoxSlot26.TabStop = False
        Me.GroupBoxSlot26.Text = "Ingresar Valores Operador"
        '
        'RememberCheck
        '
        Me.RememberCheck.Enabled = False
        Me.RememberCheck.Location = New System.Drawing.Point(138, 118)
        Me.RememberCheck.Name = "RememberCheck"
        Me.RememberCheck.Size = New System.Drawing.Size(456, 24)
        Me.RememberCheck.TabIndex = 3
        Me.RememberCheck.Text = "Ingrese Planilla en Formato A03"
        '
        'OptionGroup
        '
        Me.OptionGroup.Controls.Add(Me.NameBox)
        Me.OptionGroup.Controls.Add(Me.ValueLabel)
        Me.OptionGroup.Controls.Add(Me.ValueBox)
        Me.OptionGroup.Controls.Add(Me.HintLabel)
        Me.OptionGroup.Controls.Add(Me.SecondaryRadio)
        Me.OptionGroup.Controls.Add(Me.PrimaryRadio)
        Me.OptionGroup.Location = New System.Drawing.Point(12, 24)
        Me.OptionGroup.Name = "OptionGroup"
        Me.OptionGroup.Size = New System.Drawing.Size(706, 82)
        Me.OptionGroup.TabIndex = 2
        Me.OptionGroup.TabStop = False
        Me.OptionGroup.Text = "Opcion de Codigo"
        '
        'NameBox
        '
        Me.NameBox.Location = New System.Drawing.Point(396, 52)
        Me.NameBox.MaxLength = 50
        Me.NameBox.Name = "NameBox"
        Me.NameBox.Size = New System.Drawing.Size(297, 21)
        Me.NameBox.TabIndex = 12
        '
        'ValueLabel
        '
        Me.ValueLabel.AutoSize = True
        Me.ValueLabel.Location = New System.Drawing.Point(284, 54)
        Me.ValueLabel.Name = "ValueLabel"
        Me.ValueLabel.Size = New System.Drawing.Size(108, 15)
        Me.ValueLabel.TabIndex = 14
        Me.ValueLabel.Text = "Abreviatura :"
        Me.ValueLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ValueBox
        '
        Me.ValueBox.Location = New System.Drawing.Point(396, 25)
        Me.ValueBox.MaxLength = 20
        Me.ValueBox.Name = "ValueBox"
        Me.ValueBox.Size = New System.Drawing.Size(297, 21)
        Me.ValueBox.TabIndex = 11
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Location = New System.Drawing.Point(237, 27)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Size = New System.Drawing.Size(150, 15)
        Me.HintLabel.TabIndex = 13
        Me.HintLabel.Text = "Codigo Excel a Generar : "
        Me.HintLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SecondaryRadio
        '
        Me.SecondaryRadio.Location = New System.Drawing.Point(20, 50)
        Me.SecondaryRadio.Name = "SecondaryRadio"
        Me.SecondaryRadio.Size = New System.Drawing.Size(189, 24)
        Me.SecondaryRadio.TabIndex = 1
        Me.SecondaryRadio.Text = "Ingrese Detalles del Código"
        '
        'PrimaryRadio
        '
        Me.PrimaryRadio.Checked = True
        Me.PrimaryRadio.Location = New System.Drawing.Point(20, 23)
        Me.PrimaryRadio.Name = "PrimaryRadio"
        Me.PrimaryRadio.Size = New System.Drawing.Size(158, 24)
        Me.PrimaryRadio.TabIndex = 0
        Me.PrimaryRadio.TabStop = True
        Me.PrimaryRadio.Text = "Código Existente"
        '
        'GroupBoxSlot27
        '
        Me.GroupBoxSlot27.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxSlot27.Controls.Add(Me.OkButton)
        Me.GroupBoxSlot27.Controls.Add(Me.LabelSlot28)
        Me.GroupBoxSlot27.Controls.Add(Me.TextBoxSlot30)
        Me.GroupBoxSlot27.Controls.Add(Me.ButtonSlot34)
        Me.GroupBoxSlot27.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxSlot27.Location = New System.Drawing.Point(6, 174)
        Me.GroupBoxSlot27.Name = "GroupBoxSlot27"
        Me.GroupBoxSlot27.Size = New System.Drawing.Size(714, 100)
        Me.GroupBoxSlot27.TabIndex = 6
        Me.GroupBoxSlot27.TabStop = False
        Me.GroupBoxSlot27.Text = "Informaci6n Detallada"
        '
        'OkButton
        '
        Me.OkButton.Enabled = False
        Me.OkButton.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.Location = New System.Drawing.Point(564, 56)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(92, 24)
        Me.OkButton.TabIndex = 8
        Me.OkButton.Text = "Com&patibilidad"
        '
        'LabelSlot28
        '
        Me.LabelSlot28.AutoSize = True
        Me.LabelSlot28.Location = New System.Drawing.Point(90, 32)
        Me.LabelSlot28.Name = "LabelSlot28"
        Me.LabelSlot28.Size = New System.Drawing.Size(53, 15)
        Me.LabelSlot28.TabIndex = 6
        Me.LabelSlot28.Text = "Archivo"
        '
        'TextBoxSlot30
        '
        Me.TextBoxSlot30.Location = New System.Drawing.Point(149, 31)
        Me.TextBoxSlot30.MaxLength = 250
        Me.TextBoxSlot30.Name = "TextBoxSlot30"
        Me.TextBoxSlot30.Size = New System.Drawing.Size(411, 21)
        Me.TextBoxSlot30.TabIndex = 0
        '
        'ButtonSlot34
        '
        Me.ButtonSlot34.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSlot34.Location = New System.Drawing.Point(564, 29)
        Me.ButtonSlot34.Name = "ButtonSlot34"
        Me.ButtonSlot34.Size = New System.Drawing.Size(92, 24)
        Me.ButtonSlot34.TabIndex = 0
        Me.ButtonSlot34.Text = "Especificaciones"
        '
        'PanelSlot23
        '
        Me.PanelSlot23.BackColor = System.Drawing.Color.White
        Me.PanelSlot23.Controls.Add(Me.LabelSlot24)
        Me.PanelSlot23.Controls.Add(Me.LabelSlot25)
        Me.PanelSlot23.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSlot23.Location = New System.Drawing.Point(3, 16)
        Me.PanelSlot23.Name = "PanelSlot23"
        Me.PanelSlot23.Size = New System.Drawing.Size(752, 56)
        Me.PanelSlot23.TabIndex = 19
        '
        'LabelSlot24
        '
        Me.LabelSlot24.Font = New System.Drawing.Font("Arial Narrow", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlot24.Location = New System.Drawing.Point(8, 8)
        Me.LabelSlot24.Name = "LabelSlot24"
        Me.LabelSlot24.Size = New System.Drawing.Size(32, 48)
        Me.LabelSlot24.TabIndex = 17
        Me.LabelSlot24.Text = "_"
        '
        'LabelSlot25
        '
        Me.LabelSlot25.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSlot25.Location = New System.Drawing.Point(48, 24)
        Me.LabelSlot25.Name = "LabelSlot25"
        Me.LabelSlot25.Size = New System.Drawing.Size(632, 24)
        Me.LabelSlot25.TabIndex = 0
        Me.LabelSlot25.Text = "Ingresar Nuevo Código Excel"
        '
        'CancelButton2
        '
        Me.CancelButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton2.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton2.Image = CType(resources.GetObject("CancelButton2.Image"), System.Drawing.Image)
        Me.CancelButton2.Location = New System.Drawing.Point(306, 8)
        Me.CancelButton2.Name = "CancelButton2"
        Me.CancelButton2.Size = New System.Drawing.Size(55, 48)
        Me.CancelButton2.TabIndex = 5
        '
        'ImportForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.PreviewPanel)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.PanelSlot17)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.ListPanel)
        Me.Controls.Add(Me.SummaryPanel)
        Me.KeyPreview = True
        Me.Name = "ImportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generador de Hojas Eléctricas ePowerM.X"
        Me.SummaryPanel.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderGroup.ResumeLayout(False)
        Me.DetailGroup.ResumeLayout(False)
        Me.ContentPanel.ResumeLayout(False)
        Me.SummaryGroup.ResumeLayout(False)
        Me.SummaryGroup.PerformLayout()
        Me.ListPanel.ResumeLayout(False)
        Me.ListGroup.ResumeLayout(False)
        Me.SelectionGroup.ResumeLayout(False)
        Me.SelectionPanel.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.FilterPanel.ResumeLayout(False)
        Me.FilterGroup.ResumeLayout(False)
        Me.ColumnGroup.ResumeLayout(False)
        Me.PreviewGroup.ResumeLayout(False)
        CType(Me.DataGridSlot3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ColumnPanel.ResumeLayout(False)
        Me.MappingGroup.ResumeLayout(False)
        CType(Me.DataGridSlot4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PreviewPanel.ResumeLayout(False)
        Me.GridGroup.ResumeLayout(False)
        Me.LogGroup.ResumeLayout(False)
        Me.LogPanel.ResumeLayout(False)
        Me.GroupBoxSlot1.ResumeLayout(False)
        Me.GroupBoxSlot1.PerformLayout()
        Me.InputGroup.ResumeLayout(False)
        Me.InputGroup.PerformLayout()
        Me.PanelSlot17.ResumeLayout(False)
        Me.GroupBoxSlot18.ResumeLayout(False)
        Me.GroupBoxSlot22.ResumeLayout(False)
        Me.GroupBoxSlot26.ResumeLayout(False)
        Me.OptionGroup.ResumeLayout(False)
        Me.OptionGroup.PerformLayout()
        Me.GroupBoxSlot27.ResumeLayout(False)
        Me.GroupBoxSlot27.PerformLayout()
        Me.PanelSlot23.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
