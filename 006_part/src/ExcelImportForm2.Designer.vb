Partial Class ExcelImportForm2
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExcelImportForm2))
        Me.MainContextMenu = New System.Windows.Forms.ContextMenu()
        Me.CopyMenuItem = New System.Windows.Forms.MenuItem()
        Me.FindMenuItem = New System.Windows.Forms.MenuItem()
        Me.NewMenuItem = New System.Windows.Forms.MenuItem()
        Me.TextMenuItem = New System.Windows.Forms.MenuItem()
        Me.CellContextMenu = New System.Windows.Forms.ContextMenu()
        Me.InvertMenuItem = New System.Windows.Forms.MenuItem()
        Me.ClearCellMenuItem = New System.Windows.Forms.MenuItem()
        Me.ImportWizard = New DevExpress.XtraWizard.WizardControl()
        Me.WelcomePage = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.BookNamePage = New DevExpress.XtraWizard.WizardPage()
        Me.BookNameGroup = New DevExpress.XtraEditors.GroupControl()
        Me.FileSourceGroup = New DevExpress.XtraEditors.GroupControl()
        Me.DeleteExistingCheck = New System.Windows.Forms.CheckBox()
        Me.TemplateNameTextBox = New System.Windows.Forms.TextBox()
        Me.FilePathLabel = New System.Windows.Forms.Label()
        Me.ExistingTemplateRadio = New System.Windows.Forms.RadioButton()
        Me.NewFileRadio = New System.Windows.Forms.RadioButton()
        Me.NameInputGroup = New DevExpress.XtraEditors.GroupControl()
        Me.VerifyButton = New DevExpress.XtraEditors.SimpleButton()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.FilePathTextBox = New System.Windows.Forms.TextBox()
        Me.BrowseButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CompletionPage = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.SheetSelectionPage = New DevExpress.XtraWizard.WizardPage()
        Me.SheetListGroup = New DevExpress.XtraEditors.GroupControl()
        Me.SheetListBox = New System.Windows.Forms.ListBox()
        Me.ColumnMappingPage = New DevExpress.XtraWizard.WizardPage()
        Me.ExportButton = New DevExpress.XtraEditors.SimpleButton()
        Me.DataPreviewGroup = New DevExpress.XtraEditors.GroupControl()
        Me.DataPreviewGrid = New System.Windows.Forms.DataGrid()
        Me.ColumnMappingGroup = New DevExpress.XtraEditors.GroupControl()
        Me.ColumnMappingGrid = New System.Windows.Forms.DataGrid()
        Me.ColumnNamePage = New DevExpress.XtraWizard.WizardPage()
        Me.ColumnNameGroup = New DevExpress.XtraEditors.GroupControl()
        Me.IncludeColumnCheck = New System.Windows.Forms.CheckBox()
        Me.ColumnNameLabel = New System.Windows.Forms.Label()
        Me.BookNameTextBox = New System.Windows.Forms.TextBox()
        Me.ReviewPage = New DevExpress.XtraWizard.WizardPage()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImportWizard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ImportWizard.SuspendLayout()
        Me.BookNamePage.SuspendLayout()
        CType(Me.BookNameGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BookNameGroup.SuspendLayout()
        CType(Me.FileSourceGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FileSourceGroup.SuspendLayout()
        CType(Me.NameInputGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NameInputGroup.SuspendLayout()
        Me.SheetSelectionPage.SuspendLayout()
        CType(Me.SheetListGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SheetListGroup.SuspendLayout()
        Me.ColumnMappingPage.SuspendLayout()
        CType(Me.DataPreviewGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataPreviewGroup.SuspendLayout()
        CType(Me.DataPreviewGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnMappingGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ColumnMappingGroup.SuspendLayout()
        CType(Me.ColumnMappingGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ColumnNamePage.SuspendLayout()
        CType(Me.ColumnNameGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ColumnNameGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(774, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ImportWizard)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(774, 464)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject(StringResources.a(-439613822)), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, StringResources.a(-439613708))
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, StringResources.a(-439613730))
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, StringResources.a(-439613652))
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, StringResources.a(-439613641))
        '
        'MainContextMenu
        '
        Me.MainContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CopyMenuItem, Me.FindMenuItem, Me.NewMenuItem, Me.TextMenuItem})
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Index = 0
        Me.CopyMenuItem.Text = StringResources.a(-439594728)
        '
        'FindMenuItem
        '
        Me.FindMenuItem.Index = 1
        Me.FindMenuItem.Text = StringResources.a(-439607350)
        '
        'NewMenuItem
        '
        Me.NewMenuItem.Index = 2
        Me.NewMenuItem.Text = StringResources.a(-439607323)
        '
        'TextMenuItem
        '
        Me.TextMenuItem.Index = 3
        Me.TextMenuItem.Text = StringResources.a(-439568250)
        '
        'CellContextMenu
        '
        Me.CellContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.InvertMenuItem, Me.ClearCellMenuItem})
        '
        'InvertMenuItem
        '
        Me.InvertMenuItem.Index = 0
        Me.InvertMenuItem.Text = StringResources.a(-439607304)
        '
        'ClearCellMenuItem
        '
        Me.ClearCellMenuItem.Index = 1
        Me.ClearCellMenuItem.Text = StringResources.a(-439577469)
        '
        'ImportWizard
        '
        Me.ImportWizard.CancelText = StringResources.a(-439593031)
        Me.ImportWizard.Controls.Add(Me.WelcomePage)
        Me.ImportWizard.Controls.Add(Me.BookNamePage)
        Me.ImportWizard.Controls.Add(Me.CompletionPage)
        Me.ImportWizard.Controls.Add(Me.SheetSelectionPage)
        Me.ImportWizard.Controls.Add(Me.ColumnMappingPage)
        Me.ImportWizard.Controls.Add(Me.ColumnNamePage)
        Me.ImportWizard.Controls.Add(Me.ReviewPage)
        Me.ImportWizard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImportWizard.FinishText = StringResources.a(-439552828)
        Me.ImportWizard.HeaderImage = CType(resources.GetObject(StringResources.a(-439552813)), System.Drawing.Image)
        Me.ImportWizard.HelpText = StringResources.a(-439552718)
        Me.ImportWizard.Image = CType(resources.GetObject(StringResources.a(-439552763)), System.Drawing.Image)
        Me.ImportWizard.ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ImportWizard.Location = New System.Drawing.Point(0, 0)
        Me.ImportWizard.Name = StringResources.a(-439613688)
        Me.ImportWizard.NextText = StringResources.a(-439552662)
        Me.ImportWizard.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomePage, Me.BookNamePage, Me.SheetSelectionPage, Me.ColumnMappingPage, Me.ColumnNamePage, Me.ReviewPage, Me.CompletionPage})
        Me.ImportWizard.PreviousText = StringResources.a(-439552649)
        Me.ImportWizard.Size = New System.Drawing.Size(774, 464)
        Me.ImportWizard.Text = StringResources.a(-439552696)
        '
        'WelcomePage
        '
        Me.WelcomePage.IntroductionText = StringResources.a(-439552582)
        Me.WelcomePage.Name = StringResources.a(-439613460)
        Me.WelcomePage.ProceedText = StringResources.a(-439613453)
        Me.WelcomePage.Size = New System.Drawing.Size(557, 331)
        Me.WelcomePage.Text = StringResources.a(-439551440)
        '
        'BookNamePage
        '
        Me.BookNamePage.Controls.Add(Me.BookNameGroup)
        Me.BookNamePage.DescriptionText = StringResources.a(-439551373)
        Me.BookNamePage.Name = StringResources.a(-439614318)
        Me.BookNamePage.Size = New System.Drawing.Size(742, 319)
        Me.BookNamePage.Text = StringResources.a(-439551351)
        '
        'BookNameGroup
        '
        Me.BookNameGroup.Controls.Add(Me.FileSourceGroup)
        Me.BookNameGroup.Controls.Add(Me.NameInputGroup)
        Me.BookNameGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BookNameGroup.Location = New System.Drawing.Point(0, 0)
        Me.BookNameGroup.Name = StringResources.a(-439577175)
        Me.BookNameGroup.Size = New System.Drawing.Size(742, 319)
        Me.BookNameGroup.TabIndex = 21
        Me.BookNameGroup.Text = StringResources.a(-439580662)
        '
        'FileSourceGroup
        '
        Me.FileSourceGroup.Controls.Add(Me.DeleteExistingCheck)
        Me.FileSourceGroup.Controls.Add(Me.TemplateNameTextBox)
        Me.FileSourceGroup.Controls.Add(Me.FilePathLabel)
        Me.FileSourceGroup.Controls.Add(Me.ExistingTemplateRadio)
        Me.FileSourceGroup.Controls.Add(Me.NewFileRadio)
        Me.FileSourceGroup.Location = New System.Drawing.Point(12, 28)
        Me.FileSourceGroup.Name = StringResources.a(-439580536)
        Me.FileSourceGroup.Size = New System.Drawing.Size(713, 158)
        Me.FileSourceGroup.TabIndex = 2
        Me.FileSourceGroup.Text = StringResources.a(-439580520)
        '
        'DeleteExistingCheck
        '
        Me.DeleteExistingCheck.Enabled = False
        Me.DeleteExistingCheck.Location = New System.Drawing.Point(131, 101)
        Me.DeleteExistingCheck.Name = StringResources.a(-439580571)
        Me.DeleteExistingCheck.Size = New System.Drawing.Size(456, 24)
        Me.DeleteExistingCheck.TabIndex = 13
        Me.DeleteExistingCheck.Text = StringResources.a(-439580557)
        '
        'TemplateNameTextBox
        '
        Me.TemplateNameTextBox.Location = New System.Drawing.Point(352, 52)
        Me.TemplateNameTextBox.MaxLength = 50
        Me.TemplateNameTextBox.Name = StringResources.a(-439580427)
        Me.TemplateNameTextBox.Size = New System.Drawing.Size(328, 21)
        Me.TemplateNameTextBox.TabIndex = 11
        '
        'FilePathLabel
        '
        Me.FilePathLabel.AutoSize = True
        Me.FilePathLabel.Location = New System.Drawing.Point(240, 54)
        Me.FilePathLabel.Name = StringResources.a(-439580473)
        Me.FilePathLabel.Size = New System.Drawing.Size(92, 13)
        Me.FilePathLabel.TabIndex = 12
        Me.FilePathLabel.Text = StringResources.a(-439580455)
        Me.FilePathLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ExistingTemplateRadio
        '
        Me.ExistingTemplateRadio.Location = New System.Drawing.Point(20, 50)
        Me.ExistingTemplateRadio.Name = StringResources.a(-439580386)
        Me.ExistingTemplateRadio.Size = New System.Drawing.Size(189, 24)
        Me.ExistingTemplateRadio.TabIndex = 1
        Me.ExistingTemplateRadio.Text = StringResources.a(-439580310)
        '
        'NewFileRadio
        '
        Me.NewFileRadio.Checked = True
        Me.NewFileRadio.Location = New System.Drawing.Point(20, 23)
        Me.NewFileRadio.Name = StringResources.a(-439580342)
        Me.NewFileRadio.Size = New System.Drawing.Size(158, 24)
        Me.NewFileRadio.TabIndex = 0
        Me.NewFileRadio.TabStop = True
        Me.NewFileRadio.Text = StringResources.a(-439580327)
        '
        'NameInputGroup
        '
        Me.NameInputGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.NameInputGroup.Controls.Add(Me.VerifyButton)
        Me.NameInputGroup.Controls.Add(Me.NameLabel)
        Me.NameInputGroup.Controls.Add(Me.FilePathTextBox)
        Me.NameInputGroup.Controls.Add(Me.BrowseButton)
        Me.NameInputGroup.Location = New System.Drawing.Point(11, 192)
        Me.NameInputGroup.Name = StringResources.a(-439576002)
        Me.NameInputGroup.Size = New System.Drawing.Size(714, 105)
        Me.NameInputGroup.TabIndex = 6
        Me.NameInputGroup.Text = StringResources.a(-439580034)
        '
        'VerifyButton
        '
        Me.VerifyButton.Appearance.Font = New System.Drawing.Font(StringResources.a(-439602341), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerifyButton.Appearance.Options.UseFont = True
        Me.VerifyButton.Enabled = False
        Me.VerifyButton.Location = New System.Drawing.Point(564, 60)
        Me.VerifyButton.Name = StringResources.a(-439575946)
        Me.VerifyButton.Size = New System.Drawing.Size(92, 24)
        Me.VerifyButton.TabIndex = 7
        Me.VerifyButton.Text = StringResources.a(-439575996)
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(90, 32)
        Me.NameLabel.Name = StringResources.a(-439575984)
        Me.NameLabel.Size = New System.Drawing.Size(47, 13)
        Me.NameLabel.TabIndex = 6
        Me.NameLabel.Text = StringResources.a(-439575902)
        '
        'FilePathTextBox
        '
        Me.FilePathTextBox.Location = New System.Drawing.Point(149, 31)
        Me.FilePathTextBox.MaxLength = 250
        Me.FilePathTextBox.Name = StringResources.a(-439575885)
        Me.FilePathTextBox.Size = New System.Drawing.Size(411, 21)
        Me.FilePathTextBox.TabIndex = 0
        '
        'BrowseButton
        '
        Me.BrowseButton.Appearance.Font = New System.Drawing.Font(StringResources.a(-439602341), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseButton.Appearance.Options.UseFont = True
        Me.BrowseButton.Location = New System.Drawing.Point(564, 29)
        Me.BrowseButton.Name = StringResources.a(-439575935)
        Me.BrowseButton.Size = New System.Drawing.Size(92, 24)
        Me.BrowseButton.TabIndex = 0
        Me.BrowseButton.Text = StringResources.a(-439575919)
        '
        'CompletionPage
        '
        Me.CompletionPage.Name = StringResources.a(-439613331)
        Me.CompletionPage.Size = New System.Drawing.Size(557, 331)
        '
        'SheetSelectionPage
        '
        Me.SheetSelectionPage.Controls.Add(Me.SheetListGroup)
        Me.SheetSelectionPage.DescriptionText = StringResources.a(-439551264)
        Me.SheetSelectionPage.Name = StringResources.a(-439613312)
        Me.SheetSelectionPage.Size = New System.Drawing.Size(742, 319)
        Me.SheetSelectionPage.Text = StringResources.a(-439551181)
        '
        'SheetListGroup
        '
        Me.SheetListGroup.Controls.Add(Me.SheetListBox)
        Me.SheetListGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SheetListGroup.Location = New System.Drawing.Point(0, 0)
        Me.SheetListGroup.Name = StringResources.a(-439576847)
        Me.SheetListGroup.Size = New System.Drawing.Size(742, 319)
        Me.SheetListGroup.TabIndex = 16
        Me.SheetListGroup.Text = StringResources.a(-439576895)
        '
        'SheetListBox
        '
        Me.SheetListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SheetListBox.Items.AddRange(New Object() {StringResources.a(-439576800), StringResources.a(-439576780)})
        Me.SheetListBox.Location = New System.Drawing.Point(2, 21)
        Me.SheetListBox.Name = StringResources.a(-439576824)
        Me.SheetListBox.Size = New System.Drawing.Size(738, 296)
        Me.SheetListBox.TabIndex = 0
        '
        'ColumnMappingPage
        '
        Me.ColumnMappingPage.Controls.Add(Me.ExportButton)
        Me.ColumnMappingPage.Controls.Add(Me.DataPreviewGroup)
        Me.ColumnMappingPage.Controls.Add(Me.ColumnMappingGroup)
        Me.ColumnMappingPage.DescriptionText = StringResources.a(-439551133)
        Me.ColumnMappingPage.Name = StringResources.a(-439611596)
        Me.ColumnMappingPage.Size = New System.Drawing.Size(742, 319)
        Me.ColumnMappingPage.Text = StringResources.a(-439551138)
        '
        'ExportButton
        '
        Me.ExportButton.Appearance.Font = New System.Drawing.Font(StringResources.a(-439602341), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportButton.Appearance.Options.UseFont = True
        Me.ExportButton.Location = New System.Drawing.Point(615, 287)
        Me.ExportButton.Name = StringResources.a(-439579971)
        Me.ExportButton.Size = New System.Drawing.Size(124, 32)
        Me.ExportButton.TabIndex = 23
        Me.ExportButton.Text = StringResources.a(-439580018)
        '
        'DataPreviewGroup
        '
        Me.DataPreviewGroup.Controls.Add(Me.DataPreviewGrid)
        Me.DataPreviewGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataPreviewGroup.Location = New System.Drawing.Point(0, 137)
        Me.DataPreviewGroup.Name = StringResources.a(-439576621)
        Me.DataPreviewGroup.Size = New System.Drawing.Size(742, 137)
        Me.DataPreviewGroup.TabIndex = 22
        Me.DataPreviewGroup.Text = StringResources.a(-439577565)
        '
        'DataPreviewGrid
        '
        Me.DataPreviewGrid.BackgroundColor = System.Drawing.Color.FromArgb(235, 236, 239)
        Me.DataPreviewGrid.CaptionVisible = False
        Me.DataPreviewGrid.DataMember = String.Empty
        Me.DataPreviewGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataPreviewGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataPreviewGrid.Location = New System.Drawing.Point(2, 21)
        Me.DataPreviewGrid.Name = StringResources.a(-439602401)
        Me.DataPreviewGrid.ReadOnly = True
        Me.DataPreviewGrid.Size = New System.Drawing.Size(738, 114)
        Me.DataPreviewGrid.TabIndex = 0
        '
        'ColumnMappingGroup
        '
        Me.ColumnMappingGroup.Controls.Add(Me.ColumnMappingGrid)
        Me.ColumnMappingGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.ColumnMappingGroup.Location = New System.Drawing.Point(0, 0)
        Me.ColumnMappingGroup.Name = StringResources.a(-439573801)
        Me.ColumnMappingGroup.Size = New System.Drawing.Size(742, 137)
        Me.ColumnMappingGroup.TabIndex = 21
        Me.ColumnMappingGroup.Text = StringResources.a(-439577430)
        '
        'ColumnMappingGrid
        '
        Me.ColumnMappingGrid.BackgroundColor = System.Drawing.Color.FromArgb(235, 236, 239)
        Me.ColumnMappingGrid.CaptionVisible = False
        Me.ColumnMappingGrid.DataMember = String.Empty
        Me.ColumnMappingGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ColumnMappingGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.ColumnMappingGrid.Location = New System.Drawing.Point(2, 21)
        Me.ColumnMappingGrid.Name = StringResources.a(-439577421)
        Me.ColumnMappingGrid.Size = New System.Drawing.Size(738, 114)
        Me.ColumnMappingGrid.TabIndex = 0
        '
        'ColumnNamePage
        '
        Me.ColumnNamePage.Controls.Add(Me.ColumnNameGroup)
        Me.ColumnNamePage.DescriptionText = StringResources.a(-439551050)
        Me.ColumnNamePage.Name = StringResources.a(-439551000)
        Me.ColumnNamePage.Size = New System.Drawing.Size(742, 319)
        Me.ColumnNamePage.Text = StringResources.a(-439550990)
        '
        'ColumnNameGroup
        '
        Me.ColumnNameGroup.Controls.Add(Me.IncludeColumnCheck)
        Me.ColumnNameGroup.Controls.Add(Me.ColumnNameLabel)
        Me.ColumnNameGroup.Controls.Add(Me.BookNameTextBox)
        Me.ColumnNameGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ColumnNameGroup.Location = New System.Drawing.Point(0, 0)
        Me.ColumnNameGroup.Name = StringResources.a(-439574997)
        Me.ColumnNameGroup.Size = New System.Drawing.Size(742, 319)
        Me.ColumnNameGroup.TabIndex = 16
        Me.ColumnNameGroup.Text = StringResources.a(-439579961)
        '
        'IncludeColumnCheck
        '
        Me.IncludeColumnCheck.Location = New System.Drawing.Point(194, 70)
        Me.IncludeColumnCheck.Name = StringResources.a(-439579751)
        Me.IncludeColumnCheck.Size = New System.Drawing.Size(291, 24)
        Me.IncludeColumnCheck.TabIndex = 2
        Me.IncludeColumnCheck.Text = StringResources.a(-439579677)
        '
        'ColumnNameLabel
        '
        Me.ColumnNameLabel.AutoSize = True
        Me.ColumnNameLabel.Location = New System.Drawing.Point(82, 38)
        Me.ColumnNameLabel.Name = StringResources.a(-439587064)
        Me.ColumnNameLabel.Size = New System.Drawing.Size(89, 13)
        Me.ColumnNameLabel.TabIndex = 6
        Me.ColumnNameLabel.Text = StringResources.a(-439579694)
        '
        'BookNameTextBox
        '
        Me.BookNameTextBox.Location = New System.Drawing.Point(192, 36)
        Me.BookNameTextBox.MaxLength = 50
        Me.BookNameTextBox.Name = StringResources.a(-439580612)
        Me.BookNameTextBox.Size = New System.Drawing.Size(411, 21)
        Me.BookNameTextBox.TabIndex = 0
        '
        'ReviewPage
        '
        Me.ReviewPage.Name = StringResources.a(-439551023)
        Me.ReviewPage.Size = New System.Drawing.Size(742, 319)
        '
        'ExcelImportForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.KeyPreview = True
        Me.Name = StringResources.a(-439551937)
        Me.Text = StringResources.a(-439551994)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImportWizard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ImportWizard.ResumeLayout(False)
        Me.BookNamePage.ResumeLayout(False)
        CType(Me.BookNameGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BookNameGroup.ResumeLayout(False)
        CType(Me.FileSourceGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FileSourceGroup.ResumeLayout(False)
        Me.FileSourceGroup.PerformLayout()
        CType(Me.NameInputGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NameInputGroup.ResumeLayout(False)
        Me.NameInputGroup.PerformLayout()
        Me.SheetSelectionPage.ResumeLayout(False)
        CType(Me.SheetListGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SheetListGroup.ResumeLayout(False)
        Me.ColumnMappingPage.ResumeLayout(False)
        CType(Me.DataPreviewGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DataPreviewGroup.ResumeLayout(False)
        CType(Me.DataPreviewGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnMappingGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ColumnMappingGroup.ResumeLayout(False)
        CType(Me.ColumnMappingGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ColumnNamePage.ResumeLayout(False)
        CType(Me.ColumnNameGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ColumnNameGroup.ResumeLayout(False)
        Me.ColumnNameGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MainContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents CopyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents FindMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents NewMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents TextMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CellContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents InvertMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ImportWizard As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WelcomePage As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents BookNamePage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents CompletionPage As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents BookNameGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents FileSourceGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TemplateNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FilePathLabel As System.Windows.Forms.Label
    Friend WithEvents ExistingTemplateRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NewFileRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NameInputGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents VerifyButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents FilePathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SheetSelectionPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents ColumnMappingPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents ColumnNamePage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents ReviewPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents SheetListGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SheetListBox As System.Windows.Forms.ListBox
    Friend WithEvents DataPreviewGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents DataPreviewGrid As System.Windows.Forms.DataGrid
    Friend WithEvents ColumnMappingGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ColumnMappingGrid As System.Windows.Forms.DataGrid
    Friend WithEvents ColumnNameGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents IncludeColumnCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ColumnNameLabel As System.Windows.Forms.Label
    Friend WithEvents BookNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DeleteExistingCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ExportButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ClearCellMenuItem As System.Windows.Forms.MenuItem
End Class
