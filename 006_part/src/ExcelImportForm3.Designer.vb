Partial Class ExcelImportForm3
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExcelImportForm3))
        Me.CellContextMenu = New System.Windows.Forms.ContextMenu()
        Me.CopyMenuItem = New System.Windows.Forms.MenuItem()
        Me.FillMenuItem = New System.Windows.Forms.MenuItem()
        Me.NewMenuItem = New System.Windows.Forms.MenuItem()
        Me.TruncateMenuItem = New System.Windows.Forms.MenuItem()
        Me.ColumnContextMenu = New System.Windows.Forms.ContextMenu()
        Me.HelpMenuItem = New System.Windows.Forms.MenuItem()
        Me.ExtraMenuItem = New System.Windows.Forms.MenuItem()
        Me.Wizard = New DevExpress.XtraWizard.WizardControl()
        Me.WelcomePage = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.FilePage = New DevExpress.XtraWizard.WizardPage()
        Me.FileGroup = New DevExpress.XtraEditors.GroupControl()
        Me.FilePathEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FilePathLabel = New System.Windows.Forms.Label()
        Me.NameGroup = New DevExpress.XtraEditors.GroupControl()
        Me.CheckButton = New DevExpress.XtraEditors.SimpleButton()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.NameEdit = New DevExpress.XtraEditors.TextEdit()
        Me.BrowseButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CompletionPage = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.PreviewPage = New DevExpress.XtraWizard.WizardPage()
        Me.SheetGroup = New DevExpress.XtraEditors.GroupControl()
        Me.SheetList = New System.Windows.Forms.ListBox()
        Me.MappingPage = New DevExpress.XtraWizard.WizardPage()
        Me.PreviewGroup = New DevExpress.XtraEditors.GroupControl()
        Me.SourceGridGroup = New DevExpress.XtraEditors.GroupControl()
        Me.SourceGrid = New System.Windows.Forms.DataGrid()
        Me.MappingGroup = New DevExpress.XtraEditors.GroupControl()
        Me.MappingGrid = New System.Windows.Forms.DataGrid()
        Me.HiddenPage = New DevExpress.XtraWizard.WizardPage()
        Me.HiddenGroup = New DevExpress.XtraEditors.GroupControl()
        Me.HiddenInnerGroup = New DevExpress.XtraEditors.GroupControl()
        Me.ApplyButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ExtraEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ExtraLabel = New System.Windows.Forms.Label()
        Me.RowOneGroup = New DevExpress.XtraEditors.GroupControl()
        Me.RowOneEdit = New DevExpress.XtraEditors.TextEdit()
        Me.RowOneLabel = New System.Windows.Forms.Label()
        Me.RowOneSecondEdit = New DevExpress.XtraEditors.TextEdit()
        Me.RowOneSecondLabel = New System.Windows.Forms.Label()
        Me.RowTwoGroup = New DevExpress.XtraEditors.GroupControl()
        Me.RowTwoEdit = New DevExpress.XtraEditors.TextEdit()
        Me.RowTwoLabel = New System.Windows.Forms.Label()
        Me.RowTwoSecondEdit = New DevExpress.XtraEditors.TextEdit()
        Me.RowTwoSecondLabel = New System.Windows.Forms.Label()
        Me.RowThreeGroup = New DevExpress.XtraEditors.GroupControl()
        Me.RowThreeEdit = New DevExpress.XtraEditors.TextEdit()
        Me.RowThreeLabel = New System.Windows.Forms.Label()
        Me.RowThreeSecondEdit = New DevExpress.XtraEditors.TextEdit()
        Me.RowThreeSecondLabel = New System.Windows.Forms.Label()
        Me.RowFourGroup = New DevExpress.XtraEditors.GroupControl()
        Me.RowFourEdit = New DevExpress.XtraEditors.TextEdit()
        Me.RowFourLabel = New System.Windows.Forms.Label()
        Me.RowFourSecondEdit = New DevExpress.XtraEditors.TextEdit()
        Me.RowFourSecondLabel = New System.Windows.Forms.Label()
        Me.RowFiveGroup = New DevExpress.XtraEditors.GroupControl()
        Me.RowFiveEdit = New DevExpress.XtraEditors.TextEdit()
        Me.RowFiveLabel = New System.Windows.Forms.Label()
        Me.RowFiveSecondEdit = New DevExpress.XtraEditors.TextEdit()
        Me.RowFiveSecondLabel = New System.Windows.Forms.Label()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Wizard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Wizard.SuspendLayout()
        Me.FilePage.SuspendLayout()
        CType(Me.FileGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FileGroup.SuspendLayout()
        CType(Me.FilePathEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NameGroup.SuspendLayout()
        CType(Me.NameEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PreviewPage.SuspendLayout()
        CType(Me.SheetGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SheetGroup.SuspendLayout()
        Me.MappingPage.SuspendLayout()
        CType(Me.PreviewGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PreviewGroup.SuspendLayout()
        CType(Me.SourceGridGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SourceGridGroup.SuspendLayout()
        CType(Me.SourceGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MappingGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MappingGroup.SuspendLayout()
        CType(Me.MappingGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HiddenPage.SuspendLayout()
        CType(Me.HiddenGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HiddenGroup.SuspendLayout()
        CType(Me.HiddenInnerGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HiddenInnerGroup.SuspendLayout()
        CType(Me.ExtraEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowOneGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowOneGroup.SuspendLayout()
        CType(Me.RowOneEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowOneSecondEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowTwoGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowTwoGroup.SuspendLayout()
        CType(Me.RowTwoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowTwoSecondEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowThreeGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowThreeGroup.SuspendLayout()
        CType(Me.RowThreeEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowThreeSecondEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowFourGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowFourGroup.SuspendLayout()
        CType(Me.RowFourEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowFourSecondEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowFiveGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowFiveGroup.SuspendLayout()
        CType(Me.RowFiveEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowFiveSecondEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(774, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.Wizard)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(774, 464)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "16x16_Grid.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "16x16_BloqueDocumento.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "16x16_CommonTemplate.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "16x16_BookDineroGris.png")
        '
        'CellContextMenu
        '
        Me.CellContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CopyMenuItem, Me.FillMenuItem, Me.NewMenuItem, Me.TruncateMenuItem})
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Index = 0
        Me.CopyMenuItem.Text = CST_FIELD_TYPE_C
        '
        'FillMenuItem
        '
        Me.FillMenuItem.Index = 1
        Me.FillMenuItem.Text = CST_FIELD_TYPE_D
        '
        'NewMenuItem
        '
        Me.NewMenuItem.Index = 2
        Me.NewMenuItem.Text = CST_FIELD_TYPE_N
        '
        'TruncateMenuItem
        '
        Me.TruncateMenuItem.Index = 3
        Me.TruncateMenuItem.Text = CST_FIELD_TYPE_U
        '
        'ColumnContextMenu
        '
        Me.ColumnContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.HelpMenuItem, Me.ExtraMenuItem})
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Index = 0
        Me.HelpMenuItem.Text = CST_RECORD_INCLUDE
        '
        'ExtraMenuItem
        '
        Me.ExtraMenuItem.Index = 1
        Me.ExtraMenuItem.Text = CST_RECORD_SKIP
        '
        'Wizard
        '
        Me.Wizard.Controls.Add(Me.WelcomePage)
        Me.Wizard.Controls.Add(Me.FilePage)
        Me.Wizard.Controls.Add(Me.CompletionPage)
        Me.Wizard.Controls.Add(Me.PreviewPage)
        Me.Wizard.Controls.Add(Me.MappingPage)
        Me.Wizard.Controls.Add(Me.HiddenPage)
        Me.Wizard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Wizard.Location = New System.Drawing.Point(0, 0)
        Me.Wizard.Name = "Wizard"
        Me.Wizard.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomePage, Me.FilePage, Me.PreviewPage, Me.MappingPage, Me.HiddenPage, Me.CompletionPage})
        Me.Wizard.Size = New System.Drawing.Size(774, 464)
        '
        'WelcomePage
        '
        Me.WelcomePage.IntroductionText = "Your Wizard Pages should have an Introduction that describes what the page is abou" & _
    "t.     Please choose the package store you would like to display"
        Me.WelcomePage.Name = "WelcomePage"
        Me.WelcomePage.ProceedText = "Choose one of the package stores listed below or click Cancel to exit the wizard." & _
    ""
        Me.WelcomePage.Size = New System.Drawing.Size(557, 308)
        Me.WelcomePage.Text = "Plantilla General"
        '
        'FilePage
        '
        Me.FilePage.Controls.Add(Me.FileGroup)
        Me.FilePage.DescriptionText = "Input book  name "
        Me.FilePage.Name = "FilePage"
        Me.FilePage.Size = New System.Drawing.Size(742, 319)
        Me.FilePage.Text = "Book Name"
        '
        'FileGroup
        '
        Me.FileGroup.Controls.Add(Me.FilePathEdit)
        Me.FileGroup.Controls.Add(Me.FilePathLabel)
        Me.FileGroup.Controls.Add(Me.NameGroup)
        Me.FileGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileGroup.Location = New System.Drawing.Point(0, 0)
        Me.FileGroup.Name = "FileGroup"
        Me.FileGroup.Size = New System.Drawing.Size(742, 319)
        Me.FileGroup.TabIndex = 22
        Me.FileGroup.Text = "General"
        '
        'FilePathEdit
        '
        Me.FilePathEdit.Location = New System.Drawing.Point(171, 34)
        Me.FilePathEdit.Name = "FilePathEdit"
        Me.FilePathEdit.Size = New System.Drawing.Size(411, 20)
        Me.FilePathEdit.TabIndex = 4
        '
        'FilePathLabel
        '
        Me.FilePathLabel.AutoSize = True
        Me.FilePathLabel.Location = New System.Drawing.Point(20, 36)
        Me.FilePathLabel.Name = "FilePathLabel"
        Me.FilePathLabel.Size = New System.Drawing.Size(106, 13)
        Me.FilePathLabel.TabIndex = 7
        Me.FilePathLabel.Text = "Excel Template Name"
        Me.FilePathLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NameGroup
        '
        Me.NameGroup.Controls.Add(Me.CheckButton)
        Me.NameGroup.Controls.Add(Me.NameLabel)
        Me.NameGroup.Controls.Add(Me.NameEdit)
        Me.NameGroup.Controls.Add(Me.BrowseButton)
        Me.NameGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.NameGroup.Location = New System.Drawing.Point(2, 89)
        Me.NameGroup.Name = "NameGroup"
        Me.NameGroup.Size = New System.Drawing.Size(738, 228)
        Me.NameGroup.TabIndex = 6
        Me.NameGroup.Text = "Source File"
        '
        'CheckButton
        '
        Me.CheckButton.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckButton.Appearance.Options.UseFont = True
        Me.CheckButton.Enabled = False
        Me.CheckButton.Location = New System.Drawing.Point(564, 59)
        Me.CheckButton.Name = "CheckButton"
        Me.CheckButton.Size = New System.Drawing.Size(92, 24)
        Me.CheckButton.TabIndex = 8
        Me.CheckButton.Text = "Ver Archivo"
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(90, 32)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(47, 13)
        Me.NameLabel.TabIndex = 6
        Me.NameLabel.Text = "Filename:"
        '
        'NameEdit
        '
        Me.NameEdit.Location = New System.Drawing.Point(149, 31)
        Me.NameEdit.Name = "NameEdit"
        Me.NameEdit.Size = New System.Drawing.Size(411, 20)
        Me.NameEdit.TabIndex = 0
        '
        'BrowseButton
        '
        Me.BrowseButton.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseButton.Appearance.Options.UseFont = True
        Me.BrowseButton.Location = New System.Drawing.Point(564, 29)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(92, 24)
        Me.BrowseButton.TabIndex = 0
        Me.BrowseButton.Text = "Buscar"
        '
        'CompletionPage
        '
        Me.CompletionPage.Name = "CompletionPage"
        Me.CompletionPage.Size = New System.Drawing.Size(557, 331)
        '
        'PreviewPage
        '
        Me.PreviewPage.Controls.Add(Me.SheetGroup)
        Me.PreviewPage.DescriptionText = "Choose a Worksheet "
        Me.PreviewPage.Name = "PreviewPage"
        Me.PreviewPage.Size = New System.Drawing.Size(742, 319)
        Me.PreviewPage.Text = "Worksheet Select"
        '
        'SheetGroup
        '
        Me.SheetGroup.Controls.Add(Me.SheetList)
        Me.SheetGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SheetGroup.Location = New System.Drawing.Point(0, 0)
        Me.SheetGroup.Name = "SheetGroup"
        Me.SheetGroup.Size = New System.Drawing.Size(742, 319)
        Me.SheetGroup.TabIndex = 16
        Me.SheetGroup.Text = "General"
        '
        'SheetList
        '
        Me.SheetList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SheetList.Items.AddRange(New Object() {"Called", "Called"})
        Me.SheetList.Location = New System.Drawing.Point(2, 21)
        Me.SheetList.Name = "SheetList"
        Me.SheetList.Size = New System.Drawing.Size(738, 296)
        Me.SheetList.TabIndex = 0
        '
        'MappingPage
        '
        Me.MappingPage.Controls.Add(Me.PreviewGroup)
        Me.MappingPage.DescriptionText = "Connect tHeaders Name ---> DB Fields"
        Me.MappingPage.Name = "MappingPage"
        Me.MappingPage.Size = New System.Drawing.Size(742, 319)
        Me.MappingPage.Text = "Column Mapping"
        '
        'PreviewGroup
        '
        Me.PreviewGroup.Controls.Add(Me.SourceGridGroup)
        Me.PreviewGroup.Controls.Add(Me.MappingGroup)
        Me.PreviewGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewGroup.Location = New System.Drawing.Point(0, 0)
        Me.PreviewGroup.Name = "PreviewGroup"
        Me.PreviewGroup.Size = New System.Drawing.Size(742, 319)
        Me.PreviewGroup.TabIndex = 0
        Me.PreviewGroup.Text = "General"
        '
        'SourceGridGroup
        '
        Me.SourceGridGroup.Controls.Add(Me.SourceGrid)
        Me.SourceGridGroup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SourceGridGroup.Location = New System.Drawing.Point(2, 132)
        Me.SourceGridGroup.Name = "SourceGridGroup"
        Me.SourceGridGroup.Size = New System.Drawing.Size(738, 185)
        Me.SourceGridGroup.TabIndex = 24
        Me.SourceGridGroup.Text = "Source Data"
        '
        'SourceGrid
        '
        Me.SourceGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.SourceGrid.CaptionVisible = False
        Me.SourceGrid.DataMember = ""
        Me.SourceGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SourceGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.SourceGrid.Location = New System.Drawing.Point(2, 21)
        Me.SourceGrid.Name = "SourceGrid"
        Me.SourceGrid.ReadOnly = True
        Me.SourceGrid.Size = New System.Drawing.Size(734, 162)
        Me.SourceGrid.TabIndex = 0
        '
        'MappingGroup
        '
        Me.MappingGroup.Controls.Add(Me.MappingGrid)
        Me.MappingGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.MappingGroup.Location = New System.Drawing.Point(2, 21)
        Me.MappingGroup.Name = "MappingGroup"
        Me.MappingGroup.Size = New System.Drawing.Size(738, 94)
        Me.MappingGroup.TabIndex = 23
        Me.MappingGroup.Text = "Imported Fields"
        '
        'MappingGrid
        '
        Me.MappingGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.MappingGrid.CaptionVisible = False
        Me.MappingGrid.DataMember = ""
        Me.MappingGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MappingGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.MappingGrid.Location = New System.Drawing.Point(2, 21)
        Me.MappingGrid.Name = "MappingGrid"
        Me.MappingGrid.Size = New System.Drawing.Size(734, 71)
        Me.MappingGrid.TabIndex = 0
        '
        'HiddenPage
        '
        Me.HiddenPage.Controls.Add(Me.HiddenGroup)
        Me.HiddenPage.DescriptionText = ""
        Me.HiddenPage.Name = "HiddenPage"
        Me.HiddenPage.Size = New System.Drawing.Size(742, 319)
        Me.HiddenPage.Text = "ImportDetail"
        Me.HiddenPage.Visible = False
        '
        'HiddenGroup
        '
        Me.HiddenGroup.Controls.Add(Me.HiddenInnerGroup)
        Me.HiddenGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HiddenGroup.Location = New System.Drawing.Point(0, 0)
        Me.HiddenGroup.Name = "HiddenGroup"
        Me.HiddenGroup.Size = New System.Drawing.Size(742, 319)
        Me.HiddenGroup.TabIndex = 0
        Me.HiddenGroup.Text = "General"
        '
        'HiddenInnerGroup
        '
        Me.HiddenInnerGroup.Controls.Add(Me.ApplyButton)
        Me.HiddenInnerGroup.Controls.Add(Me.ExtraEdit)
        Me.HiddenInnerGroup.Controls.Add(Me.ExtraLabel)
        Me.HiddenInnerGroup.Controls.Add(Me.RowOneGroup)
        Me.HiddenInnerGroup.Controls.Add(Me.RowTwoGroup)
        Me.HiddenInnerGroup.Controls.Add(Me.RowThreeGroup)
        Me.HiddenInnerGroup.Controls.Add(Me.RowFourGroup)
        Me.HiddenInnerGroup.Controls.Add(Me.RowFiveGroup)
        Me.HiddenInnerGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HiddenInnerGroup.Location = New System.Drawing.Point(2, 21)
        Me.HiddenInnerGroup.Name = "HiddenInnerGroup"
        Me.HiddenInnerGroup.Size = New System.Drawing.Size(738, 296)
        Me.HiddenInnerGroup.TabIndex = 16
        Me.HiddenInnerGroup.Text = "Custom OPTION"
        '
        'ApplyButton
        '
        Me.ApplyButton.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton.Appearance.Options.UseFont = True
        Me.ApplyButton.Location = New System.Drawing.Point(509, 267)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(75, 23)
        Me.ApplyButton.TabIndex = 28
        Me.ApplyButton.Text = "F4 Buscar"
        '
        'ExtraEdit
        '
        Me.ExtraEdit.Location = New System.Drawing.Point(207, 267)
        Me.ExtraEdit.Name = "ExtraEdit"
        Me.ExtraEdit.Size = New System.Drawing.Size(297, 20)
        Me.ExtraEdit.TabIndex = 27
        '
        'ExtraLabel
        '
        Me.ExtraLabel.AutoSize = True
        Me.ExtraLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtraLabel.Location = New System.Drawing.Point(110, 270)
        Me.ExtraLabel.Name = "ExtraLabel"
        Me.ExtraLabel.Size = New System.Drawing.Size(98, 15)
        Me.ExtraLabel.TabIndex = 26
        Me.ExtraLabel.Text = "Cadena Buscada"
        '
        'RowOneGroup
        '
        Me.RowOneGroup.Controls.Add(Me.RowOneEdit)
        Me.RowOneGroup.Controls.Add(Me.RowOneLabel)
        Me.RowOneGroup.Controls.Add(Me.RowOneSecondEdit)
        Me.RowOneGroup.Controls.Add(Me.RowOneSecondLabel)
        Me.RowOneGroup.Location = New System.Drawing.Point(14, 213)
        Me.RowOneGroup.Name = "RowOneGroup"
        Me.RowOneGroup.Size = New System.Drawing.Size(723, 42)
        Me.RowOneGroup.TabIndex = 4
        Me.RowOneGroup.Text = "Titulo 3"
        '
        'RowOneEdit
        '
        Me.RowOneEdit.Location = New System.Drawing.Point(399, 20)
        Me.RowOneEdit.Name = "RowOneEdit"
        Me.RowOneEdit.Size = New System.Drawing.Size(201, 20)
        Me.RowOneEdit.TabIndex = 3
        '
        'RowOneLabel
        '
        Me.RowOneLabel.AutoSize = True
        Me.RowOneLabel.Location = New System.Drawing.Point(354, 21)
        Me.RowOneLabel.Name = "RowOneLabel"
        Me.RowOneLabel.Size = New System.Drawing.Size(42, 13)
        Me.RowOneLabel.TabIndex = 2
        Me.RowOneLabel.Text = "Header"
        '
        'RowOneSecondEdit
        '
        Me.RowOneSecondEdit.Location = New System.Drawing.Point(132, 20)
        Me.RowOneSecondEdit.Name = "RowOneSecondEdit"
        Me.RowOneSecondEdit.Size = New System.Drawing.Size(201, 20)
        Me.RowOneSecondEdit.TabIndex = 1
        '
        'RowOneSecondLabel
        '
        Me.RowOneSecondLabel.AutoSize = True
        Me.RowOneSecondLabel.Location = New System.Drawing.Point(78, 22)
        Me.RowOneSecondLabel.Name = "RowOneSecondLabel"
        Me.RowOneSecondLabel.Size = New System.Drawing.Size(45, 13)
        Me.RowOneSecondLabel.TabIndex = 0
        Me.RowOneSecondLabel.Text = "Cadena"
        '
        'RowTwoGroup
        '
        Me.RowTwoGroup.Controls.Add(Me.RowTwoEdit)
        Me.RowTwoGroup.Controls.Add(Me.RowTwoLabel)
        Me.RowTwoGroup.Controls.Add(Me.RowTwoSecondEdit)
        Me.RowTwoGroup.Controls.Add(Me.RowTwoSecondLabel)
        Me.RowTwoGroup.Location = New System.Drawing.Point(14, 165)
        Me.RowTwoGroup.Name = "RowTwoGroup"
        Me.RowTwoGroup.Size = New System.Drawing.Size(723, 42)
        Me.RowTwoGroup.TabIndex = 3
        Me.RowTwoGroup.Text = "Titulo 5"
        '
        'RowTwoEdit
        '
        Me.RowTwoEdit.Location = New System.Drawing.Point(399, 20)
        Me.RowTwoEdit.Name = "RowTwoEdit"
        Me.RowTwoEdit.Size = New System.Drawing.Size(201, 20)
        Me.RowTwoEdit.TabIndex = 3
        '
        'RowTwoLabel
        '
        Me.RowTwoLabel.AutoSize = True
        Me.RowTwoLabel.Location = New System.Drawing.Point(354, 21)
        Me.RowTwoLabel.Name = "RowTwoLabel"
        Me.RowTwoLabel.Size = New System.Drawing.Size(42, 13)
        Me.RowTwoLabel.TabIndex = 2
        Me.RowTwoLabel.Text = "Header"
        '
        'RowTwoSecondEdit
        '
        Me.RowTwoSecondEdit.Location = New System.Drawing.Point(132, 20)
        Me.RowTwoSecondEdit.Name = "RowTwoSecondEdit"
        Me.RowTwoSecondEdit.Size = New System.Drawing.Size(201, 20)
        Me.RowTwoSecondEdit.TabIndex = 1
        '
        'RowTwoSecondLabel
        '
        Me.RowTwoSecondLabel.AutoSize = True
        Me.RowTwoSecondLabel.Location = New System.Drawing.Point(78, 22)
        Me.RowTwoSecondLabel.Name = "RowTwoSecondLabel"
        Me.RowTwoSecondLabel.Size = New System.Drawing.Size(45, 13)
        Me.RowTwoSecondLabel.TabIndex = 0
        Me.RowTwoSecondLabel.Text = "Cadena"
        '
        'RowThreeGroup
        '
        Me.RowThreeGroup.Controls.Add(Me.RowThreeEdit)
        Me.RowThreeGroup.Controls.Add(Me.RowThreeLabel)
        Me.RowThreeGroup.Controls.Add(Me.RowThreeSecondEdit)
        Me.RowThreeGroup.Controls.Add(Me.RowThreeSecondLabel)
        Me.RowThreeGroup.Location = New System.Drawing.Point(14, 117)
        Me.RowThreeGroup.Name = "RowThreeGroup"
        Me.RowThreeGroup.Size = New System.Drawing.Size(723, 42)
        Me.RowThreeGroup.TabIndex = 2
        Me.RowThreeGroup.Text = "Titulo 4"
        '
        'RowThreeEdit
        '
        Me.RowThreeEdit.Location = New System.Drawing.Point(399, 20)
        Me.RowThreeEdit.Name = "RowThreeEdit"
        Me.RowThreeEdit.Size = New System.Drawing.Size(201, 20)
        Me.RowThreeEdit.TabIndex = 3
        '
        'RowThreeLabel
        '
        Me.RowThreeLabel.AutoSize = True
        Me.RowThreeLabel.Location = New System.Drawing.Point(354, 21)
        Me.RowThreeLabel.Name = "RowThreeLabel"
        Me.RowThreeLabel.Size = New System.Drawing.Size(42, 13)
        Me.RowThreeLabel.TabIndex = 2
        Me.RowThreeLabel.Text = "Header"
        '
        'RowThreeSecondEdit
        '
        Me.RowThreeSecondEdit.Location = New System.Drawing.Point(132, 20)
        Me.RowThreeSecondEdit.Name = "RowThreeSecondEdit"
        Me.RowThreeSecondEdit.Size = New System.Drawing.Size(201, 20)
        Me.RowThreeSecondEdit.TabIndex = 1
        '
        'RowThreeSecondLabel
        '
        Me.RowThreeSecondLabel.AutoSize = True
        Me.RowThreeSecondLabel.Location = New System.Drawing.Point(78, 22)
        Me.RowThreeSecondLabel.Name = "RowThreeSecondLabel"
        Me.RowThreeSecondLabel.Size = New System.Drawing.Size(45, 13)
        Me.RowThreeSecondLabel.TabIndex = 0
        Me.RowThreeSecondLabel.Text = "Cadena"
        '
        'RowFourGroup
        '
        Me.RowFourGroup.Controls.Add(Me.RowFourEdit)
        Me.RowFourGroup.Controls.Add(Me.RowFourLabel)
        Me.RowFourGroup.Controls.Add(Me.RowFourSecondEdit)
        Me.RowFourGroup.Controls.Add(Me.RowFourSecondLabel)
        Me.RowFourGroup.Location = New System.Drawing.Point(15, 69)
        Me.RowFourGroup.Name = "RowFourGroup"
        Me.RowFourGroup.Size = New System.Drawing.Size(723, 42)
        Me.RowFourGroup.TabIndex = 1
        Me.RowFourGroup.Text = "Titulo 2"
        '
        'RowFourEdit
        '
        Me.RowFourEdit.Location = New System.Drawing.Point(399, 20)
        Me.RowFourEdit.Name = "RowFourEdit"
        Me.RowFourEdit.Size = New System.Drawing.Size(201, 20)
        Me.RowFourEdit.TabIndex = 3
        '
        'RowFourLabel
        '
        Me.RowFourLabel.AutoSize = True
        Me.RowFourLabel.Location = New System.Drawing.Point(354, 21)
        Me.RowFourLabel.Name = "RowFourLabel"
        Me.RowFourLabel.Size = New System.Drawing.Size(42, 13)
        Me.RowFourLabel.TabIndex = 2
        Me.RowFourLabel.Text = "Header"
        '
        'RowFourSecondEdit
        '
        Me.RowFourSecondEdit.Location = New System.Drawing.Point(132, 20)
        Me.RowFourSecondEdit.Name = "RowFourSecondEdit"
        Me.RowFourSecondEdit.Size = New System.Drawing.Size(201, 20)
        Me.RowFourSecondEdit.TabIndex = 1
        '
        'RowFourSecondLabel
        '
        Me.RowFourSecondLabel.AutoSize = True
        Me.RowFourSecondLabel.Location = New System.Drawing.Point(78, 22)
        Me.RowFourSecondLabel.Name = "RowFourSecondLabel"
        Me.RowFourSecondLabel.Size = New System.Drawing.Size(45, 13)
        Me.RowFourSecondLabel.TabIndex = 0
        Me.RowFourSecondLabel.Text = "Cadena"
        '
        'RowFiveGroup
        '
        Me.RowFiveGroup.Controls.Add(Me.RowFiveEdit)
        Me.RowFiveGroup.Controls.Add(Me.RowFiveLabel)
        Me.RowFiveGroup.Controls.Add(Me.RowFiveSecondEdit)
        Me.RowFiveGroup.Controls.Add(Me.RowFiveSecondLabel)
        Me.RowFiveGroup.Location = New System.Drawing.Point(15, 21)
        Me.RowFiveGroup.Name = "RowFiveGroup"
        Me.RowFiveGroup.Size = New System.Drawing.Size(723, 42)
        Me.RowFiveGroup.TabIndex = 0
        Me.RowFiveGroup.Text = "Titulo 1"
        '
        'RowFiveEdit
        '
        Me.RowFiveEdit.Location = New System.Drawing.Point(399, 20)
        Me.RowFiveEdit.Name = "RowFiveEdit"
        Me.RowFiveEdit.Size = New System.Drawing.Size(201, 20)
        Me.RowFiveEdit.TabIndex = 3
        '
        'RowFiveLabel
        '
        Me.RowFiveLabel.AutoSize = True
        Me.RowFiveLabel.Location = New System.Drawing.Point(354, 21)
        Me.RowFiveLabel.Name = "RowFiveLabel"
        Me.RowFiveLabel.Size = New System.Drawing.Size(42, 13)
        Me.RowFiveLabel.TabIndex = 2
        Me.RowFiveLabel.Text = "Header"
        '
        'RowFiveSecondEdit
        '
        Me.RowFiveSecondEdit.Location = New System.Drawing.Point(132, 20)
        Me.RowFiveSecondEdit.Name = "RowFiveSecondEdit"
        Me.RowFiveSecondEdit.Size = New System.Drawing.Size(201, 20)
        Me.RowFiveSecondEdit.TabIndex = 1
        '
        'RowFiveSecondLabel
        '
        Me.RowFiveSecondLabel.AutoSize = True
        Me.RowFiveSecondLabel.Location = New System.Drawing.Point(78, 22)
        Me.RowFiveSecondLabel.Name = "RowFiveSecondLabel"
        Me.RowFiveSecondLabel.Size = New System.Drawing.Size(45, 13)
        Me.RowFiveSecondLabel.TabIndex = 0
        Me.RowFiveSecondLabel.Text = "Cadena"
        '
        'ExcelImportForm3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.KeyPreview = True
        Me.Name = "ExcelImportForm3"
        Me.Text = "Plantilla General"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Wizard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Wizard.ResumeLayout(False)
        Me.FilePage.ResumeLayout(False)
        CType(Me.FileGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FileGroup.ResumeLayout(False)
        Me.FileGroup.PerformLayout()
        CType(Me.FilePathEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NameGroup.ResumeLayout(False)
        Me.NameGroup.PerformLayout()
        CType(Me.NameEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PreviewPage.ResumeLayout(False)
        CType(Me.SheetGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SheetGroup.ResumeLayout(False)
        Me.MappingPage.ResumeLayout(False)
        CType(Me.PreviewGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PreviewGroup.ResumeLayout(False)
        CType(Me.SourceGridGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SourceGridGroup.ResumeLayout(False)
        CType(Me.SourceGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MappingGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MappingGroup.ResumeLayout(False)
        CType(Me.MappingGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HiddenPage.ResumeLayout(False)
        CType(Me.HiddenGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HiddenGroup.ResumeLayout(False)
        CType(Me.HiddenInnerGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HiddenInnerGroup.ResumeLayout(False)
        Me.HiddenInnerGroup.PerformLayout()
        CType(Me.ExtraEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowOneGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowOneGroup.ResumeLayout(False)
        Me.RowOneGroup.PerformLayout()
        CType(Me.RowOneEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowOneSecondEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowTwoGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowTwoGroup.ResumeLayout(False)
        Me.RowTwoGroup.PerformLayout()
        CType(Me.RowTwoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowTwoSecondEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowThreeGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowThreeGroup.ResumeLayout(False)
        Me.RowThreeGroup.PerformLayout()
        CType(Me.RowThreeEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowThreeSecondEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowFourGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowFourGroup.ResumeLayout(False)
        Me.RowFourGroup.PerformLayout()
        CType(Me.RowFourEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowFourSecondEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowFiveGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowFiveGroup.ResumeLayout(False)
        Me.RowFiveGroup.PerformLayout()
        CType(Me.RowFiveEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowFiveSecondEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CellContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents CopyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FillMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents NewMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents TruncateMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents Wizard As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WelcomePage As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents FilePage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents CompletionPage As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents PreviewPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents MappingPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents HiddenPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents FileGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents FilePathEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents FilePathLabel As System.Windows.Forms.Label
    Friend WithEvents NameGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents CheckButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents NameEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BrowseButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SheetGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SheetList As System.Windows.Forms.ListBox
    Friend WithEvents PreviewGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SourceGridGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SourceGrid As System.Windows.Forms.DataGrid
    Friend WithEvents MappingGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents MappingGrid As System.Windows.Forms.DataGrid
    Friend WithEvents HiddenGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents HiddenInnerGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents RowOneGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents RowOneEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RowOneLabel As System.Windows.Forms.Label
    Friend WithEvents RowOneSecondEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RowOneSecondLabel As System.Windows.Forms.Label
    Friend WithEvents RowTwoGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents RowTwoEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RowTwoLabel As System.Windows.Forms.Label
    Friend WithEvents RowTwoSecondEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RowTwoSecondLabel As System.Windows.Forms.Label
    Friend WithEvents RowThreeGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents RowThreeEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RowThreeLabel As System.Windows.Forms.Label
    Friend WithEvents RowThreeSecondEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RowThreeSecondLabel As System.Windows.Forms.Label
    Friend WithEvents RowFourGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents RowFourEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RowFourLabel As System.Windows.Forms.Label
    Friend WithEvents RowFourSecondEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RowFourSecondLabel As System.Windows.Forms.Label
    Friend WithEvents RowFiveGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents RowFiveEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RowFiveLabel As System.Windows.Forms.Label
    Friend WithEvents RowFiveSecondEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RowFiveSecondLabel As System.Windows.Forms.Label
    Friend WithEvents ApplyButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ExtraEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ExtraLabel As System.Windows.Forms.Label
    Friend WithEvents ExtraMenuItem As System.Windows.Forms.MenuItem

End Class
