Partial Class DataImportForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    Friend WithEvents ConnectionPage As System.Windows.Forms.Panel
    Friend WithEvents ConnectionTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ConnectionDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents ConnectionHeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents ConnectionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents ConnectionButtonGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ConnectionBackButton As System.Windows.Forms.Button
    Friend WithEvents ConnectionCancelButton As System.Windows.Forms.Button
    Friend WithEvents ConnectionNextButton As System.Windows.Forms.Button
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatusMessagePanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusTimePanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ServerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ServerLabel As System.Windows.Forms.Label
    Friend WithEvents DatabaseLabel As System.Windows.Forms.Label
    Friend WithEvents DatabaseTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConnectionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents UserTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TestConnectionButton As System.Windows.Forms.Button
    Friend WithEvents ConnectionIconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents TablePage As System.Windows.Forms.Panel
    Friend WithEvents TableListGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TableIconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents TableTitleLabel As System.Windows.Forms.Label
    Friend WithEvents TableDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents TablePageHeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents TablePageHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents TableButtonGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TableBackButton As System.Windows.Forms.Button
    Friend WithEvents TableCancelButton As System.Windows.Forms.Button
    Friend WithEvents TableNextButton As System.Windows.Forms.Button
    Friend WithEvents TableListBox As System.Windows.Forms.ListBox
    Friend WithEvents ColumnPage As System.Windows.Forms.Panel
    Friend WithEvents ColumnSelectionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ColumnDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents ColumnHeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents ColumnHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents ColumnButtonGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnBackButton As System.Windows.Forms.Button
    Friend WithEvents ColumnCancelButton As System.Windows.Forms.Button
    Friend WithEvents ColumnNextButton As System.Windows.Forms.Button
    Friend WithEvents ColumnCheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents BlockNameGroup As System.Windows.Forms.GroupBox
    Friend WithEvents BlockNameTitleLabel As System.Windows.Forms.Label
    Friend WithEvents BlockNameDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents BlockNameHeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents BlockNameHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents BlockNameButtonGroup As System.Windows.Forms.GroupBox
    Friend WithEvents BlockNameCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents BlockNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BlockNameBackButton As System.Windows.Forms.Button
    Friend WithEvents BlockNameCancelButton As System.Windows.Forms.Button
    Friend WithEvents BlockNameFinishButton As System.Windows.Forms.Button
    Friend WithEvents BlockNamePage As System.Windows.Forms.Panel
    Friend WithEvents HiddenCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PreviewDataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents HiddenItemsListBox As System.Windows.Forms.ListBox
    Friend WithEvents ImportFromFileCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents UserLabel As System.Windows.Forms.Label
    Friend WithEvents FilePathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FilePathLabel As System.Windows.Forms.Label
    Friend WithEvents BrowseFileButton As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DataImportForm))
        ConnectionPage = New System.Windows.Forms.Panel()
        ConnectionGroup = New System.Windows.Forms.GroupBox()
        BrowseFileButton = New System.Windows.Forms.Button()
        FilePathLabel = New System.Windows.Forms.Label()
        FilePathTextBox = New System.Windows.Forms.TextBox()
        ImportFromFileCheckBox = New System.Windows.Forms.CheckBox()
        ConnectionIconPictureBox = New System.Windows.Forms.PictureBox()
        UserTextBox = New System.Windows.Forms.TextBox()
        UserLabel = New System.Windows.Forms.Label()
        PasswordTextBox = New System.Windows.Forms.TextBox()
        ServerTextBox = New System.Windows.Forms.TextBox()
        ServerLabel = New System.Windows.Forms.Label()
        DatabaseLabel = New System.Windows.Forms.Label()
        DatabaseTextBox = New System.Windows.Forms.TextBox()
        PasswordLabel = New System.Windows.Forms.Label()
        TestConnectionButton = New System.Windows.Forms.Button()
        ConnectionTitleLabel = New System.Windows.Forms.Label()
        ConnectionDescriptionLabel = New System.Windows.Forms.Label()
        ConnectionHeaderPanel = New System.Windows.Forms.Panel()
        ConnectionHeaderLabel = New System.Windows.Forms.Label()
        ConnectionButtonGroup = New System.Windows.Forms.GroupBox()
        ConnectionBackButton = New System.Windows.Forms.Button()
        ConnectionCancelButton = New System.Windows.Forms.Button()
        ConnectionNextButton = New System.Windows.Forms.Button()
        StatusBar = New System.Windows.Forms.StatusBar()
        StatusMessagePanel = New System.Windows.Forms.StatusBarPanel()
        StatusTimePanel = New System.Windows.Forms.StatusBarPanel()
        TablePage = New System.Windows.Forms.Panel()
        TablePageHeaderPanel = New System.Windows.Forms.Panel()
        TablePageHeaderLabel = New System.Windows.Forms.Label()
        TableListGroup = New System.Windows.Forms.GroupBox()
        TableListBox = New System.Windows.Forms.ListBox()
        TableIconPictureBox = New System.Windows.Forms.PictureBox()
        TableTitleLabel = New System.Windows.Forms.Label()
        TableDescriptionLabel = New System.Windows.Forms.Label()
        TableButtonGroup = New System.Windows.Forms.GroupBox()
        TableBackButton = New System.Windows.Forms.Button()
        TableCancelButton = New System.Windows.Forms.Button()
        TableNextButton = New System.Windows.Forms.Button()
        ColumnPage = New System.Windows.Forms.Panel()
        ColumnSelectionGroup = New System.Windows.Forms.GroupBox()
        PreviewDataGrid = New System.Windows.Forms.DataGrid()
        ColumnCheckedListBox = New System.Windows.Forms.CheckedListBox()
        ColumnTitleLabel = New System.Windows.Forms.Label()
        ColumnDescriptionLabel = New System.Windows.Forms.Label()
        ColumnHeaderPanel = New System.Windows.Forms.Panel()
        ColumnHeaderLabel = New System.Windows.Forms.Label()
        ColumnButtonGroup = New System.Windows.Forms.GroupBox()
        ColumnBackButton = New System.Windows.Forms.Button()
        ColumnCancelButton = New System.Windows.Forms.Button()
        ColumnNextButton = New System.Windows.Forms.Button()
        BlockNamePage = New System.Windows.Forms.Panel()
        HiddenItemsListBox = New System.Windows.Forms.ListBox()
        BlockNameGroup = New System.Windows.Forms.GroupBox()
        HiddenCheckBox = New System.Windows.Forms.CheckBox()
        BlockNameTextBox = New System.Windows.Forms.TextBox()
        BlockNameCaptionLabel = New System.Windows.Forms.Label()
        BlockNameTitleLabel = New System.Windows.Forms.Label()
        BlockNameDescriptionLabel = New System.Windows.Forms.Label()
        BlockNameHeaderPanel = New System.Windows.Forms.Panel()
        BlockNameHeaderLabel = New System.Windows.Forms.Label()
        BlockNameButtonGroup = New System.Windows.Forms.GroupBox()
        BlockNameBackButton = New System.Windows.Forms.Button()
        BlockNameCancelButton = New System.Windows.Forms.Button()
        BlockNameFinishButton = New System.Windows.Forms.Button()
        FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        ConnectionPage.SuspendLayout()
        ConnectionGroup.SuspendLayout()
        ConnectionHeaderPanel.SuspendLayout()
        ConnectionButtonGroup.SuspendLayout()
        CType(StatusMessagePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StatusTimePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        TablePage.SuspendLayout()
        TablePageHeaderPanel.SuspendLayout()
        TableListGroup.SuspendLayout()
        TableButtonGroup.SuspendLayout()
        ColumnPage.SuspendLayout()
        ColumnSelectionGroup.SuspendLayout()
        CType(PreviewDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        ColumnHeaderPanel.SuspendLayout()
        ColumnButtonGroup.SuspendLayout()
        BlockNamePage.SuspendLayout()
        BlockNameGroup.SuspendLayout()
        BlockNameHeaderPanel.SuspendLayout()
        BlockNameButtonGroup.SuspendLayout()
        SuspendLayout()
        ' 
        ' ConnectionPage
        ' 
        ConnectionPage.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        ConnectionPage.Controls.Add(ConnectionGroup)
        ConnectionPage.Controls.Add(ConnectionTitleLabel)
        ConnectionPage.Controls.Add(ConnectionDescriptionLabel)
        ConnectionPage.Controls.Add(ConnectionHeaderPanel)
        ConnectionPage.Controls.Add(ConnectionButtonGroup)
        ConnectionPage.Location = New System.Drawing.Point(8, 8)
        ConnectionPage.Name = "ConnectionPage"
        ConnectionPage.Size = New System.Drawing.Size(768, 526)
        ConnectionPage.TabIndex = 49
        ' 
        ' ConnectionGroup
        ' 
        ConnectionGroup.Controls.Add(BrowseFileButton)
        ConnectionGroup.Controls.Add(FilePathLabel)
        ConnectionGroup.Controls.Add(FilePathTextBox)
        ConnectionGroup.Controls.Add(ImportFromFileCheckBox)
        ConnectionGroup.Controls.Add(ConnectionIconPictureBox)
        ConnectionGroup.Controls.Add(UserTextBox)
        ConnectionGroup.Controls.Add(UserLabel)
        ConnectionGroup.Controls.Add(PasswordTextBox)
        ConnectionGroup.Controls.Add(ServerTextBox)
        ConnectionGroup.Controls.Add(ServerLabel)
        ConnectionGroup.Controls.Add(DatabaseLabel)
        ConnectionGroup.Controls.Add(DatabaseTextBox)
        ConnectionGroup.Controls.Add(PasswordLabel)
        ConnectionGroup.Controls.Add(TestConnectionButton)
        ConnectionGroup.Location = New System.Drawing.Point(32, 96)
        ConnectionGroup.Name = "ConnectionGroup"
        ConnectionGroup.Size = New System.Drawing.Size(728, 360)
        ConnectionGroup.TabIndex = 0
        ConnectionGroup.TabStop = False
        ' 
        ' BrowseFileButton
        ' 
        BrowseFileButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        BrowseFileButton.Location = New System.Drawing.Point(494, 202)
        BrowseFileButton.Name = "BrowseFileButton"
        BrowseFileButton.TabIndex = 63
        BrowseFileButton.Text = "Buscar..."
        ' 
        ' FilePathLabel
        ' 
        FilePathLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        FilePathLabel.Location = New System.Drawing.Point(94, 204)
        FilePathLabel.Name = "FilePathLabel"
        FilePathLabel.Size = New System.Drawing.Size(96, 16)
        FilePathLabel.TabIndex = 62
        FilePathLabel.Text = "Doc Tarjeta:"
        FilePathLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' FilePathTextBox
        ' 
        FilePathTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        FilePathTextBox.Location = New System.Drawing.Point(192, 202)
        FilePathTextBox.Name = "FilePathTextBox"
        FilePathTextBox.Size = New System.Drawing.Size(298, 20)
        FilePathTextBox.TabIndex = 61
        FilePathTextBox.Text = ""
        ' 
        ' ImportFromFileCheckBox
        ' 
        ImportFromFileCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        ImportFromFileCheckBox.Location = New System.Drawing.Point(94, 164)
        ImportFromFileCheckBox.Name = "ImportFromFileCheckBox"
        ImportFromFileCheckBox.Size = New System.Drawing.Size(246, 24)
        ImportFromFileCheckBox.TabIndex = 60
        ImportFromFileCheckBox.Text = "Acceso exclusivo para trabajar con ventas."
        ' 
        ' ConnectionIconPictureBox
        ' 
        ConnectionIconPictureBox.Image = (CType(resources.GetObject("CheckBox1.Image"), System.Drawing.Image))
        ConnectionIconPictureBox.Location = New System.Drawing.Point(56, 32)
        ConnectionIconPictureBox.Name = "ConnectionIconPictureBox"
        ConnectionIconPictureBox.Size = New System.Drawing.Size(32, 40)
        ConnectionIconPictureBox.TabIndex = 59
        ConnectionIconPictureBox.TabStop = False
        ' 
        ' UserTextBox
        ' 
        UserTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UserTextBox.Location = New System.Drawing.Point(192, 118)
        UserTextBox.MaxLength = 50
        UserTextBox.Name = "UserTextBox"
        UserTextBox.Size = New System.Drawing.Size(300, 20)
        UserTextBox.TabIndex = 3
        UserTextBox.Text = ""
        ' 
        ' UserLabel
        ' 
        UserLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        UserLabel.Location = New System.Drawing.Point(94, 120)
        UserLabel.Name = "UserLabel"
        UserLabel.Size = New System.Drawing.Size(96, 16)
        UserLabel.TabIndex = 58
        UserLabel.Text = "Base Datos:"
        UserLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' PasswordTextBox
        ' 
        PasswordTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        PasswordTextBox.Location = New System.Drawing.Point(192, 92)
        PasswordTextBox.MaxLength = 50
        PasswordTextBox.Name = "PasswordTextBox"
        PasswordTextBox.PasswordChar = "*"c
        PasswordTextBox.Size = New System.Drawing.Size(300, 20)
        PasswordTextBox.TabIndex = 2
        PasswordTextBox.Text = ""
        ' 
        ' ServerTextBox
        ' 
        ServerTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ServerTextBox.Location = New System.Drawing.Point(192, 40)
        ServerTextBox.MaxLength = 150
        ServerTextBox.Name = "ServerTextBox"
        ServerTextBox.Size = New System.Drawing.Size(300, 20)
        ServerTextBox.TabIndex = 0
        ServerTextBox.Text = ""
        ' 
        ' ServerLabel
        ' 
        ServerLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        ServerLabel.Location = New System.Drawing.Point(126, 42)
        ServerLabel.Name = "ServerLabel"
        ServerLabel.Size = New System.Drawing.Size(64, 16)
        ServerLabel.TabIndex = 54
        ServerLabel.Text = "Servidor:"
        ServerLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' DatabaseLabel
        ' 
        DatabaseLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        DatabaseLabel.Location = New System.Drawing.Point(118, 68)
        DatabaseLabel.Name = "DatabaseLabel"
        DatabaseLabel.Size = New System.Drawing.Size(72, 16)
        DatabaseLabel.TabIndex = 55
        DatabaseLabel.Text = "Usuario:"
        DatabaseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' DatabaseTextBox
        ' 
        DatabaseTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        DatabaseTextBox.Location = New System.Drawing.Point(192, 66)
        DatabaseTextBox.MaxLength = 50
        DatabaseTextBox.Name = "DatabaseTextBox"
        DatabaseTextBox.Size = New System.Drawing.Size(300, 20)
        DatabaseTextBox.TabIndex = 1
        DatabaseTextBox.Text = ""
        ' 
        ' PasswordLabel
        ' 
        PasswordLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        PasswordLabel.Location = New System.Drawing.Point(118, 94)
        PasswordLabel.Name = "PasswordLabel"
        PasswordLabel.Size = New System.Drawing.Size(72, 16)
        PasswordLabel.TabIndex = 56
        PasswordLabel.Text = "Password:"
        PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ' 
        ' TestConnectionButton
        ' 
        TestConnectionButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        TestConnectionButton.Image = (CType(resources.GetObject("lblTit1Accept.Image"), System.Drawing.Image))
        TestConnectionButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        TestConnectionButton.Location = New System.Drawing.Point(510, 98)
        TestConnectionButton.Name = "TestConnectionButton"
        TestConnectionButton.Size = New System.Drawing.Size(146, 40)
        TestConnectionButton.TabIndex = 4
        TestConnectionButton.Text = "Probar conexión"
        ' 
        ' ConnectionTitleLabel
        ' 
        ConnectionTitleLabel.AutoSize = True
        ConnectionTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        ConnectionTitleLabel.Location = New System.Drawing.Point(16, 40)
        ConnectionTitleLabel.Name = "ConnectionTitleLabel"
        ConnectionTitleLabel.Size = New System.Drawing.Size(381, 21)
        ConnectionTitleLabel.TabIndex = 46
        ConnectionTitleLabel.Text = "Detalles de la base de datos a consultar."
        ' 
        ' ConnectionDescriptionLabel
        ' 
        ConnectionDescriptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        ConnectionDescriptionLabel.ForeColor = System.Drawing.Color.Navy
        ConnectionDescriptionLabel.Location = New System.Drawing.Point(32, 64)
        ConnectionDescriptionLabel.Name = "ConnectionDescriptionLabel"
        ConnectionDescriptionLabel.Size = New System.Drawing.Size(568, 72)
        ConnectionDescriptionLabel.TabIndex = 45
        ConnectionDescriptionLabel.Text = "Bienvenido a la Herramienta para Reportes Integrados de eBook."
        ' 
        ' ConnectionHeaderPanel
        ' 
        ConnectionHeaderPanel.BackgroundImage = (CType(resources.GetObject("pnlTitle.BackgroundImage"), System.Drawing.Image))
        ConnectionHeaderPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ConnectionHeaderPanel.Controls.Add(ConnectionHeaderLabel)
        ConnectionHeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        ConnectionHeaderPanel.Location = New System.Drawing.Point(0, 0)
        ConnectionHeaderPanel.Name = "ConnectionHeaderPanel"
        ConnectionHeaderPanel.Size = New System.Drawing.Size(768, 32)
        ConnectionHeaderPanel.TabIndex = 0
        ' 
        ' ConnectionHeaderLabel
        ' 
        ConnectionHeaderLabel.BackColor = System.Drawing.Color.Transparent
        ConnectionHeaderLabel.Dock = System.Windows.Forms.DockStyle.Fill
        ConnectionHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        ConnectionHeaderLabel.ForeColor = System.Drawing.Color.White
        ConnectionHeaderLabel.Location = New System.Drawing.Point(0, 0)
        ConnectionHeaderLabel.Name = "ConnectionHeaderLabel"
        ConnectionHeaderLabel.Size = New System.Drawing.Size(766, 30)
        ConnectionHeaderLabel.TabIndex = 0
        ConnectionHeaderLabel.Text = "No Consistencia."
        ConnectionHeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        ' 
        ' ConnectionButtonGroup
        ' 
        ConnectionButtonGroup.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        ConnectionButtonGroup.Controls.Add(ConnectionBackButton)
        ConnectionButtonGroup.Controls.Add(ConnectionCancelButton)
        ConnectionButtonGroup.Controls.Add(ConnectionNextButton)
        ConnectionButtonGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        ConnectionButtonGroup.Location = New System.Drawing.Point(400, 462)
        ConnectionButtonGroup.Name = "ConnectionButtonGroup"
        ConnectionButtonGroup.Size = New System.Drawing.Size(360, 56)
        ConnectionButtonGroup.TabIndex = 1
        ConnectionButtonGroup.TabStop = False
        ' 
        ' ConnectionBackButton
        ' 
        ConnectionBackButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        ConnectionBackButton.Enabled = False
        ConnectionBackButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        ConnectionBackButton.Image = (CType(resources.GetObject("btnFinReportar.Image"), System.Drawing.Image))
        ConnectionBackButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        ConnectionBackButton.Location = New System.Drawing.Point(8, 16)
        ConnectionBackButton.Name = "ConnectionBackButton"
        ConnectionBackButton.Size = New System.Drawing.Size(112, 32)
        ConnectionBackButton.TabIndex = 1
        ConnectionBackButton.Text = "Anterior"
        ' 
        ' ConnectionCancelButton
        ' 
        ConnectionCancelButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        ConnectionCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ConnectionCancelButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        ConnectionCancelButton.Image = (CType(resources.GetObject("btnFinCancel.Image"), System.Drawing.Image))
        ConnectionCancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        ConnectionCancelButton.Location = New System.Drawing.Point(248, 16)
        ConnectionCancelButton.Name = "ConnectionCancelButton"
        ConnectionCancelButton.Size = New System.Drawing.Size(104, 32)
        ConnectionCancelButton.TabIndex = 2
        ConnectionCancelButton.Text = "Cancelar"
        ' 
        ' ConnectionNextButton
        ' 
        ConnectionNextButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        ConnectionNextButton.Image = (CType(resources.GetObject("btnFinAtras.Image"), System.Drawing.Image))
        ConnectionNextButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        ConnectionNextButton.Location = New System.Drawing.Point(128, 16)
        ConnectionNextButton.Name = "ConnectionNextButton"
        ConnectionNextButton.Size = New System.Drawing.Size(112, 32)
        ConnectionNextButton.TabIndex = 0
        ConnectionNextButton.Text = "Siguiente"
        ' 
        ' StatusBar
        ' 
        StatusBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        StatusBar.Location = New System.Drawing.Point(0, 532)
        StatusBar.Name = "StatusBar"
        StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {StatusMessagePanel, StatusTimePanel})
        StatusBar.ShowPanels = True
        StatusBar.Size = New System.Drawing.Size(784, 24)
        StatusBar.TabIndex = 50
        ' 
        ' StatusMessagePanel
        ' 
        StatusMessagePanel.MinWidth = 50
        StatusMessagePanel.Text = "Let's Reconciliate.  "
        StatusMessagePanel.Width = 150
        ' 
        ' StatusTimePanel
        ' 
        StatusTimePanel.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        StatusTimePanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        StatusTimePanel.Width = 10
        ' 
        ' TablePage
        ' 
        TablePage.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        TablePage.Controls.Add(TablePageHeaderPanel)
        TablePage.Controls.Add(TableListGroup)
        TablePage.Controls.Add(TableTitleLabel)
        TablePage.Controls.Add(TableDescriptionLabel)
        TablePage.Controls.Add(TableButtonGroup)
        TablePage.Location = New System.Drawing.Point(8, 8)
        TablePage.Name = "TablePage"
        TablePage.Size = New System.Drawing.Size(768, 526)
        TablePage.TabIndex = 51
        ' 
        ' TablePageHeaderPanel
        ' 
        TablePageHeaderPanel.BackgroundImage = (CType(resources.GetObject("pnlSources.BackgroundImage"), System.Drawing.Image))
        TablePageHeaderPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TablePageHeaderPanel.Controls.Add(TablePageHeaderLabel)
        TablePageHeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        TablePageHeaderPanel.Location = New System.Drawing.Point(0, 0)
        TablePageHeaderPanel.Name = "TablePageHeaderPanel"
        TablePageHeaderPanel.Size = New System.Drawing.Size(768, 32)
        TablePageHeaderPanel.TabIndex = 0
        ' 
        ' TablePageHeaderLabel
        ' 
        TablePageHeaderLabel.BackColor = System.Drawing.Color.Transparent
        TablePageHeaderLabel.Dock = System.Windows.Forms.DockStyle.Fill
        TablePageHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        TablePageHeaderLabel.ForeColor = System.Drawing.Color.White
        TablePageHeaderLabel.Location = New System.Drawing.Point(0, 0)
        TablePageHeaderLabel.Name = "TablePageHeaderLabel"
        TablePageHeaderLabel.Size = New System.Drawing.Size(766, 30)
        TablePageHeaderLabel.TabIndex = 0
        TablePageHeaderLabel.Text = "No Consistencia."
        TablePageHeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        ' 
        ' TableListGroup
        ' 
        TableListGroup.Controls.Add(TableListBox)
        TableListGroup.Controls.Add(TableIconPictureBox)
        TableListGroup.Location = New System.Drawing.Point(32, 96)
        TableListGroup.Name = "TableListGroup"
        TableListGroup.Size = New System.Drawing.Size(728, 352)
        TableListGroup.TabIndex = 47
        TableListGroup.TabStop = False
        ' 
        ' TableListBox
        ' 
        TableListBox.Location = New System.Drawing.Point(176, 56)
        TableListBox.Name = "TableListBox"
        TableListBox.Size = New System.Drawing.Size(256, 251)
        TableListBox.TabIndex = 20
        ' 
        ' TableIconPictureBox
        ' 
        TableIconPictureBox.Image = (CType(resources.GetObject("TableIconPictureBox.Image"), System.Drawing.Image))
        TableIconPictureBox.Location = New System.Drawing.Point(112, 24)
        TableIconPictureBox.Name = "TableIconPictureBox"
        TableIconPictureBox.Size = New System.Drawing.Size(32, 40)
        TableIconPictureBox.TabIndex = 59
        TableIconPictureBox.TabStop = False
        ' 
        ' TableTitleLabel
        ' 
        TableTitleLabel.AutoSize = True
        TableTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        TableTitleLabel.Location = New System.Drawing.Point(16, 40)
        TableTitleLabel.Name = "TableTitleLabel"
        TableTitleLabel.Size = New System.Drawing.Size(180, 21)
        TableTitleLabel.TabIndex = 46
        TableTitleLabel.Text = "Define the transaccion."
        ' 
        ' TableDescriptionLabel
        ' 
        TableDescriptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        TableDescriptionLabel.ForeColor = System.Drawing.Color.Navy
        TableDescriptionLabel.Location = New System.Drawing.Point(32, 64)
        TableDescriptionLabel.Name = "TableDescriptionLabel"
        TableDescriptionLabel.Size = New System.Drawing.Size(568, 72)
        TableDescriptionLabel.TabIndex = 45
        TableDescriptionLabel.Text = "Seleccione la tabla que contiene los datos."
        ' 
        ' TableButtonGroup
        ' 
        TableButtonGroup.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        TableButtonGroup.Controls.Add(TableBackButton)
        TableButtonGroup.Controls.Add(TableCancelButton)
        TableButtonGroup.Controls.Add(TableNextButton)
        TableButtonGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        TableButtonGroup.Location = New System.Drawing.Point(400, 462)
        TableButtonGroup.Name = "TableButtonGroup"
        TableButtonGroup.Size = New System.Drawing.Size(360, 56)
        TableButtonGroup.TabIndex = 43
        TableButtonGroup.TabStop = False
        ' 
        ' TableBackButton
        ' 
        TableBackButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        TableBackButton.Enabled = False
        TableBackButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        TableBackButton.Image = (CType(resources.GetObject("btnAtrasB.Image"), System.Drawing.Image))
        TableBackButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        TableBackButton.Location = New System.Drawing.Point(8, 16)
        TableBackButton.Name = "TableBackButton"
        TableBackButton.Size = New System.Drawing.Size(112, 32)
        TableBackButton.TabIndex = 22
        TableBackButton.Text = "Anterior"
        ' 
        ' TableCancelButton
        ' 
        TableCancelButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        TableCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        TableCancelButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        TableCancelButton.Image = (CType(resources.GetObject("btnNextR.Image"), System.Drawing.Image))
        TableCancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        TableCancelButton.Location = New System.Drawing.Point(248, 16)
        TableCancelButton.Name = "TableCancelButton"
        TableCancelButton.Size = New System.Drawing.Size(104, 32)
        TableCancelButton.TabIndex = 23
        TableCancelButton.Text = "Cancelar"
        ' 
        ' TableNextButton
        ' 
        TableNextButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        TableNextButton.Image = (CType(resources.GetObject("btnCancelB.Image"), System.Drawing.Image))
        TableNextButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        TableNextButton.Location = New System.Drawing.Point(128, 16)
        TableNextButton.Name = "TableNextButton"
        TableNextButton.Size = New System.Drawing.Size(112, 32)
        TableNextButton.TabIndex = 21
        TableNextButton.Text = "Siguiente"
        ' 
        ' ColumnPage
        ' 
        ColumnPage.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        ColumnPage.Controls.Add(ColumnSelectionGroup)
        ColumnPage.Controls.Add(ColumnTitleLabel)
        ColumnPage.Controls.Add(ColumnDescriptionLabel)
        ColumnPage.Controls.Add(ColumnHeaderPanel)
        ColumnPage.Controls.Add(ColumnButtonGroup)
        ColumnPage.Location = New System.Drawing.Point(8, 8)
        ColumnPage.Name = "ColumnPage"
        ColumnPage.Size = New System.Drawing.Size(768, 526)
        ColumnPage.TabIndex = 52
        ' 
        ' ColumnSelectionGroup
        ' 
        ColumnSelectionGroup.Controls.Add(PreviewDataGrid)
        ColumnSelectionGroup.Controls.Add(ColumnCheckedListBox)
        ColumnSelectionGroup.Location = New System.Drawing.Point(32, 104)
        ColumnSelectionGroup.Name = "ColumnSelectionGroup"
        ColumnSelectionGroup.Size = New System.Drawing.Size(728, 352)
        ColumnSelectionGroup.TabIndex = 47
        ColumnSelectionGroup.TabStop = False
        ' 
        ' PreviewDataGrid
        ' 
        PreviewDataGrid.BackColor = System.Drawing.Color.White
        PreviewDataGrid.BackgroundColor = System.Drawing.Color.White
        PreviewDataGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        PreviewDataGrid.CaptionVisible = False
        PreviewDataGrid.DataMember = ""
        PreviewDataGrid.FlatMode = True
        PreviewDataGrid.GridLineColor = System.Drawing.Color.Navy
        PreviewDataGrid.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        PreviewDataGrid.HeaderBackColor = System.Drawing.Color.Navy
        PreviewDataGrid.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        PreviewDataGrid.HeaderForeColor = System.Drawing.Color.White
        PreviewDataGrid.Location = New System.Drawing.Point(184, 16)
        PreviewDataGrid.Name = "PreviewDataGrid"
        PreviewDataGrid.ReadOnly = True
        PreviewDataGrid.RowHeaderWidth = 25
        PreviewDataGrid.Size = New System.Drawing.Size(528, 320)
        PreviewDataGrid.TabIndex = 34
        ' 
        ' ColumnCheckedListBox
        ' 
        ColumnCheckedListBox.CheckOnClick = True
        ColumnCheckedListBox.Location = New System.Drawing.Point(8, 16)
        ColumnCheckedListBox.Name = "ColumnCheckedListBox"
        ColumnCheckedListBox.Size = New System.Drawing.Size(168, 319)
        ColumnCheckedListBox.TabIndex = 30
        ' 
        ' ColumnTitleLabel
        ' 
        ColumnTitleLabel.AutoSize = True
        ColumnTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        ColumnTitleLabel.Location = New System.Drawing.Point(16, 40)
        ColumnTitleLabel.Name = "ColumnTitleLabel"
        ColumnTitleLabel.Size = New System.Drawing.Size(236, 21)
        ColumnTitleLabel.TabIndex = 46
        ColumnTitleLabel.Text = "Define if your are trabbling with."
        ' 
        ' ColumnDescriptionLabel
        ' 
        ColumnDescriptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        ColumnDescriptionLabel.ForeColor = System.Drawing.Color.Navy
        ColumnDescriptionLabel.Location = New System.Drawing.Point(32, 64)
        ColumnDescriptionLabel.Name = "ColumnDescriptionLabel"
        ColumnDescriptionLabel.Size = New System.Drawing.Size(568, 72)
        ColumnDescriptionLabel.TabIndex = 45
        ColumnDescriptionLabel.Text = "Seleccione las columnas a importar."
        ' 
        ' ColumnHeaderPanel
        ' 
        ColumnHeaderPanel.BackgroundImage = (CType(resources.GetObject("pnlTap3.BackgroundImage"), System.Drawing.Image))
        ColumnHeaderPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ColumnHeaderPanel.Controls.Add(ColumnHeaderLabel)
        ColumnHeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        ColumnHeaderPanel.Location = New System.Drawing.Point(0, 0)
        ColumnHeaderPanel.Name = "ColumnHeaderPanel"
        ColumnHeaderPanel.Size = New System.Drawing.Size(768, 32)
        ColumnHeaderPanel.TabIndex = 0
        ' 
        ' ColumnHeaderLabel
        ' 
        ColumnHeaderLabel.BackColor = System.Drawing.Color.Transparent
        ColumnHeaderLabel.Dock = System.Windows.Forms.DockStyle.Fill
        ColumnHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        ColumnHeaderLabel.ForeColor = System.Drawing.Color.White
        ColumnHeaderLabel.Location = New System.Drawing.Point(0, 0)
        ColumnHeaderLabel.Name = "ColumnHeaderLabel"
        ColumnHeaderLabel.Size = New System.Drawing.Size(766, 30)
        ColumnHeaderLabel.TabIndex = 0
        ColumnHeaderLabel.Text = "No Consistencia."
        ColumnHeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        ' 
        ' ColumnButtonGroup
        ' 
        ColumnButtonGroup.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        ColumnButtonGroup.Controls.Add(ColumnBackButton)
        ColumnButtonGroup.Controls.Add(ColumnCancelButton)
        ColumnButtonGroup.Controls.Add(ColumnNextButton)
        ColumnButtonGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        ColumnButtonGroup.Location = New System.Drawing.Point(400, 462)
        ColumnButtonGroup.Name = "ColumnButtonGroup"
        ColumnButtonGroup.Size = New System.Drawing.Size(360, 56)
        ColumnButtonGroup.TabIndex = 43
        ColumnButtonGroup.TabStop = False
        ' 
        ' ColumnBackButton
        ' 
        ColumnBackButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        ColumnBackButton.Enabled = False
        ColumnBackButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        ColumnBackButton.Image = (CType(resources.GetObject("btn7.Image"), System.Drawing.Image))
        ColumnBackButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        ColumnBackButton.Location = New System.Drawing.Point(8, 16)
        ColumnBackButton.Name = "ColumnBackButton"
        ColumnBackButton.Size = New System.Drawing.Size(112, 32)
        ColumnBackButton.TabIndex = 32
        ColumnBackButton.Text = "Anterior"
        ' 
        ' ColumnCancelButton
        ' 
        ColumnCancelButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        ColumnCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        ColumnCancelButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        ColumnCancelButton.Image = (CType(resources.GetObject("btn8.Image"), System.Drawing.Image))
        ColumnCancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        ColumnCancelButton.Location = New System.Drawing.Point(248, 16)
        ColumnCancelButton.Name = "ColumnCancelButton"
        ColumnCancelButton.Size = New System.Drawing.Size(104, 32)
        ColumnCancelButton.TabIndex = 33
        ColumnCancelButton.Text = "Cancelar"
        ' 
        ' ColumnNextButton
        ' 
        ColumnNextButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        ColumnNextButton.Image = (CType(resources.GetObject("btn9.Image"), System.Drawing.Image))
        ColumnNextButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        ColumnNextButton.Location = New System.Drawing.Point(128, 16)
        ColumnNextButton.Name = "ColumnNextButton"
        ColumnNextButton.Size = New System.Drawing.Size(112, 32)
        ColumnNextButton.TabIndex = 31
        ColumnNextButton.Text = "Siguiente"
        ' 
        ' BlockNamePage
        ' 
        BlockNamePage.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        BlockNamePage.Controls.Add(HiddenItemsListBox)
        BlockNamePage.Controls.Add(BlockNameGroup)
        BlockNamePage.Controls.Add(BlockNameTitleLabel)
        BlockNamePage.Controls.Add(BlockNameDescriptionLabel)
        BlockNamePage.Controls.Add(BlockNameHeaderPanel)
        BlockNamePage.Controls.Add(BlockNameButtonGroup)
        BlockNamePage.Location = New System.Drawing.Point(8, 8)
        BlockNamePage.Name = "BlockNamePage"
        BlockNamePage.Size = New System.Drawing.Size(768, 526)
        BlockNamePage.TabIndex = 53
        ' 
        ' HiddenItemsListBox
        ' 
        HiddenItemsListBox.Items.AddRange(New Object() {"Concepto", "Costo", "Unidades", "CfaCostoUnitario", "CfaVtaTot", "CfaVtaUd", "CfaCosto", "NoInventariable", "TasaIva", "TasaIeps", "CvePrecio", "CveImpuesto", "Proveedor", "CveCostear"})
        HiddenItemsListBox.Location = New System.Drawing.Point(32, 488)
        HiddenItemsListBox.Name = "HiddenItemsListBox"
        HiddenItemsListBox.Size = New System.Drawing.Size(56, 17)
        HiddenItemsListBox.TabIndex = 57
        HiddenItemsListBox.Visible = False
        ' 
        ' BlockNameGroup
        ' 
        BlockNameGroup.Controls.Add(HiddenCheckBox)
        BlockNameGroup.Controls.Add(BlockNameTextBox)
        BlockNameGroup.Controls.Add(BlockNameCaptionLabel)
        BlockNameGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        BlockNameGroup.Location = New System.Drawing.Point(0, 96)
        BlockNameGroup.Name = "BlockNameGroup"
        BlockNameGroup.Size = New System.Drawing.Size(768, 360)
        BlockNameGroup.TabIndex = 47
        BlockNameGroup.TabStop = False
        ' 
        ' HiddenCheckBox
        ' 
        HiddenCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        HiddenCheckBox.Location = New System.Drawing.Point(152, 80)
        HiddenCheckBox.Name = "HiddenCheckBox"
        HiddenCheckBox.Size = New System.Drawing.Size(280, 16)
        HiddenCheckBox.TabIndex = 2
        HiddenCheckBox.Text = "Trabajando con una aplicacion Virtual."
        HiddenCheckBox.Visible = False
        ' 
        ' BlockNameTextBox
        ' 
        BlockNameTextBox.Location = New System.Drawing.Point(240, 48)
        BlockNameTextBox.MaxLength = 20
        BlockNameTextBox.Name = "BlockNameTextBox"
        BlockNameTextBox.Size = New System.Drawing.Size(168, 20)
        BlockNameTextBox.TabIndex = 40
        BlockNameTextBox.Text = ""
        ' 
        ' BlockNameCaptionLabel
        ' 
        BlockNameCaptionLabel.AutoSize = True
        BlockNameCaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        BlockNameCaptionLabel.Location = New System.Drawing.Point(88, 48)
        BlockNameCaptionLabel.Name = "BlockNameCaptionLabel"
        BlockNameCaptionLabel.Size = New System.Drawing.Size(141, 17)
        BlockNameCaptionLabel.TabIndex = 0
        BlockNameCaptionLabel.Text = "Nombre del bloque:"
        ' 
        ' BlockNameTitleLabel
        ' 
        BlockNameTitleLabel.AutoSize = True
        BlockNameTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        BlockNameTitleLabel.Location = New System.Drawing.Point(16, 40)
        BlockNameTitleLabel.Name = "BlockNameTitleLabel"
        BlockNameTitleLabel.Size = New System.Drawing.Size(302, 21)
        BlockNameTitleLabel.TabIndex = 46
        BlockNameTitleLabel.Text = "Define the supply document."
        ' 
        ' BlockNameDescriptionLabel
        ' 
        BlockNameDescriptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        BlockNameDescriptionLabel.ForeColor = System.Drawing.Color.Navy
        BlockNameDescriptionLabel.Location = New System.Drawing.Point(32, 64)
        BlockNameDescriptionLabel.Name = "BlockNameDescriptionLabel"
        BlockNameDescriptionLabel.Size = New System.Drawing.Size(568, 72)
        BlockNameDescriptionLabel.TabIndex = 45
        BlockNameDescriptionLabel.Text = "Escriba el nombre con el que se registrara el bloque."
        ' 
        ' BlockNameHeaderPanel
        ' 
        BlockNameHeaderPanel.BackgroundImage = (CType(resources.GetObject("pnlTap4.BackgroundImage"), System.Drawing.Image))
        BlockNameHeaderPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        BlockNameHeaderPanel.Controls.Add(BlockNameHeaderLabel)
        BlockNameHeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        BlockNameHeaderPanel.Location = New System.Drawing.Point(0, 0)
        BlockNameHeaderPanel.Name = "BlockNameHeaderPanel"
        BlockNameHeaderPanel.Size = New System.Drawing.Size(768, 32)
        BlockNameHeaderPanel.TabIndex = 0
        ' 
        ' BlockNameHeaderLabel
        ' 
        BlockNameHeaderLabel.BackColor = System.Drawing.Color.Transparent
        BlockNameHeaderLabel.Dock = System.Windows.Forms.DockStyle.Fill
        BlockNameHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        BlockNameHeaderLabel.ForeColor = System.Drawing.Color.White
        BlockNameHeaderLabel.Location = New System.Drawing.Point(0, 0)
        BlockNameHeaderLabel.Name = "BlockNameHeaderLabel"
        BlockNameHeaderLabel.Size = New System.Drawing.Size(766, 30)
        BlockNameHeaderLabel.TabIndex = 0
        BlockNameHeaderLabel.Text = "No Consistencia."
        BlockNameHeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        ' 
        ' BlockNameButtonGroup
        ' 
        BlockNameButtonGroup.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        BlockNameButtonGroup.Controls.Add(BlockNameBackButton)
        BlockNameButtonGroup.Controls.Add(BlockNameCancelButton)
        BlockNameButtonGroup.Controls.Add(BlockNameFinishButton)
        BlockNameButtonGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        BlockNameButtonGroup.Location = New System.Drawing.Point(400, 462)
        BlockNameButtonGroup.Name = "BlockNameButtonGroup"
        BlockNameButtonGroup.Size = New System.Drawing.Size(360, 56)
        BlockNameButtonGroup.TabIndex = 43
        BlockNameButtonGroup.TabStop = False
        ' 
        ' BlockNameBackButton
        ' 
        BlockNameBackButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        BlockNameBackButton.Enabled = False
        BlockNameBackButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        BlockNameBackButton.Image = (CType(resources.GetObject("btnBloqNext.Image"), System.Drawing.Image))
        BlockNameBackButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        BlockNameBackButton.Location = New System.Drawing.Point(8, 16)
        BlockNameBackButton.Name = "BlockNameBackButton"
        BlockNameBackButton.Size = New System.Drawing.Size(112, 32)
        BlockNameBackButton.TabIndex = 42
        BlockNameBackButton.Text = "Anterior"
        ' 
        ' BlockNameCancelButton
        ' 
        BlockNameCancelButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        BlockNameCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        BlockNameCancelButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        BlockNameCancelButton.Image = (CType(resources.GetObject("btnBloqAtras.Image"), System.Drawing.Image))
        BlockNameCancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        BlockNameCancelButton.Location = New System.Drawing.Point(248, 16)
        BlockNameCancelButton.Name = "BlockNameCancelButton"
        BlockNameCancelButton.Size = New System.Drawing.Size(104, 32)
        BlockNameCancelButton.TabIndex = 43
        BlockNameCancelButton.Text = "Cancelar"
        ' 
        ' BlockNameFinishButton
        ' 
        BlockNameFinishButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(0))
        BlockNameFinishButton.Image = (CType(resources.GetObject("btnBloqCancel.Image"), System.Drawing.Image))
        BlockNameFinishButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        BlockNameFinishButton.Location = New System.Drawing.Point(128, 16)
        BlockNameFinishButton.Name = "BlockNameFinishButton"
        BlockNameFinishButton.Size = New System.Drawing.Size(112, 32)
        BlockNameFinishButton.TabIndex = 41
        BlockNameFinishButton.Text = "Siguiente"
        ' 
        ' DataImportForm
        ' 
        AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        ClientSize = New System.Drawing.Size(784, 556)
        Controls.Add(BlockNamePage)
        Controls.Add(ColumnPage)
        Controls.Add(ConnectionPage)
        Controls.Add(TablePage)
        Controls.Add(StatusBar)
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        KeyPreview = True
        Name = "DataImportForm"
        ShowInTaskbar = False
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Text = "eBook "
        ConnectionPage.ResumeLayout(False)
        ConnectionGroup.ResumeLayout(False)
        ConnectionHeaderPanel.ResumeLayout(False)
        ConnectionButtonGroup.ResumeLayout(False)
        CType(StatusMessagePanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StatusTimePanel, System.ComponentModel.ISupportInitialize).EndInit()
        TablePage.ResumeLayout(False)
        TablePageHeaderPanel.ResumeLayout(False)
        TableListGroup.ResumeLayout(False)
        TableButtonGroup.ResumeLayout(False)
        ColumnPage.ResumeLayout(False)
        ColumnSelectionGroup.ResumeLayout(False)
        CType(PreviewDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        ColumnHeaderPanel.ResumeLayout(False)
        ColumnButtonGroup.ResumeLayout(False)
        BlockNamePage.ResumeLayout(False)
        BlockNameGroup.ResumeLayout(False)
        BlockNameHeaderPanel.ResumeLayout(False)
        BlockNameButtonGroup.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

End Class
