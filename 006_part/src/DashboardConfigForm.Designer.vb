Partial Class DashboardConfigForm
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents AvailableTree As System.Windows.Forms.TreeView
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents HeaderTitle As System.Windows.Forms.Label
    Friend WithEvents ActionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CancelFormButton As System.Windows.Forms.Button
    Friend WithEvents ItemsListBox As System.Windows.Forms.ListBox
    Friend WithEvents AvailableGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnsGrid As System.Windows.Forms.DataGrid
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents SelectedGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SelectedTree As System.Windows.Forms.TreeView
    Friend WithEvents MoveRightButton As System.Windows.Forms.Button
    Friend WithEvents ToggleButton As System.Windows.Forms.Button
    Friend WithEvents ArrowImages As System.Windows.Forms.ImageList
    Friend WithEvents MainGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LeftGrid As System.Windows.Forms.DataGrid
    Friend WithEvents GridMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents GridMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents RootPanel As System.Windows.Forms.Panel
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents FooterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AltCancelButton As System.Windows.Forms.Button
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents DetailGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DetailGrid As System.Windows.Forms.DataGrid
    Friend WithEvents ListGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ListTree As System.Windows.Forms.TreeView
    Friend WithEvents GridHostGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HostGrid As System.Windows.Forms.DataGrid
    Friend WithEvents HostLabel As System.Windows.Forms.Label
    Friend WithEvents TitleBar As System.Windows.Forms.Panel
    Friend WithEvents TitleBarLabel As System.Windows.Forms.Label
    Friend WithEvents AltItemsListBox As System.Windows.Forms.ListBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents LeftTableStyle As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents RightGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MoveUpButton As System.Windows.Forms.Button
    Friend WithEvents RightGrid As System.Windows.Forms.DataGrid
    Friend WithEvents ColumnsTableStyle As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents RightTableStyle As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents GridImages As System.Windows.Forms.ImageList
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents ButtonGroup As System.Windows.Forms.GroupBox

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DashboardConfigForm))
        Me.RootPanel = New System.Windows.Forms.Panel()
        Me.ActionGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.CancelFormButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.MainGroup = New System.Windows.Forms.GroupBox()
        Me.LeftGrid = New System.Windows.Forms.DataGrid()
        Me.AvailableGroup = New System.Windows.Forms.GroupBox()
        Me.AvailableTree = New System.Windows.Forms.TreeView()
        Me.MoveRightButton = New System.Windows.Forms.Button()
        Me.SelectedGroup = New System.Windows.Forms.GroupBox()
        Me.SelectedTree = New System.Windows.Forms.TreeView()
        Me.ToggleButton = New System.Windows.Forms.Button()
        Me.ArrowImages = New System.Windows.Forms.ImageList(Me.components)
        Me.AddButton = New System.Windows.Forms.Button()
        Me.ColumnsGroup = New System.Windows.Forms.GroupBox()
        Me.ColumnsGrid = New System.Windows.Forms.DataGrid()
        Me.LeftTableStyle = New System.Windows.Forms.DataGridTableStyle()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.HeaderTitle = New System.Windows.Forms.Label()
        Me.ItemsListBox = New System.Windows.Forms.ListBox()
        Me.GridMenu = New System.Windows.Forms.ContextMenu()
        Me.GridMenuItem = New System.Windows.Forms.MenuItem()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.FooterGroup = New System.Windows.Forms.GroupBox()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.AltCancelButton = New System.Windows.Forms.Button()
        Me.DetailGroup = New System.Windows.Forms.GroupBox()
        Me.ButtonGroup = New System.Windows.Forms.GroupBox()
        Me.DetailGrid = New System.Windows.Forms.DataGrid()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.MoveUpButton = New System.Windows.Forms.Button()
        Me.RightGroup = New System.Windows.Forms.GroupBox()
        Me.RightGrid = New System.Windows.Forms.DataGrid()
        Me.RightTableStyle = New System.Windows.Forms.DataGridTableStyle()
        Me.ListGroup = New System.Windows.Forms.GroupBox()
        Me.ListTree = New System.Windows.Forms.TreeView()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.GridHostGroup = New System.Windows.Forms.GroupBox()
        Me.HostGrid = New System.Windows.Forms.DataGrid()
        Me.ColumnsTableStyle = New System.Windows.Forms.DataGridTableStyle()
        Me.HostLabel = New System.Windows.Forms.Label()
        Me.TitleBar = New System.Windows.Forms.Panel()
        Me.TitleBarLabel = New System.Windows.Forms.Label()
        Me.AltItemsListBox = New System.Windows.Forms.ListBox()
        Me.GridImages = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RootPanel.SuspendLayout()
        Me.ActionGroup.SuspendLayout()
        Me.MainGroup.SuspendLayout()
        CType(Me.LeftGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AvailableGroup.SuspendLayout()
        Me.SelectedGroup.SuspendLayout()
        Me.ColumnsGroup.SuspendLayout()
        CType(Me.ColumnsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderPanel.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.FooterGroup.SuspendLayout()
        Me.DetailGroup.SuspendLayout()
        Me.ButtonGroup.SuspendLayout()
        CType(Me.DetailGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RightGroup.SuspendLayout()
        CType(Me.RightGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ListGroup.SuspendLayout()
        Me.GridHostGroup.SuspendLayout()
        CType(Me.HostGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TitleBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(784, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(784, 476)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject(StringResources.a(-439613822)), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, StringResources.a(-439613708))
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, StringResources.a(-439613730))
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, StringResources.a(-439613652))
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, StringResources.a(-439613641))
        '
        'RootPanel
        '
        Me.RootPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RootPanel.Controls.Add(Me.ActionGroup)
        Me.RootPanel.Controls.Add(Me.MainGroup)
        Me.RootPanel.Controls.Add(Me.CaptionLabel)
        Me.RootPanel.Controls.Add(Me.HeaderPanel)
        Me.RootPanel.Controls.Add(Me.ItemsListBox)
        Me.RootPanel.Location = New System.Drawing.Point(8, 52)
        Me.RootPanel.Name = StringResources.a(-439556502)
        Me.RootPanel.Size = New System.Drawing.Size(767, 467)
        Me.RootPanel.TabIndex = 57
        '
        'ActionGroup
        '
        Me.ActionGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ActionGroup.Controls.Add(Me.SaveButton)
        Me.ActionGroup.Controls.Add(Me.StatusLabel)
        Me.ActionGroup.Controls.Add(Me.CancelFormButton)
        Me.ActionGroup.Controls.Add(Me.OkButton)
        Me.ActionGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ActionGroup.Location = New System.Drawing.Point(1, 407)
        Me.ActionGroup.Name = StringResources.a(-439573801)
        Me.ActionGroup.Size = New System.Drawing.Size(760, 61)
        Me.ActionGroup.TabIndex = 43
        Me.ActionGroup.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.Font = New System.Drawing.Font(StringResources.a(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.Image = CType(resources.GetObject(StringResources.a(-439558834)), System.Drawing.Image)
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(520, 17)
        Me.SaveButton.Name = StringResources.a(-439558827)
        Me.SaveButton.Size = New System.Drawing.Size(112, 35)
        Me.SaveButton.TabIndex = 10
        Me.SaveButton.Text = StringResources.a(-439558750)
        Me.SaveButton.Visible = False
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Font = New System.Drawing.Font(StringResources.a(-439602341), 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.Navy
        Me.StatusLabel.Location = New System.Drawing.Point(40, 26)
        Me.StatusLabel.Name = StringResources.a(-439598548)
        Me.StatusLabel.Size = New System.Drawing.Size(368, 26)
        Me.StatusLabel.TabIndex = 11
        Me.StatusLabel.Text = StringResources.a(-439586173)
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.StatusLabel.Visible = False
        '
        'CancelFormButton
        '
        Me.CancelFormButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelFormButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelFormButton.Font = New System.Drawing.Font(StringResources.a(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelFormButton.Image = CType(resources.GetObject(StringResources.a(-439558771)), System.Drawing.Image)
        Me.CancelFormButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelFormButton.Location = New System.Drawing.Point(640, 17)
        Me.CancelFormButton.Name = StringResources.a(-439558760)
        Me.CancelFormButton.Size = New System.Drawing.Size(112, 35)
        Me.CancelFormButton.TabIndex = 4
        Me.CancelFormButton.Text = StringResources.a(-439558679)
        '
        'OkButton
        '
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.Font = New System.Drawing.Font(StringResources.a(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.Image = CType(resources.GetObject(StringResources.a(-439558665)), System.Drawing.Image)
        Me.OkButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OkButton.Location = New System.Drawing.Point(640, 17)
        Me.OkButton.Name = StringResources.a(-439558689)
        Me.OkButton.Size = New System.Drawing.Size(112, 35)
        Me.OkButton.TabIndex = 12
        Me.OkButton.Text = StringResources.a(-439565779)
        Me.OkButton.Visible = False
        '
        'MainGroup
        '
        Me.MainGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainGroup.Controls.Add(Me.LeftGrid)
        Me.MainGroup.Controls.Add(Me.AvailableGroup)
        Me.MainGroup.Controls.Add(Me.MoveRightButton)
        Me.MainGroup.Controls.Add(Me.SelectedGroup)
        Me.MainGroup.Controls.Add(Me.ToggleButton)
        Me.MainGroup.Controls.Add(Me.AddButton)
        Me.MainGroup.Controls.Add(Me.ColumnsGroup)
        Me.MainGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.MainGroup.Location = New System.Drawing.Point(0, 69)
        Me.MainGroup.Name = StringResources.a(-439602444)
        Me.MainGroup.Size = New System.Drawing.Size(767, 338)
        Me.MainGroup.TabIndex = 66
        Me.MainGroup.TabStop = False
        '
        'LeftGrid
        '
        Me.LeftGrid.BackColor = System.Drawing.Color.White
        Me.LeftGrid.BackgroundColor = System.Drawing.Color.White
        Me.LeftGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LeftGrid.CaptionFont = New System.Drawing.Font(StringResources.a(-439591717), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeftGrid.CaptionText = StringResources.a(-439565766)
        Me.LeftGrid.DataMember = ""
        Me.LeftGrid.FlatMode = True
        Me.LeftGrid.GridLineColor = System.Drawing.Color.Navy
        Me.LeftGrid.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.LeftGrid.HeaderBackColor = System.Drawing.Color.Navy
        Me.LeftGrid.HeaderFont = New System.Drawing.Font(StringResources.a(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeftGrid.HeaderForeColor = System.Drawing.Color.White
        Me.LeftGrid.Location = New System.Drawing.Point(27, 196)
        Me.LeftGrid.Name = StringResources.a(-439611491)
        Me.LeftGrid.ReadOnly = True
        Me.LeftGrid.RowHeaderWidth = 25
        Me.LeftGrid.Size = New System.Drawing.Size(720, 133)
        Me.LeftGrid.TabIndex = 66
        '
        'AvailableGroup
        '
        Me.AvailableGroup.Controls.Add(Me.AvailableTree)
        Me.AvailableGroup.Location = New System.Drawing.Point(24, 9)
        Me.AvailableGroup.Name = StringResources.a(-439565798)
        Me.AvailableGroup.Size = New System.Drawing.Size(216, 181)
        Me.AvailableGroup.TabIndex = 58
        Me.AvailableGroup.TabStop = False
        Me.AvailableGroup.Text = StringResources.a(-439554611)
        '
        'AvailableTree
        '
        Me.AvailableTree.AllowDrop = True
        Me.AvailableTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AvailableTree.FullRowSelect = True
        Me.AvailableTree.HotTracking = True
        Me.AvailableTree.Location = New System.Drawing.Point(3, 17)
        Me.AvailableTree.Name = StringResources.a(-439565720)
        Me.AvailableTree.Size = New System.Drawing.Size(210, 161)
        Me.AvailableTree.TabIndex = 57
        '
        'MoveRightButton
        '
        Me.MoveRightButton.Image = CType(resources.GetObject(StringResources.a(-439565705)), System.Drawing.Image)
        Me.MoveRightButton.Location = New System.Drawing.Point(281, 63)
        Me.MoveRightButton.Name = StringResources.a(-439565732)
        Me.MoveRightButton.Size = New System.Drawing.Size(40, 35)
        Me.MoveRightButton.TabIndex = 64
        '
        'SelectedGroup
        '
        Me.SelectedGroup.Controls.Add(Me.SelectedTree)
        Me.SelectedGroup.Location = New System.Drawing.Point(355, 138)
        Me.SelectedGroup.Name = StringResources.a(-439565657)
        Me.SelectedGroup.Size = New System.Drawing.Size(392, 52)
        Me.SelectedGroup.TabIndex = 63
        Me.SelectedGroup.TabStop = False
        Me.SelectedGroup.Text = StringResources.a(-439577862)
        Me.SelectedGroup.Visible = False
        '
        'SelectedTree
        '
        Me.SelectedTree.AllowDrop = True
        Me.SelectedTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectedTree.FullRowSelect = True
        Me.SelectedTree.HotTracking = True
        Me.SelectedTree.Location = New System.Drawing.Point(3, 17)
        Me.SelectedTree.Name = StringResources.a(-439565640)
        Me.SelectedTree.Size = New System.Drawing.Size(386, 32)
        Me.SelectedTree.TabIndex = 57
        '
        'ToggleButton
        '
        Me.ToggleButton.ImageIndex = 0
        Me.ToggleButton.ImageList = Me.ArrowImages
        Me.ToggleButton.Location = New System.Drawing.Point(281, 153)
        Me.ToggleButton.Name = StringResources.a(-439565693)
        Me.ToggleButton.Size = New System.Drawing.Size(40, 34)
        Me.ToggleButton.TabIndex = 65
        Me.ToggleButton.Visible = False
        '
        'ArrowImages
        '
        Me.ArrowImages.ImageStream = CType(resources.GetObject(StringResources.a(-439592683)), System.Windows.Forms.ImageListStreamer)
        Me.ArrowImages.TransparentColor = System.Drawing.Color.Transparent
        Me.ArrowImages.Images.SetKeyName(0, "")
        Me.ArrowImages.Images.SetKeyName(1, "")
        '
        'AddButton
        '
        Me.AddButton.Image = CType(resources.GetObject(StringResources.a(-439565587)), System.Drawing.Image)
        Me.AddButton.Location = New System.Drawing.Point(281, 20)
        Me.AddButton.Name = StringResources.a(-439565579)
        Me.AddButton.Size = New System.Drawing.Size(40, 35)
        Me.AddButton.TabIndex = 62
        '
        'ColumnsGroup
        '
        Me.ColumnsGroup.Controls.Add(Me.ColumnsGrid)
        Me.ColumnsGroup.Location = New System.Drawing.Point(352, 9)
        Me.ColumnsGroup.Name = StringResources.a(-439593125)
        Me.ColumnsGroup.Size = New System.Drawing.Size(392, 117)
        Me.ColumnsGroup.TabIndex = 61
        Me.ColumnsGroup.TabStop = False
        Me.ColumnsGroup.Text = StringResources.a(-439565629)
        '
        'ColumnsGrid
        '
        Me.ColumnsGrid.AllowDrop = True
        Me.ColumnsGrid.AllowNavigation = False
        Me.ColumnsGrid.AllowSorting = False
        Me.ColumnsGrid.BackgroundColor = System.Drawing.Color.White
        Me.ColumnsGrid.CaptionVisible = False
        Me.ColumnsGrid.DataMember = ""
        Me.ColumnsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ColumnsGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.ColumnsGrid.Location = New System.Drawing.Point(3, 17)
        Me.ColumnsGrid.Name = StringResources.a(-439565613)
        Me.ColumnsGrid.ReadOnly = True
        Me.ColumnsGrid.RowHeadersVisible = False
        Me.ColumnsGrid.Size = New System.Drawing.Size(386, 97)
        Me.ColumnsGrid.TabIndex = 0
        Me.ColumnsGrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.LeftTableStyle})
        '
        'LeftTableStyle
        '
        Me.LeftTableStyle.DataGrid = Me.ColumnsGrid
        Me.LeftTableStyle.HeaderForeColor = System.Drawing.SystemColors.ControlText
        '
        'CaptionLabel
        '
        Me.CaptionLabel.AutoSize = True
        Me.CaptionLabel.Font = New System.Drawing.Font(StringResources.a(-439602341), 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel.Location = New System.Drawing.Point(16, 43)
        Me.CaptionLabel.Name = StringResources.a(-439573820)
        Me.CaptionLabel.Size = New System.Drawing.Size(467, 18)
        Me.CaptionLabel.TabIndex = 46
        Me.CaptionLabel.Text = StringResources.a(-439565533)
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackgroundImage = CType(resources.GetObject(StringResources.a(-439565443)), System.Drawing.Image)
        Me.HeaderPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HeaderPanel.Controls.Add(Me.HeaderTitle)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = StringResources.a(-439576478)
        Me.HeaderPanel.Size = New System.Drawing.Size(767, 34)
        Me.HeaderPanel.TabIndex = 0
        '
        'HeaderTitle
        '
        Me.HeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.HeaderTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderTitle.Font = New System.Drawing.Font(StringResources.a(-439591717), 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderTitle.ForeColor = System.Drawing.Color.White
        Me.HeaderTitle.Location = New System.Drawing.Point(0, 0)
        Me.HeaderTitle.Name = StringResources.a(-439575984)
        Me.HeaderTitle.Size = New System.Drawing.Size(765, 32)
        Me.HeaderTitle.TabIndex = 0
        Me.HeaderTitle.Text = StringResources.a(-439565504)
        Me.HeaderTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ItemsListBox
        '
        Me.ItemsListBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ItemsListBox.Items.AddRange(New Object() {StringResources.a(-439590608), StringResources.a(-439609162), StringResources.a(-439615355), StringResources.a(-439590654), StringResources.a(-439590637), StringResources.a(-439602564), StringResources.a(-439590558), StringResources.a(-439590542), StringResources.a(-439590592), StringResources.a(-439590482), StringResources.a(-439573652), StringResources.a(-439590465), StringResources.a(-439590515), StringResources.a(-439573664)})
        Me.ItemsListBox.Location = New System.Drawing.Point(8, 425)
        Me.ItemsListBox.Name = StringResources.a(-439573673)
        Me.ItemsListBox.Size = New System.Drawing.Size(56, 17)
        Me.ItemsListBox.TabIndex = 56
        Me.ItemsListBox.Visible = False
        '
        'GridMenu
        '
        Me.GridMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.GridMenuItem})
        '
        'GridMenuItem
        '
        Me.GridMenuItem.Index = 0
        Me.GridMenuItem.Text = StringResources.a(-439565391)
        '
        'ContentPanel
        '
        Me.ContentPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ContentPanel.Controls.Add(Me.FooterGroup)
        Me.ContentPanel.Controls.Add(Me.DetailGroup)
        Me.ContentPanel.Controls.Add(Me.HostLabel)
        Me.ContentPanel.Controls.Add(Me.TitleBar)
        Me.ContentPanel.Controls.Add(Me.AltItemsListBox)
        Me.ContentPanel.Location = New System.Drawing.Point(9, 53)
        Me.ContentPanel.Name = StringResources.a(-439597673)
        Me.ContentPanel.Size = New System.Drawing.Size(766, 466)
        Me.ContentPanel.TabIndex = 58
        '
        'FooterGroup
        '
        Me.FooterGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FooterGroup.Controls.Add(Me.ClearButton)
        Me.FooterGroup.Controls.Add(Me.ExitButton)
        Me.FooterGroup.Controls.Add(Me.FooterLabel)
        Me.FooterGroup.Controls.Add(Me.AltCancelButton)
        Me.FooterGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.FooterGroup.Location = New System.Drawing.Point(0, 406)
        Me.FooterGroup.Name = StringResources.a(-439581243)
        Me.FooterGroup.Size = New System.Drawing.Size(760, 61)
        Me.FooterGroup.TabIndex = 43
        Me.FooterGroup.TabStop = False
        '
        'ClearButton
        '
        Me.ClearButton.Font = New System.Drawing.Font(StringResources.a(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearButton.Image = CType(resources.GetObject(StringResources.a(-439565423)), System.Drawing.Image)
        Me.ClearButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ClearButton.Location = New System.Drawing.Point(520, 17)
        Me.ClearButton.Name = StringResources.a(-439565319)
        Me.ClearButton.Size = New System.Drawing.Size(112, 35)
        Me.ClearButton.TabIndex = 12
        Me.ClearButton.Text = StringResources.a(-439565369)
        Me.ClearButton.Visible = False
        '
        'ExitButton
        '
        Me.ExitButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ExitButton.Font = New System.Drawing.Font(StringResources.a(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.Image = CType(resources.GetObject(StringResources.a(-439565357)), System.Drawing.Image)
        Me.ExitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExitButton.Location = New System.Drawing.Point(640, 17)
        Me.ExitButton.Name = StringResources.a(-439566276)
        Me.ExitButton.Size = New System.Drawing.Size(112, 35)
        Me.ExitButton.TabIndex = 10
        Me.ExitButton.Text = StringResources.a(-439565779)
        Me.ExitButton.Visible = False
        '
        'FooterLabel
        '
        Me.FooterLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FooterLabel.BackColor = System.Drawing.Color.Transparent
        Me.FooterLabel.Font = New System.Drawing.Font(StringResources.a(-439602341), 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.ForeColor = System.Drawing.Color.Navy
        Me.FooterLabel.Location = New System.Drawing.Point(40, 26)
        Me.FooterLabel.Name = StringResources.a(-439556376)
        Me.FooterLabel.Size = New System.Drawing.Size(368, 26)
        Me.FooterLabel.TabIndex = 11
        Me.FooterLabel.Text = StringResources.a(-439586173)
        Me.FooterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.FooterLabel.Visible = False
        '
        'AltCancelButton
        '
        Me.AltCancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AltCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AltCancelButton.Font = New System.Drawing.Font(StringResources.a(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AltCancelButton.Image = CType(resources.GetObject(StringResources.a(-439576989)), System.Drawing.Image)
        Me.AltCancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AltCancelButton.Location = New System.Drawing.Point(520, 17)
        Me.AltCancelButton.Name = StringResources.a(-439577011)
        Me.AltCancelButton.Size = New System.Drawing.Size(112, 35)
        Me.AltCancelButton.TabIndex = 4
        Me.AltCancelButton.Text = StringResources.a(-439558679)
        Me.AltCancelButton.Visible = False
        '
        'DetailGroup
        '
        Me.DetailGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailGroup.Controls.Add(Me.ButtonGroup)
        Me.DetailGroup.Controls.Add(Me.EditButton)
        Me.DetailGroup.Controls.Add(Me.MoveUpButton)
        Me.DetailGroup.Controls.Add(Me.RightGroup)
        Me.DetailGroup.Controls.Add(Me.ListGroup)
        Me.DetailGroup.Controls.Add(Me.RefreshButton)
        Me.DetailGroup.Controls.Add(Me.DeleteButton)
        Me.DetailGroup.Controls.Add(Me.GridHostGroup)
        Me.DetailGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DetailGroup.Location = New System.Drawing.Point(0, 69)
        Me.DetailGroup.Name = StringResources.a(-439593395)
        Me.DetailGroup.Size = New System.Drawing.Size(766, 337)
        Me.DetailGroup.TabIndex = 66
        Me.DetailGroup.TabStop = False
        '
        'ButtonGroup
        '
        Me.ButtonGroup.Controls.Add(Me.DetailGrid)
        Me.ButtonGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonGroup.Font = New System.Drawing.Font(StringResources.a(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGroup.Location = New System.Drawing.Point(3, 253)
        Me.ButtonGroup.Name = StringResources.a(-439566325)
        Me.ButtonGroup.Size = New System.Drawing.Size(760, 81)
        Me.ButtonGroup.TabIndex = 70
        Me.ButtonGroup.TabStop = False
        Me.ButtonGroup.Text = StringResources.a(-439566313)
        '
        'DetailGrid
        '
        Me.DetailGrid.BackColor = System.Drawing.Color.White
        Me.DetailGrid.BackgroundColor = System.Drawing.Color.White
        Me.DetailGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DetailGrid.CaptionFont = New System.Drawing.Font(StringResources.a(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailGrid.CaptionText = StringResources.a(-439565766)
        Me.DetailGrid.CaptionVisible = False
        Me.DetailGrid.DataMember = ""
        Me.DetailGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailGrid.FlatMode = True
        Me.DetailGrid.GridLineColor = System.Drawing.Color.Navy
        Me.DetailGrid.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.DetailGrid.HeaderBackColor = System.Drawing.Color.Navy
        Me.DetailGrid.HeaderFont = New System.Drawing.Font(StringResources.a(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailGrid.HeaderForeColor = System.Drawing.Color.White
        Me.DetailGrid.Location = New System.Drawing.Point(3, 16)
        Me.DetailGrid.Name = StringResources.a(-439566217)
        Me.DetailGrid.ReadOnly = True
        Me.DetailGrid.RowHeaderWidth = 25
        Me.DetailGrid.Size = New System.Drawing.Size(754, 62)
        Me.DetailGrid.TabIndex = 66
        '
        'EditButton
        '
        Me.EditButton.Image = CType(resources.GetObject(StringResources.a(-439566266)), System.Drawing.Image)
        Me.EditButton.Location = New System.Drawing.Point(240, 215)
        Me.EditButton.Name = StringResources.a(-439566167)
        Me.EditButton.Size = New System.Drawing.Size(24, 26)
        Me.EditButton.TabIndex = 69
        '
        'MoveUpButton
        '
        Me.MoveUpButton.Image = CType(resources.GetObject(StringResources.a(-439566158)), System.Drawing.Image)
        Me.MoveUpButton.Location = New System.Drawing.Point(240, 181)
        Me.MoveUpButton.Name = StringResources.a(-439566184)
        Me.MoveUpButton.Size = New System.Drawing.Size(24, 26)
        Me.MoveUpButton.TabIndex = 68
        '
        'RightGroup
        '
        Me.RightGroup.Controls.Add(Me.RightGrid)
        Me.RightGroup.Location = New System.Drawing.Point(280, 146)
        Me.RightGroup.Name = StringResources.a(-439576733)
        Me.RightGroup.Size = New System.Drawing.Size(480, 104)
        Me.RightGroup.TabIndex = 67
        Me.RightGroup.TabStop = False
        Me.RightGroup.Text = StringResources.a(-439566108)
        '
        'RightGrid
        '
        Me.RightGrid.AllowDrop = True
        Me.RightGrid.AllowNavigation = False
        Me.RightGrid.AllowSorting = False
        Me.RightGrid.BackgroundColor = System.Drawing.Color.White
        Me.RightGrid.CaptionVisible = False
        Me.RightGrid.DataMember = ""
        Me.RightGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RightGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.RightGrid.Location = New System.Drawing.Point(3, 17)
        Me.RightGrid.Name = StringResources.a(-439566131)
        Me.RightGrid.RowHeadersVisible = False
        Me.RightGrid.Size = New System.Drawing.Size(474, 84)
        Me.RightGrid.TabIndex = 0
        Me.RightGrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.RightTableStyle})
        '
        'RightTableStyle
        '
        Me.RightTableStyle.DataGrid = Me.RightGrid
        Me.RightTableStyle.HeaderForeColor = System.Drawing.SystemColors.ControlText
        '
        'ListGroup
        '
        Me.ListGroup.Controls.Add(Me.ListTree)
        Me.ListGroup.Location = New System.Drawing.Point(0, 9)
        Me.ListGroup.Name = StringResources.a(-439576847)
        Me.ListGroup.Size = New System.Drawing.Size(224, 232)
        Me.ListGroup.TabIndex = 58
        Me.ListGroup.TabStop = False
        Me.ListGroup.Text = StringResources.a(-439554611)
        '
        'ListTree
        '
        Me.ListTree.AllowDrop = True
        Me.ListTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListTree.FullRowSelect = True
        Me.ListTree.HotTracking = True
        Me.ListTree.Location = New System.Drawing.Point(3, 17)
        Me.ListTree.Name = StringResources.a(-439566117)
        Me.ListTree.Size = New System.Drawing.Size(218, 212)
        Me.ListTree.TabIndex = 57
        '
        'RefreshButton
        '
        Me.RefreshButton.Image = CType(resources.GetObject(StringResources.a(-439566039)), System.Drawing.Image)
        Me.RefreshButton.Location = New System.Drawing.Point(232, 95)
        Me.RefreshButton.Name = StringResources.a(-439566065)
        Me.RefreshButton.Size = New System.Drawing.Size(40, 34)
        Me.RefreshButton.TabIndex = 64
        '
        'DeleteButton
        '
        Me.DeleteButton.Image = CType(resources.GetObject(StringResources.a(-439566053)), System.Drawing.Image)
        Me.DeleteButton.Location = New System.Drawing.Point(232, 52)
        Me.DeleteButton.Name = StringResources.a(-439565980)
        Me.DeleteButton.Size = New System.Drawing.Size(40, 34)
        Me.DeleteButton.TabIndex = 62
        '
        'GridHostGroup
        '
        Me.GridHostGroup.Controls.Add(Me.HostGrid)
        Me.GridHostGroup.Location = New System.Drawing.Point(280, 9)
        Me.GridHostGroup.Name = StringResources.a(-439565965)
        Me.GridHostGroup.Size = New System.Drawing.Size(480, 129)
        Me.GridHostGroup.TabIndex = 61
        Me.GridHostGroup.TabStop = False
        Me.GridHostGroup.Text = StringResources.a(-439614809)
        '
        'HostGrid
        '
        Me.HostGrid.AllowDrop = True
        Me.HostGrid.AllowNavigation = False
        Me.HostGrid.AllowSorting = False
        Me.HostGrid.BackgroundColor = System.Drawing.Color.White
        Me.HostGrid.CaptionVisible = False
        Me.HostGrid.DataMember = ""
        Me.HostGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HostGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.HostGrid.Location = New System.Drawing.Point(3, 17)
        Me.HostGrid.Name = StringResources.a(-439566012)
        Me.HostGrid.RowHeadersVisible = False
        Me.HostGrid.Size = New System.Drawing.Size(474, 109)
        Me.HostGrid.TabIndex = 0
        Me.HostGrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.ColumnsTableStyle})
        '
        'ColumnsTableStyle
        '
        Me.ColumnsTableStyle.DataGrid = Me.HostGrid
        Me.ColumnsTableStyle.HeaderForeColor = System.Drawing.SystemColors.ControlText
        '
        'HostLabel
        '
        Me.HostLabel.AutoSize = True
        Me.HostLabel.Font = New System.Drawing.Font(StringResources.a(-439602341), 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HostLabel.Location = New System.Drawing.Point(16, 43)
        Me.HostLabel.Name = StringResources.a(-439576925)
        Me.HostLabel.Size = New System.Drawing.Size(508, 18)
        Me.HostLabel.TabIndex = 46
        Me.HostLabel.Text = StringResources.a(-439565995)
        '
        'TitleBar
        '
        Me.TitleBar.BackgroundImage = CType(resources.GetObject(StringResources.a(-439578292)), System.Drawing.Image)
        Me.TitleBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TitleBar.Controls.Add(Me.TitleBarLabel)
        Me.TitleBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.TitleBar.Location = New System.Drawing.Point(0, 0)
        Me.TitleBar.Name = StringResources.a(-439611462)
        Me.TitleBar.Size = New System.Drawing.Size(766, 34)
        Me.TitleBar.TabIndex = 0
        '
        'TitleBarLabel
        '
        Me.TitleBarLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleBarLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TitleBarLabel.Font = New System.Drawing.Font(StringResources.a(-439591717), 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleBarLabel.ForeColor = System.Drawing.Color.White
        Me.TitleBarLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleBarLabel.Name = StringResources.a(-439576946)
        Me.TitleBarLabel.Size = New System.Drawing.Size(764, 32)
        Me.TitleBarLabel.TabIndex = 0
        Me.TitleBarLabel.Text = StringResources.a(-439565504)
        Me.TitleBarLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AltItemsListBox
        '
        Me.AltItemsListBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AltItemsListBox.Items.AddRange(New Object() {StringResources.a(-439590608), StringResources.a(-439609162), StringResources.a(-439615355), StringResources.a(-439590654), StringResources.a(-439590637), StringResources.a(-439602564), StringResources.a(-439590558), StringResources.a(-439590542), StringResources.a(-439590592), StringResources.a(-439590482), StringResources.a(-439573652), StringResources.a(-439590465), StringResources.a(-439590515), StringResources.a(-439573664)})
        Me.AltItemsListBox.Location = New System.Drawing.Point(8, 424)
        Me.AltItemsListBox.Name = StringResources.a(-439578217)
        Me.AltItemsListBox.Size = New System.Drawing.Size(56, 17)
        Me.AltItemsListBox.TabIndex = 56
        Me.AltItemsListBox.Visible = False
        '
        'GridImages
        '
        Me.GridImages.ImageStream = CType(resources.GetObject(StringResources.a(-439565848)), System.Windows.Forms.ImageListStreamer)
        Me.GridImages.TransparentColor = System.Drawing.Color.Transparent
        Me.GridImages.Images.SetKeyName(0, "")
        Me.GridImages.Images.SetKeyName(1, "")
        '
        'DashboardConfigForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.CancelFormButton
        Me.ClientSize = New System.Drawing.Size(784, 556)
        Me.ControlBox = False
        Me.Controls.Add(Me.RootPanel)
        Me.Controls.Add(Me.ContentPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = StringResources.a(-439565877)
        Me.Text = StringResources.a(-439565869)
        Me.UrlDocumentation = StringResources.a(-439612092)
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.ClientPanel, 0)
        Me.Controls.SetChildIndex(Me.ContentPanel, 0)
        Me.Controls.SetChildIndex(Me.RootPanel, 0)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RootPanel.ResumeLayout(False)
        Me.RootPanel.PerformLayout()
        Me.ActionGroup.ResumeLayout(False)
        Me.MainGroup.ResumeLayout(False)
        CType(Me.LeftGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AvailableGroup.ResumeLayout(False)
        Me.SelectedGroup.ResumeLayout(False)
        Me.ColumnsGroup.ResumeLayout(False)
        CType(Me.ColumnsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderPanel.ResumeLayout(False)
        Me.ContentPanel.ResumeLayout(False)
        Me.ContentPanel.PerformLayout()
        Me.FooterGroup.ResumeLayout(False)
        Me.DetailGroup.ResumeLayout(False)
        Me.ButtonGroup.ResumeLayout(False)
        CType(Me.DetailGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RightGroup.ResumeLayout(False)
        CType(Me.RightGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ListGroup.ResumeLayout(False)
        Me.GridHostGroup.ResumeLayout(False)
        CType(Me.HostGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TitleBar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
