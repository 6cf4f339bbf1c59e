Namespace eBook
    Partial Class xEBC810010
        Inherits eBookGeneralRibbonForm

        '''<summary>
        '''Método necesario para admitir el Diseñador. No se puede modificar
        '''el contenido del método con el editor de código.
        '''</summary>
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC810010))
            Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Me.wizardControl_Wizard = New DevExpress.XtraWizard.WizardControl()
            Me.xWizardPage_Identification = New DevExpress.XtraWizard.WelcomeWizardPage()
            Me.xWizardPage_Criterias = New DevExpress.XtraWizard.WizardPage()
            Me.xGroupControl_EditCriterias = New DevExpress.XtraEditors.GroupControl()
            Me.xButton_DropCriterias = New System.Windows.Forms.Button()
            Me.xButton_SelectAllCriterias = New System.Windows.Forms.Button()
            Me.xButton_UnSelectAllCriterias = New System.Windows.Forms.Button()
            Me.xButton_AddCriterias = New System.Windows.Forms.Button()
            Me.xPanel1 = New DevExpress.XtraEditors.PanelControl()
            Me.xGroupBox_ComponentsTree = New System.Windows.Forms.GroupBox()
            Me.xTreeView_ComponentsTree = New System.Windows.Forms.TreeView()
            Me.xLabel_SactSelect = New System.Windows.Forms.Label()
            Me.xTreeView_Sacts = New System.Windows.Forms.TreeView()
            Me.xLabel_ComponentsTreeSelect = New System.Windows.Forms.Label()
            Me.xPanel2 = New DevExpress.XtraEditors.PanelControl()
            Me.xGroupBox_ProjectTreeGroup = New System.Windows.Forms.GroupBox()
            Me.xTreeView_Disciplines = New System.Windows.Forms.TreeView()
            Me.xPanel3 = New DevExpress.XtraEditors.PanelControl()
            Me.xTextEdit_Summary = New DevExpress.XtraEditors.ButtonEdit()
            Me.xLabelControl_Summary = New DevExpress.XtraEditors.LabelControl()
            Me.xWizardPage_Finalize = New DevExpress.XtraWizard.CompletionWizardPage()
            Me.xWizardPage_Generate = New DevExpress.XtraWizard.WizardPage()
            Me.xGroupControl_GenerateTitles = New DevExpress.XtraEditors.GroupControl()
            Me.xButton_MInMsOut = New System.Windows.Forms.Button()
            Me.xButton_MOutMsIn = New System.Windows.Forms.Button()
            Me.xButton_UnSelectAllSheets = New System.Windows.Forms.Button()
            Me.xButton_SelectAllSheets = New System.Windows.Forms.Button()
            Me.xButton_DropSheet = New System.Windows.Forms.Button()
            Me.xButton_SheetIn = New System.Windows.Forms.Button()
            Me.xButton_SheetOut = New System.Windows.Forms.Button()
            Me.xButton_AddSheets = New System.Windows.Forms.Button()
            Me.xPanel4 = New DevExpress.XtraEditors.PanelControl()
            Me.xGroupBox_SheetsAviable = New System.Windows.Forms.GroupBox()
            Me.xTreeView_TitlesAvailables = New System.Windows.Forms.TreeView()
            Me.xTreeView_SheetsAvailables = New System.Windows.Forms.TreeView()
            Me.xLabel_Sheets = New System.Windows.Forms.Label()
            Me.xLabel_SheetsAvilables = New System.Windows.Forms.Label()
            Me.xTreeView_EspecialitiesAvailables = New System.Windows.Forms.TreeView()
            Me.xLabel_EspecialitiesAvailables = New System.Windows.Forms.Label()
            Me.xTreeView_SheetsSelecteds = New System.Windows.Forms.TreeView()
            Me.xLabel_SheetsSeletected = New System.Windows.Forms.Label()
            Me.xPanel5 = New DevExpress.XtraEditors.PanelControl()
            Me.xGroupBox_ResultGroup = New System.Windows.Forms.GroupBox()
            Me.xTreeView_ReportResult = New System.Windows.Forms.TreeView()
            Me.xGroupBox_OtherGroup = New System.Windows.Forms.GroupBox()
            Me.xTreeView_OtherResult = New System.Windows.Forms.TreeView()
            Me.xWizardPage_Description = New DevExpress.XtraWizard.WizardPage()
            Me.xTextEdit_Edition = New DevExpress.XtraEditors.TextEdit()
            Me.xLabelControl_Edition = New DevExpress.XtraEditors.LabelControl()
            Me.xTextEdit_ReportName = New DevExpress.XtraEditors.TextEdit()
            Me.xLabelControl_FacilityName = New DevExpress.XtraEditors.LabelControl()
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ClientPanel.SuspendLayout()
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.wizardControl_Wizard, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.wizardControl_Wizard.SuspendLayout()
            Me.xWizardPage_Criterias.SuspendLayout()
            CType(Me.xGroupControl_EditCriterias, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.xGroupControl_EditCriterias.SuspendLayout()
            CType(Me.xPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.xPanel1.SuspendLayout()
            Me.xGroupBox_ComponentsTree.SuspendLayout()
            CType(Me.xPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.xPanel2.SuspendLayout()
            Me.xGroupBox_ProjectTreeGroup.SuspendLayout()
            CType(Me.xPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.xPanel3.SuspendLayout()
            CType(Me.xTextEdit_Summary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.xWizardPage_Generate.SuspendLayout()
            CType(Me.xGroupControl_GenerateTitles, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.xGroupControl_GenerateTitles.SuspendLayout()
            CType(Me.xPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.xPanel4.SuspendLayout()
            Me.xGroupBox_SheetsAviable.SuspendLayout()
            CType(Me.xPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.xPanel5.SuspendLayout()
            Me.xGroupBox_ResultGroup.SuspendLayout()
            Me.xGroupBox_OtherGroup.SuspendLayout()
            Me.xWizardPage_Description.SuspendLayout()
            CType(Me.xTextEdit_Edition.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.xTextEdit_ReportName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'RibbonControl
            '
            Me.RibbonControl.ExpandCollapseItem.Id = 0
            Me.RibbonControl.Size = New System.Drawing.Size(782, 54)
            '
            'ClientPanel
            '
            Me.ClientPanel.Controls.Add(Me.wizardControl_Wizard)
            Me.ClientPanel.Location = New System.Drawing.Point(0, 54)
            Me.ClientPanel.Size = New System.Drawing.Size(782, 502)
            '
            'GeneralSmallImageCollection
            '
            Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralSmallImageCollection.Images.SetKeyName(0, "BMPTOOL041.bmp")
            Me.GeneralSmallImageCollection.Images.SetKeyName(1, "BMPTOOL111.bmp")
            Me.GeneralSmallImageCollection.Images.SetKeyName(2, "Find.ico")
            Me.GeneralSmallImageCollection.Images.SetKeyName(3, "BMPTOOL099.bmp")
            '
            'wizardControl_Wizard
            '
            Me.wizardControl_Wizard.Controls.Add(Me.xWizardPage_Identification)
            Me.wizardControl_Wizard.Controls.Add(Me.xWizardPage_Criterias)
            Me.wizardControl_Wizard.Controls.Add(Me.xWizardPage_Finalize)
            Me.wizardControl_Wizard.Controls.Add(Me.xWizardPage_Generate)
            Me.wizardControl_Wizard.Controls.Add(Me.xWizardPage_Description)
            Me.wizardControl_Wizard.Dock = System.Windows.Forms.DockStyle.Fill
            Me.wizardControl_Wizard.HeaderImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.BMPTOOL232
            Me.wizardControl_Wizard.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.BMPTOOL005
            Me.wizardControl_Wizard.ImageLayout = System.Windows.Forms.ImageLayout.Zoom
            Me.wizardControl_Wizard.Location = New System.Drawing.Point(0, 0)
            Me.wizardControl_Wizard.Name = "wizardControl_Wizard"
            Me.wizardControl_Wizard.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.xWizardPage_Identification, Me.xWizardPage_Criterias, Me.xWizardPage_Generate, Me.xWizardPage_Description, Me.xWizardPage_Finalize})
            Me.wizardControl_Wizard.Size = New System.Drawing.Size(782, 502)
            Me.wizardControl_Wizard.Text = "Asistente para la Generación de Indice por Título"
            Me.wizardControl_Wizard.TitleImage = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.BMPTOOL132
            '
            'xWizardPage_Identification
            '
            Me.xWizardPage_Identification.IntroductionText = "El siguiente Asistente permite generar la asociación de varios Indices en relació" &
        "n a una Unidad de Salida. Usted deberá ir siguiendo las instrucciones que se proc" &
        "esen en cada página."
            Me.xWizardPage_Identification.Name = "xWizardPage_Identification"
            Me.xWizardPage_Identification.Size = New System.Drawing.Size(565, 346)
            Me.xWizardPage_Identification.Text = "Bienvenido al Asistente para la Generación de Indices por Títulos"
            '
            'xWizardPage_Criterias
            '
            Me.xWizardPage_Criterias.Controls.Add(Me.xGroupControl_EditCriterias)
            Me.xWizardPage_Criterias.DescriptionText = resources.GetString("xWizardPage_Criterias.DescriptionText")
            Me.xWizardPage_Criterias.Name = "xWizardPage_Criterias"
            Me.xWizardPage_Criterias.Size = New System.Drawing.Size(750, 357)
            Me.xWizardPage_Criterias.Text = "Definición e Inicialización de Criterios"
            '
            'xGroupControl_EditCriterias
            '
            Me.xGroupControl_EditCriterias.Controls.Add(Me.xButton_DropCriterias)
            Me.xGroupControl_EditCriterias.Controls.Add(Me.xButton_SelectAllCriterias)
            Me.xGroupControl_EditCriterias.Controls.Add(Me.xButton_UnSelectAllCriterias)
            Me.xGroupControl_EditCriterias.Controls.Add(Me.xButton_AddCriterias)
            Me.xGroupControl_EditCriterias.Controls.Add(Me.xPanel1)
            Me.xGroupControl_EditCriterias.Controls.Add(Me.xPanel2)
            Me.xGroupControl_EditCriterias.Controls.Add(Me.xPanel3)
            Me.xGroupControl_EditCriterias.Dock = System.Windows.Forms.DockStyle.Fill
            Me.xGroupControl_EditCriterias.Location = New System.Drawing.Point(0, 0)
            Me.xGroupControl_EditCriterias.Name = "xGroupControl_EditCriterias"
            Me.xGroupControl_EditCriterias.Size = New System.Drawing.Size(750, 357)
            Me.xGroupControl_EditCriterias.TabIndex = 1
            Me.xGroupControl_EditCriterias.Text = "Edición de criterios"
            '
            'xButton_DropCriterias
            '
            Me.xButton_DropCriterias.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.xButton_DropCriterias.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xButton_DropCriterias.Location = New System.Drawing.Point(316, 175)
            Me.xButton_DropCriterias.Name = "xButton_DropCriterias"
            Me.xButton_DropCriterias.Size = New System.Drawing.Size(32, 22)
            Me.xButton_DropCriterias.TabIndex = 9
            Me.xButton_DropCriterias.Text = "<<"
            '
            'xButton_SelectAllCriterias
            '
            Me.xButton_SelectAllCriterias.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.xButton_SelectAllCriterias.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xButton_SelectAllCriterias.Location = New System.Drawing.Point(316, 147)
            Me.xButton_SelectAllCriterias.Name = "xButton_SelectAllCriterias"
            Me.xButton_SelectAllCriterias.Size = New System.Drawing.Size(32, 22)
            Me.xButton_SelectAllCriterias.TabIndex = 8
            Me.xButton_SelectAllCriterias.Text = "<"
            '
            'xButton_UnSelectAllCriterias
            '
            Me.xButton_UnSelectAllCriterias.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.xButton_UnSelectAllCriterias.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xButton_UnSelectAllCriterias.Location = New System.Drawing.Point(316, 299)
            Me.xButton_UnSelectAllCriterias.Name = "xButton_UnSelectAllCriterias"
            Me.xButton_UnSelectAllCriterias.Size = New System.Drawing.Size(32, 22)
            Me.xButton_UnSelectAllCriterias.TabIndex = 7
            Me.xButton_UnSelectAllCriterias.Text = "<<"
            '
            'xButton_AddCriterias
            '
            Me.xButton_AddCriterias.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.xButton_AddCriterias.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xButton_AddCriterias.Location = New System.Drawing.Point(316, 271)
            Me.xButton_AddCriterias.Name = "xButton_AddCriterias"
            Me.xButton_AddCriterias.Size = New System.Drawing.Size(32, 22)
            Me.xButton_AddCriterias.TabIndex = 6
            Me.xButton_AddCriterias.Text = "<"
            '
            'xPanel1
            '
            Me.xPanel1.Controls.Add(Me.xGroupBox_ComponentsTree)
            Me.xPanel1.Location = New System.Drawing.Point(374, 70)
            Me.xPanel1.Name = "xPanel1"
            Me.xPanel1.Size = New System.Drawing.Size(325, 284)
            Me.xPanel1.TabIndex = 5
            '
            'xGroupBox_ComponentsTree
            '
            Me.xGroupBox_ComponentsTree.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
            Me.xGroupBox_ComponentsTree.Controls.Add(Me.xTreeView_ComponentsTree)
            Me.xGroupBox_ComponentsTree.Controls.Add(Me.xLabel_SactSelect)
            Me.xGroupBox_ComponentsTree.Controls.Add(Me.xTreeView_Sacts)
            Me.xGroupBox_ComponentsTree.Controls.Add(Me.xLabel_ComponentsTreeSelect)
            Me.xGroupBox_ComponentsTree.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xGroupBox_ComponentsTree.Location = New System.Drawing.Point(5, 5)
            Me.xGroupBox_ComponentsTree.Name = "xGroupBox_ComponentsTree"
            Me.xGroupBox_ComponentsTree.Size = New System.Drawing.Size(296, 274)
            Me.xGroupBox_ComponentsTree.TabIndex = 17
            Me.xGroupBox_ComponentsTree.TabStop = False
            Me.xGroupBox_ComponentsTree.Text = "Selección de Entidades"
            '
            'xTreeView_ComponentsTree
            '
            Me.xTreeView_ComponentsTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.xTreeView_ComponentsTree.Location = New System.Drawing.Point(10, 174)
            Me.xTreeView_ComponentsTree.Name = "xTreeView_ComponentsTree"
            Me.xTreeView_ComponentsTree.Size = New System.Drawing.Size(280, 94)
            Me.xTreeView_ComponentsTree.TabIndex = 5
            '
            'xLabel_SactSelect
            '
            Me.xLabel_SactSelect.AutoSize = True
            Me.xLabel_SactSelect.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xLabel_SactSelect.Location = New System.Drawing.Point(16, 156)
            Me.xLabel_SactSelect.Name = "xLabel_SactSelect"
            Me.xLabel_SactSelect.Size = New System.Drawing.Size(95, 15)
            Me.xLabel_SactSelect.TabIndex = 16
            Me.xLabel_SactSelect.Text = "Componente:"
            '
            'xTreeView_Sacts
            '
            Me.xTreeView_Sacts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.xTreeView_Sacts.Location = New System.Drawing.Point(8, 43)
            Me.xTreeView_Sacts.Name = "xTreeView_Sacts"
            Me.xTreeView_Sacts.Size = New System.Drawing.Size(280, 110)
            Me.xTreeView_Sacts.TabIndex = 4
            '
            'xLabel_ComponentsTreeSelect
            '
            Me.xLabel_ComponentsTreeSelect.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xLabel_ComponentsTreeSelect.Location = New System.Drawing.Point(16, 23)
            Me.xLabel_ComponentsTreeSelect.Name = "xLabel_ComponentsTreeSelect"
            Me.xLabel_ComponentsTreeSelect.Size = New System.Drawing.Size(128, 16)
            Me.xLabel_ComponentsTreeSelect.TabIndex = 14
            Me.xLabel_ComponentsTreeSelect.Text = "Bloqueos:"
            '
            'xPanel2
            '
            Me.xPanel2.Controls.Add(Me.xGroupBox_ProjectTreeGroup)
            Me.xPanel2.Location = New System.Drawing.Point(33, 70)
            Me.xPanel2.Name = "xPanel2"
            Me.xPanel2.Size = New System.Drawing.Size(248, 279)
            Me.xPanel2.TabIndex = 4
            '
            'xGroupBox_ProjectTreeGroup
            '
            Me.xGroupBox_ProjectTreeGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
            Me.xGroupBox_ProjectTreeGroup.Controls.Add(Me.xTreeView_Disciplines)
            Me.xGroupBox_ProjectTreeGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xGroupBox_ProjectTreeGroup.Location = New System.Drawing.Point(8, 5)
            Me.xGroupBox_ProjectTreeGroup.Name = "xGroupBox_ProjectTreeGroup"
            Me.xGroupBox_ProjectTreeGroup.Size = New System.Drawing.Size(220, 269)
            Me.xGroupBox_ProjectTreeGroup.TabIndex = 16
            Me.xGroupBox_ProjectTreeGroup.TabStop = False
            Me.xGroupBox_ProjectTreeGroup.Text = "Disciplinas"
            '
            'xTreeView_Disciplines
            '
            Me.xTreeView_Disciplines.Dock = System.Windows.Forms.DockStyle.Fill
            Me.xTreeView_Disciplines.Location = New System.Drawing.Point(3, 17)
            Me.xTreeView_Disciplines.Name = "xTreeView_Disciplines"
            Me.xTreeView_Disciplines.Size = New System.Drawing.Size(214, 249)
            Me.xTreeView_Disciplines.TabIndex = 0
            '
            'xPanel3
            '
            Me.xPanel3.Controls.Add(Me.xTextEdit_Summary)
            Me.xPanel3.Controls.Add(Me.xLabelControl_Summary)
            Me.xPanel3.Location = New System.Drawing.Point(33, 24)
            Me.xPanel3.Name = "xPanel3"
            Me.xPanel3.Size = New System.Drawing.Size(666, 40)
            Me.xPanel3.TabIndex = 0
            '
            'xTextEdit_Summary
            '
            Me.xTextEdit_Summary.Location = New System.Drawing.Point(58, 10)
            Me.xTextEdit_Summary.MenuManager = Me.RibbonControl
            Me.xTextEdit_Summary.Name = "xTextEdit_Summary"
            Me.xTextEdit_Summary.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
            Me.xTextEdit_Summary.Size = New System.Drawing.Size(209, 20)
            Me.xTextEdit_Summary.TabIndex = 7
            '
            'xLabelControl_Summary
            '
            Me.xLabelControl_Summary.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
            Me.xLabelControl_Summary.Appearance.ForeColor = System.Drawing.Color.Red
            Me.xLabelControl_Summary.Location = New System.Drawing.Point(11, 13)
            Me.xLabelControl_Summary.Name = "xLabelControl_Summary"
            Me.xLabelControl_Summary.Size = New System.Drawing.Size(31, 13)
            Me.xLabelControl_Summary.TabIndex = 6
            Me.xLabelControl_Summary.Text = "Resumen:"
            '
            'xWizardPage_Finalize
            '
            Me.xWizardPage_Finalize.Name = "xWizardPage_Finalize"
            Me.xWizardPage_Finalize.Size = New System.Drawing.Size(565, 369)
            '
            'xWizardPage_Generate
            '
            Me.xWizardPage_Generate.Controls.Add(Me.xGroupControl_GenerateTitles)
            Me.xWizardPage_Generate.DescriptionText = "Identifique los Títulos por Hojas a ser Generados para el Indice de Titulo."
            Me.xWizardPage_Generate.Name = "xWizardPage_Generate"
            Me.xWizardPage_Generate.Size = New System.Drawing.Size(750, 357)
            Me.xWizardPage_Generate.Text = "Identificación de Títulos por Hojas"
            '
            'xGroupControl_GenerateTitles
            '
            Me.xGroupControl_GenerateTitles.Controls.Add(Me.xButton_MInMsOut)
            Me.xGroupControl_GenerateTitles.Controls.Add(Me.xButton_MOutMsIn)
            Me.xGroupControl_GenerateTitles.Controls.Add(Me.xButton_UnSelectAllSheets)
            Me.xGroupControl_GenerateTitles.Controls.Add(Me.xButton_SelectAllSheets)
            Me.xGroupControl_GenerateTitles.Controls.Add(Me.xButton_DropSheet)
            Me.xGroupControl_GenerateTitles.Controls.Add(Me.xButton_SheetIn)
            Me.xGroupControl_GenerateTitles.Controls.Add(Me.xButton_SheetOut)
            Me.xGroupControl_GenerateTitles.Controls.Add(Me.xButton_AddSheets)
            Me.xGroupControl_GenerateTitles.Controls.Add(Me.xPanel4)
            Me.xGroupControl_GenerateTitles.Controls.Add(Me.xPanel5)
            Me.xGroupControl_GenerateTitles.Dock = System.Windows.Forms.DockStyle.Fill
            Me.xGroupControl_GenerateTitles.Location = New System.Drawing.Point(0, 0)
            Me.xGroupControl_GenerateTitles.Name = "xGroupControl_GenerateTitles"
            Me.xGroupControl_GenerateTitles.Size = New System.Drawing.Size(750, 357)
            Me.xGroupControl_GenerateTitles.TabIndex = 2
            Me.xGroupControl_GenerateTitles.Text = "Selección de Título por Hojas"
            '
            'xButton_MInMsOut
            '
            Me.xButton_MInMsOut.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.xButton_MInMsOut.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xButton_MInMsOut.Location = New System.Drawing.Point(293, 95)
            Me.xButton_MInMsOut.Name = "xButton_MInMsOut"
            Me.xButton_MInMsOut.Size = New System.Drawing.Size(32, 22)
            Me.xButton_MInMsOut.TabIndex = 20
            Me.xButton_MInMsOut.Text = "<<"
            '
            'xButton_MOutMsIn
            '
            Me.xButton_MOutMsIn.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.xButton_MOutMsIn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xButton_MOutMsIn.Location = New System.Drawing.Point(293, 75)
            Me.xButton_MOutMsIn.Name = "xButton_MOutMsIn"
            Me.xButton_MOutMsIn.Size = New System.Drawing.Size(32, 22)
            Me.xButton_MOutMsIn.TabIndex = 19
            Me.xButton_MOutMsIn.Text = "<"
            '
            'xButton_UnSelectAllSheets
            '
            Me.xButton_UnSelectAllSheets.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.xButton_UnSelectAllSheets.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xButton_UnSelectAllSheets.Location = New System.Drawing.Point(293, 282)
            Me.xButton_UnSelectAllSheets.Name = "xButton_UnSelectAllSheets"
            Me.xButton_UnSelectAllSheets.Size = New System.Drawing.Size(32, 22)
            Me.xButton_UnSelectAllSheets.TabIndex = 18
            Me.xButton_UnSelectAllSheets.Text = "<<"
            '
            'xButton_SelectAllSheets
            '
            Me.xButton_SelectAllSheets.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.xButton_SelectAllSheets.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xButton_SelectAllSheets.Location = New System.Drawing.Point(293, 261)
            Me.xButton_SelectAllSheets.Name = "xButton_SelectAllSheets"
            Me.xButton_SelectAllSheets.Size = New System.Drawing.Size(32, 22)
            Me.xButton_SelectAllSheets.TabIndex = 17
            Me.xButton_SelectAllSheets.Text = "<"
            '
            'xButton_DropSheet
            '
            Me.xButton_DropSheet.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.xButton_DropSheet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xButton_DropSheet.Location = New System.Drawing.Point(293, 228)
            Me.xButton_DropSheet.Name = "xButton_DropSheet"
            Me.xButton_DropSheet.Size = New System.Drawing.Size(32, 22)
            Me.xButton_DropSheet.TabIndex = 16
            Me.xButton_DropSheet.Text = "<<"
            '
            'xButton_SheetIn
            '
            Me.xButton_SheetIn.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.xButton_SheetIn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xButton_SheetIn.Location = New System.Drawing.Point(293, 207)
            Me.xButton_SheetIn.Name = "xButton_SheetIn"
            Me.xButton_SheetIn.Size = New System.Drawing.Size(32, 22)
            Me.xButton_SheetIn.TabIndex = 15
            Me.xButton_SheetIn.Text = "<"
            '
            'xButton_SheetOut
            '
            Me.xButton_SheetOut.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.xButton_SheetOut.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xButton_SheetOut.Location = New System.Drawing.Point(293, 144)
            Me.xButton_SheetOut.Name = "xButton_SheetOut"
            Me.xButton_SheetOut.Size = New System.Drawing.Size(32, 22)
            Me.xButton_SheetOut.TabIndex = 14
            Me.xButton_SheetOut.Text = "<<"
            '
            'xButton_AddSheets
            '
            Me.xButton_AddSheets.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.xButton_AddSheets.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xButton_AddSheets.Location = New System.Drawing.Point(293, 123)
            Me.xButton_AddSheets.Name = "xButton_AddSheets"
            Me.xButton_AddSheets.Size = New System.Drawing.Size(32, 22)
            Me.xButton_AddSheets.TabIndex = 13
            Me.xButton_AddSheets.Text = "<"
            '
            'xPanel4
            '
            Me.xPanel4.Controls.Add(Me.xGroupBox_SheetsAviable)
            Me.xPanel4.Location = New System.Drawing.Point(342, 29)
            Me.xPanel4.Name = "xPanel4"
            Me.xPanel4.Size = New System.Drawing.Size(325, 281)
            Me.xPanel4.TabIndex = 6
            '
            'xGroupBox_SheetsAviable
            '
            Me.xGroupBox_SheetsAviable.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
            Me.xGroupBox_SheetsAviable.Controls.Add(Me.xTreeView_TitlesAvailables)
            Me.xGroupBox_SheetsAviable.Controls.Add(Me.xTreeView_SheetsAvailables)
            Me.xGroupBox_SheetsAviable.Controls.Add(Me.xLabel_Sheets)
            Me.xGroupBox_SheetsAviable.Controls.Add(Me.xLabel_SheetsAvilables)
            Me.xGroupBox_SheetsAviable.Controls.Add(Me.xTreeView_EspecialitiesAvailables)
            Me.xGroupBox_SheetsAviable.Controls.Add(Me.xLabel_EspecialitiesAvailables)
            Me.xGroupBox_SheetsAviable.Controls.Add(Me.xTreeView_SheetsSelecteds)
            Me.xGroupBox_SheetsAviable.Controls.Add(Me.xLabel_SheetsSeletected)
            Me.xGroupBox_SheetsAviable.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xGroupBox_SheetsAviable.Location = New System.Drawing.Point(5, 5)
            Me.xGroupBox_SheetsAviable.Name = "xGroupBox_SheetsAviable"
            Me.xGroupBox_SheetsAviable.Size = New System.Drawing.Size(296, 268)
            Me.xGroupBox_SheetsAviable.TabIndex = 17
            Me.xGroupBox_SheetsAviable.TabStop = False
            Me.xGroupBox_SheetsAviable.Text = "Selección de Entidades"
            '
            'xTreeView_TitlesAvailables
            '
            Me.xTreeView_TitlesAvailables.Location = New System.Drawing.Point(8, 45)
            Me.xTreeView_TitlesAvailables.Name = "xTreeView_TitlesAvailables"
            Me.xTreeView_TitlesAvailables.Size = New System.Drawing.Size(280, 23)
            Me.xTreeView_TitlesAvailables.TabIndex = 19
            '
            'xTreeView_SheetsAvailables
            '
            Me.xTreeView_SheetsAvailables.Location = New System.Drawing.Point(10, 226)
            Me.xTreeView_SheetsAvailables.Name = "xTreeView_SheetsAvailables"
            Me.xTreeView_SheetsAvailables.Size = New System.Drawing.Size(280, 23)
            Me.xTreeView_SheetsAvailables.TabIndex = 17
            '
            'xLabel_Sheets
            '
            Me.xLabel_Sheets.AutoSize = True
            Me.xLabel_Sheets.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xLabel_Sheets.Location = New System.Drawing.Point(16, 208)
            Me.xLabel_Sheets.Name = "xLabel_Sheets"
            Me.xLabel_Sheets.Size = New System.Drawing.Size(100, 15)
            Me.xLabel_Sheets.TabIndex = 18
            Me.xLabel_Sheets.Text = "Hojas"
            '
            'xLabel_SheetsAvilables
            '
            Me.xLabel_SheetsAvilables.AutoSize = True
            Me.xLabel_SheetsAvilables.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xLabel_SheetsAvilables.Location = New System.Drawing.Point(16, 27)
            Me.xLabel_SheetsAvilables.Name = "xLabel_SheetsAvilables"
            Me.xLabel_SheetsAvilables.Size = New System.Drawing.Size(174, 15)
            Me.xLabel_SheetsAvilables.TabIndex = 20
            Me.xLabel_SheetsAvilables.Text = "Hojas Disponibles"
            '
            'xTreeView_EspecialitiesAvailables
            '
            Me.xTreeView_EspecialitiesAvailables.Location = New System.Drawing.Point(11, 180)
            Me.xTreeView_EspecialitiesAvailables.Name = "xTreeView_EspecialitiesAvailables"
            Me.xTreeView_EspecialitiesAvailables.Size = New System.Drawing.Size(280, 23)
            Me.xTreeView_EspecialitiesAvailables.TabIndex = 5
            '
            'xLabel_EspecialitiesAvailables
            '
            Me.xLabel_EspecialitiesAvailables.AutoSize = True
            Me.xLabel_EspecialitiesAvailables.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xLabel_EspecialitiesAvailables.Location = New System.Drawing.Point(17, 162)
            Me.xLabel_EspecialitiesAvailables.Name = "xLabel_EspecialitiesAvailables"
            Me.xLabel_EspecialitiesAvailables.Size = New System.Drawing.Size(99, 15)
            Me.xLabel_EspecialitiesAvailables.TabIndex = 16
            Me.xLabel_EspecialitiesAvailables.Text = "Especialidades"
            '
            'xTreeView_SheetsSelecteds
            '
            Me.xTreeView_SheetsSelecteds.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.xTreeView_SheetsSelecteds.Location = New System.Drawing.Point(8, 91)
            Me.xTreeView_SheetsSelecteds.Name = "xTreeView_SheetsSelecteds"
            Me.xTreeView_SheetsSelecteds.Size = New System.Drawing.Size(280, 23)
            Me.xTreeView_SheetsSelecteds.TabIndex = 4
            '
            'xLabel_SheetsSeletected
            '
            Me.xLabel_SheetsSeletected.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xLabel_SheetsSeletected.Location = New System.Drawing.Point(16, 71)
            Me.xLabel_SheetsSeletected.Name = "xLabel_SheetsSeletected"
            Me.xLabel_SheetsSeletected.Size = New System.Drawing.Size(223, 16)
            Me.xLabel_SheetsSeletected.TabIndex = 14
            Me.xLabel_SheetsSeletected.Text = "Hojas Seleccionadas:"
            '
            'xPanel5
            '
            Me.xPanel5.Controls.Add(Me.xGroupBox_ResultGroup)
            Me.xPanel5.Controls.Add(Me.xGroupBox_OtherGroup)
            Me.xPanel5.Location = New System.Drawing.Point(22, 39)
            Me.xPanel5.Name = "xPanel5"
            Me.xPanel5.Size = New System.Drawing.Size(248, 281)
            Me.xPanel5.TabIndex = 5
            '
            'xGroupBox_ResultGroup
            '
            Me.xGroupBox_ResultGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
            Me.xGroupBox_ResultGroup.Controls.Add(Me.xTreeView_ReportResult)
            Me.xGroupBox_ResultGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xGroupBox_ResultGroup.Location = New System.Drawing.Point(8, 141)
            Me.xGroupBox_ResultGroup.Name = "xGroupBox_ResultGroup"
            Me.xGroupBox_ResultGroup.Size = New System.Drawing.Size(220, 122)
            Me.xGroupBox_ResultGroup.TabIndex = 17
            Me.xGroupBox_ResultGroup.TabStop = False
            Me.xGroupBox_ResultGroup.Text = "Reportes Resultantes:"
            '
            'xTreeView_ReportResult
            '
            Me.xTreeView_ReportResult.Dock = System.Windows.Forms.DockStyle.Fill
            Me.xTreeView_ReportResult.Location = New System.Drawing.Point(3, 17)
            Me.xTreeView_ReportResult.Name = "xTreeView_ReportResult"
            Me.xTreeView_ReportResult.Size = New System.Drawing.Size(214, 102)
            Me.xTreeView_ReportResult.TabIndex = 0
            '
            'xGroupBox_OtherGroup
            '
            Me.xGroupBox_OtherGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
            Me.xGroupBox_OtherGroup.Controls.Add(Me.xTreeView_OtherResult)
            Me.xGroupBox_OtherGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.xGroupBox_OtherGroup.Location = New System.Drawing.Point(8, 5)
            Me.xGroupBox_OtherGroup.Name = "xGroupBox_OtherGroup"
            Me.xGroupBox_OtherGroup.Size = New System.Drawing.Size(220, 117)
            Me.xGroupBox_OtherGroup.TabIndex = 16
            Me.xGroupBox_OtherGroup.TabStop = False
            Me.xGroupBox_OtherGroup.Text = "Otros Criterios:"
            '
            'xTreeView_OtherResult
            '
            Me.xTreeView_OtherResult.Dock = System.Windows.Forms.DockStyle.Fill
            Me.xTreeView_OtherResult.Location = New System.Drawing.Point(3, 17)
            Me.xTreeView_OtherResult.Name = "xTreeView_OtherResult"
            Me.xTreeView_OtherResult.Size = New System.Drawing.Size(214, 97)
            Me.xTreeView_OtherResult.TabIndex = 0
            '
            'xWizardPage_Description
            '
            Me.xWizardPage_Description.Controls.Add(Me.xTextEdit_Edition)
            Me.xWizardPage_Description.Controls.Add(Me.xLabelControl_Edition)
            Me.xWizardPage_Description.Controls.Add(Me.xTextEdit_ReportName)
            Me.xWizardPage_Description.Controls.Add(Me.xLabelControl_FacilityName)
            Me.xWizardPage_Description.DescriptionText = "Seleccione una identificación para el Indice por Título de acuerdo al Cliente y l" &
        "a Unidad de Salida."
            Me.xWizardPage_Description.Name = "xWizardPage_Description"
            Me.xWizardPage_Description.Size = New System.Drawing.Size(750, 357)
            Me.xWizardPage_Description.Text = "Identificación del Indice"
            '
            'xTextEdit_Edition
            '
            Me.xTextEdit_Edition.Location = New System.Drawing.Point(244, 60)
            Me.xTextEdit_Edition.MenuManager = Me.RibbonControl
            Me.xTextEdit_Edition.Name = "xTextEdit_Edition"
            Me.xTextEdit_Edition.Properties.MaxLength = 50
            Me.xTextEdit_Edition.Size = New System.Drawing.Size(279, 20)
            ToolTipTitleItem1.Text = "Identificación del Indice"
            ToolTipItem1.LeftIndent = 6
            ToolTipItem1.Text = "Identificación asociada a la Reedición del Indice"
            ToolTipTitleItem2.LeftIndent = 6
            ToolTipTitleItem2.Text = "Máximo 50 Caracteres"
            SuperToolTip1.Items.Add(ToolTipTitleItem1)
            SuperToolTip1.Items.Add(ToolTipItem1)
            SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
            SuperToolTip1.Items.Add(ToolTipTitleItem2)
            Me.xTextEdit_Edition.SuperTip = SuperToolTip1
            Me.xTextEdit_Edition.TabIndex = 26
            '
            'xLabelControl_Edition
            '
            Me.xLabelControl_Edition.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
            Me.xLabelControl_Edition.Appearance.ForeColor = System.Drawing.Color.Red
            Me.xLabelControl_Edition.Location = New System.Drawing.Point(194, 63)
            Me.xLabelControl_Edition.Name = "xLabelControl_Edition"
            Me.xLabelControl_Edition.Size = New System.Drawing.Size(34, 13)
            Me.xLabelControl_Edition.TabIndex = 25
            Me.xLabelControl_Edition.Text = "Edición:"
            '
            'xTextEdit_ReportName
            '
            Me.xTextEdit_ReportName.Location = New System.Drawing.Point(244, 89)
            Me.xTextEdit_ReportName.MenuManager = Me.RibbonControl
            Me.xTextEdit_ReportName.Name = "xTextEdit_ReportName"
            Me.xTextEdit_ReportName.Properties.MaxLength = 50
            Me.xTextEdit_ReportName.Size = New System.Drawing.Size(279, 20)
            ToolTipTitleItem3.Text = "Identificación del Indice"
            ToolTipItem2.LeftIndent = 6
            ToolTipItem2.Text = "Identificación asociada a la Reedición del Indice"
            ToolTipTitleItem4.LeftIndent = 6
            ToolTipTitleItem4.Text = "Máximo 50 Caracteres"
            SuperToolTip2.Items.Add(ToolTipTitleItem3)
            SuperToolTip2.Items.Add(ToolTipItem2)
            SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
            SuperToolTip2.Items.Add(ToolTipTitleItem4)
            Me.xTextEdit_ReportName.SuperTip = SuperToolTip2
            Me.xTextEdit_ReportName.TabIndex = 24
            '
            'xLabelControl_FacilityName
            '
            Me.xLabelControl_FacilityName.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
            Me.xLabelControl_FacilityName.Appearance.ForeColor = System.Drawing.Color.Red
            Me.xLabelControl_FacilityName.Location = New System.Drawing.Point(71, 92)
            Me.xLabelControl_FacilityName.Name = "xLabelControl_FacilityName"
            Me.xLabelControl_FacilityName.Size = New System.Drawing.Size(157, 13)
            Me.xLabelControl_FacilityName.TabIndex = 23
            Me.xLabelControl_FacilityName.Text = "Indice de Hologación por Título:"
            '
            'xEBC810010
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.ClientSize = New System.Drawing.Size(782, 579)
            Me.ModuleSourceTreeView = New System.Windows.Forms.TreeView() With {.Name = "ModuleSourceTreeView", .Dock = System.Windows.Forms.DockStyle.Bottom, .Height = 80}
            Me.ModuleTargetTreeView = New System.Windows.Forms.TreeView() With {.Name = "ModuleTargetTreeView", .Dock = System.Windows.Forms.DockStyle.Bottom, .Height = 40}
            Me.SourceTreeView = New System.Windows.Forms.TreeView() With {.Name = "SourceTreeView", .Dock = System.Windows.Forms.DockStyle.Bottom, .Height = 80}
            Me.FirstTargetTreeView = New System.Windows.Forms.TreeView() With {.Name = "FirstTargetTreeView", .Dock = System.Windows.Forms.DockStyle.Bottom, .Height = 60}
            Me.SecondTargetTreeView = New System.Windows.Forms.TreeView() With {.Name = "SecondTargetTreeView", .Dock = System.Windows.Forms.DockStyle.Bottom, .Height = 60}
            Me.xWizardPage_Criterias.Controls.AddRange(New System.Windows.Forms.Control() {Me.ModuleSourceTreeView, Me.ModuleTargetTreeView})
            Me.xWizardPage_Generate.Controls.AddRange(New System.Windows.Forms.Control() {Me.SourceTreeView, Me.FirstTargetTreeView, Me.SecondTargetTreeView})
            Me.Name = "xEBC810010"
            Me.Text = "Generar Indice por Título"
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ClientPanel.ResumeLayout(False)
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.wizardControl_Wizard, System.ComponentModel.ISupportInitialize).EndInit()
            Me.wizardControl_Wizard.ResumeLayout(False)
            Me.xWizardPage_Criterias.ResumeLayout(False)
            CType(Me.xGroupControl_EditCriterias, System.ComponentModel.ISupportInitialize).EndInit()
            Me.xGroupControl_EditCriterias.ResumeLayout(False)
            CType(Me.xPanel1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.xPanel1.ResumeLayout(False)
            Me.xGroupBox_ComponentsTree.ResumeLayout(False)
            Me.xGroupBox_ComponentsTree.PerformLayout()
            CType(Me.xPanel2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.xPanel2.ResumeLayout(False)
            Me.xGroupBox_ProjectTreeGroup.ResumeLayout(False)
            CType(Me.xPanel3, System.ComponentModel.ISupportInitialize).EndInit()
            Me.xPanel3.ResumeLayout(False)
            Me.xPanel3.PerformLayout()
            CType(Me.xTextEdit_Summary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            Me.xWizardPage_Generate.ResumeLayout(False)
            CType(Me.xGroupControl_GenerateTitles, System.ComponentModel.ISupportInitialize).EndInit()
            Me.xGroupControl_GenerateTitles.ResumeLayout(False)
            CType(Me.xPanel4, System.ComponentModel.ISupportInitialize).EndInit()
            Me.xPanel4.ResumeLayout(False)
            Me.xGroupBox_SheetsAviable.ResumeLayout(False)
            Me.xGroupBox_SheetsAviable.PerformLayout()
            CType(Me.xPanel5, System.ComponentModel.ISupportInitialize).EndInit()
            Me.xPanel5.ResumeLayout(False)
            Me.xGroupBox_ResultGroup.ResumeLayout(False)
            Me.xGroupBox_OtherGroup.ResumeLayout(False)
            Me.xWizardPage_Description.ResumeLayout(False)
            Me.xWizardPage_Description.PerformLayout()
            CType(Me.xTextEdit_Edition.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.xTextEdit_ReportName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

    Friend WithEvents wizardControl_Wizard As DevExpress.XtraWizard.WizardControl
    Friend WithEvents xWizardPage_Identification As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents xWizardPage_Criterias As DevExpress.XtraWizard.WizardPage
    Friend WithEvents xGroupControl_EditCriterias As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xButton_DropCriterias As System.Windows.Forms.Button
    Friend WithEvents xButton_SelectAllCriterias As System.Windows.Forms.Button
    Friend WithEvents xButton_UnSelectAllCriterias As System.Windows.Forms.Button
    Friend WithEvents xButton_AddCriterias As System.Windows.Forms.Button
    Friend WithEvents xPanel1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents xGroupBox_ComponentsTree As System.Windows.Forms.GroupBox
    Friend WithEvents xTreeView_ComponentsTree As System.Windows.Forms.TreeView
    Friend WithEvents xLabel_SactSelect As System.Windows.Forms.Label
    Friend WithEvents xTreeView_Sacts As System.Windows.Forms.TreeView
    Friend WithEvents xLabel_ComponentsTreeSelect As System.Windows.Forms.Label
    Friend WithEvents xPanel2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents xGroupBox_ProjectTreeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents xTreeView_Disciplines As System.Windows.Forms.TreeView
    Friend WithEvents xPanel3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents xTextEdit_Summary As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents xLabelControl_Summary As DevExpress.XtraEditors.LabelControl
    Friend WithEvents xWizardPage_Finalize As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents xWizardPage_Generate As DevExpress.XtraWizard.WizardPage
    Friend WithEvents xGroupControl_GenerateTitles As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xButton_MInMsOut As System.Windows.Forms.Button
    Friend WithEvents xButton_MOutMsIn As System.Windows.Forms.Button
    Friend WithEvents xButton_UnSelectAllSheets As System.Windows.Forms.Button
    Friend WithEvents xButton_SelectAllSheets As System.Windows.Forms.Button
    Friend WithEvents xButton_DropSheet As System.Windows.Forms.Button
    Friend WithEvents xButton_SheetIn As System.Windows.Forms.Button
    Friend WithEvents xButton_SheetOut As System.Windows.Forms.Button
    Friend WithEvents xButton_AddSheets As System.Windows.Forms.Button
    Friend WithEvents xPanel4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents xGroupBox_SheetsAviable As System.Windows.Forms.GroupBox
    Friend WithEvents xTreeView_TitlesAvailables As System.Windows.Forms.TreeView
    Friend WithEvents xTreeView_SheetsAvailables As System.Windows.Forms.TreeView
    Friend WithEvents xLabel_Sheets As System.Windows.Forms.Label
    Friend WithEvents xLabel_SheetsAvilables As System.Windows.Forms.Label
    Friend WithEvents xTreeView_EspecialitiesAvailables As System.Windows.Forms.TreeView
    Friend WithEvents xLabel_EspecialitiesAvailables As System.Windows.Forms.Label
    Friend WithEvents xTreeView_SheetsSelecteds As System.Windows.Forms.TreeView
    Friend WithEvents xLabel_SheetsSeletected As System.Windows.Forms.Label
    Friend WithEvents xPanel5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents xGroupBox_ResultGroup As System.Windows.Forms.GroupBox
    Friend WithEvents xTreeView_ReportResult As System.Windows.Forms.TreeView
    Friend WithEvents xGroupBox_OtherGroup As System.Windows.Forms.GroupBox
    Friend WithEvents xTreeView_OtherResult As System.Windows.Forms.TreeView
    Friend WithEvents xWizardPage_Description As DevExpress.XtraWizard.WizardPage
    Friend WithEvents xTextEdit_Edition As DevExpress.XtraEditors.TextEdit
    Friend WithEvents xLabelControl_Edition As DevExpress.XtraEditors.LabelControl
    Friend WithEvents xTextEdit_ReportName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents xLabelControl_FacilityName As DevExpress.XtraEditors.LabelControl
    End Class
End Namespace
