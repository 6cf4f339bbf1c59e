Partial Class DatabaseSetupWizard
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DatabaseSetupWizard))
        Me.Wizard = New DevExpress.XtraWizard.WizardControl
        Me.WelcomePage = New DevExpress.XtraWizard.WelcomeWizardPage
        Me.ConnectionPage = New DevExpress.XtraWizard.WizardPage
        Me.ConnectionGroup = New DevExpress.XtraEditors.GroupControl
        Me.DatabaseComboBox = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LogoBox = New System.Windows.Forms.PictureBox
        Me.DatabaseLabel = New System.Windows.Forms.Label
        Me.PasswordBox = New DevExpress.XtraEditors.TextEdit
        Me.UserNameBox = New DevExpress.XtraEditors.TextEdit
        Me.UserNameLabel = New System.Windows.Forms.Label
        Me.ServerLabel = New System.Windows.Forms.Label
        Me.ServerNameBox = New DevExpress.XtraEditors.TextEdit
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.TestConnectionButton = New DevExpress.XtraEditors.SimpleButton
        Me.CompletionPage = New DevExpress.XtraWizard.CompletionWizardPage
        Me.TemplatePage = New DevExpress.XtraWizard.WizardPage
        Me.TemplateGroup = New DevExpress.XtraEditors.GroupControl
        Me.TemplateList = New System.Windows.Forms.ListBox
        Me.TemplateIcon = New System.Windows.Forms.PictureBox
        Me.FieldsPage = New DevExpress.XtraWizard.WizardPage
        Me.FieldsGroup = New DevExpress.XtraEditors.GroupControl
        Me.FieldsSplitter = New DevExpress.XtraEditors.SplitContainerControl
        Me.FieldsCheckedList = New System.Windows.Forms.CheckedListBox
        Me.FieldsGrid = New System.Windows.Forms.DataGrid
        Me.BlockPage = New DevExpress.XtraWizard.WizardPage
        Me.BlockGroup = New DevExpress.XtraEditors.GroupControl
        Me.OptionCheckBox = New System.Windows.Forms.CheckBox
        Me.BlockNameBox = New DevExpress.XtraEditors.TextEdit
        Me.BlockNameLabel = New System.Windows.Forms.Label
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Wizard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Wizard.SuspendLayout()
        Me.ConnectionPage.SuspendLayout()
        CType(Me.ConnectionGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConnectionGroup.SuspendLayout()
        CType(Me.DatabaseComboBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswordBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNameBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServerNameBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TemplatePage.SuspendLayout()
        CType(Me.TemplateGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TemplateGroup.SuspendLayout()
        CType(Me.TemplateIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FieldsPage.SuspendLayout()
        CType(Me.FieldsGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FieldsGroup.SuspendLayout()
        CType(Me.FieldsSplitter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FieldsSplitter.SuspendLayout()
        CType(Me.FieldsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BlockPage.SuspendLayout()
        CType(Me.BlockGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BlockGroup.SuspendLayout()
        CType(Me.BlockNameBox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(788, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.Wizard)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(788, 476)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "")
        '
        'Wizard
        '
        Me.Wizard.Controls.Add(Me.WelcomePage)
        Me.Wizard.Controls.Add(Me.ConnectionPage)
        Me.Wizard.Controls.Add(Me.CompletionPage)
        Me.Wizard.Controls.Add(Me.TemplatePage)
        Me.Wizard.Controls.Add(Me.FieldsPage)
        Me.Wizard.Controls.Add(Me.BlockPage)
        Me.Wizard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Wizard.Location = New System.Drawing.Point(0, 0)
        Me.Wizard.Name = "Wizard"
        Me.Wizard.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomePage, Me.ConnectionPage, Me.TemplatePage, Me.FieldsPage, Me.BlockPage, Me.CompletionPage})
        Me.Wizard.Size = New System.Drawing.Size(788, 476)
        '
        'WelcomePage
        '
        Me.WelcomePage.IntroductionText = ""
        Me.WelcomePage.Name = "WelcomePage"
        Me.WelcomePage.ProceedText = ""
        Me.WelcomePage.Size = New System.Drawing.Size(571, 320)
        Me.WelcomePage.Text = ""
        '
        'ConnectionPage
        '
        Me.ConnectionPage.Controls.Add(Me.ConnectionGroup)
        Me.ConnectionPage.DescriptionText = ""
        Me.ConnectionPage.Name = "ConnectionPage"
        Me.ConnectionPage.Size = New System.Drawing.Size(756, 331)
        Me.ConnectionPage.Text = ""
        '
        'ConnectionGroup
        '
        Me.ConnectionGroup.Controls.Add(Me.DatabaseComboBox)
        Me.ConnectionGroup.Controls.Add(Me.LogoBox)
        Me.ConnectionGroup.Controls.Add(Me.DatabaseLabel)
        Me.ConnectionGroup.Controls.Add(Me.PasswordBox)
        Me.ConnectionGroup.Controls.Add(Me.UserNameBox)
        Me.ConnectionGroup.Controls.Add(Me.UserNameLabel)
        Me.ConnectionGroup.Controls.Add(Me.ServerLabel)
        Me.ConnectionGroup.Controls.Add(Me.ServerNameBox)
        Me.ConnectionGroup.Controls.Add(Me.PasswordLabel)
        Me.ConnectionGroup.Controls.Add(Me.TestConnectionButton)
        Me.ConnectionGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConnectionGroup.Location = New System.Drawing.Point(0, 0)
        Me.ConnectionGroup.Name = "ConnectionGroup"
        Me.ConnectionGroup.Size = New System.Drawing.Size(756, 331)
        Me.ConnectionGroup.TabIndex = 0
        Me.ConnectionGroup.Text = ""
        '
        'DatabaseComboBox
        '
        Me.DatabaseComboBox.Location = New System.Drawing.Point(205, 173)
        Me.DatabaseComboBox.MenuManager = Me.RibbonControl
        Me.DatabaseComboBox.Name = "DatabaseComboBox"
        Me.DatabaseComboBox.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DatabaseComboBox.Size = New System.Drawing.Size(230, 20)
        Me.DatabaseComboBox.TabIndex = 70
        '
        'LogoBox
        '
        Me.LogoBox.Image = CType(resources.GetObject("LogoBox.Image"), System.Drawing.Image)
        Me.LogoBox.Location = New System.Drawing.Point(77, 54)
        Me.LogoBox.Name = "LogoBox"
        Me.LogoBox.Size = New System.Drawing.Size(32, 40)
        Me.LogoBox.TabIndex = 69
        Me.LogoBox.TabStop = False
        '
        'DatabaseLabel
        '
        Me.DatabaseLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatabaseLabel.Location = New System.Drawing.Point(101, 174)
        Me.DatabaseLabel.Name = "DatabaseLabel"
        Me.DatabaseLabel.Size = New System.Drawing.Size(96, 16)
        Me.DatabaseLabel.TabIndex = 68
        Me.DatabaseLabel.Text = ""
        Me.DatabaseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PasswordBox
        '
        Me.PasswordBox.Location = New System.Drawing.Point(205, 142)
        Me.PasswordBox.Name = "PasswordBox"
        Me.PasswordBox.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordBox.Size = New System.Drawing.Size(230, 20)
        Me.PasswordBox.TabIndex = 62
        '
        'UserNameBox
        '
        Me.UserNameBox.Location = New System.Drawing.Point(205, 78)
        Me.UserNameBox.Name = "UserNameBox"
        Me.UserNameBox.Size = New System.Drawing.Size(230, 20)
        Me.UserNameBox.TabIndex = 60
        '
        'UserNameLabel
        '
        Me.UserNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameLabel.Location = New System.Drawing.Point(133, 78)
        Me.UserNameLabel.Name = "UserNameLabel"
        Me.UserNameLabel.Size = New System.Drawing.Size(64, 16)
        Me.UserNameLabel.TabIndex = 65
        Me.UserNameLabel.Text = ""
        Me.UserNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ServerLabel
        '
        Me.ServerLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServerLabel.Location = New System.Drawing.Point(125, 110)
        Me.ServerLabel.Name = "ServerLabel"
        Me.ServerLabel.Size = New System.Drawing.Size(72, 16)
        Me.ServerLabel.TabIndex = 66
        Me.ServerLabel.Text = ""
        Me.ServerLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ServerNameBox
        '
        Me.ServerNameBox.Location = New System.Drawing.Point(205, 110)
        Me.ServerNameBox.Name = "ServerNameBox"
        Me.ServerNameBox.Size = New System.Drawing.Size(230, 20)
        Me.ServerNameBox.TabIndex = 61
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordLabel.Location = New System.Drawing.Point(125, 142)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(72, 16)
        Me.PasswordLabel.TabIndex = 67
        Me.PasswordLabel.Text = ""
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TestConnectionButton
        '
        Me.TestConnectionButton.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TestConnectionButton.Appearance.Options.UseFont = True
        Me.TestConnectionButton.Image = CType(resources.GetObject("TestConnectionButton.Image"), System.Drawing.Image)
        Me.TestConnectionButton.Location = New System.Drawing.Point(275, 238)
        Me.TestConnectionButton.Name = "TestConnectionButton"
        Me.TestConnectionButton.Size = New System.Drawing.Size(183, 40)
        Me.TestConnectionButton.TabIndex = 64
        Me.TestConnectionButton.Text = ""
        Me.TestConnectionButton.Visible = False
        '
        'CompletionPage
        '
        Me.CompletionPage.Name = "CompletionPage"
        Me.CompletionPage.Size = New System.Drawing.Size(571, 343)
        '
        'TemplatePage
        '
        Me.TemplatePage.Controls.Add(Me.TemplateGroup)
        Me.TemplatePage.DescriptionText = ""
        Me.TemplatePage.Name = "TemplatePage"
        Me.TemplatePage.Size = New System.Drawing.Size(756, 331)
        Me.TemplatePage.Text = ""
        '
        'TemplateGroup
        '
        Me.TemplateGroup.Controls.Add(Me.TemplateList)
        Me.TemplateGroup.Controls.Add(Me.TemplateIcon)
        Me.TemplateGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TemplateGroup.Location = New System.Drawing.Point(0, 0)
        Me.TemplateGroup.Name = "TemplateGroup"
        Me.TemplateGroup.Size = New System.Drawing.Size(756, 331)
        Me.TemplateGroup.TabIndex = 0
        Me.TemplateGroup.Text = ""
        '
        'TemplateList
        '
        Me.TemplateList.Location = New System.Drawing.Point(221, 33)
        Me.TemplateList.Name = "TemplateList"
        Me.TemplateList.Size = New System.Drawing.Size(317, 277)
        Me.TemplateList.TabIndex = 60
        '
        'TemplateIcon
        '
        Me.TemplateIcon.Image = CType(resources.GetObject("TemplateIcon.Image"), System.Drawing.Image)
        Me.TemplateIcon.Location = New System.Drawing.Point(150, 33)
        Me.TemplateIcon.Name = "TemplateIcon"
        Me.TemplateIcon.Size = New System.Drawing.Size(32, 40)
        Me.TemplateIcon.TabIndex = 61
        Me.TemplateIcon.TabStop = False
        '
        'FieldsPage
        '
        Me.FieldsPage.Controls.Add(Me.FieldsGroup)
        Me.FieldsPage.DescriptionText = ""
        Me.FieldsPage.Name = "FieldsPage"
        Me.FieldsPage.Size = New System.Drawing.Size(756, 331)
        Me.FieldsPage.Text = ""
        '
        'FieldsGroup
        '
        Me.FieldsGroup.Controls.Add(Me.FieldsSplitter)
        Me.FieldsGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FieldsGroup.Location = New System.Drawing.Point(0, 0)
        Me.FieldsGroup.Name = "FieldsGroup"
        Me.FieldsGroup.Size = New System.Drawing.Size(756, 331)
        Me.FieldsGroup.TabIndex = 0
        Me.FieldsGroup.Text = ""
        '
        'FieldsSplitter
        '
        Me.FieldsSplitter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FieldsSplitter.Location = New System.Drawing.Point(2, 21)
        Me.FieldsSplitter.Name = "FieldsSplitter"
        Me.FieldsSplitter.Panel1.Controls.Add(Me.FieldsCheckedList)
        Me.FieldsSplitter.Panel1.Text = "Panel1"
        Me.FieldsSplitter.Panel2.Controls.Add(Me.FieldsGrid)
        Me.FieldsSplitter.Panel2.Text = "Panel2"
        Me.FieldsSplitter.Size = New System.Drawing.Size(752, 308)
        Me.FieldsSplitter.SplitterPosition = 157
        Me.FieldsSplitter.TabIndex = 0
        Me.FieldsSplitter.Text = "FieldsSplitter"
        '
        'FieldsCheckedList
        '
        Me.FieldsCheckedList.CheckOnClick = True
        Me.FieldsCheckedList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FieldsCheckedList.Location = New System.Drawing.Point(0, 0)
        Me.FieldsCheckedList.Name = "FieldsCheckedList"
        Me.FieldsCheckedList.Size = New System.Drawing.Size(157, 308)
        Me.FieldsCheckedList.TabIndex = 31
        '
        'FieldsGrid
        '
        Me.FieldsGrid.BackColor = System.Drawing.Color.White
        Me.FieldsGrid.BackgroundColor = System.Drawing.Color.White
        Me.FieldsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FieldsGrid.CaptionVisible = False
        Me.FieldsGrid.DataMember = ""
        Me.FieldsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FieldsGrid.FlatMode = True
        Me.FieldsGrid.GridLineColor = System.Drawing.Color.Navy
        Me.FieldsGrid.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.FieldsGrid.HeaderBackColor = System.Drawing.Color.Navy
        Me.FieldsGrid.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldsGrid.HeaderForeColor = System.Drawing.Color.White
        Me.FieldsGrid.Location = New System.Drawing.Point(0, 0)
        Me.FieldsGrid.Name = "FieldsGrid"
        Me.FieldsGrid.ReadOnly = True
        Me.FieldsGrid.RowHeaderWidth = 25
        Me.FieldsGrid.Size = New System.Drawing.Size(590, 308)
        Me.FieldsGrid.TabIndex = 35
        '
        'BlockPage
        '
        Me.BlockPage.Controls.Add(Me.BlockGroup)
        Me.BlockPage.DescriptionText = ""
        Me.BlockPage.Name = "BlockPage"
        Me.BlockPage.Size = New System.Drawing.Size(756, 331)
        Me.BlockPage.Text = ""
        '
        'BlockGroup
        '
        Me.BlockGroup.Controls.Add(Me.OptionCheckBox)
        Me.BlockGroup.Controls.Add(Me.BlockNameBox)
        Me.BlockGroup.Controls.Add(Me.BlockNameLabel)
        Me.BlockGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BlockGroup.Location = New System.Drawing.Point(0, 0)
        Me.BlockGroup.Name = "BlockGroup"
        Me.BlockGroup.Size = New System.Drawing.Size(756, 331)
        Me.BlockGroup.TabIndex = 0
        Me.BlockGroup.Text = ""
        '
        'OptionCheckBox
        '
        Me.OptionCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionCheckBox.Location = New System.Drawing.Point(268, 173)
        Me.OptionCheckBox.Name = "OptionCheckBox"
        Me.OptionCheckBox.Size = New System.Drawing.Size(280, 16)
        Me.OptionCheckBox.TabIndex = 42
        Me.OptionCheckBox.Text = ""
        Me.OptionCheckBox.Visible = False
        '
        'BlockNameBox
        '
        Me.BlockNameBox.Location = New System.Drawing.Point(356, 141)
        Me.BlockNameBox.Name = "BlockNameBox"
        Me.BlockNameBox.Size = New System.Drawing.Size(168, 20)
        Me.BlockNameBox.TabIndex = 43
        '
        'BlockNameLabel
        '
        Me.BlockNameLabel.AutoSize = True
        Me.BlockNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BlockNameLabel.Location = New System.Drawing.Point(204, 141)
        Me.BlockNameLabel.Name = "BlockNameLabel"
        Me.BlockNameLabel.Size = New System.Drawing.Size(142, 15)
        Me.BlockNameLabel.TabIndex = 41
        Me.BlockNameLabel.Text = ""
        '
        'DatabaseSetupWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(788, 556)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "DatabaseSetupWizard"
        Me.Text = ""
        Me.UrlDocumentation = ""
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Wizard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Wizard.ResumeLayout(False)
        Me.ConnectionPage.ResumeLayout(False)
        CType(Me.ConnectionGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConnectionGroup.ResumeLayout(False)
        CType(Me.DatabaseComboBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswordBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNameBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServerNameBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TemplatePage.ResumeLayout(False)
        CType(Me.TemplateGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TemplateGroup.ResumeLayout(False)
        CType(Me.TemplateIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FieldsPage.ResumeLayout(False)
        CType(Me.FieldsGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FieldsGroup.ResumeLayout(False)
        CType(Me.FieldsSplitter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FieldsSplitter.ResumeLayout(False)
        CType(Me.FieldsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BlockPage.ResumeLayout(False)
        CType(Me.BlockGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BlockGroup.ResumeLayout(False)
        Me.BlockGroup.PerformLayout()
        CType(Me.BlockNameBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Wizard As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WelcomePage As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents ConnectionPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents CompletionPage As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents TemplatePage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents FieldsPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents BlockPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents LogoBox As System.Windows.Forms.PictureBox
    Friend WithEvents DatabaseLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UserNameBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UserNameLabel As System.Windows.Forms.Label
    Friend WithEvents ServerLabel As System.Windows.Forms.Label
    Friend WithEvents ServerNameBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents TestConnectionButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TemplateGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TemplateList As System.Windows.Forms.ListBox
    Friend WithEvents TemplateIcon As System.Windows.Forms.PictureBox
    Friend WithEvents FieldsGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents FieldsSplitter As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents FieldsCheckedList As System.Windows.Forms.CheckedListBox
    Friend WithEvents FieldsGrid As System.Windows.Forms.DataGrid
    Friend WithEvents BlockGroup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents OptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BlockNameBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BlockNameLabel As System.Windows.Forms.Label
    Friend WithEvents DatabaseComboBox As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ConnectionGroup As DevExpress.XtraEditors.GroupControl
End Class
