Partial Public NotInheritable Class ExcelImportForm
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExcelImportForm))
        Me.HeaderPanel = New System.Windows.Forms.Panel
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.FooterPanel = New System.Windows.Forms.Panel
        Me.SourceGroup = New System.Windows.Forms.GroupBox
        Me.SourceList = New System.Windows.Forms.ListBox
        Me.ImportButton = New System.Windows.Forms.Button
        Me.ClearButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.DetailGroup = New System.Windows.Forms.GroupBox
        Me.DetailPanel = New System.Windows.Forms.Panel
        Me.DetailNameLabel = New System.Windows.Forms.Label
        Me.DetailValueLabel = New System.Windows.Forms.Label
        Me.TargetGroup = New System.Windows.Forms.GroupBox
        Me.TargetList = New System.Windows.Forms.ListBox
        Me.ActionPanel = New System.Windows.Forms.Panel
        Me.ActionGroup = New System.Windows.Forms.GroupBox
        Me.StatusLabel2 = New System.Windows.Forms.Label
        Me.PickFileButton = New System.Windows.Forms.Button
        Me.ValidateButton = New System.Windows.Forms.Button
        Me.SaveButton = New System.Windows.Forms.Button
        Me.OptionsGroup = New System.Windows.Forms.GroupBox
        Me.LogGroup = New System.Windows.Forms.GroupBox
        Me.SourceGrid = New System.Windows.Forms.DataGrid
        Me.OptionsPanel = New System.Windows.Forms.Panel
        Me.OptionsLabelOne = New System.Windows.Forms.Label
        Me.OptionsLabelTwo = New System.Windows.Forms.Label
        Me.PreviewGroup = New System.Windows.Forms.GroupBox
        Me.ResultGrid = New System.Windows.Forms.DataGrid
        Me.GridContextMenu = New System.Windows.Forms.ContextMenu
        Me.GridCopyItem = New System.Windows.Forms.MenuItem
        Me.GridPasteItem = New System.Windows.Forms.MenuItem
        Me.GridClearItem = New System.Windows.Forms.MenuItem
        Me.GridSelectAllItem = New System.Windows.Forms.MenuItem
        Me.ListContextMenu = New System.Windows.Forms.ContextMenu
        Me.ListRemoveItem = New System.Windows.Forms.MenuItem
        Me.ListRenameItem = New System.Windows.Forms.MenuItem
        Me.StatusPanel = New System.Windows.Forms.Panel
        Me.StatusGroup = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.RunButton = New System.Windows.Forms.Button
        Me.ResetButton = New System.Windows.Forms.Button
        Me.HelpButton = New System.Windows.Forms.Button
        Me.SummaryGroup = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Button13 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Button47 = New System.Windows.Forms.Button
        Me.Button48 = New System.Windows.Forms.Button
        Me.SecondaryButton = New System.Windows.Forms.Button
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.ContentGroup = New System.Windows.Forms.GroupBox
        Me.TertiaryButton = New System.Windows.Forms.Button
        Me.InputTextBox = New System.Windows.Forms.TextBox
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.GroupBox41 = New System.Windows.Forms.GroupBox
        Me.TextBox42 = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.TextBox44 = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.TextBox37 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.TextBox39 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.TextBox32 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.TextBox34 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.TextBox27 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.TextBox29 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.TextBox25 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.TextBox23 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.QuaternaryButton = New System.Windows.Forms.Button
        Me.HeaderPanel.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        Me.SourceGroup.SuspendLayout()
        Me.DetailGroup.SuspendLayout()
        Me.DetailPanel.SuspendLayout()
        Me.TargetGroup.SuspendLayout()
        Me.ActionPanel.SuspendLayout()
        Me.ActionGroup.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.LogGroup.SuspendLayout()
        CType(Me.SourceGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OptionsPanel.SuspendLayout()
        Me.PreviewGroup.SuspendLayout()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusPanel.SuspendLayout()
        Me.StatusGroup.SuspendLayout()
        Me.SummaryGroup.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.ContentGroup.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox41.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackgroundImage = CType(resources.GetObject("HeaderPanel.BackgroundImage"), System.Drawing.Image)
        Me.HeaderPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HeaderPanel.Controls.Add(Me.HeaderLabel)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.Size = New System.Drawing.Size(774, 32)
        Me.HeaderPanel.TabIndex = 1
        '
        'HeaderLabel
        '
        Me.HeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.HeaderLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderLabel.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.White
        Me.HeaderLabel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.Size = New System.Drawing.Size(772, 30)
        Me.HeaderLabel.TabIndex = 0
        Me.HeaderLabel.Text = "MODALIDADES DE MAYOR GASTO"
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FooterPanel
        '
        Me.FooterPanel.Controls.Add(Me.SourceGroup)
        Me.FooterPanel.Controls.Add(Me.DetailGroup)
        Me.FooterPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FooterPanel.Location = New System.Drawing.Point(0, 32)
        Me.FooterPanel.Name = "FooterPanel"
        Me.FooterPanel.Size = New System.Drawing.Size(774, 512)
        Me.FooterPanel.TabIndex = 4
        '
        'SourceGroup
        '
        Me.SourceGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SourceGroup.Controls.Add(Me.SourceList)
        Me.SourceGroup.Controls.Add(Me.ImportButton)
        Me.SourceGroup.Controls.Add(Me.ClearButton)
        Me.SourceGroup.Controls.Add(Me.CloseButton)
        Me.SourceGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SourceGroup.Location = New System.Drawing.Point(14, 450)
        Me.SourceGroup.Name = "SourceGroup"
        Me.SourceGroup.Size = New System.Drawing.Size(752, 56)
        Me.SourceGroup.TabIndex = 7
        Me.SourceGroup.TabStop = False
        '
        'SourceList
        '
        Me.SourceList.Items.AddRange(New Object() {"05/11/2013 - Se cambió titulo en combobox", "05/11/2013 - Se cambió nombre de variable lsCC a lsCA (ver)", "05/11/2013 - Se cambió accion del boton", "003 - ABC 06/19/2006 Se cambió para que obtenga presupuesto anterior", "002 - ABC 06/14/2006 Se modificó para el IPD, se reemplazo obtencion de presupuesto de la PAO x suma de creditos/debitos", "001 - ABC 06/12/2006 Modificaciones componente/subcomponente/etc", "- ABC 320506 Modificaciones de licitacion", "- ABC 260406 Modificaciones por realizar normalizacion de Documentos", "-ABC 060406 Se agrego titulo.", "-ABC 241104 Se cambiaron los parametros de la consulta para que se realice el calculo", "-ABC 101204 Se paso el Count(x.cc_nume) dentro del grupo", "-ABC 091104 Se agregó filtro por entidad", "-ABC 170204 Se reemplazó campo COD_DNCP a LIC_CODI_ID para obtener único", ""})
        Me.SourceList.Location = New System.Drawing.Point(8, 32)
        Me.SourceList.Name = "SourceList"
        Me.SourceList.Size = New System.Drawing.Size(56, 17)
        Me.SourceList.TabIndex = 59
        Me.SourceList.Visible = False
        '
        'ImportButton
        '
        Me.ImportButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImportButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportButton.Image = CType(resources.GetObject("ImportButton.Image"), System.Drawing.Image)
        Me.ImportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImportButton.Location = New System.Drawing.Point(528, 16)
        Me.ImportButton.Name = "ImportButton"
        Me.ImportButton.Size = New System.Drawing.Size(104, 32)
        Me.ImportButton.TabIndex = 1
        Me.ImportButton.Text = "Buscar"
        '
        'ClearButton
        '
        Me.ClearButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClearButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearButton.Image = CType(resources.GetObject("ClearButton.Image"), System.Drawing.Image)
        Me.ClearButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ClearButton.Location = New System.Drawing.Point(416, 16)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(104, 32)
        Me.ClearButton.TabIndex = 0
        Me.ClearButton.Text = "Exportar"
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Image = CType(resources.GetObject("CloseButton.Image"), System.Drawing.Image)
        Me.CloseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CloseButton.Location = New System.Drawing.Point(640, 16)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(104, 32)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "Cerrar"
        '
        'DetailGroup
        '
        Me.DetailGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailGroup.Controls.Add(Me.DetailPanel)
        Me.DetailGroup.Controls.Add(Me.TargetGroup)
        Me.DetailGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DetailGroup.Location = New System.Drawing.Point(8, 0)
        Me.DetailGroup.Name = "DetailGroup"
        Me.DetailGroup.Size = New System.Drawing.Size(758, 448)
        Me.DetailGroup.TabIndex = 6
        Me.DetailGroup.TabStop = False
        '
        'DetailPanel
        '
        Me.DetailPanel.BackColor = System.Drawing.Color.White
        Me.DetailPanel.Controls.Add(Me.DetailNameLabel)
        Me.DetailPanel.Controls.Add(Me.DetailValueLabel)
        Me.DetailPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.DetailPanel.Location = New System.Drawing.Point(3, 16)
        Me.DetailPanel.Name = "DetailPanel"
        Me.DetailPanel.Size = New System.Drawing.Size(752, 56)
        Me.DetailPanel.TabIndex = 19
        '
        'DetailNameLabel
        '
        Me.DetailNameLabel.Font = New System.Drawing.Font("Tahoma", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailNameLabel.Location = New System.Drawing.Point(8, 8)
        Me.DetailNameLabel.Name = "DetailNameLabel"
        Me.DetailNameLabel.Size = New System.Drawing.Size(32, 48)
        Me.DetailNameLabel.TabIndex = 17
        Me.DetailNameLabel.Text = "M"
        '
        'DetailValueLabel
        '
        Me.DetailValueLabel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailValueLabel.Location = New System.Drawing.Point(48, 24)
        Me.DetailValueLabel.Name = "DetailValueLabel"
        Me.DetailValueLabel.Size = New System.Drawing.Size(632, 24)
        Me.DetailValueLabel.TabIndex = 0
        Me.DetailValueLabel.Text = "MODALIDADES DE MAYOR GASTO"
        '
        'TargetGroup
        '
        Me.TargetGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TargetGroup.Controls.Add(Me.TargetList)
        Me.TargetGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetGroup.Location = New System.Drawing.Point(14, 86)
        Me.TargetGroup.Name = "TargetGroup"
        Me.TargetGroup.Size = New System.Drawing.Size(732, 355)
        Me.TargetGroup.TabIndex = 15
        Me.TargetGroup.TabStop = False
        Me.TargetGroup.Text = ""
        '
        'TargetList
        '
        Me.TargetList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TargetList.ItemHeight = 15
        Me.TargetList.Items.AddRange(New Object() {"", ""})
        Me.TargetList.Location = New System.Drawing.Point(3, 17)
        Me.TargetList.Name = "TargetList"
        Me.TargetList.Size = New System.Drawing.Size(726, 335)
        Me.TargetList.TabIndex = 0
        '
        'ActionPanel
        '
        Me.ActionPanel.Controls.Add(Me.ActionGroup)
        Me.ActionPanel.Controls.Add(Me.OptionsGroup)
        Me.ActionPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActionPanel.Location = New System.Drawing.Point(0, 32)
        Me.ActionPanel.Name = "ActionPanel"
        Me.ActionPanel.Size = New System.Drawing.Size(774, 512)
        Me.ActionPanel.TabIndex = 5
        '
        'ActionGroup
        '
        Me.ActionGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ActionGroup.Controls.Add(Me.StatusLabel2)
        Me.ActionGroup.Controls.Add(Me.PickFileButton)
        Me.ActionGroup.Controls.Add(Me.ValidateButton)
        Me.ActionGroup.Controls.Add(Me.SaveButton)
        Me.ActionGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ActionGroup.Location = New System.Drawing.Point(14, 450)
        Me.ActionGroup.Name = "ActionGroup"
        Me.ActionGroup.Size = New System.Drawing.Size(752, 56)
        Me.ActionGroup.TabIndex = 7
        Me.ActionGroup.TabStop = False
        '
        'StatusLabel2
        '
        Me.StatusLabel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel2.Location = New System.Drawing.Point(8, 19)
        Me.StatusLabel2.Name = "StatusLabel2"
        Me.StatusLabel2.Size = New System.Drawing.Size(394, 32)
        Me.StatusLabel2.TabIndex = 3
        '
        'PickFileButton
        '
        Me.PickFileButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PickFileButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PickFileButton.Image = CType(resources.GetObject("PickFileButton.Image"), System.Drawing.Image)
        Me.PickFileButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PickFileButton.Location = New System.Drawing.Point(528, 16)
        Me.PickFileButton.Name = "PickFileButton"
        Me.PickFileButton.Size = New System.Drawing.Size(104, 32)
        Me.PickFileButton.TabIndex = 1
        Me.PickFileButton.Text = "Buscar"
        '
        'ValidateButton
        '
        Me.ValidateButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ValidateButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValidateButton.Image = CType(resources.GetObject("ValidateButton.Image"), System.Drawing.Image)
        Me.ValidateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ValidateButton.Location = New System.Drawing.Point(416, 16)
        Me.ValidateButton.Name = "ValidateButton"
        Me.ValidateButton.Size = New System.Drawing.Size(104, 32)
        Me.ValidateButton.TabIndex = 0
        Me.ValidateButton.Text = "Exportar"
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SaveButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.Image = CType(resources.GetObject("SaveButton.Image"), System.Drawing.Image)
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(640, 16)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(104, 32)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Cerrar"
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OptionsGroup.Controls.Add(Me.LogGroup)
        Me.OptionsGroup.Controls.Add(Me.OptionsPanel)
        Me.OptionsGroup.Controls.Add(Me.PreviewGroup)
        Me.OptionsGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OptionsGroup.Location = New System.Drawing.Point(8, 0)
        Me.OptionsGroup.Name = "OptionsGroup"
        Me.OptionsGroup.Size = New System.Drawing.Size(758, 448)
        Me.OptionsGroup.TabIndex = 6
        Me.OptionsGroup.TabStop = False
        '
        'LogGroup
        '
        Me.LogGroup.Controls.Add(Me.SourceGrid)
        Me.LogGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LogGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogGroup.Location = New System.Drawing.Point(3, 269)
        Me.LogGroup.Name = "LogGroup"
        Me.LogGroup.Size = New System.Drawing.Size(752, 176)
        Me.LogGroup.TabIndex = 20
        Me.LogGroup.TabStop = False
        Me.LogGroup.Text = "MODALIDADES"
        '
        'SourceGrid
        '
        Me.SourceGrid.CaptionVisible = False
        Me.SourceGrid.DataMember = ""
        Me.SourceGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SourceGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.SourceGrid.Location = New System.Drawing.Point(3, 17)
        Me.SourceGrid.Name = "SourceGrid"
        Me.SourceGrid.ReadOnly = True
        Me.SourceGrid.Size = New System.Drawing.Size(746, 156)
        Me.SourceGrid.TabIndex = 0
        '
        'OptionsPanel
        '
        Me.OptionsPanel.BackColor = System.Drawing.Color.White
        Me.OptionsPanel.Controls.Add(Me.OptionsLabelOne)
        Me.OptionsPanel.Controls.Add(Me.OptionsLabelTwo)
        Me.OptionsPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.OptionsPanel.Location = New System.Drawing.Point(3, 16)
        Me.OptionsPanel.Name = "OptionsPanel"
        Me.OptionsPanel.Size = New System.Drawing.Size(752, 56)
        Me.OptionsPanel.TabIndex = 19
        '
        'OptionsLabelOne
        '
        Me.OptionsLabelOne.Font = New System.Drawing.Font("Tahoma", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsLabelOne.Location = New System.Drawing.Point(8, 8)
        Me.OptionsLabelOne.Name = "OptionsLabelOne"
        Me.OptionsLabelOne.Size = New System.Drawing.Size(32, 48)
        Me.OptionsLabelOne.TabIndex = 17
        Me.OptionsLabelOne.Text = "D"
        '
        'OptionsLabelTwo
        '
        Me.OptionsLabelTwo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsLabelTwo.Location = New System.Drawing.Point(48, 24)
        Me.OptionsLabelTwo.Name = "OptionsLabelTwo"
        Me.OptionsLabelTwo.Size = New System.Drawing.Size(632, 24)
        Me.OptionsLabelTwo.TabIndex = 0
        Me.OptionsLabelTwo.Text = "DETALLE DE MODALIDADES "
        '
        'PreviewGroup
        '
        Me.PreviewGroup.Controls.Add(Me.ResultGrid)
        Me.PreviewGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewGroup.Location = New System.Drawing.Point(5, 86)
        Me.PreviewGroup.Name = "PreviewGroup"
        Me.PreviewGroup.Size = New System.Drawing.Size(750, 181)
        Me.PreviewGroup.TabIndex = 15
        Me.PreviewGroup.TabStop = False
        Me.PreviewGroup.Text = "DETALLE DE MODALIDADES DE MAYOR GASTO"
        '
        'ResultGrid
        '
        Me.ResultGrid.CaptionVisible = False
        Me.ResultGrid.DataMember = ""
        Me.ResultGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.ResultGrid.Location = New System.Drawing.Point(3, 17)
        Me.ResultGrid.Name = "ResultGrid"
        Me.ResultGrid.Size = New System.Drawing.Size(744, 161)
        Me.ResultGrid.TabIndex = 0
        '
        'GridContextMenu
        '
        Me.GridContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.GridCopyItem, Me.GridPasteItem, Me.GridClearItem, Me.GridSelectAllItem})
        '
        'GridCopyItem
        '
        Me.GridCopyItem.Index = 0
        Me.GridCopyItem.Text = "Imprimir detallado"
        '
        'GridPasteItem
        '
        Me.GridPasteItem.Index = 1
        Me.GridPasteItem.Text = "Imprimir resumido"
        '
        'GridClearItem
        '
        Me.GridClearItem.Index = 2
        Me.GridClearItem.Text = "Exportar detallado"
        '
        'GridSelectAllItem
        '
        Me.GridSelectAllItem.Index = 3
        Me.GridSelectAllItem.Text = "Exportar resumido"
        '
        'ListContextMenu
        '
        Me.ListContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ListRemoveItem, Me.ListRenameItem})
        '
        'ListRemoveItem
        '
        Me.ListRemoveItem.Index = 0
        Me.ListRemoveItem.Text = "Exportar detallado"
        '
        'ListRenameItem
        '
        Me.ListRenameItem.Index = 1
        Me.ListRenameItem.Text = "Exportar resumido"
        '
        'StatusPanel
        '
        Me.StatusPanel.Controls.Add(Me.StatusGroup)
        Me.StatusPanel.Controls.Add(Me.SummaryGroup)
        Me.StatusPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusPanel.Location = New System.Drawing.Point(0, 32)
        Me.StatusPanel.Name = "StatusPanel"
        Me.StatusPanel.Size = New System.Drawing.Size(774, 512)
        Me.StatusPanel.TabIndex = 7
        '
        'StatusGroup
        '
        Me.StatusGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusGroup.Controls.Add(Me.Label9)
        Me.StatusGroup.Controls.Add(Me.RunButton)
        Me.StatusGroup.Controls.Add(Me.ResetButton)
        Me.StatusGroup.Controls.Add(Me.HelpButton)
        Me.StatusGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.StatusGroup.Location = New System.Drawing.Point(14, 450)
        Me.StatusGroup.Name = "StatusGroup"
        Me.StatusGroup.Size = New System.Drawing.Size(752, 56)
        Me.StatusGroup.TabIndex = 7
        Me.StatusGroup.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(394, 32)
        Me.Label9.TabIndex = 4
        '
        'RunButton
        '
        Me.RunButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RunButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.Image = CType(resources.GetObject("RunButton.Image"), System.Drawing.Image)
        Me.RunButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RunButton.Location = New System.Drawing.Point(528, 16)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(104, 32)
        Me.RunButton.TabIndex = 1
        Me.RunButton.Text = "Buscar"
        '
        'ResetButton
        '
        Me.ResetButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResetButton.Enabled = False
        Me.ResetButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetButton.Image = CType(resources.GetObject("ResetButton.Image"), System.Drawing.Image)
        Me.ResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton.Location = New System.Drawing.Point(416, 16)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(104, 32)
        Me.ResetButton.TabIndex = 0
        Me.ResetButton.Text = "Exportar"
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HelpButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.Image = CType(resources.GetObject("HelpButton.Image"), System.Drawing.Image)
        Me.HelpButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpButton.Location = New System.Drawing.Point(640, 16)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(104, 32)
        Me.HelpButton.TabIndex = 2
        Me.HelpButton.Text = "Cerrar"
        '
        'SummaryGroup
        '
        Me.SummaryGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SummaryGroup.Controls.Add(Me.GroupBox5)
        Me.SummaryGroup.Controls.Add(Me.Panel2)
        Me.SummaryGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SummaryGroup.Location = New System.Drawing.Point(8, 0)
        Me.SummaryGroup.Name = "SummaryGroup"
        Me.SummaryGroup.Size = New System.Drawing.Size(758, 448)
        Me.SummaryGroup.TabIndex = 6
        Me.SummaryGroup.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.TextBox12)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(13, 75)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(732, 369)
        Me.GroupBox5.TabIndex = 20
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "DETALLE DE MODALIDADES "
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(171, 34)
        Me.TextBox12.MaxLength = 20
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(411, 21)
        Me.TextBox12.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(143, 15)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Modalidades :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.Button13)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.TextBox8)
        Me.GroupBox6.Controls.Add(Me.Button10)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(6, 102)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(714, 102)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "DESCRIPCION"
        '
        'Button13
        '
        Me.Button13.Enabled = False
        Me.Button13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(564, 58)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(92, 24)
        Me.Button13.TabIndex = 8
        Me.Button13.Text = "Descripción"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(90, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 15)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Detalle :"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(149, 31)
        Me.TextBox8.MaxLength = 250
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(411, 21)
        Me.TextBox8.TabIndex = 0
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(564, 29)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(92, 24)
        Me.Button10.TabIndex = 0
        Me.Button10.Text = "Generales"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.QuaternaryButton)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(752, 56)
        Me.Panel2.TabIndex = 19
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 48)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "M"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(48, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(632, 24)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "DETALLE DE MODALIDADES "
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.GroupBox15)
        Me.Panel14.Controls.Add(Me.GroupBox16)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(0, 32)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(774, 512)
        Me.Panel14.TabIndex = 8
        '
        'GroupBox15
        '
        Me.GroupBox15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox15.Controls.Add(Me.Label46)
        Me.GroupBox15.Controls.Add(Me.Button47)
        Me.GroupBox15.Controls.Add(Me.Button48)
        Me.GroupBox15.Controls.Add(Me.SecondaryButton)
        Me.GroupBox15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox15.Location = New System.Drawing.Point(14, 450)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(752, 56)
        Me.GroupBox15.TabIndex = 7
        Me.GroupBox15.TabStop = False
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(8, 19)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(394, 32)
        Me.Label46.TabIndex = 3
        '
        'Button47
        '
        Me.Button47.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button47.Image = CType(resources.GetObject("Button47.Image"), System.Drawing.Image)
        Me.Button47.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button47.Location = New System.Drawing.Point(528, 16)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(104, 32)
        Me.Button47.TabIndex = 1
        Me.Button47.Text = "Imprimir"
        '
        'Button48
        '
        Me.Button48.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button48.Image = CType(resources.GetObject("Button48.Image"), System.Drawing.Image)
        Me.Button48.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button48.Location = New System.Drawing.Point(416, 16)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(104, 32)
        Me.Button48.TabIndex = 0
        Me.Button48.Text = "Exportar"
        '
        'SecondaryButton
        '
        Me.SecondaryButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecondaryButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SecondaryButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryButton.Image = CType(resources.GetObject("SecondaryButton.Image"), System.Drawing.Image)
        Me.SecondaryButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SecondaryButton.Location = New System.Drawing.Point(640, 16)
        Me.SecondaryButton.Name = "SecondaryButton"
        Me.SecondaryButton.Size = New System.Drawing.Size(104, 32)
        Me.SecondaryButton.TabIndex = 2
        Me.SecondaryButton.Text = "Cerrar"
        '
        'GroupBox16
        '
        Me.GroupBox16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox16.Controls.Add(Me.ContentGroup)
        Me.GroupBox16.Controls.Add(Me.Panel17)
        Me.GroupBox16.Controls.Add(Me.GroupBox20)
        Me.GroupBox16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox16.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(758, 448)
        Me.GroupBox16.TabIndex = 0
        Me.GroupBox16.TabStop = False
        '
        'ContentGroup
        '
        Me.ContentGroup.Controls.Add(Me.TertiaryButton)
        Me.ContentGroup.Controls.Add(Me.InputTextBox)
        Me.ContentGroup.Controls.Add(Me.StatusLabel)
        Me.ContentGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContentGroup.Location = New System.Drawing.Point(5, 360)
        Me.ContentGroup.Name = "ContentGroup"
        Me.ContentGroup.Size = New System.Drawing.Size(741, 51)
        Me.ContentGroup.TabIndex = 23
        Me.ContentGroup.TabStop = False
        Me.ContentGroup.Text = "RESPONSABLE"
        '
        'TertiaryButton
        '
        Me.TertiaryButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TertiaryButton.Location = New System.Drawing.Point(528, 21)
        Me.TertiaryButton.Name = "TertiaryButton"
        Me.TertiaryButton.Size = New System.Drawing.Size(75, 23)
        Me.TertiaryButton.TabIndex = 25
        Me.TertiaryButton.Text = "Imprimir"
        '
        'InputTextBox
        '
        Me.InputTextBox.Location = New System.Drawing.Point(226, 21)
        Me.InputTextBox.MaxLength = 50
        Me.InputTextBox.Name = "InputTextBox"
        Me.InputTextBox.Size = New System.Drawing.Size(297, 21)
        Me.InputTextBox.TabIndex = 24
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(129, 24)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(98, 15)
        Me.StatusLabel.TabIndex = 23
        Me.StatusLabel.Text = "Reporte en papel"
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.White
        Me.Panel17.Controls.Add(Me.Label18)
        Me.Panel17.Controls.Add(Me.Label19)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel17.Location = New System.Drawing.Point(3, 16)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(752, 56)
        Me.Panel17.TabIndex = 19
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 48)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "M"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(48, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(632, 24)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "MODALIDADES DE MAYOR GASTO"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.GroupBox41)
        Me.GroupBox20.Controls.Add(Me.GroupBox36)
        Me.GroupBox20.Controls.Add(Me.GroupBox31)
        Me.GroupBox20.Controls.Add(Me.GroupBox26)
        Me.GroupBox20.Controls.Add(Me.GroupBox21)
        Me.GroupBox20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox20.Location = New System.Drawing.Point(5, 75)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(750, 265)
        Me.GroupBox20.TabIndex = 15
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "DATOS GENERALES"
        '
        'GroupBox41
        '
        Me.GroupBox41.Controls.Add(Me.TextBox42)
        Me.GroupBox41.Controls.Add(Me.Label43)
        Me.GroupBox41.Controls.Add(Me.TextBox44)
        Me.GroupBox41.Controls.Add(Me.Label45)
        Me.GroupBox41.Location = New System.Drawing.Point(14, 213)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(723, 42)
        Me.GroupBox41.TabIndex = 4
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "PROGRAMADO"
        '
        'TextBox42
        '
        Me.TextBox42.Location = New System.Drawing.Point(399, 11)
        Me.TextBox42.MaxLength = 50
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.Size = New System.Drawing.Size(201, 21)
        Me.TextBox42.TabIndex = 3
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(354, 12)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(45, 15)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "Techo :"
        '
        'TextBox44
        '
        Me.TextBox44.Location = New System.Drawing.Point(132, 11)
        Me.TextBox44.MaxLength = 50
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(201, 21)
        Me.TextBox44.TabIndex = 1
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(78, 13)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(52, 15)
        Me.Label45.TabIndex = 0
        Me.Label45.Text = "Monto :"
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.TextBox37)
        Me.GroupBox36.Controls.Add(Me.Label38)
        Me.GroupBox36.Controls.Add(Me.TextBox39)
        Me.GroupBox36.Controls.Add(Me.Label40)
        Me.GroupBox36.Location = New System.Drawing.Point(14, 165)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(723, 42)
        Me.GroupBox36.TabIndex = 3
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "ACUMULADO"
        '
        'TextBox37
        '
        Me.TextBox37.Location = New System.Drawing.Point(399, 11)
        Me.TextBox37.MaxLength = 50
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(201, 21)
        Me.TextBox37.TabIndex = 3
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(354, 12)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(45, 15)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Techo :"
        '
        'TextBox39
        '
        Me.TextBox39.Location = New System.Drawing.Point(132, 11)
        Me.TextBox39.MaxLength = 50
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(201, 21)
        Me.TextBox39.TabIndex = 1
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(78, 13)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(52, 15)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "Monto :"
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.TextBox32)
        Me.GroupBox31.Controls.Add(Me.Label33)
        Me.GroupBox31.Controls.Add(Me.TextBox34)
        Me.GroupBox31.Controls.Add(Me.Label35)
        Me.GroupBox31.Location = New System.Drawing.Point(14, 117)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(723, 42)
        Me.GroupBox31.TabIndex = 2
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "EJECUTADO"
        '
        'TextBox32
        '
        Me.TextBox32.Location = New System.Drawing.Point(399, 11)
        Me.TextBox32.MaxLength = 50
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(201, 21)
        Me.TextBox32.TabIndex = 3
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(354, 12)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 15)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "Techo :"
        '
        'TextBox34
        '
        Me.TextBox34.Location = New System.Drawing.Point(132, 11)
        Me.TextBox34.MaxLength = 50
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(201, 21)
        Me.TextBox34.TabIndex = 1
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(78, 13)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(52, 15)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "Monto :"
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.TextBox27)
        Me.GroupBox26.Controls.Add(Me.Label28)
        Me.GroupBox26.Controls.Add(Me.TextBox29)
        Me.GroupBox26.Controls.Add(Me.Label30)
        Me.GroupBox26.Location = New System.Drawing.Point(15, 69)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(723, 42)
        Me.GroupBox26.TabIndex = 1
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = ""
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(399, 11)
        Me.TextBox27.MaxLength = 50
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(201, 21)
        Me.TextBox27.TabIndex = 3
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(354, 12)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(45, 15)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Techo :"
        '
        'TextBox29
        '
        Me.TextBox29.Location = New System.Drawing.Point(132, 11)
        Me.TextBox29.MaxLength = 50
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(201, 21)
        Me.TextBox29.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(78, 13)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 15)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Monto :"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.TextBox25)
        Me.GroupBox21.Controls.Add(Me.Label24)
        Me.GroupBox21.Controls.Add(Me.TextBox23)
        Me.GroupBox21.Controls.Add(Me.Label22)
        Me.GroupBox21.Location = New System.Drawing.Point(15, 21)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(723, 42)
        Me.GroupBox21.TabIndex = 0
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "VIGENTE"
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(399, 11)
        Me.TextBox25.MaxLength = 50
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(201, 21)
        Me.TextBox25.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(354, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(45, 15)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Techo :"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(132, 11)
        Me.TextBox23.MaxLength = 50
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(201, 21)
        Me.TextBox23.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(78, 13)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(52, 15)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Monto :"
        '
        'QuaternaryButton
        '
        Me.QuaternaryButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QuaternaryButton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.QuaternaryButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuaternaryButton.Image = CType(resources.GetObject("QuaternaryButton.Image"), System.Drawing.Image)
        Me.QuaternaryButton.Location = New System.Drawing.Point(697, 3)
        Me.QuaternaryButton.Name = "QuaternaryButton"
        Me.QuaternaryButton.Size = New System.Drawing.Size(55, 48)
        Me.QuaternaryButton.TabIndex = 5
        '
        'ExcelImportForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.StatusPanel)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.ActionPanel)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.HeaderPanel)
        Me.KeyPreview = True
        Me.Name = "ExcelImportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modalidades de Mayor Gasto"
        Me.HeaderPanel.ResumeLayout(False)
        Me.FooterPanel.ResumeLayout(False)
        Me.SourceGroup.ResumeLayout(False)
        Me.DetailGroup.ResumeLayout(False)
        Me.DetailPanel.ResumeLayout(False)
        Me.TargetGroup.ResumeLayout(False)
        Me.ActionPanel.ResumeLayout(False)
        Me.ActionGroup.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.LogGroup.ResumeLayout(False)
        CType(Me.SourceGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OptionsPanel.ResumeLayout(False)
        Me.PreviewGroup.ResumeLayout(False)
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusPanel.ResumeLayout(False)
        Me.StatusGroup.ResumeLayout(False)
        Me.SummaryGroup.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.ContentGroup.ResumeLayout(False)
        Me.ContentGroup.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
